' Switches the warehouse control's input controls between screen states, loads the stamp-package
' grid from a remote database, and copies a loaded record into the form. The
' ControlesInicioOperacion* routines clear the values of several tabs. The ControlesEnOperacion,
' ControlesAgregaModifica, ControlesBorrar and ControlesConsultar entry points each set the header
' controls and then call one helper per tab to enable or disable the rest. Add/modify is the only
' state that enables the editors, and a few buttons there depend on what is already loaded (a
' logo, key, certificate or certificate number). BuscarInformacionDeTimbres runs two stored
' procedures in sequence, the second keyed by the client number from the first.
' MoverDatosRSAlFormulario hands one reader row to per-tab copy routines.
Imports System.Net.Dns
Imports System.Data.OleDb
Imports clsProcGenerales
Imports ClassAVI7N.Operaciones
Imports ClassAVI7N.Validar
Imports ClassAVI7N.Conversiones
Imports ClassAVI7N.Escritura
Imports ClassAVI7N.Calculos
Imports ClassAVI7N.Impresion
Imports ClassBuscar.Buscar
Partial Public Class ucAlmacen
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Resets the configuration tab to an empty state. Checkboxes are set to Indeterminate rather
    ''' than Unchecked, so none of them shows a yes or no value. Combos get SelectedIndex -1 so that
    ''' no item is selected.
    ''' </summary>
    Private Sub ControlesInicioOperacionConfiguracion()
        tbUsuariosAdministracion.Enabled = False : tbUsuariosAdministracion.Text = ""
        tbUsuariosCajas.Enabled = False : tbUsuariosCajas.Text = ""
        chkRequiereAutorizacionParaModificacionDePrecio.Enabled = False : chkRequiereAutorizacionParaModificacionDePrecio.CheckState = CheckState.Indeterminate
        ' The group field is reset to the text "0" rather than blank, so it still holds a number
        ' after the reset.
        tbGrupoQueAutorizaModificacionDePrecio.Enabled = False : tbGrupoQueAutorizaModificacionDePrecio.Text = CStr(0)
        chkDctoPorCliente.Enabled = False : chkDctoPorCliente.CheckState = CheckState.Indeterminate
        chkAplSobreOtrasPromociones.Enabled = False : chkAplSobreOtrasPromociones.CheckState = CheckState.Indeterminate
        chkAplTeniendoAdeudo.Enabled = False : chkAplTeniendoAdeudo.CheckState = CheckState.Indeterminate
        chkDctoModEnLaVenta.Enabled = False : chkDctoModEnLaVenta.CheckState = CheckState.Indeterminate
        cmbMonedaNacional.Enabled = False : cmbMonedaNacional.SelectedIndex = -1
        cmbImpuestoZona.Enabled = False : cmbImpuestoZona.SelectedIndex = -1
        ' Only the text is cleared here; this routine never changes the Enabled state of
        ' tbVersionFactura.
        tbVersionFactura.Text = ""
        cmbLDPAsignada.Enabled = False : cmbLDPAsignada.SelectedIndex = -1
        ' btnParametrosGenerales is the one control in this reset that is left enabled.
        btnParametrosGenerales.Enabled = True
        btnAgregarCuentas.Enabled = False
        ' Clears the bank-account rows themselves, not only their editability, so an account list
        ' from a previous record does not carry over.
        dgvCuentasBancarias.Rows.Clear()
        dgvCuentasBancarias.Enabled = False
    End Sub
    ''' <summary>
    ''' Resets the miscellaneous tab: quote validity goes back to "0", the password pair and
    ''' social-network fields are blanked, and every costing-method radio button is unchecked and
    ''' disabled.
    ''' </summary>
    Private Sub ControlesInicioOperacionVarios()
        tbVigenciaCotizaciones.Enabled = False : tbVigenciaCotizaciones.Text = CStr(0)
        tbContraseña.Enabled = False : tbContraseña.Text = ""
        tbVerificaContraseña.Enabled = False : tbVerificaContraseña.Text = ""
        tbFacebook.Enabled = False : tbFacebook.Text = ""
        tbInstagram.Enabled = False : tbInstagram.Text = ""
        tbTwitter.Enabled = False : tbTwitter.Text = ""
        tbTikTok.Enabled = False : tbTikTok.Text = ""
        tbSnapchat.Enabled = False : tbSnapchat.Text = ""
        tbThreads.Enabled = False : tbThreads.Text = ""
        tbYouTube.Enabled = False : tbYouTube.Text = ""
        ' All four radio buttons end up unchecked, so no costing method stays selected until a
        ' record or the user picks one.
        rbtnPromedioPonderado.Enabled = False : rbtnPromedioPonderado.Checked = False
        rbtnPEPS.Enabled = False : rbtnPEPS.Checked = False
        rbtnUEPS.Enabled = False : rbtnUEPS.Checked = False
        rbtnUltimoPrecioDeCompra.Enabled = False : rbtnUltimoPrecioDeCompra.Checked = False
    End Sub
    ''' <summary>
    ''' Resets the SAT tab: path, key, certificate, fiscal-regime and generic-client fields are
    ''' emptied and their lookup and load buttons are disabled. The text boxes are only cleared,
    ''' except the generic client box, which is also disabled.
    ''' </summary>
    Private Sub ControlesInicioOperacionSAT()
        tbRutaUtilerias.Text = "" : tbRutaPDF.Text = "" : tbRutaXML.Text = "" : tbRutaLOGS.Text = ""
        btnBuscarRutaUtilerias.Enabled = False : btnBuscarRutaPDF.Enabled = False : btnBuscarRutaXML.Enabled = False : btnBuscarRutaLOGS.Enabled = False
        tbNombreArchivoKey.Text = "" : tbArchivoKey.Text = ""
        btnCargarArchivoKey.Enabled = False : btnQuitarArchivoKey.Enabled = False
        tbNumeroDeCertificado.Text = ""
        btnBuscarNumeroDeCertificado.Enabled = False : btnQuitarNumeroCer.Enabled = False
        tbNombreArchivoCer.Text = "" : tbArchivoCer.Text = ""
        btnCargarArchivoCer.Enabled = False : btnQuitarArchivoCer.Enabled = False
        btnValidaEmitirFacturas.Enabled = False
        btnBuscarRegimen.Enabled = False
        tbRegimenFiscal.Text = "" : tbRegimenFiscalDescripcion.Text = ""
        ' The generic client's number, name and RFC are cleared together, so no name or RFC is
        ' left from a previous client.
        tbClienteGenerico.Text = "" : tbClienteGenerico.Enabled = False : btnBuscarCteGenerico.Enabled = False
        tbClienteGenericoNombre.Text = "" : tbRFCCteGenerico.Text = ""
    End Sub

    ''' <summary>
    ''' Read-only state for when an operation is in progress: the key and name fields and every tab
    ''' are locked.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        tbAlmacen.Enabled = False : btnBuscar.Enabled = False : tbNombre.Enabled = False
        ' Each tab helper only toggles Enabled, so values already shown stay visible while locked.
        ControlesEnOperacionTabGenerales()
        ControlesEnOperacionTabConsecutivos()
        ControlesEnOperacionConfiguracion()
        ControlesEnOperacionVarios()
        ControlesEnOperacionSAT()
        rbtnEmisor.Enabled = False : rbtnExpedidor.Enabled = False : tbAlmacenExpedidor.Enabled = False
        ' Aceptar is kept visible but disabled, so the button stays on screen without being usable
        ' in this state.
        btnAceptar.Visible = True : btnAceptar.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables every editor on the general tab, including the logo buttons and the price-list
    ''' selector.
    ''' </summary>
    Private Sub ControlesEnOperacionTabGenerales()
        tbRFC.Enabled = False
        tbRegimenDeCapital.Enabled = False
        tbCalle.Enabled = False
        tbNoExterior.Enabled = False
        tbNoInterior.Enabled = False
        tbColonia.Enabled = False
        tbLocalidad.Enabled = False
        tbReferencia.Enabled = False
        cmbPaises.Enabled = False
        cmbEstados.Enabled = False
        cmbMunicipios.Enabled = False
        tbCodigoPostal.Enabled = False
        tbTelefono.Enabled = False
        tbMovil.Enabled = False
        tbFax.Enabled = False
        tbContacto.Enabled = False
        tbPaginaWeb.Enabled = False
        tbEMail1.Enabled = False
        tbEMail2.Enabled = False
        dtpFechaDeInicio.Enabled = False
        btnImagenDeArchivo.Enabled = False
        btnQuitarImagen.Enabled = False
        tbListaSeleccionada.Enabled = False
        clbListaDePrecios.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables all consecutive-number and series boxes.
    ''' </summary>
    Private Sub ControlesEnOperacionTabConsecutivos()
        tbConsecutivoCotizaciones.Enabled = False
        tbConsecutivoVentas.Enabled = False
        tbConsecutivoPedidos.Enabled = False
        tbDevolucionesProveedor.Enabled = False
        tbConsecutivoTraspasos.Enabled = False

        tbConsecutivoFacturas.Enabled = False
        tbSerieFacturas.Enabled = False
        tbConsecutivoNDC.Enabled = False
        tbSerieNDC.Enabled = False
        tbConsecutivoCDP.Enabled = False
        tbSerieCDP.Enabled = False
        tbConsecutivoTraslados.Enabled = False
        tbSerieTraslados.Enabled = False
        tbConsecutivoRetenciones.Enabled = False
        tbSerieRetenciones.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables the configuration tab. Unlike the reset and delete states, this one also disables
    ''' btnParametrosGenerales.
    ''' </summary>
    Private Sub ControlesEnOperacionConfiguracion()
        tbUsuariosAdministracion.Enabled = False
        tbUsuariosCajas.Enabled = False
        chkRequiereAutorizacionParaModificacionDePrecio.Enabled = False
        tbGrupoQueAutorizaModificacionDePrecio.Enabled = False
        chkDctoPorCliente.Enabled = False
        chkAplSobreOtrasPromociones.Enabled = False
        chkAplTeniendoAdeudo.Enabled = False
        chkDctoModEnLaVenta.Enabled = False
        chkDctoPorCliente.Enabled = False
        chkAplSobreOtrasPromociones.Enabled = False
        chkAplTeniendoAdeudo.Enabled = False
        chkDctoModEnLaVenta.Enabled = False
        cmbMonedaNacional.Enabled = False
        cmbImpuestoZona.Enabled = False
        cmbLDPAsignada.Enabled = False
        btnParametrosGenerales.Enabled = False
        btnAgregarCuentas.Enabled = False
        dgvCuentasBancarias.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables the miscellaneous tab's editors and costing-method radio buttons without touching
    ''' their values.
    ''' </summary>
    Private Sub ControlesEnOperacionVarios()
        tbVigenciaCotizaciones.Enabled = False
        tbContraseña.Enabled = False
        tbVerificaContraseña.Enabled = False
        tbFacebook.Enabled = False
        tbInstagram.Enabled = False
        tbTwitter.Enabled = False
        tbTikTok.Enabled = False
        tbSnapchat.Enabled = False
        tbThreads.Enabled = False
        tbYouTube.Enabled = False
        rbtnPromedioPonderado.Enabled = False
        rbtnPEPS.Enabled = False
        rbtnUEPS.Enabled = False
        rbtnUltimoPrecioDeCompra.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables the SAT tab's buttons and the generic client box. The fiscal-regime text boxes are
    ''' not touched here.
    ''' </summary>
    Private Sub ControlesEnOperacionSAT()
        btnBuscarRutaUtilerias.Enabled = False
        btnBuscarRutaPDF.Enabled = False
        btnBuscarRutaXML.Enabled = False
        btnBuscarRutaLOGS.Enabled = False
        btnCargarArchivoKey.Enabled = False
        btnQuitarArchivoKey.Enabled = False
        btnBuscarNumeroDeCertificado.Enabled = False
        btnQuitarNumeroCer.Enabled = False
        btnCargarArchivoCer.Enabled = False
        btnQuitarArchivoCer.Enabled = False
        btnValidaEmitirFacturas.Enabled = False
        btnBuscarRegimen.Enabled = False
        tbClienteGenerico.Enabled = False
        btnBuscarCteGenerico.Enabled = False
    End Sub

    ''' <summary>
    ''' Editing state for adding or modifying a record. tbAlmacen and btnBuscar stay disabled, so
    ''' the warehouse key cannot change while its data is being edited.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        tbAlmacen.Enabled = False : btnBuscar.Enabled = False : tbNombre.Enabled = True
        ControlesAgregaModificaTabGenerales()
        ControlesAgregaModificaTabConsecutivos()
        ControlesAgregaModificaConfiguracion()
        ControlesAgregaModificaVarios()
        ControlesAgregaModificaSAT()
        ' The emisor/expedidor radio buttons become selectable, but tbAlmacenExpedidor is still
        ' disabled by this routine.
        rbtnEmisor.Enabled = True : rbtnExpedidor.Enabled = True : tbAlmacenExpedidor.Enabled = False
        ' Aceptar is both visible and enabled, so the edit can be confirmed.
        btnAceptar.Visible = True : btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' Enables the general tab's editors. The two logo buttons are exclusive and depend on whether
    ''' pbLogotipo already holds an image.
    ''' </summary>
    Private Sub ControlesAgregaModificaTabGenerales()
        tbRFC.Enabled = True
        tbRegimenDeCapital.Enabled = True
        tbCalle.Enabled = True
        tbNoExterior.Enabled = True
        tbNoInterior.Enabled = True
        tbColonia.Enabled = True
        tbLocalidad.Enabled = True
        tbReferencia.Enabled = True
        cmbPaises.Enabled = True
        cmbEstados.Enabled = True
        cmbMunicipios.Enabled = True
        tbCodigoPostal.Enabled = True
        tbTelefono.Enabled = True
        tbMovil.Enabled = True
        tbFax.Enabled = True
        tbContacto.Enabled = True
        tbPaginaWeb.Enabled = True
        tbEMail1.Enabled = True
        tbEMail2.Enabled = True
        dtpFechaDeInicio.Enabled = True
        ' Loading a logo is offered only while none is shown. Example: with pbLogotipo.Image
        ' Nothing, this line enables btnImagenDeArchivo and the next line disables
        ' btnQuitarImagen; once an image is present, the two swap.
        btnImagenDeArchivo.Enabled = IIf(IsNothing(pbLogotipo.Image), True, False)
        btnQuitarImagen.Enabled = IIf(IsNothing(pbLogotipo.Image), False, True)
        tbListaSeleccionada.Enabled = True
        clbListaDePrecios.Enabled = True
    End Sub
    ''' <summary>
    ''' Enables every consecutive-number and series box for editing.
    ''' </summary>
    Private Sub ControlesAgregaModificaTabConsecutivos()
        tbConsecutivoCotizaciones.Enabled = True
        tbConsecutivoVentas.Enabled = True
        tbConsecutivoPedidos.Enabled = True
        tbDevolucionesProveedor.Enabled = True
        tbConsecutivoTraspasos.Enabled = True
        tbConsecutivoFacturas.Enabled = True
        tbSerieFacturas.Enabled = True
        tbConsecutivoNDC.Enabled = True
        tbSerieNDC.Enabled = True
        tbConsecutivoCDP.Enabled = True
        tbSerieCDP.Enabled = True
        tbConsecutivoTraslados.Enabled = True
        tbSerieTraslados.Enabled = True
        tbConsecutivoRetenciones.Enabled = True
        tbSerieRetenciones.Enabled = True
    End Sub
    ''' <summary>
    ''' Enables the configuration tab. The authorizing-group field follows the price-authorization
    ''' checkbox instead of being enabled outright.
    ''' </summary>
    Private Sub ControlesAgregaModificaConfiguracion()
        tbUsuariosAdministracion.Enabled = True
        tbUsuariosCajas.Enabled = True
        chkRequiereAutorizacionParaModificacionDePrecio.Enabled = True
        ' Only the Checked state enables the group field. After the reset routine sets the
        ' checkbox to Indeterminate, this still evaluates to False, so the field stays disabled.
        tbGrupoQueAutorizaModificacionDePrecio.Enabled = IIf(chkRequiereAutorizacionParaModificacionDePrecio.CheckState = CheckState.Checked, True, False)
        chkDctoPorCliente.Enabled = True
        chkAplSobreOtrasPromociones.Enabled = True
        chkAplTeniendoAdeudo.Enabled = True
        chkDctoModEnLaVenta.Enabled = True
        cmbMonedaNacional.Enabled = True
        cmbImpuestoZona.Enabled = True
        cmbLDPAsignada.Enabled = True
        btnParametrosGenerales.Enabled = True
        btnAgregarCuentas.Enabled = True
        dgvCuentasBancarias.Enabled = True
    End Sub
    ''' <summary>
    ''' Enables the miscellaneous tab's fields and all four costing-method radio buttons.
    ''' </summary>
    Private Sub ControlesAgregaModificaVarios()
        tbVigenciaCotizaciones.Enabled = True
        tbContraseña.Enabled = True
        tbVerificaContraseña.Enabled = True
        tbFacebook.Enabled = True
        tbInstagram.Enabled = True
        tbTwitter.Enabled = True
        tbTikTok.Enabled = True
        tbSnapchat.Enabled = True
        tbThreads.Enabled = True
        tbYouTube.Enabled = True
        rbtnPromedioPonderado.Enabled = True
        rbtnPEPS.Enabled = True
        rbtnUEPS.Enabled = True
        rbtnUltimoPrecioDeCompra.Enabled = True
    End Sub
    ''' <summary>
    ''' Enables the SAT tab. The load and remove buttons for the key, the certificate number and the
    ''' certificate file are set as exclusive pairs, based on whether each text box is filled.
    ''' </summary>
    Private Sub ControlesAgregaModificaSAT()
        btnBuscarRutaUtilerias.Enabled = True
        btnBuscarRutaPDF.Enabled = True
        btnBuscarRutaXML.Enabled = True
        btnBuscarRutaLOGS.Enabled = True
        ' The value is trimmed before the check, so a key box holding only spaces counts as empty.
        ' Example: "   " trims to "", which enables load and disables remove.
        btnCargarArchivoKey.Enabled = IIf(tbArchivoKey.Text.Trim = "", True, False)
        btnQuitarArchivoKey.Enabled = IIf(tbArchivoKey.Text.Trim = "", False, True)
        ' The certificate number works the same way: search is offered only while the number is
        ' blank, and remove only once it has a value.
        btnBuscarNumeroDeCertificado.Enabled = IIf(tbNumeroDeCertificado.Text.Trim = "", True, False)
        btnQuitarNumeroCer.Enabled = IIf(tbNumeroDeCertificado.Text.Trim = "", False, True)
        btnCargarArchivoCer.Enabled = IIf(tbArchivoCer.Text.Trim = "", True, False)
        btnQuitarArchivoCer.Enabled = IIf(tbArchivoCer.Text.Trim = "", False, True)
        ' Invoice validation, regime lookup and generic-client entry are enabled no matter what
        ' the key and certificate boxes hold.
        btnValidaEmitirFacturas.Enabled = True
        btnBuscarRegimen.Enabled = True
        tbClienteGenerico.Enabled = True
        btnBuscarCteGenerico.Enabled = True
    End Sub

    ''' <summary>
    ''' State used when deleting. Every editor is locked, and Aceptar stays enabled so the deletion
    ''' can be confirmed.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbAlmacen.Enabled = False : btnBuscar.Enabled = False : tbNombre.Enabled = False
        ControlesBorrarTabGenerales()
        ControlesBorrarTabConsecutivos()
        ControlesBorrarConfiguracion()
        ControlesBorrarVarios()
        ControlesBorrarSAT()
        rbtnEmisor.Enabled = False : rbtnExpedidor.Enabled = False : tbAlmacenExpedidor.Enabled = False
        btnAceptar.Visible = True : btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' Locks every general-tab editor, including both logo buttons, whether or not an image is
    ''' loaded.
    ''' </summary>
    Private Sub ControlesBorrarTabGenerales()
        tbRFC.Enabled = False
        tbRegimenDeCapital.Enabled = False
        tbCalle.Enabled = False
        tbNoExterior.Enabled = False
        tbNoInterior.Enabled = False
        tbColonia.Enabled = False
        tbLocalidad.Enabled = False
        tbReferencia.Enabled = False
        cmbPaises.Enabled = False
        cmbEstados.Enabled = False
        cmbMunicipios.Enabled = False
        tbCodigoPostal.Enabled = False
        tbTelefono.Enabled = False
        tbMovil.Enabled = False
        tbFax.Enabled = False
        tbContacto.Enabled = False
        tbPaginaWeb.Enabled = False
        tbEMail1.Enabled = False
        tbEMail2.Enabled = False
        dtpFechaDeInicio.Enabled = False
        btnImagenDeArchivo.Enabled = False
        btnQuitarImagen.Enabled = False
        tbListaSeleccionada.Enabled = False
        clbListaDePrecios.Enabled = False
    End Sub
    ''' <summary>
    ''' Locks all consecutive-number and series boxes.
    ''' </summary>
    Private Sub ControlesBorrarTabConsecutivos()
        tbConsecutivoCotizaciones.Enabled = False
        tbConsecutivoVentas.Enabled = False
        tbConsecutivoPedidos.Enabled = False
        tbDevolucionesProveedor.Enabled = False
        tbConsecutivoTraspasos.Enabled = False
        tbConsecutivoFacturas.Enabled = False
        tbSerieFacturas.Enabled = False
        tbConsecutivoNDC.Enabled = False
        tbSerieNDC.Enabled = False
        tbConsecutivoCDP.Enabled = False
        tbSerieCDP.Enabled = False
        tbConsecutivoTraslados.Enabled = False
        tbSerieTraslados.Enabled = False
        tbConsecutivoRetenciones.Enabled = False
        tbSerieRetenciones.Enabled = False
    End Sub
    ''' <summary>
    ''' Locks the configuration tab but, like the reset routine, leaves btnParametrosGenerales
    ''' enabled.
    ''' </summary>
    Private Sub ControlesBorrarConfiguracion()
        tbUsuariosAdministracion.Enabled = False
        tbUsuariosCajas.Enabled = False
        chkRequiereAutorizacionParaModificacionDePrecio.Enabled = False
        tbGrupoQueAutorizaModificacionDePrecio.Enabled = False
        chkDctoPorCliente.Enabled = False
        chkAplSobreOtrasPromociones.Enabled = False
        chkAplTeniendoAdeudo.Enabled = False
        chkDctoModEnLaVenta.Enabled = False
        cmbMonedaNacional.Enabled = False
        cmbImpuestoZona.Enabled = False
        cmbLDPAsignada.Enabled = False
        btnParametrosGenerales.Enabled = True
        btnAgregarCuentas.Enabled = False
        dgvCuentasBancarias.Enabled = False
    End Sub
    ''' <summary>
    ''' Locks the miscellaneous tab's fields and radio buttons.
    ''' </summary>
    Private Sub ControlesBorrarVarios()
        tbVigenciaCotizaciones.Enabled = False
        tbContraseña.Enabled = False
        tbVerificaContraseña.Enabled = False
        tbFacebook.Enabled = False
        tbInstagram.Enabled = False
        tbTwitter.Enabled = False
        tbTikTok.Enabled = False
        tbSnapchat.Enabled = False
        tbThreads.Enabled = False
        tbYouTube.Enabled = False
        rbtnPromedioPonderado.Enabled = False
        rbtnPEPS.Enabled = False
        rbtnUEPS.Enabled = False
        rbtnUltimoPrecioDeCompra.Enabled = False
    End Sub
    ''' <summary>
    ''' Locks the SAT tab. Unlike the in-operation version, it also disables the two fiscal-regime
    ''' text boxes.
    ''' </summary>
    Private Sub ControlesBorrarSAT()
        btnBuscarRutaUtilerias.Enabled = False
        btnBuscarRutaPDF.Enabled = False
        btnBuscarRutaXML.Enabled = False
        btnBuscarRutaLOGS.Enabled = False
        btnCargarArchivoKey.Enabled = False
        btnQuitarArchivoKey.Enabled = False
        btnBuscarNumeroDeCertificado.Enabled = False
        btnQuitarNumeroCer.Enabled = False
        btnCargarArchivoCer.Enabled = False
        btnQuitarArchivoCer.Enabled = False
        btnValidaEmitirFacturas.Enabled = False
        btnBuscarRegimen.Enabled = False
        tbRegimenFiscal.Enabled = False
        tbRegimenFiscalDescripcion.Enabled = False
        tbClienteGenerico.Enabled = False
        btnBuscarCteGenerico.Enabled = False
    End Sub

    ''' <summary>
    ''' Consultation reuses the five delete-state helpers, so its controls end up exactly as in
    ''' ControlesBorrar, with Aceptar visible and enabled.
    ''' </summary>
    Private Sub ControlesConsultar()
        tbAlmacen.Enabled = False : btnBuscar.Enabled = False : tbNombre.Enabled = False
        ControlesBorrarTabGenerales()
        ControlesBorrarTabConsecutivos()
        ControlesBorrarConfiguracion()
        ControlesBorrarVarios()
        ControlesBorrarSAT()
        rbtnEmisor.Enabled = False : rbtnExpedidor.Enabled = False : tbAlmacenExpedidor.Enabled = False
        btnAceptar.Visible = True : btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns 1 when no positive client number is found for the stored key or a query fails, 2 when the client has
    ''' no stamp packages, and 0 when rows were loaded or when the stored key is blank or not 23
    ''' characters long. In that last case no query runs and the grid keeps whatever it showed
    ''' before.
    ''' </summary>
    Private Function BuscarInformacionDeTimbres(ByRef GridTimbres As DataGridView) As Integer
        Dim iRes As Integer = 0
        ' Nine empty slots used as a blank template row; each added row is then filled cell by
        ' cell at columns 0 to 7.
        Dim bFila(8) As Object
        Dim bSerieDeLaLlave As String
        ' Stays 0 unless the first procedure returns a numeric Cliente, and 0 selects the return
        ' value 1 below.
        Dim iCliente As Integer = 0

        Dim sSQLControlBELTAVEL As String
        Dim rsDatos As OleDbDataReader

        ' One connection string serves both queries. Its 120-second connection timeout is separate
        ' from the 60-second command timeout set on each command.
        sSQLControlBELTAVEL = "Provider=SqlOleDB;Data Source=db.example,35777;Initial Catalog=ControlBELTAVEL;User Id=sa;Password=<PASSWORD>;Connection Timeout=120"
        ' GetSetting reads the saved value from the Visual Basic application settings, with "" as
        ' the default when the entry does not exist.
        bSerieDeLaLlave = GetSetting("AVI7", "CNFG", "NPRO", "")
        ' The key must be non-blank and exactly 23 characters after trimming. Otherwise the
        ' function skips both queries and returns the initial 0.
        If bSerieDeLaLlave.Trim > "" AndAlso Len(bSerieDeLaLlave.Trim) = 23 Then
            Try
                Using dbConexionControlBELTAVEL As New OleDb.OleDbConnection(sSQLControlBELTAVEL)
                    ' A stored-procedure call with the saved key as its only parameter; it yields
                    ' the client row used to look up packages.
                    Dim orConexion2 As New OleDb.OleDbCommand With {.Connection = dbConexionControlBELTAVEL, .CommandTimeout = 60, .CommandType = CommandType.StoredProcedure, .CommandText = "sp_ConsultaInformacion"}
                    orConexion2.Parameters.AddWithValue("@Serie", bSerieDeLaLlave)
                    dbConexionControlBELTAVEL.Open()
                    rsDatos = orConexion2.ExecuteReader

                    ' Only the first returned row is read; any further rows are ignored.
                    If rsDatos.HasRows Then
                        rsDatos.Read()
                        ' A non-numeric or null Cliente leaves iCliente at 0, which takes the path
                        ' that returns 1.
                        If IsNumeric(rsDatos.Item("Cliente")) Then
                            iCliente = rsDatos.Item("Cliente")
                        End If
                    End If

                    rsDatos.Close()
                    dbConexionControlBELTAVEL.Close()
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            If iCliente > 0 Then
                Try
                    Using dbConexionControlBELTAVEL As New OleDb.OleDbConnection(sSQLControlBELTAVEL)
                        ' The second procedure runs only for a positive client number and returns
                        ' that client's stamp packages.
                        Dim orConexion2 As New OleDb.OleDbCommand With {.Connection = dbConexionControlBELTAVEL, .CommandTimeout = 60, .CommandType = CommandType.StoredProcedure, .CommandText = "sp_ObtenerPaquetesDeTimbresPorCliente"}
                        orConexion2.Parameters.AddWithValue("@Cliente", iCliente)
                        dbConexionControlBELTAVEL.Open()
                        rsDatos = orConexion2.ExecuteReader

                        ' The grid is unbound before rows are added by hand, because a data-bound
                        ' DataGridView does not accept Rows.Add. These lines run only after the
                        ' query has returned, so a failed query leaves the previous rows in place.
                        GridTimbres.DataSource = Nothing
                        GridTimbres.Rows.Clear()

                        If rsDatos.HasRows Then
                            While rsDatos.Read
                                ' Adds the blank template row; the lines below fill that newest
                                ' row through Rows.Count - 1.
                                GridTimbres.Rows.Add(bFila)
                                GridTimbres.Item(0, GridTimbres.Rows.Count - 1).Value = rsDatos.Item("Paquete cliente")
                                GridTimbres.Item(1, GridTimbres.Rows.Count - 1).Value = rsDatos.Item("Fecha de solicitud")
                                ' Counts are shown with grouped thousands and at least one digit.
                                ' Example: 12500 appears as 12,500 where the group separator is a
                                ' comma, and 0 appears as 0.
                                GridTimbres.Item(2, GridTimbres.Rows.Count - 1).Value = Format(rsDatos.Item("Cantidad de timbres"), "###,###,###,##0")
                                GridTimbres.Item(3, GridTimbres.Rows.Count - 1).Value = Format(rsDatos.Item("Timbres utilizados"), "###,###,###,##0")
                                GridTimbres.Item(4, GridTimbres.Rows.Count - 1).Value = Format(rsDatos.Item("Timbres disponibles"), "###,###,###,##0")
                                GridTimbres.Item(5, GridTimbres.Rows.Count - 1).Value = rsDatos.Item("Fecha ultimo timbrado")
                                GridTimbres.Item(6, GridTimbres.Rows.Count - 1).Value = rsDatos.Item("Paquete vigente")
                                GridTimbres.Item(7, GridTimbres.Rows.Count - 1).Value = Format(rsDatos.Item("Notificar cuando queden"), "###,###,###,##0")
                            End While
                        Else
                            ' No packages for a valid client gives 2, and the grid has already
                            ' been emptied, so it shows no rows.
                            iRes = 2
                        End If

                        rsDatos.Close()
                        dbConexionControlBELTAVEL.Close()
                    End Using
                Catch ex As Exception
                    MsgBox(ex.Message)
                    iRes = 1
                End Try
            Else
                iRes = 1
            End If

        End If
        ' Possible results: 0 (rows loaded, or key not usable), 1 (no client or a query failed)
        ' and 2 (client with no packages).
        Return iRes
    End Function

    ''' <summary>
    ''' Copies one record into the form. The caller must pass a reader already positioned on a row,
    ''' because every field is read through Item without calling Read.
    ''' </summary>
    Private Sub MoverDatosRSAlFormulario(ByVal rsData As System.Data.OleDb.OleDbDataReader)
        ' The warehouse key is taken from pAlmacen, not from the reader.
        tbAlmacen.Text = pAlmacen
        ' ToString turns a DBNull name into an empty string before it is trimmed.
        tbNombre.Text = IIf(IsDBNull(rsData.Item("Nombre").ToString.Trim), "", rsData.Item("Nombre").ToString.Trim)
        ' PersonaFisicaOMoral is stored in a member rather than in a control, and it is assigned
        ' before the per-tab copy routines run.
        PersonaFisicaOMoral = rsData.Item("PersonaFisicaOMoral").ToString.Trim
        ' The remaining fields are copied one tab at a time, in the same tab order the state
        ' routines use.
        MoverDatosRSAlFormularioGenerales(rsData)
        MoverDatosRSAlFormularioConsecutivos(rsData)
        MoverDatosRSAlFormularioConfiguracion(rsData)
        MoverDatosRSAlFormularioVarios(rsData)
        MoverDatosRSAlFormularioSAT(rsData)
    End Sub

End Class
