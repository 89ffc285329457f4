''' <summary>
''' Lets staff look up, add, edit, view and delete a supplier credit note, depending on the mode
''' code in pProcesoDeOperacion. The host sets the WriteOnly properties and then calls
''' InicializarControl, which clears the fields, binds the document-type and currency combos, and
''' then works by mode. For modes 3, 4 and 5 it loads the record by briefly switching to mode 0 and
''' calling btnAceptarClick, which fills the form through MoverDatosRsAFormulario. The Aceptar
''' button later calls btnAceptarClick again: mode 2 validates and inserts, 3 validates and updates,
''' 4 confirms and deletes, and 5 only closes. All database work goes through the single oMantNDCP
''' instance, and CerrarElControl tells the host when the control is done.
''' </summary>
Public Class ucNotaDeCreditoP
    ''' <summary>
    ''' Server and database names passed as the first arguments to every data-access call in this
    ''' class, so they must be set before InicializarControl runs.
    ''' </summary>
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""

    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' National currency code, "MXN" unless the host sets MonedaNacional. A loaded record's Moneda
    ''' is compared with it, and it is sent as the currency when the national-currency box is
    ''' checked on save.
    ''' </summary>
    Private pMonedaNacional As String = "MXN"

    Private pUsuario As String = ""
    Private pIdNDC As Integer = 0
    ''' <summary>
    ''' Mode code that picks the branch in btnAceptarClick, InicializarControl and MuestraBotones: 0
    ''' loads a record, 2 adds, 3 modifies, 4 deletes, 5 views. InicializarControl briefly sets it
    ''' to 0 and then restores it.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' Declared without a type, so it holds whatever the host or the supplier-lookup handlers
    ''' assign. CInt is applied to it when it is passed to the load and delete calls.
    ''' </summary>
    Private pProveedor = Nothing
    Private pProveedorNombre = Nothing

    ''' <summary>
    ''' Passed to BuscarNombreDelProveedor together with RegimenFiscal and PersonaFoM when a
    ''' supplier code is confirmed with Enter.
    ''' </summary>
    Private RFC As String = Nothing
    Private RegimenFiscal As Integer
    Private PersonaFoM As String = Nothing

    ''' <summary>
    ''' Currency and exchange rate chosen in chbMonedaNacional_CheckedChanged. Saving reads the
    ''' combo and tbTipoCambio instead of these fields.
    ''' </summary>
    Private pMonSel As String = Nothing
    Private pTdCSel As Decimal = 1
    ''' <summary>
    ''' File name, without folder, of the PDF to store. It is set either by btnPDFDeArchivo_Click
    ''' after copying the file into the application folder or from NombrePDF of a loaded record.
    ''' Nothing means there is no PDF to upload or show.
    ''' </summary>
    Private ArchivoPDF = Nothing
    Private ArchivoXML = Nothing
    Private RutaPDF = Nothing
    Private RutaXML = Nothing

    ''' <summary>
    ''' Single data-access object shared by the load, insert, update, delete and PDF-upload calls.
    ''' </summary>
    Private oMantNDCP As New clsGARLERA7N.clsMantNDCProveedor
    ''' <summary>
    ''' Reader returned by the last DatosNDCProveedor call in btnAceptarClick. Its rows are copied
    ''' into a DataSet before the form is filled.
    ''' </summary>
    Private rsDocumentos As OleDb.OleDbDataReader = Nothing

    ''' <summary>
    ''' Raised after a successful insert or update, after a confirmed delete whether or not it
    ''' succeeded, and on Aceptar in view mode.
    ''' </summary>
    Public Event CerrarElControl()

    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores the DataSet that InicializarControl searches for a "TDD" table to fill the
    ''' document-type combo. It must be set before InicializarControl is called.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal Value As String)
            pMonedaNacional = Value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property
    ''' <summary>
    ''' Id of the record to load in modes 3, 4 and 5. BorrarRegistro also uses this value, not the
    ''' text box, as the id to delete.
    ''' </summary>
    Public WriteOnly Property IdNDC() As Integer
        Set(ByVal Value As Integer)
            pIdNDC = Value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property
    Public WriteOnly Property Proveedor()
        Set(ByVal Value)
            pProveedor = Value
        End Set
    End Property
    Public WriteOnly Property ProveedorNombre()
        Set(ByVal Value)
            pProveedorNombre = Value
        End Set
    End Property
    ''' <summary>
    ''' Toggles between the national currency and a foreign one picked from cmbMoneda. This also
    ''' fires when code changes Checked, for example while MoverDatosRsAFormulario loads a
    ''' foreign-currency record, so the rate lookup and its message box appear then too.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' Clearing the selection means a later save with the box checked cannot pick up a
            ' stale foreign currency from the combo.
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True
            pMonSel = pMON
            pTdCSel = 1
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' Always starts from the first currency in the list. That item's SelectedValue is the
            ' currency whose latest rate is then requested.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0

            tbMonedaNacional.Visible = False

            If cmbMoneda.Items.Count > 0 Then
                Dim rsTdC As OleDb.OleDbDataReader = Nothing
                Dim oTdC As New clsALVIVIO.clsMantHistoricoMonedas
                rsTdC = oTdC.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)
                ' With no rate rows, pMonSel and pTdCSel keep their earlier values, and those are
                ' what the message and tbTipoCambio show.
                If rsTdC.HasRows Then
                    rsTdC.Read()

                    Dim FechaTC = rsTdC.Item("Fecha")
                    Dim HoraTC = rsTdC.Item("Hora")
                    Dim VCTC As Decimal = rsTdC.Item("ValorDeCompra")
                    Dim VVTC As Decimal = rsTdC.Item("ValorDeVenta")
                    Dim VPTC As Decimal = rsTdC.Item("ValorPromedio")
                    pMonSel = rsTdC.Item("Moneda").ToString.Trim

                    ' The row's flags choose which rate to use, checked in this order: purchase
                    ' value, then sale value, then average value. If no flag is set, pTdCSel keeps
                    ' its earlier value.
                    If CBool(rsTdC.Item("UsarVC")) = True Then
                        pTdCSel = rsTdC.Item("ValorDeCompra")
                    ElseIf CBool(rsTdC.Item("UsarVV")) = True Then
                        pTdCSel = rsTdC.Item("ValorDeVenta")
                    ElseIf CBool(rsTdC.Item("UsarVP")) = True Then
                        pTdCSel = rsTdC.Item("ValorPromedio")
                    End If
                End If
                rsTdC.Close()

                ' The format gives two to four decimals with group separators, so a rate of
                ' 19.87654 shows as "19.8765" and 1234.5 as "1,234.50".
                MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." + vbCrLf + vbCrLf + "Moneda seleccionada [" + pMonSel.Trim() + "]. TipoDeCambio [" + Format(pTdCSel, "###,###,###,##0.00##") + "]", vbExclamation, "VENTA EN MONEDA EXTRANJERA")
                ' tbTipoCambio is read-only, so this line and MoverDatosRsAFormulario are the only
                ' places shown that put a foreign rate into it. Saving reads the rate back from
                ' this text.
                tbTipoCambio.Text = Format(pTdCSel, "###,###,###,##0.00##")
            Else
                pMonSel = pMON
                pTdCSel = 1
            End If
        End If
    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    ''' <summary>
    ''' Opens the shared search dialog against the supplier table and copies the chosen key and name
    ''' into the supplier boxes.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        Dim dlgBuscar As New frmBuscar

        With dlgBuscar
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.TablaOVista = "AVI010PRV"
            .UcBuscar1.CampoLlave = "Proveedor"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = "Fotografia"

            ' ShowDialog cannot be called on a form that is already visible, so the dialog is
            ' hidden before it is shown modally.
            .Visible = False
            .ShowDialog(Me)

            Try
                ' Only a numeric Registro greater than zero counts as a selection. Cancelling or
                ' choosing nothing leaves the current supplier unchanged, and an exception while
                ' reading the result clears both boxes.
                If IsNumeric(.UcBuscar1.Registro) Then
                    If .UcBuscar1.Registro > 0 Then
                        ' Setting the code fires tbProveedor_TextChanged, which stores the new
                        ' code in pProveedor.
                        tbProveedor.Text = .UcBuscar1.Registro
                        tbProveedorNombre.Text = .UcBuscar1.Descripcion
                    End If
                End If
            Catch ex As Exception
                tbProveedor.Text = ""
                tbProveedorNombre.Text = ""
            End Try
        End With

        dlgBuscar.Dispose()
    End Sub
    Private Sub btnVerVentaDeAplicacion_Click(sender As Object, e As EventArgs) Handles btnVerPagoDeAplicacion.Click

    End Sub
    Private Sub btnMostrarPDF_Click(sender As Object, e As EventArgs) Handles btnMostrarPDF.Click
        Dim Carpeta As String = Application.StartupPath
        Dim root As String = System.IO.Path.Combine(Carpeta, ArchivoPDF)
        Dim Aslideshow As Boolean = System.IO.File.Exists(root)

    End Sub
    ''' <summary>
    ''' Lets the user pick a PDF and copies it into the application startup folder, where
    ''' LevantaArchivosPDF later reads it by the name kept in ArchivoPDF.
    ''' </summary>
    Private Sub btnPDFDeArchivo_Click(sender As Object, e As EventArgs) Handles btnPDFDeArchivo.Click
        Dim vRutaPDF = Nothing

        With ofd
            .Filter = "Archivos PDF *.pdf|*.pdf"
            .FilterIndex = 1
            .FileName = ""
            If .ShowDialog() <> DialogResult.OK Then Exit Sub

            ' SafeFileName is the name without its folder. RutaPDF is the full path with that name
            ' removed, so "C:\docs\nota.pdf" gives "C:\docs\".
            ArchivoPDF = .SafeFileName
            RutaPDF = Replace(.FileName, ArchivoPDF.trim, "")
            vRutaPDF = .FileName
        End With

        ' If the copy fails, the exception is caught and the handler ends without a message, while
        ' ArchivoPDF keeps the chosen name.
        Try
            System.IO.File.Copy(vRutaPDF, System.IO.Path.Combine(Application.StartupPath, ArchivoPDF), True)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnQuitarImagen_Click(sender As Object, e As EventArgs) Handles btnQuitarPDF.Click

    End Sub
    ''' <summary>
    ''' Shared highlight for the free-text boxes. Because sender is late-bound, BackColor and
    ''' SelectAll are resolved at run time, and any failure is swallowed.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbSFactura.GotFocus, tbNFactura.GotFocus, mtbUUID.GotFocus, tbProveedor.GotFocus, tbImporteDeLaNota.GotFocus, tbDescripcionNDC.GotFocus
        Try
            sender.backcolor = Drawing.Color.Yellow
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub chbMonedaNacional_GotFocus(sender As Object, e As EventArgs) Handles chbMonedaNacional.GotFocus
        Try
            chbMonedaNacional.BackColor = Drawing.Color.Yellow
        Catch ex As Exception

        End Try
    End Sub
    Private Sub dtpFecha_GotFocus(sender As Object, e As EventArgs) Handles dtpFecha.GotFocus
        Try
            dtpFecha.BackColor = Drawing.Color.Yellow
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The combo itself is not recolored. Its surrounding panel turns yellow instead, and
    ''' cmbTipoDeDocumento_LostFocus restores the panel's designer color ActiveCaption.
    ''' </summary>
    Private Sub cmbTipoDeDocumento_GotFocus(sender As Object, e As EventArgs) Handles cmbTipoDeDocumento.GotFocus
        Try
            pnlDocumento.BackColor = Drawing.Color.Yellow
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Asc(UCase(...)) turns the key into a character code. Enter (13) always passes; any other key
    ''' goes through oProcGenerales.SoloNumeros, and a result of 0 swallows it.
    ''' </summary>
    Private Sub tbImporteDeLaNota_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbImporteDeLaNota.KeyPress
        Dim propercase As Short = Asc(UCase(e.KeyChar))

        If propercase <> 13 Then
            propercase = oProcGenerales.SoloNumeros(propercase, True)

            If propercase = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter with a positive numeric code looks up the supplier's name and fiscal data and stores
    ''' the code and name in the fields. Other keys are filtered like the amount field, but with
    ''' False as the second argument to SoloNumeros.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        Dim propercase As Short = Asc(UCase(e.KeyChar))
        Dim iProveedorSel As Integer = 0

        If IsNumeric(tbProveedor.Text) Then
            iProveedorSel = CInt(tbProveedor.Text)
        End If

        If propercase = 13 Then
            If iProveedorSel > 0 Then
                Cursor = Cursors.WaitCursor

                tbProveedorNombre.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, CInt(iProveedorSel), RFC, RegimenFiscal, PersonaFoM)

                pProveedor = iProveedorSel
                pProveedorNombre = tbProveedorNombre.Text

                Cursor = Cursors.Default
            End If
        Else
            propercase = oProcGenerales.SoloNumeros(propercase, False)

            If propercase = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Undoes the yellow highlight set by CamposAlfanumericos_GotFocus, for the same set of
    ''' controls.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbSFactura.LostFocus, tbNFactura.LostFocus, mtbUUID.LostFocus, tbProveedor.LostFocus, tbImporteDeLaNota.LostFocus, tbDescripcionNDC.LostFocus
        Try
            sender.backcolor = System.Drawing.SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub
    Private Sub chbMonedaNacional_LostFocus(sender As Object, e As EventArgs) Handles chbMonedaNacional.LostFocus
        Try
            chbMonedaNacional.BackColor = System.Drawing.SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub
    Private Sub dtpFecha_LostFocus(sender As Object, e As EventArgs) Handles dtpFecha.LostFocus
        Try
            dtpFecha.BackColor = System.Drawing.SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbTipoDeDocumento_LostFocus(sender As Object, e As EventArgs) Handles cmbTipoDeDocumento.LostFocus
        Try
            pnlDocumento.BackColor = System.Drawing.SystemColors.ActiveCaption
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The button's text holds the applied purchase id from the loaded record. It is enabled only
    ''' when that text is a positive integer, so "", "0" or non-numeric text disables it.
    ''' </summary>
    Private Sub btnVerPagoDeAplicacion_TextChanged(sender As Object, e As EventArgs) Handles btnVerPagoDeAplicacion.TextChanged
        Dim iCIE As Integer

        If IsNumeric(btnVerPagoDeAplicacion.Text) Then iCIE = CInt(btnVerPagoDeAplicacion.Text)

        If iCIE > 0 Then
            btnVerPagoDeAplicacion.Enabled = True
        Else
            btnVerPagoDeAplicacion.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Fires on every keystroke, so typing "12" stores 1 and then 12 in pProveedor. The name box is
    ''' left as it was until Enter runs the lookup, and it is cleared when the text stops being a
    ''' positive number.
    ''' </summary>
    Private Sub tbProveedor_TextChanged(sender As Object, e As EventArgs) Handles tbProveedor.TextChanged
        Dim iProveedorSel As Integer = 0

        If IsNumeric(tbProveedor.Text) Then iProveedorSel = CInt(tbProveedor.Text)

        If iProveedorSel > 0 Then
            pProveedor = iProveedorSel
            pProveedorNombre = tbProveedorNombre.Text
        Else
            tbProveedorNombre.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Acts on the current mode. InicializarControl also calls this directly in mode 0 to load a
    ''' record, so the id must already be in tbIdNDC and the supplier in pProveedor.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim TieneVentas As Integer = 0

        ' The id of the credit note to load is read from the hidden tbIdNDC box. An empty or
        ' non-numeric value gives 0, and then nothing is loaded.
        If IsNumeric(tbIdNDC.Text) Then TieneVentas = CInt(tbIdNDC.Text)

        If pProcesoDeOperacion = 0 Then
            If TieneVentas > 0 Then
                ' The record is looked up by supplier and id together, so pProveedor must hold the
                ' supplier's code before loading.
                rsDocumentos = oMantNDCP.DatosNDCProveedor(pBaseDeDatos, pServidor, CInt(pProveedor), CInt(TieneVentas))
                If rsDocumentos.HasRows Then
                    ' The reader is copied into a DataSet table named "NDC", the table name
                    ' MoverDatosRsAFormulario looks for.
                    Dim dsDocumentos As DataSet = New DataSet
                    dsDocumentos.Tables.Add("NDC")
                    dsDocumentos.Tables("NDC").Load(rsDocumentos)

                    MoverDatosRsAFormulario(dsDocumentos)
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    rsDocumentos.Close()
                End If
            End If
        ElseIf pProcesoDeOperacion = 2 Then
            If ValidarInformacionIntroducida() = True Then

                Dim iNDC As Long = GrabarRegistro()

                ' GrabarRegistro returns the new id, or 0 when the insert did not report "OK", in
                ' which case the control stays open.
                If iNDC > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If

        ElseIf pProcesoDeOperacion = 3 Then
            If ValidarInformacionIntroducida() = True Then
                Dim iDC As Long = RegrabarRegistro()

                If iDC > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If

        ElseIf pProcesoDeOperacion = 4 Then
            If MsgBox("La nota de crédito será eliminada de la base de datos. Desea continuar..?", vbQuestion + vbYesNo + vbDefaultButton2, "BORRAR NOTA DE CREDITO") = vbYes Then
                ' BorrarRegistro returns 0 on success and 1 on failure. The control closes either
                ' way once the user has confirmed.
                If BorrarRegistro() = 1 Then
                    MsgBox("Ocurrio un error al borrar la nota de credito. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR NOTA DE CREDITO")
                End If

                RaiseEvent CerrarElControl()
            End If
        ElseIf pProcesoDeOperacion = 5 Then
            RaiseEvent CerrarElControl()
        End If
    End Sub
    ''' <summary>
    ''' Resets the input fields for a new record. Unlike ControlesInicioOperacion, it keeps the
    ''' supplier boxes, so a supplier set by InicializarControl survives into add mode.
    ''' </summary>
    Private Sub ControlesAgrega()
        tbDescripcionNDC.Text = ""
        ' An empty id makes GrabarRegistro start from 0, so a failed insert returns 0 and the
        ' control does not close.
        tbIdNDC.Text = ""

        dtpFecha.Value = Now()
        cmbTipoDeDocumento.SelectedIndex = -1
        tbSFactura.Text = ""
        tbNFactura.Text = ""

        ' Setting Checked to True when it is already True raises no CheckedChanged, so the
        ' currency fields are also reset here directly.
        chbMonedaNacional.Checked = True
        tbMonedaNacional.Text = "MXN"
        cmbMoneda.Enabled = False
        cmbMoneda.SelectedIndex = -1
        tbTipoCambio.Text = "1.00"
        mtbUUID.Text = ""

        tbImporteDeLaNota.Text = "0.00"

        btnVerPagoDeAplicacion.Text = ""
        btnVerPagoDeAplicacion.Enabled = False

        btnMostrarPDF.Enabled = False
        btnMostrarPDF.BackColor = Drawing.Color.OrangeRed
    End Sub
    ''' <summary>
    ''' Runs after the record has been loaded. It overrides the Enabled state that
    ''' btnVerPagoDeAplicacion_TextChanged set during loading, and it keeps the supplier fixed
    ''' because the supplier is sent with the id to RegrabarNDCProveedor.
    ''' </summary>
    Private Sub ControlesModifica()
        tbProveedor.Enabled = False
        tbProveedorNombre.Enabled = False
        tbDescripcionNDC.Enabled = True
        tbIdNDC.Enabled = True
        dtpFecha.Enabled = True
        cmbTipoDeDocumento.Enabled = True
        tbSFactura.Enabled = True
        tbNFactura.Enabled = True

        chbMonedaNacional.Enabled = True
        mtbUUID.Enabled = True

        tbImporteDeLaNota.Enabled = True

        btnVerPagoDeAplicacion.Enabled = True
        ' Here only a Nothing name disables Mostrar PDF, while the view and delete layouts also
        ' require a non-blank name.
        If IsNothing(ArchivoPDF) = True Then
            btnMostrarPDF.Enabled = False
        Else
            btnMostrarPDF.Enabled = True
        End If
        btnPDFDeArchivo.Enabled = True
        btnQuitarPDF.Enabled = True
    End Sub
    ''' <summary>
    ''' Read-only layout for view mode. Only Mostrar PDF can stay enabled, and only when the loaded
    ''' record supplied a non-blank PDF name.
    ''' </summary>
    Private Sub ControlesConsultar()
        tbProveedor.Enabled = False
        tbProveedorNombre.Enabled = False
        tbDescripcionNDC.Enabled = False
        tbIdNDC.Enabled = False
        dtpFecha.Enabled = False
        cmbTipoDeDocumento.Enabled = False
        tbSFactura.Enabled = False
        tbNFactura.Enabled = False

        chbMonedaNacional.Enabled = False
        mtbUUID.Enabled = False

        tbImporteDeLaNota.Enabled = False

        btnVerPagoDeAplicacion.Enabled = False
        If Not IsNothing(ArchivoPDF) AndAlso ArchivoPDF.ToString.Trim.Length > 0 Then
            btnMostrarPDF.Enabled = True
        Else
            btnMostrarPDF.Enabled = False
        End If
        btnPDFDeArchivo.Enabled = False
        btnQuitarPDF.Enabled = False
    End Sub
    ''' <summary>
    ''' Same read-only layout as view mode. The record stays visible while the user confirms the
    ''' delete with Aceptar.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbProveedor.Enabled = False
        tbProveedorNombre.Enabled = False
        tbDescripcionNDC.Enabled = False
        tbIdNDC.Enabled = False
        dtpFecha.Enabled = False
        cmbTipoDeDocumento.Enabled = False
        tbSFactura.Enabled = False
        tbNFactura.Enabled = False

        chbMonedaNacional.Enabled = False
        mtbUUID.Enabled = False

        tbImporteDeLaNota.Enabled = False

        btnVerPagoDeAplicacion.Enabled = False
        If Not IsNothing(ArchivoPDF) AndAlso ArchivoPDF.ToString.Trim.Length > 0 Then
            btnMostrarPDF.Enabled = True
        Else
            btnMostrarPDF.Enabled = False
        End If
        btnPDFDeArchivo.Enabled = False
        btnQuitarPDF.Enabled = False
    End Sub
    ''' <summary>
    ''' Full reset used at the start of InicializarControl, including the supplier boxes, before any
    ''' mode-specific setup.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbProveedor.Text = ""
        tbProveedorNombre.Text = ""
        tbDescripcionNDC.Text = ""
        tbIdNDC.Text = ""

        dtpFecha.Value = Now()
        cmbTipoDeDocumento.SelectedIndex = -1
        tbSFactura.Text = ""
        tbNFactura.Text = ""

        chbMonedaNacional.Checked = True
        tbMonedaNacional.Text = "MXN"
        cmbMoneda.Enabled = False
        cmbMoneda.SelectedIndex = -1
        tbTipoCambio.Text = "1.00"
        mtbUUID.Text = ""

        tbImporteDeLaNota.Text = "0.00"

        btnVerPagoDeAplicacion.Text = ""
        btnVerPagoDeAplicacion.Enabled = False

        btnMostrarPDF.Enabled = False
        btnMostrarPDF.BackColor = Drawing.Color.OrangeRed
    End Sub
    ''' <summary>
    ''' Entry point the host calls after setting the properties. The order matters: the
    ''' document-type and currency combos are bound before a record is loaded, so the loaded
    ''' SelectedValue can match an item.
    ''' </summary>
    Public Sub InicializarControl()
        ControlesInicioOperacion()

        Try
            ' A missing or non-numeric supplier code is ignored. Any error while copying the
            ' supplier values is swallowed so initialization continues.
            If IsNumeric(pProveedor) Then
                If pProveedor > 0 Then
                    tbProveedor.Text = pProveedor
                End If
            End If

            If Not IsNothing(pProveedorNombre) Then
                tbProveedorNombre.Text = pProveedorNombre.Trim
            End If

        Catch ex As Exception

        End Try

        If pDGyCP.Tables.Contains("TDD") Then
            If pDGyCP.Tables("TDD").Rows.Count > 0 Then
                Dim dvDOC As New DataView(pDGyCP.Tables("TDD"))
                ' Only document types flagged MostrarEnCompras appear. The list shows Descripcion
                ' and saves TipoDeDocumento.
                dvDOC.RowFilter = "MostrarEnCompras=true"

                cmbTipoDeDocumento.DataSource = dvDOC
                cmbTipoDeDocumento.ValueMember = "TipoDeDocumento"
                cmbTipoDeDocumento.DisplayMember = "Descripcion"
                ' Binding a data source selects the first row, so the selection is cleared again
                ' so that the user or the loaded record must choose one.
                cmbTipoDeDocumento.SelectedIndex = -1
            End If
        End If

        LLenarComboDeMonedas(cmbMoneda)
        tbMonedaNacional.Text = pMON
        tbTipoCambio.Text = "1.00"
        chbMonedaNacional.Checked = True

        If pProcesoDeOperacion = 0 Then

        ElseIf pProcesoDeOperacion = 2 Then
            ControlesAgrega()
        ElseIf pProcesoDeOperacion = 3 Then
            tbIdNDC.Text = pIdNDC
            ' Switching to mode 0 makes btnAceptarClick take its load branch. The real mode is
            ' restored after the layout is applied, so the next Aceptar click updates, deletes or
            ' closes.
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 4 Then
            tbIdNDC.Text = pIdNDC
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 4
        ElseIf pProcesoDeOperacion = 5 Then
            tbIdNDC.Text = pIdNDC
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesConsultar()
            pProcesoDeOperacion = 5
        End If
    End Sub
    ''' <summary>
    ''' Copies the first row of table "NDC" into the controls. A DataSet without that table, or with
    ''' an empty one, leaves the form as it was.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal dsData As DataSet)
        If dsData.Tables.Contains("NDC") Then
            If dsData.Tables("NDC").Rows.Count > 0 Then
                Dim ndc As DataRow = dsData.Tables("NDC").Rows(0)

                tbProveedor.Text = ndc.Item("Proveedor").ToString.Trim
                tbProveedorNombre.Text = ndc.Item("Nombre").ToString.Trim
                tbDescripcionNDC.Text = ndc.Item("Descripcion").ToString.Trim
                tbIdNDC.Text = ndc.Item("IdNDCE").ToString.Trim

                If Not IsDBNull(ndc.Item("Fecha")) Then
                    dtpFecha.Value = CDate(ndc.Item("Fecha"))
                Else
                    ' A record without a date shows the picker's minimum date instead of failing
                    ' on a DBNull conversion.
                    dtpFecha.Value = dtpFecha.MinDate
                End If

                If Not IsDBNull(ndc.Item("TipoDeDocumento")) Then
                    cmbTipoDeDocumento.SelectedValue = ndc.Item("TipoDeDocumento")
                Else
                    cmbTipoDeDocumento.SelectedIndex = -1
                End If
                tbSFactura.Text = ndc.Item("SFactura").ToString.Trim
                tbNFactura.Text = ndc.Item("NFactura").ToString.Trim

                If ndc.Item("Moneda") = pMonedaNacional Then
                    chbMonedaNacional.Checked = True
                Else
                    ' Unchecking fires chbMonedaNacional_CheckedChanged, which looks up today's
                    ' rate and shows its message. The stored currency is then selected, and the
                    ' next line replaces that rate with the record's own.
                    chbMonedaNacional.Checked = False
                    cmbMoneda.SelectedValue = ndc.Item("Moneda").ToString.Trim
                End If
                ' Shows two to six decimals: a stored rate of 17.123456 shows as "17.123456" and
                ' 1500 as "1,500.00".
                tbTipoCambio.Text = Format(ndc.Item("TipoCambio"), "###,###,###,##0.00####")
                mtbUUID.Text = ndc.Item("UUID").ToString.Trim

                tbImporteDeLaNota.Text = Format(ndc.Item("Valor"), "###,###,###,##0.00####")

                ' A database null is a DBNull object, not Nothing, so it takes the Else branch and
                ' its ToString gives "". That empty text then leaves the button disabled through
                ' btnVerPagoDeAplicacion_TextChanged.
                If IsNothing(ndc.Item("IdCompraE")) Then
                    btnVerPagoDeAplicacion.Text = ""
                Else
                    btnVerPagoDeAplicacion.Text = ndc.Item("IdCompraE").ToString.Trim
                End If

                ' The record's flag decides the Mostrar PDF color and whether ArchivoPDF gets the
                ' stored name. With the flag off, ArchivoPDF is set to Nothing, so a later update
                ' uploads no file unless one is picked again.
                If CBool(ndc.Item("PDFCargado")) = True Then
                    btnMostrarPDF.Enabled = True
                    btnMostrarPDF.BackColor = Drawing.Color.LightGreen

                    ArchivoPDF = ndc.Item("NombrePDF").ToString.Trim
                Else
                    btnMostrarPDF.Enabled = False
                    btnMostrarPDF.BackColor = Drawing.Color.OrangeRed

                    ArchivoPDF = Nothing
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 when the delete procedure's first row says "OK", and 1 for any other result or for
    ''' no rows.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim Exito As Integer = 0
        Dim rsNDCP As OleDb.OleDbDataReader = Nothing

        rsNDCP = oMantNDCP.BorrarNDCProveedor(pBaseDeDatos, pServidor, CInt(pProveedor), pIdNDC)

        If rsNDCP.HasRows Then
            rsNDCP.Read()
            If rsNDCP.Item("Resultado") = "OK" Then
                Exito = 0
            Else
                Exito = 1
            End If
        Else
            Exito = 1
        End If

        rsNDCP.Close()
        Return Exito
    End Function
    ''' <summary>
    ''' Sends the form's values to the insert procedure and returns the new id, or 0 when nothing
    ''' was saved. Blank text fields are sent as Nothing rather than as empty strings.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim rsNDCP As OleDb.OleDbDataReader = Nothing
        Dim ProveedorAG As Integer = 0
        Dim DescripcionAG As Object = Nothing
        Dim IdNDCAG As Decimal = 0
        Dim FechaAG As Date = Nothing
        Dim TDocumentoAG As Object = Nothing
        Dim FacturaAG As Object = Nothing
        Dim NFacturaAG As Object = Nothing
        Dim MonedaAG As Object = Nothing
        Dim TipoCambioAG As Decimal = 1
        Dim UUIDAG As Object = Nothing
        Dim ValorAG As Decimal = 0
        Dim CIFAG As Integer = 0

        If IsNumeric(tbProveedor.Text) Then ProveedorAG = CInt(tbProveedor.Text)
        If tbDescripcionNDC.Text.Trim.Length > 0 Then DescripcionAG = tbDescripcionNDC.Text.Trim
        If IsNumeric(tbIdNDC.Text) Then IdNDCAG = CDec(tbIdNDC.Text)
        FechaAG = dtpFecha.Value
        TDocumentoAG = cmbTipoDeDocumento.SelectedValue
        If tbSFactura.Text.Trim.Length > 0 Then FacturaAG = tbSFactura.Text.Trim
        If tbNFactura.Text.Trim.Length > 0 Then NFacturaAG = tbNFactura.Text.Trim
        If chbMonedaNacional.Checked Then
            MonedaAG = pMonedaNacional
        Else
            MonedaAG = cmbMoneda.SelectedValue
        End If
        ' The rate text may include group separators from Format, such as "1,234.50". Text that is
        ' not numeric leaves the rate at 1.
        If IsNumeric(tbTipoCambio.Text) Then TipoCambioAG = CDec(tbTipoCambio.Text)
        If mtbUUID.Text.Trim.Length > 0 Then UUIDAG = mtbUUID.Text.Trim
        If IsNumeric(tbImporteDeLaNota.Text) Then ValorAG = CDec(tbImporteDeLaNota.Text)
        If IsNumeric(btnVerPagoDeAplicacion.Text) Then CIFAG = CInt(btnVerPagoDeAplicacion.Text)
        rsNDCP = oMantNDCP.GrabarNDCProveedor(pBaseDeDatos, pServidor, ProveedorAG, DescripcionAG, FechaAG, TDocumentoAG, FacturaAG, NFacturaAG, MonedaAG, TipoCambioAG, UUIDAG, ValorAG, pUsuario)

        If rsNDCP.HasRows Then
            rsNDCP.Read()

            If rsNDCP.Item("Resultado") = "OK" Then
                ' The new id comes from the procedure's IdNDCE column and is written to the hidden
                ' id box before the PDF is uploaded under that id.
                IdNDCAG = CDec(rsNDCP("IdNDCE"))
                tbIdNDC.Text = IdNDCAG

                Dim PDFCargado As Boolean = True
                If Not IsNothing(ArchivoPDF) Then
                    PDFCargado = LevantaArchivosPDF(ProveedorAG, IdNDCAG)
                End If

                MsgBox("El registro se grabo con el numero [" & IdNDCAG & "]", vbInformation, "REGISTRO GRABADO")
                If Not PDFCargado Then
                    MsgBox("Ocurrio un error al cargar el archivo PDF de la nota de credito. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL CARGAR PDF")
                End If
            Else
                MsgBox("Ha ocurrido un error al grabar la nota de credito. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEPARTAMENTO")
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar la nota de credito. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEPARTAMENTO")
        End If

        rsNDCP.Close()
        Return CInt(IdNDCAG)
    End Function
    ''' <summary>
    ''' Reads the PDF and, when ArchivoXML is set, the XML from the application startup folder into
    ''' byte arrays. Both names and arrays go to RegistrarPDFyXML, with Nothing for a file that is
    ''' not set, and its result is returned.
    ''' </summary>
    Private Function LevantaArchivosPDF(ByVal PRV As Integer, ByVal INDC As Integer) As Boolean
        Dim Filestream As System.IO.FileStream
        Dim FileData() As Byte = Nothing

        Dim FilestreamXML As System.IO.FileStream
        Dim FileDataXML() As Byte = Nothing

        Dim MensajeAdicional As String = Nothing

        If Not IsNothing(ArchivoPDF) Then
            Dim ArchivoAUsar As String = System.IO.Path.Combine(Application.StartupPath, ArchivoPDF.Trim)
            Filestream = New System.IO.FileStream(ArchivoAUsar, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
            ' VB's ReDim takes the upper bound, not the length, and the Read call fills the array
            ' from offset 0.
            ReDim FileData(CInt(Filestream.Length) - 1)
            Filestream.Read(FileData, 0, FileData.Length)
            Filestream.Close()
        End If

        If Not IsNothing(ArchivoXML) Then
            Dim ArchivoAUsar As String = System.IO.Path.Combine(Application.StartupPath, ArchivoXML.Trim)
            FilestreamXML = New System.IO.FileStream(ArchivoAUsar, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
            ReDim FileDataXML(CInt(FilestreamXML.Length) - 1)
            FilestreamXML.Read(FileDataXML, 0, FileDataXML.Length)
            FilestreamXML.Close()
        End If

        Return oMantNDCP.RegistrarPDFyXML(pBaseDeDatos, pServidor, PRV, INDC, ArchivoPDF, FileData, ArchivoXML, FileDataXML, MensajeAdicional)
    End Function
    ''' <summary>
    ''' Same steps as GrabarRegistro, but it calls the update procedure with the existing id from
    ''' tbIdNDC. It returns 1 on "OK" and 0 otherwise, and btnAceptarClick closes the control only
    ''' on 1.
    ''' </summary>
    Private Function RegrabarRegistro()
        Dim rsNDCP As OleDb.OleDbDataReader = Nothing
        Dim ProveedorAG As Integer = 0
        Dim DescripcionAG As Object = Nothing
        Dim IdNDCAG As Decimal = 0
        Dim FechaAG As Date = Nothing
        Dim TDocumentoAG As Object = Nothing
        Dim FacturaAG As Object = Nothing
        Dim NFacturaAG As Object = Nothing
        Dim MonedaAG As Object = Nothing
        Dim TipoCambioAG As Decimal = 1
        Dim UUIDAG As Object = Nothing
        Dim ValorAG As Decimal = 0
        Dim CIFAG As Integer = 0
        Dim Exito As Integer = 0

        If IsNumeric(tbProveedor.Text) Then ProveedorAG = CInt(tbProveedor.Text)
        If tbDescripcionNDC.Text.Trim.Length > 0 Then DescripcionAG = tbDescripcionNDC.Text.Trim
        If IsNumeric(tbIdNDC.Text) Then IdNDCAG = CDec(tbIdNDC.Text)
        FechaAG = dtpFecha.Value
        TDocumentoAG = cmbTipoDeDocumento.SelectedValue
        If tbSFactura.Text.Trim.Length > 0 Then FacturaAG = tbSFactura.Text.Trim
        If tbNFactura.Text.Trim.Length > 0 Then NFacturaAG = tbNFactura.Text.Trim
        If chbMonedaNacional.Checked Then
            MonedaAG = pMonedaNacional
        Else
            MonedaAG = cmbMoneda.SelectedValue
        End If
        If IsNumeric(tbTipoCambio.Text) Then TipoCambioAG = CDec(tbTipoCambio.Text)
        If mtbUUID.Text.Trim.Length > 0 Then UUIDAG = mtbUUID.Text.Trim
        If IsNumeric(tbImporteDeLaNota.Text) Then ValorAG = CDec(tbImporteDeLaNota.Text)
        If IsNumeric(btnVerPagoDeAplicacion.Text) Then CIFAG = CInt(btnVerPagoDeAplicacion.Text)
        rsNDCP = oMantNDCP.RegrabarNDCProveedor(pBaseDeDatos, pServidor, ProveedorAG, CInt(IdNDCAG), DescripcionAG, FechaAG, TDocumentoAG, FacturaAG, NFacturaAG, MonedaAG, TipoCambioAG, UUIDAG, ValorAG, pUsuario)

        If rsNDCP.HasRows Then
            rsNDCP.Read()

            If rsNDCP.Item("Resultado") = "OK" Then

                ' The PDF is uploaded again only when ArchivoPDF is set, either from the loaded
                ' record or from a file picked in this session, and that file is in the startup folder.
                If Not IsNothing(ArchivoPDF) AndAlso System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, ArchivoPDF.ToString.Trim)) Then
                    LevantaArchivosPDF(ProveedorAG, IdNDCAG)
                End If

                MsgBox("El registro [" + tbIdNDC.Text.Trim + "] se actualizo correctamente.", vbInformation, "REGISTRO GRABADO")
                Exito = 1
            Else
                MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
        End If

        rsNDCP.Close()
        Return Exito
    End Function
    ''' <summary>
    ''' Rebuilds the values the save methods will send, then checks them in a fixed order. Each
    ''' check runs only if the earlier ones passed, so only the first problem is reported: with no
    ''' supplier and no description, only the supplier message appears.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Valido As Boolean = True
        Dim ProveedorAG As Integer = 0
        Dim DescripcionAG As Object = Nothing
        Dim IdNDCAG As Decimal = 0
        Dim FechaAG As Date = Nothing
        Dim TDocumentoAG As Object = Nothing
        Dim FacturaAG As Object = Nothing
        Dim NFacturaAG As Object = Nothing
        Dim MonedaAG As Object = Nothing
        Dim TipoCambioAG As Decimal = 0
        Dim UUIDAG As Object = Nothing
        Dim ValorAG As Decimal = 0
        Dim CIFAG As Integer = 0

        If IsNumeric(tbProveedor.Text) Then ProveedorAG = CInt(tbProveedor.Text)
        If tbDescripcionNDC.Text.Trim.Length > 0 Then DescripcionAG = tbDescripcionNDC.Text.Trim
        If IsNumeric(tbIdNDC.Text) Then IdNDCAG = CDec(tbIdNDC.Text)
        FechaAG = dtpFecha.Value
        TDocumentoAG = cmbTipoDeDocumento.SelectedValue
        If tbSFactura.Text.Trim.Length > 0 Then FacturaAG = tbSFactura.Text.Trim
        If tbNFactura.Text.Trim.Length > 0 Then NFacturaAG = tbNFactura.Text.Trim
        If chbMonedaNacional.Checked Then
            MonedaAG = pMonedaNacional
        Else
            MonedaAG = cmbMoneda.SelectedValue
        End If
        If IsNumeric(tbTipoCambio.Text) Then TipoCambioAG = CDec(tbTipoCambio.Text)
        If mtbUUID.Text.Trim.Length > 0 Then UUIDAG = mtbUUID.Text.Trim
        If IsNumeric(tbImporteDeLaNota.Text) Then ValorAG = CDec(tbImporteDeLaNota.Text)
        If IsNumeric(btnVerPagoDeAplicacion.Text) Then CIFAG = CInt(btnVerPagoDeAplicacion.Text)

        If ProveedorAG = 0 Then
            MsgBox("Debe seleccionar un proveedor para registrar la nota de crédito.", MsgBoxStyle.Exclamation, "PROVEEDOR")
            Valido = False
        End If

        If Valido Then
            If IsNothing(DescripcionAG) OrElse DescripcionAG.ToString.Trim.Length = 0 Then
                MsgBox("Debe especificar una descripcion de la existencia de la nota de crédito.", MsgBoxStyle.Exclamation, "DESCRIPCION")
                Valido = False
            End If
        End If

        If Valido Then
            ' SelectedValue is Nothing when no document type is selected, which the cleared
            ' selection in InicializarControl guarantees until the user picks one.
            If IsNothing(TDocumentoAG) OrElse TDocumentoAG.ToString.Trim.Length = 0 Then
                MsgBox("Debe seleccionar el tipo de documento de la nota de crédito.", MsgBoxStyle.Exclamation, "TIPO DE DOCUMENTO")
                Valido = False
            End If
        End If

        If Valido Then
            ' Only exactly zero is rejected. Empty or non-numeric amount text also counts as zero
            ' because ValorAG keeps its initial value.
            If ValorAG = 0 Then
                MsgBox("Debe especificar el valor del documento de la nota de crédito.", MsgBoxStyle.Exclamation, "VALOR DEL DOCUMENTO")
                Valido = False
            End If
        End If

        Return Valido
    End Function
    Private Sub tbVentasFacturadas_TextChanged(sender As Object, e As EventArgs)
        MuestraBotones()
    End Sub
    ''' <summary>
    ''' Shows Aceptar in add mode and hides it in view and delete modes. Other modes leave the
    ''' button as it is.
    ''' </summary>
    Private Sub MuestraBotones()
        If pProcesoDeOperacion = 2 Then
            btnAceptar.Enabled = True
            btnAceptar.Visible = True
        ElseIf pProcesoDeOperacion = 5 Then
            btnAceptar.Enabled = False
            btnAceptar.Visible = False
        ElseIf pProcesoDeOperacion = 4 Then
            btnAceptar.Enabled = False
            btnAceptar.Visible = False
        End If
    End Sub
End Class
