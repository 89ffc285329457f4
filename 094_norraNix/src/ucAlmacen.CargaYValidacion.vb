' Part of a user control that edits one warehouse (almacén) record. It fills combos and a
' price-list box from database queries and from the shared pDGyCP tables, colours fields on focus,
' filters keystrokes, validates the entered data and runs the Accept action chosen by
' pProcesoDeOperacion. InicializarControl is the entry point. It sets Cargando while combos are
' bound, so the cascading country, state and municipality handlers ignore those changes, then
' blanks every field, loads the record in pAlmacen when it is above zero, and sets the controls
' for the current mode. btnAceptarClick calls ValidarInformacionIntroducida before saving or
' updating, and each lookup reads the first row of an OleDb reader and closes it.
Partial Public Class ucAlmacen
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The Video property is assigned before VideoTutorial is called, so the object already holds
    ''' the address to play when it is asked to show the tutorial.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim VT As New clsVideoTutorial.clsVideoTutorial
        With VT
            .Video = "https://www.youtube.com/embed/ubswgZFcis0"
            .VideoTutorial()
        End With
    End Sub
    ''' <summary>
    ''' One handler serves every listed text box; Campos_LostFocus handles the same boxes and passes
    ''' Color.White, so a field keeps the yellow background only while it has focus.
    ''' </summary>
    Private Sub Campos_GotFocus(sender As Object, e As EventArgs) Handles tbNombre.GotFocus, tbCalle.GotFocus,
           tbClienteGenerico.GotFocus, tbCodigoPostal.GotFocus, tbReferencia.GotFocus, tbLocalidad.GotFocus,
           tbRegimenFiscalDescripcion.GotFocus, tbNoExterior.GotFocus, tbNoInterior.GotFocus, tbColonia.GotFocus,
           tbConsecutivoCotizaciones.GotFocus, tbConsecutivoVentas.GotFocus, tbConsecutivoTraspasos.GotFocus, tbSerieTraslados.GotFocus,
           tbConsecutivoFacturas.GotFocus, tbSerieFacturas.GotFocus, tbConsecutivoNDC.GotFocus, tbSerieNDC.GotFocus,
           tbConsecutivoCDP.GotFocus, tbSerieCDP.GotFocus, tbDevolucionesProveedor.GotFocus,
           tbRFC.GotFocus, tbTelefono.GotFocus, tbContacto.GotFocus, tbMovil.GotFocus, tbFax.GotFocus,
           tbPaginaWeb.GotFocus, tbEMail1.GotFocus, tbEMail2.GotFocus, tbContraseña.GotFocus, tbVerificaContraseña.GotFocus,
           tbConsecutivoTraslados.GotFocus, tbSerieRetenciones.GotFocus, tbConsecutivoRetenciones.GotFocus, tbConsecutivoPedidos.GotFocus,
           tbUsuariosAdministracion.GotFocus, tbUsuariosCajas.GotFocus, tbVigenciaCotizaciones.GotFocus,
           tbAlmacen.GotFocus, tbAlmacenExpedidor.GotFocus, tbRegimenDeCapital.GotFocus,
           tbPesosNivelPrimario.GotFocus, tbPesosNivelSecundario.GotFocus, tbPuntosNivelPrimario.GotFocus, tbPuntosNivelSecundario.GotFocus,
           tbGrupoQueAutorizaModificacionDePrecio.GotFocus, tbYouTube.GotFocus, tbThreads.GotFocus, tbTikTok.GotFocus, tbTwitter.GotFocus, tbInstagram.GotFocus, tbFacebook.GotFocus, tbSnapchat.GotFocus

        ' Any exception raised while colouring the field is caught and discarded, so a failure
        ' here never interrupts the focus change.
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Pressing F2 in the warehouse number box runs the same code as the search button, passing the
    ''' KeyEventArgs through as its event argument.
    ''' </summary>
    Private Sub tbAlmacen_KeyDown(sender As Object, e As KeyEventArgs) Handles tbAlmacen.KeyDown
        If e.KeyCode = Keys.F2 Then
            Call btnBuscar_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Enter (code 13) starts the customer lookup; every other key is passed to SoloNumeros, and a
    ''' zero result suppresses the key.
    ''' </summary>
    Private Sub tbClienteGenerico_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbClienteGenerico.KeyPress
        ' Upper-casing before Asc gives the same code for both letter cases, so 'a' and 'A' both
        ' give 65; only this code is tested, and e.KeyChar itself is not changed.
        Dim teclaPresionada As Short = Asc(UCase(e.KeyChar))
        If teclaPresionada = 13 Then
            If IsNumeric(tbClienteGenerico.Text) Then
                ' The lookup runs only when IsNumeric passed and the value is above zero; the
                ' string is compared as a number, so "0" or "-3" is ignored and "12" is looked up.
                If tbClienteGenerico.Text > 0 Then
                    ' The two Text properties are passed ByRef, so Visual Basic writes the
                    ' returned name and RFC back into the boxes after the call. The Boolean result
                    ' is not checked. The text is converted to Integer at the call, so a numeric
                    ' value beyond Integer range raises an overflow here.
                    BuscarInformacionClienteGenerico(pBaseDeDatos, pServidor, tbClienteGenerico.Text, tbClienteGenericoNombre.Text, tbRFCCteGenerico.Text)
                End If
            End If
        Else
            teclaPresionada = oProcGenerales.SoloNumeros(teclaPresionada, False)
            If teclaPresionada = 0 Then e.Handled = True
        End If
    End Sub
    Private Sub tbAlmacen_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim teclaPresionada As Short = Asc(UCase(e.KeyChar))
        If teclaPresionada = 13 Then
            btnAceptar_Click(sender, e)
        Else
            teclaPresionada = oProcGenerales.SoloNumeros(teclaPresionada, False)
            If teclaPresionada = 0 Then e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Shared numeric filter: each key, including control keys such as Backspace, goes through
    ''' SoloNumeros with False, and any key that comes back as 0 is suppressed.
    ''' </summary>
    Private Sub CamposNumericos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbConsecutivoCotizaciones.KeyPress, tbConsecutivoVentas.KeyPress, tbConsecutivoFacturas.KeyPress,
            tbDevolucionesProveedor.KeyPress, tbConsecutivoPedidos.KeyPress, tbListaSeleccionada.KeyPress,
            tbUsuariosCajas.KeyPress, tbUsuariosAdministracion.KeyPress, tbVigenciaCotizaciones.KeyPress, tbTelefono.KeyPress, tbAlmacenExpedidor.KeyPress,
            tbGrupoQueAutorizaModificacionDePrecio.KeyPress, tbConsecutivoTraspasos.KeyPress,
            tbFax.KeyPress, tbMovil.KeyPress, tbAlmacen.KeyPress, tbCodigoPostal.KeyPress
        Dim teclaPresionada As Short = Asc(UCase(e.KeyChar))

        teclaPresionada = oProcGenerales.SoloNumeros(teclaPresionada, False)
        If teclaPresionada = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' The RFC box accepts only what SoloLetrasYNumeros lets through with these four flags. The
    ''' returned code decides only whether the key is suppressed; it is never written back to
    ''' e.KeyChar.
    ''' </summary>
    Private Sub tbRFC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbRFC.KeyPress
        Dim teclaPresionada As Short = Asc(UCase(e.KeyChar))

        teclaPresionada = oProcGenerales.SoloLetrasYNumeros(teclaPresionada, False, True, False, False)
        If teclaPresionada = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' InicializarControl also sets and clears Cargando, so on Load the flag ends up False
    ''' whichever of the two runs last.
    ''' </summary>
    Private Sub ucAlmacen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cargando = False
    End Sub
    Private Sub Campos_LostFocus(sender As Object, e As EventArgs) Handles tbNombre.LostFocus, tbCalle.LostFocus,
            tbClienteGenerico.LostFocus, tbCodigoPostal.LostFocus, tbReferencia.LostFocus, tbLocalidad.LostFocus,
           tbNoExterior.LostFocus, tbNoInterior.LostFocus, tbColonia.LostFocus, tbRegimenFiscalDescripcion.LostFocus,
           tbConsecutivoCotizaciones.LostFocus, tbConsecutivoVentas.LostFocus, tbConsecutivoTraspasos.LostFocus, tbSerieTraslados.LostFocus,
           tbConsecutivoFacturas.LostFocus, tbSerieFacturas.LostFocus, tbConsecutivoNDC.LostFocus, tbSerieNDC.LostFocus,
           tbConsecutivoCDP.LostFocus, tbSerieCDP.LostFocus, tbDevolucionesProveedor.LostFocus,
           tbRFC.LostFocus, tbTelefono.LostFocus, tbContacto.LostFocus, tbMovil.LostFocus, tbFax.LostFocus,
           tbPaginaWeb.LostFocus, tbEMail1.LostFocus, tbEMail2.LostFocus, tbContraseña.LostFocus, tbVerificaContraseña.LostFocus,
           tbConsecutivoTraslados.LostFocus, tbSerieRetenciones.LostFocus, tbConsecutivoRetenciones.LostFocus, tbConsecutivoPedidos.LostFocus,
           tbUsuariosAdministracion.LostFocus, tbUsuariosCajas.LostFocus, tbVigenciaCotizaciones.LostFocus,
           tbAlmacen.LostFocus, tbAlmacenExpedidor.LostFocus, tbRegimenDeCapital.LostFocus,
           tbPesosNivelPrimario.LostFocus, tbPesosNivelSecundario.LostFocus, tbPuntosNivelPrimario.LostFocus, tbPuntosNivelSecundario.LostFocus,
           tbGrupoQueAutorizaModificacionDePrecio.LostFocus, tbYouTube.LostFocus, tbThreads.LostFocus, tbTikTok.LostFocus, tbTwitter.LostFocus, tbInstagram.LostFocus, tbFacebook.LostFocus, tbSnapchat.LostFocus
        ' Resets the highlight set in Campos_GotFocus.
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        ' sender is typed Object, so Name is resolved late-bound; only leaving the RFC box
        ' triggers the check on the type of taxpayer.
        If sender.name = "tbRFC" Then
            Call VerificaTipoDePersonaSAT()
        End If
    End Sub
    ''' <summary>
    ''' Part of the cascade country → states → municipalities: choosing a country rebinds
    ''' cmbEstados, and that rebinding can fire cmbEstados_SelectedIndexChanged in turn.
    ''' </summary>
    Private Sub cmbPaises_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPaises.SelectedIndexChanged
        If cmbPaises.SelectedIndex >= 0 Then
            ' Cargando is True while InicializarControl binds the combos, so those programmatic
            ' selection changes do not reload the dependent lists.
            If Not Cargando Then
                ' If the selected item is not a DataRowView, the ?. operator yields Nothing and no
                ' reload happens. Otherwise the value is the row's Pais column, the same column
                ' set as ValueMember.
                Dim PaisSel As Object = TryCast(cmbPaises.SelectedItem, DataRowView)?.Row.Item("Pais").ToString()
                If Not IsNothing(PaisSel) Then
                    Call CargarEstados(CStr(PaisSel))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern one level down: a selected state reloads the municipalities, filtered by that
    ''' state and by the country currently selected in cmbPaises.
    ''' </summary>
    Private Sub cmbEstados_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbEstados.SelectedIndexChanged
        If cmbEstados.SelectedIndex >= 0 Then
            If Not Cargando Then
                Dim EstadoSel As Object = TryCast(cmbEstados.SelectedItem, DataRowView)?.Row.Item("Estado").ToString()
                If Not IsNothing(EstadoSel) Then
                    Call CargarMunicipios(CStr(EstadoSel))
                End If
            End If
        End If
    End Sub
    Private Sub cmbMunicipios_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMunicipios.SelectedIndexChanged
        If cmbMunicipios.SelectedIndex >= 0 Then
            If Not Cargando Then
                Dim PAsel = TryCast(cmbPaises.SelectedItem, DataRowView)?.Row.Item("Pais").ToString()
                Dim EDSel = TryCast(cmbEstados.SelectedItem, DataRowView)?.Row.Item("Estado").ToString()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the name and RFC boxes from showing a stale customer. Empty or non-numeric text, "0"
    ''' or a negative number blanks both. A positive number leaves them as they are until Enter runs
    ''' a new lookup.
    ''' </summary>
    Private Sub tbClienteGenerico_TextChanged(sender As Object, e As EventArgs) Handles tbClienteGenerico.TextChanged
        If IsNumeric(tbClienteGenerico.Text) Then
            If tbClienteGenerico.Text <= 0 Then
                tbClienteGenericoNombre.Text = ""
                tbRFCCteGenerico.Text = ""
            End If
        Else
            tbClienteGenericoNombre.Text = ""
            tbRFCCteGenerico.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns True unless the first returned row has Resultado = "NOK". A reader with no rows
    ''' therefore counts as success. The record is identified by pAlmacen together with the Registro
    ''' number passed in.
    ''' </summary>
    Private Function BorrarCuentaBancaria(ByVal Registro As Integer) As Boolean
        BorrarCuentaBancaria = True        'Inicia con buen resultado

        Dim rs = oMantAlmacenes.BorrarCuentaFinanciera(pBaseDeDatos, pServidor, pAlmacen, Registro)
        If rs.HasRows Then
            rs.Read()
            If rs!Resultado = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar la CUENTA FINANCIERA. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR CUENTA FINANCIERA")
                BorrarCuentaBancaria = False
            End If
        End If
        ' The reader is closed on every path, whether or not it returned rows.
        rs.Close()
    End Function
    ''' <summary>
    ''' Returns True only when the customer exists. Only the first row is read, and Nombre and RFC
    ''' are trimmed. When no row comes back, the ByRef arguments keep whatever value the caller
    ''' passed in.
    ''' </summary>
    Private Function BuscarInformacionClienteGenerico(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal Cliente As Integer, Optional ByRef Nombre As String = "", Optional ByRef RFC As String = "") As Boolean
        BuscarInformacionClienteGenerico = False
        Dim rsCte As OleDb.OleDbDataReader = oMantClientes.ConsultaDatosClientes(BaseDeDatos, Servidor, Cliente)
        If rsCte.HasRows Then
            rsCte.Read()
            Nombre = rsCte!Nombre.ToString.Trim
            RFC = rsCte!RFC.ToString.Trim
            BuscarInformacionClienteGenerico = True
        End If
        rsCte.Close()
    End Function
    ''' <summary>
    ''' Returns the trimmed Concepto of the first row matching the movement pair TdM and CdM, or ""
    ''' when the query returns no rows.
    ''' </summary>
    Private Function ObtenerConceptoDeMovimiento(ByVal TdM As Integer, ByVal CdM As Integer) As String
        Dim rsCdM As OleDb.OleDbDataReader
        ObtenerConceptoDeMovimiento = ""
        rsCdM = oMantConceptos.ConsultaConceptosPorTDMyCDM(pBaseDeDatos, pServidor, TdM, CdM)
        If rsCdM.HasRows Then
            rsCdM.Read()
            ObtenerConceptoDeMovimiento = rsCdM!Concepto.ToString.Trim
        End If
        rsCdM.Close()
    End Function
    ''' <summary>
    ''' Like ObtenerConceptoDeMovimiento but keyed only by TdD; the Descripcion value is assigned
    ''' without trimming.
    ''' </summary>
    Private Function ObtenerConceptoDeDocumento(ByVal TdD As Integer) As String
        Dim rsCdD As OleDb.OleDbDataReader
        ObtenerConceptoDeDocumento = ""
        rsCdD = oMantTipoDocumento.ConsultaDocumentosPorTDD(pBaseDeDatos, pServidor, TdD)
        If rsCdD.HasRows Then
            rsCdD.Read()
            ObtenerConceptoDeDocumento = rsCdD!Descripcion
        End If
        rsCdD.Close()
    End Function
    ''' <summary>
    ''' The checks run in a fixed order, and each one runs only while the result is still True, so
    ''' the user sees at most one message and focus goes to the first field that failed. The order
    ''' is: number, name, street, authorizing group, currency, tax, price list, issuing warehouse.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        ValidarInformacionIntroducida = True
        ' Trim is applied before Len, so a field holding only spaces counts as empty.
        If Len(tbAlmacen.Text.Trim) = 0 Then
            MsgBox("Debe especificar un número de almacen", MsgBoxStyle.Exclamation, "NUMERO DE ALMACEN")
            tbAlmacen.Focus()
            ValidarInformacionIntroducida = False
        End If
        If ValidarInformacionIntroducida Then
            If Len(tbNombre.Text.Trim) = 0 Then
                MsgBox("Debe especificar el nombre del almacen", MsgBoxStyle.Exclamation, "NOMBRE DE ALMACEN")
                tbNombre.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If
        If ValidarInformacionIntroducida Then
            If Len(tbCalle.Text.Trim) = 0 Then
                MsgBox("Debe especificar la calle donde se ubica el almacen", MsgBoxStyle.Exclamation, "CALLE DEL ALMACEN")
                tbCalle.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If
        If ValidarInformacionIntroducida Then
            ' The authorizing user group is required only when price changes need authorization;
            ' otherwise an empty group is accepted.
            If chkRequiereAutorizacionParaModificacionDePrecio.CheckState = CheckState.Checked Then
                If Len(tbGrupoQueAutorizaModificacionDePrecio.Text.Trim) = 0 Then
                    MsgBox("Debe especificar el numero de grupo de usuarios que podra autorizar la modificacion del precio en cotizadores o cajas.", MsgBoxStyle.Exclamation, "NUMERO DE GRUPO DE USUARIOS AUTORIZADORES")
                    tbGrupoQueAutorizaModificacionDePrecio.Focus()
                    ValidarInformacionIntroducida = False
                End If
            End If
        End If
        If ValidarInformacionIntroducida Then
            ' SelectedIndex -1 means nothing is chosen. It also stays -1 when LlenarCombos never
            ' bound the combo because the catalog query returned no rows, in which case this check
            ' cannot pass.
            If cmbMonedaNacional.SelectedIndex = -1 Then
                MsgBox("Debe especificar la moneda nacional a utilizar.", MsgBoxStyle.Exclamation, "MONEDA NACIONAL")
                cmbMonedaNacional.Select()
                cmbMonedaNacional.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If
        If ValidarInformacionIntroducida Then
            If cmbImpuestoZona.SelectedIndex = -1 Then
                MsgBox("Debe especificar el impuesto en la zona a utilizar.", MsgBoxStyle.Exclamation, "IMPUESTO ZONA")
                cmbImpuestoZona.Select()
                cmbImpuestoZona.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If
        If ValidarInformacionIntroducida Then
            If cmbLDPAsignada.SelectedIndex = -1 Then
                MsgBox("Debe especificar la lista de precios a utilizar como base.", MsgBoxStyle.Exclamation, "LISTA DE PRECIOS BASE")
                cmbLDPAsignada.Select()
                cmbLDPAsignada.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If
        If ValidarInformacionIntroducida Then
            ' The issuing-warehouse rules apply only when rbtnExpedidor is checked.
            ' ControlesInicioOperacion leaves rbtnEmisor checked, so by default the check is
            ' skipped.
            If rbtnExpedidor.Checked Then
                If IsNumeric(tbAlmacenExpedidor.Text) Then
                    ' This comparison is numeric, so "0" and "000" are both rejected as no
                    ' warehouse.
                    If tbAlmacenExpedidor.Text = 0 Then
                        MsgBox("Debe especificar el número de almacén que emite facturas.", MsgBoxStyle.Exclamation, "NUMERO DE ALMACEN EMISOR")
                        tbAlmacenExpedidor.Focus()
                        ValidarInformacionIntroducida = False
                    Else
                        ' This comparison is between strings, so "5" against "05" counts as
                        ' different and passes, even though both name warehouse 5.
                        If tbAlmacen.Text = tbAlmacenExpedidor.Text Then
                            MsgBox("El número de Almacen que expide debe ser diferente que el Almacen en proceso.", MsgBoxStyle.Exclamation, "NUMERO DE ALMACEN EXPEDIDOR")
                            tbAlmacenExpedidor.Focus()
                            ValidarInformacionIntroducida = False
                        End If
                    End If
                Else
                    MsgBox("Debe especificar el número de almacén que emite facturas.", MsgBoxStyle.Exclamation, "NUMERO DE ALMACEN EMISOR")
                    tbAlmacenExpedidor.Focus()
                    ValidarInformacionIntroducida = False
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Accept behaves by mode: 0 searches by number, 2 inserts, 3 updates, 4 deletes, 7 only closes.
    ''' </summary>
    Private Sub btnAceptarClick()
        ' In search mode the number must be numeric and above zero. For example, "7" loads
        ' warehouse 7, while "" or "abc" shows the message and returns focus to the box.
        If pProcesoDeOperacion = 0 Then
            If IsNumeric(tbAlmacen.Text) AndAlso tbAlmacen.Text > 0 Then
                ObtenerRegistroPorDefecto(CInt(tbAlmacen.Text))
            Else
                MsgBox("Especifique un numero de registro a localizar.", MsgBoxStyle.Exclamation, "LLAVE NO DIGITADA")
                tbAlmacen.Focus()
            End If
            Exit Sub
        End If

        ' GrabarRegistro's result counts as success when it is non-zero. The control closes only
        ' then; on zero it stays open with the data still entered.
        If pProcesoDeOperacion = 2 Then
            If ValidarInformacionIntroducida() Then
                If GrabarRegistro() <> 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
            Exit Sub
        End If

        ' An update closes the control only when both the validation and
        ' ActualizarInformacionDelAlmacen succeed.
        If pProcesoDeOperacion = 3 Then
            If ValidarInformacionIntroducida() Then
                If ActualizarInformacionDelAlmacen() Then
                    RaiseEvent CerrarElControl()
                End If
            End If
            Exit Sub
        End If

        ' A deletion skips ValidarInformacionIntroducida; the control closes only if
        ' BorrarRegistro returns True.
        If pProcesoDeOperacion = 4 Then
            If BorrarRegistro() Then RaiseEvent CerrarElControl()
            Exit Sub
        End If

        ' Modes other than 0, 2, 3, 4 and 7 fall through every branch and do nothing.
        If pProcesoDeOperacion = 7 Then
            RaiseEvent CerrarElControl()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Refills the bank-account grid with one row per account of the warehouse number shown in
    ''' tbAlmacen; the grid is filled row by row rather than bound.
    ''' </summary>
    Private Sub CargarCuentasFinancieras()
        Dim rs As OleDb.OleDbDataReader
        ' ValoresRenglon only sets the number of cells in each new row; its elements are never
        ' assigned, and the real values are written cell by cell afterwards.
        Dim ValoresRenglon(6) As String, i As Integer = 0

        ' The data source is detached first because a DataGridView does not allow Rows.Clear while
        ' it is bound.
        dgvCuentasBancarias.DataSource = Nothing
        dgvCuentasBancarias.Rows.Clear()

        ' The key is taken from the text box, not from pAlmacen, so the grid reflects whatever
        ' number is currently typed.
        rs = oMantAlmacenes.ConsultaCuentasFinancieras(pBaseDeDatos, pServidor, tbAlmacen.Text)

        'Se llena el gridview con la información obtenida en la consulta
        If rs.HasRows Then
            While rs.Read
                ' Because the grid was just emptied, the counter i always equals the index of the
                ' row that was just added. For example, the third account fills row 2.
                dgvCuentasBancarias.Rows.Add(ValoresRenglon)
                dgvCuentasBancarias.Item(0, i).Value = rs!Registro
                dgvCuentasBancarias.Item(1, i).Value = rs!Banco.ToString.Trim
                dgvCuentasBancarias.Item(2, i).Value = rs!Nombre.ToString.Trim
                dgvCuentasBancarias.Item(3, i).Value = rs!RFC.ToString.Trim
                dgvCuentasBancarias.Item(4, i).Value = rs!Cuenta.ToString.Trim
                dgvCuentasBancarias.Item(5, i).Value = ""
                i += 1
            End While
        End If
        rs.Close()
        dgvCuentasBancarias.AutoResizeColumns()
    End Sub
    ''' <summary>
    ''' Builds a fresh table with the schema of EstadosSAT, holding only the states whose Pais
    ''' matches, and binds it to cmbEstados.
    ''' </summary>
    Private Sub CargarEstados(ByVal Pais As String)
        Dim dsEDs As New DataSet
        Dim dtEDsSel As DataTable

        ' Unbinding first drops the previous country's table before the new one is attached.
        cmbEstados.DataSource = Nothing

        dtEDsSel = pDGyCP.Tables("EstadosSAT").Clone
        Dim drE As DataRow() = pDGyCP.Tables("EstadosSAT").Select("Pais='" & Pais & "'")
        For Each rwE As DataRow In drE
            dtEDsSel.ImportRow(rwE)
        Next

        cmbEstados.DataSource = dtEDsSel
        cmbEstados.ValueMember = "Estado"
        cmbEstados.DisplayMember = "Nombre"

    End Sub
    ''' <summary>
    ''' Builds the municipality list from MunicipiosSAT for the pair made of the country selected in
    ''' cmbPaises and the given state.
    ''' </summary>
    Private Sub CargarMunicipios(ByVal Estado As String)
        Dim dsMTS As New DataSet
        Dim dtMTSSel As DataTable = Nothing
        Dim PaisItem = Nothing

        cmbMunicipios.DataSource = Nothing
        cmbMunicipios.DisplayMember = Nothing
        cmbMunicipios.ValueMember = Nothing

        Dim cmbSelection As DataRowView = TryCast(cmbPaises.SelectedItem, DataRowView)
        If cmbSelection IsNot Nothing Then
            PaisItem = cmbSelection.Row("Pais").ToString()
        End If

        dtMTSSel = pDGyCP.Tables("MunicipiosSAT").Clone
        ' Both filter values are trimmed and compared by equality. For example, country "MEX" with
        ' state "JAL" keeps only rows having exactly those two values.
        Dim dr1 As DataRow() = pDGyCP.Tables("MunicipiosSAT").Select("Pais = '" & PaisItem.trim & "' and Estado='" & Estado.Trim & "'")
        For Each rw As DataRow In dr1
            dtMTSSel.ImportRow(rw)
        Next
        ' When nothing matches, the combo is left unbound and empty rather than bound to an empty
        ' table.
        If dtMTSSel.Rows.Count > 0 Then
            cmbMunicipios.DataSource = dtMTSSel
            cmbMunicipios.ValueMember = "Municipio"
            cmbMunicipios.DisplayMember = "Descripcion"
        End If
    End Sub
    ''' <summary>
    ''' Sets the control up for the current pProcesoDeOperacion. The combos are filled before the
    ''' fields are reset, and the stored record is loaded before the mode-specific controls are set.
    ''' </summary>
    Public Sub InicializarControl()
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the slow queries start.
        Application.DoEvents()

        ' Cargando stays True through filling and resetting, so the SelectedIndexChanged cascades
        ' ignore the programmatic changes made there.
        Cargando = True
        'Se cargan los controles del catalogo
        Call LlenarCombos()
        Call LlenarListasDePrecios()

        Call ControlesInicioOperacion()
        Cargando = False

        ' The record is loaded before the mode branches, so modify, delete and consult modes
        ' already show its data.
        If pAlmacen > 0 Then ObtenerRegistroPorDefecto(CInt(pAlmacen))

        If pProcesoDeOperacion = 0 Then 'Busqueda
        ElseIf pProcesoDeOperacion = 2 Then ' Alta
            ControlesAgregaModifica()
            tbAlmacen.Text = 0
            tbAlmacen.Focus()
        ElseIf pProcesoDeOperacion = 3 Then ' Modificación
            ' The mode is 0 only for the duration of ControlesAgregaModifica and is set back to 3
            ' straight after.
            pProcesoDeOperacion = 0
            ControlesAgregaModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 4 Then ' Borrar
            tbAlmacen.Text = pAlmacen
            ' With the mode at 0, btnAceptarClick takes its search branch and only loads the
            ' record. Restoring 4 afterwards makes the user's next Accept perform the deletion.
            pProcesoDeOperacion = 0
            btnAceptarClick()
            Call ControlesBorrar()
            pProcesoDeOperacion = 4
        ElseIf pProcesoDeOperacion = 7 Then ' Consulta
            ' Consult mode only displays the data; Accept in mode 7 just raises CerrarElControl.
            tbAlmacen.Text = pAlmacen
            Call ControlesConsultar()
        End If

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' The countries come from the shared pDGyCP tables. Currencies, taxes and price lists come
    ''' from queries, each loaded into its own DataSet table and bound only when rows exist.
    ''' </summary>
    Private Sub LlenarCombos()
        'Se llena la propiedad DataSource con los datos de la consulta
        Dim rsTMD As OleDb.OleDbDataReader

        ' The country combo is bound only if PaisesSAT exists and has rows; otherwise cmbPaises
        ' stays unbound.
        If pDGyCP.Tables.Contains("PaisesSAT") Then
            If pDGyCP.Tables("PaisesSAT").Rows.Count > 0 Then
                cmbPaises.DataSource = pDGyCP.Tables("PaisesSAT")
                cmbPaises.ValueMember = "Pais"
                cmbPaises.DisplayMember = "Nombre"
            End If
        End If

        rsTMD = oMantTDM.ConsultaTiposDeMonedaSAT(pBaseDeDatos, pServidor)

        'Si existe algun registro en el resultado de la consulta
        If rsTMD.HasRows Then
            'Se afecta al dataset
            dsTDM.Tables.Add("TDM")
            ' Tables.Add throws if dsTDM already holds a table named TDM, so this runs once for
            ' each dataset instance. Load reads the whole reader into the table before it is
            ' closed.
            dsTDM.Tables("TDM").Load(rsTMD)

            'Se asigna el resultado de la consulta al combo
            If dsTDM.Tables("TDM").Rows.Count > 0 Then
                cmbMonedaNacional.DataSource = dsTDM.Tables("TDM")
                cmbMonedaNacional.ValueMember = "Moneda"
                cmbMonedaNacional.DisplayMember = "Descripcion"
            End If
        End If
        rsTMD.Close()


        Dim rsIMP As OleDb.OleDbDataReader

        rsIMP = oMantIMP.ConsultaImpuestosSAT(pBaseDeDatos, pServidor)

        'Si existe algun registro en el resultado de la consulta
        If rsIMP.HasRows Then
            'Se afecta al dataset
            dsIMP.Tables.Add("IMPT")
            dsIMP.Tables("IMPT").Load(rsIMP)

            'Se asigna el resultado de la consulta al combo
            If dsIMP.Tables("IMPT").Rows.Count > 0 Then
                cmbImpuestoZona.DataSource = dsIMP.Tables("IMPT")
                ' The value member is Porcentaje, so SelectedValue of the tax combo is the tax
                ' rate itself, not a key.
                cmbImpuestoZona.ValueMember = "Porcentaje"
                cmbImpuestoZona.DisplayMember = "Descripcion"
            End If
        End If
        rsIMP.Close()


        Dim rsLDP As OleDb.OleDbDataReader

        rsLDP = oMantListasDePrecios.ConsultaListasDePreciosBasica(pBaseDeDatos, pServidor)

        'Si existe algun registro en el resultado de la consulta
        If rsLDP.HasRows Then
            'Se afecta al dataset
            dsLDP.Tables.Add("LDP")
            dsLDP.Tables("LDP").Load(rsLDP)

            'Se asigna el resultado de la consulta al combo
            If dsLDP.Tables("LDP").Rows.Count > 0 Then
                cmbLDPAsignada.DataSource = dsLDP.Tables("LDP")
                cmbLDPAsignada.ValueMember = "Lista"
                cmbLDPAsignada.DisplayMember = "Descripcion"
            End If
        End If
        rsLDP.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the price-list box from the base price-list query, passing False as its last
    ''' argument.
    ''' </summary>
    Private Sub LlenarListasDePrecios()
        Dim rsLdpB As OleDb.OleDbDataReader

        clbListaDePrecios.Items.Clear()

        rsLdpB = mdlDefinicionesGlobales.oMantPorcentajesBase.ConsultaListasDePreciosBase(pBaseDeDatos, pServidor, False)
        If rsLdpB.HasRows Then
            Call MoverDatosListasDePreciosBase(rsLdpB)
        End If
        rsLdpB.Close()
    End Sub
    Private Sub MoverDatosListasDePreciosBase(ByVal rsLDP As OleDb.OleDbDataReader)
        'Si existe algun registro en el resultado de la consulta
        If rsLDP.HasRows Then
            While rsLDP.Read
                ' Each item is text only, made from the list number and its percentage with two
                ' decimals. For example, list 3 at 12.5 shows as "Lista: [3] 12.50".
                clbListaDePrecios.Items.Add("Lista: [" + rsLDP!Lista.ToString.Trim + "] " + Format(rsLDP!Porcentaje, "##0.00"))
            End While
            rsLDP.Close()
        End If
    End Sub
    ''' <summary>
    ''' When the warehouse exists, the form is filled from the first row, the timbres grid is loaded
    ''' and the controls switch to operation mode. Otherwise an error message appears and the form
    ''' stays as it was.
    ''' </summary>
    Private Sub ObtenerRegistroPorDefecto(ByVal NumDeAlmacen As Integer)
        Dim rsAlmacen As OleDb.OleDbDataReader

        rsAlmacen = oMantAlmacenes.ConsultaDatosAlmacen(pBaseDeDatos, pServidor, NumDeAlmacen)

        'Si existe algun registro en el resultado de la consulta
        If rsAlmacen.HasRows Then
            tbAlmacen.Text = pAlmacen
            rsAlmacen.Read()
            Call MoverDatosRSAlFormulario(rsAlmacen)
            Call BuscarInformacionDeTimbres(dgvTimbres)
            Call ControlesEnOperacion()
        Else
            MsgBox("No existe el registro solicitado.", MsgBoxStyle.Critical, "ERROR AL OBTENER INFORMACION")
        End If
        rsAlmacen.Close()
    End Sub
    ''' <summary>
    ''' Classifies the RFC by its length once hyphens are removed: 12 characters shows PERSONA MORAL
    ''' and 13 shows PERSONA FISICA. For example, "ABC-010101-XY1" becomes 12 characters, so it is
    ''' moral. Any other length clears the label.
    ''' </summary>
    Private Sub VerificaTipoDePersonaSAT()
        Dim Resultado As String
        If tbRFC.Text.Trim > "" Then
            Resultado = Replace(tbRFC.Text.Trim, "-", "")
            ' A value made only of hyphens, such as "--", is empty once they are removed and
            ' clears the label.
            If Resultado.Trim.Length = 0 Then
                lblPersonaFM.Text = ""
            ElseIf Resultado.Trim.Length = 12 Then
                lblPersonaFM.Text = "PERSONA MORAL"
                lblPersonaFM.ForeColor = Color.Green
            ElseIf Resultado.Trim.Length = 13 Then
                lblPersonaFM.Text = "PERSONA FISICA"
                lblPersonaFM.ForeColor = Color.Blue
            Else
                lblPersonaFM.Text = ""
            End If
        Else
            lblPersonaFM.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns the control to its search state: only the warehouse number, the search button and
    ''' Accept stay usable, and every other field is disabled and blanked.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbAlmacen.Enabled = True
        tbAlmacen.Text = 0
        btnBuscar.Enabled = True

        tbNombre.Enabled = False
        tbNombre.Text = ""

        Call ControlesInicioOperacionTabGenerales()
        Call ControlesInicioOperacionTabConsecutivos()
        Call ControlesInicioOperacionConfiguracion()
        Call ControlesInicioOperacionVarios()
        Call ControlesInicioOperacionSAT()

        ' Emisor is preselected and Expedidor unchecked, so ValidarInformacionIntroducida skips
        ' the issuing-warehouse rules until the user changes the choice.
        rbtnEmisor.Enabled = False
        rbtnEmisor.Checked = True
        rbtnExpedidor.Enabled = False
        rbtnExpedidor.Checked = False
        tbAlmacenExpedidor.Enabled = False
        tbAlmacenExpedidor.Text = ""

        btnAceptar.Visible = True
        btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' Disables and blanks the general-data fields. The postal code is reset to "00000". tbPrefijo
    ''' and tbObservaciones are blanked but their Enabled state is not changed.
    ''' </summary>
    Private Sub ControlesInicioOperacionTabGenerales()
        tbRFC.Enabled = False
        tbRFC.Text = ""

        tbRegimenDeCapital.Enabled = False
        tbRegimenDeCapital.Text = ""

        tbCalle.Enabled = False
        tbCalle.Text = ""

        tbNoExterior.Enabled = False
        tbNoExterior.Text = ""

        tbNoInterior.Enabled = False
        tbNoInterior.Text = ""

        tbColonia.Enabled = False
        tbColonia.Text = ""

        tbLocalidad.Enabled = False
        tbLocalidad.Text = ""

        tbReferencia.Enabled = False
        tbReferencia.Text = ""

        cmbPaises.Enabled = False
        ' Setting SelectedIndex to -1 raises SelectedIndexChanged, but the handlers act only on
        ' indexes of 0 or more, so no cascade is triggered.
        cmbPaises.SelectedIndex = -1

        cmbEstados.Enabled = False
        cmbEstados.SelectedIndex = -1

        cmbMunicipios.Enabled = False
        cmbMunicipios.SelectedIndex = -1

        tbCodigoPostal.Enabled = False
        tbCodigoPostal.Text = "00000"

        tbTelefono.Enabled = False
        tbTelefono.Text = ""

        tbMovil.Enabled = False
        tbMovil.Text = ""

        tbFax.Enabled = False
        tbFax.Text = ""

        tbPrefijo.Text = ""
        tbObservaciones.Text = ""

        tbContacto.Enabled = False
        tbContacto.Text = ""

        tbPaginaWeb.Enabled = False
        tbPaginaWeb.Text = ""

        tbEMail1.Enabled = False
        tbEMail1.Text = ""

        tbEMail2.Enabled = False
        tbEMail2.Text = ""

        dtpFechaDeInicio.Enabled = False
        dtpFechaDeInicio.Value = Now

        btnImagenDeArchivo.Enabled = False
        btnQuitarImagen.Enabled = False

        tbListaSeleccionada.Enabled = False
        tbListaSeleccionada.Text = 0
        clbListaDePrecios.Enabled = False
        clbListaDePrecios.Items.Clear()
    End Sub
    ''' <summary>
    ''' Disables every folio counter and series box, then resets the counters to 0 and the series to
    ''' empty text.
    ''' </summary>
    Private Sub ControlesInicioOperacionTabConsecutivos()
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

        tbConsecutivoCotizaciones.Text = 0
        tbConsecutivoVentas.Text = 0
        tbConsecutivoPedidos.Text = 0

        tbDevolucionesProveedor.Text = 0

        tbConsecutivoTraspasos.Text = 0

        tbConsecutivoFacturas.Text = 0
        tbSerieFacturas.Text = ""

        tbConsecutivoNDC.Text = 0
        tbSerieNDC.Text = ""

        tbConsecutivoCDP.Text = 0
        tbSerieCDP.Text = ""

        tbConsecutivoTraslados.Text = 0
        tbSerieTraslados.Text = ""

        tbConsecutivoRetenciones.Text = 0
        tbSerieRetenciones.Text = ""
    End Sub


End Class
