' Event handlers for the purchase control that pass clicks, key presses, focus changes and combo
' selections on to helper routines kept elsewhere in the class. Many handlers branch on the shared
' mode value pProcesoDeOperacion, and the selection handlers check the Cargando and CargandoGrid
' flags so events raised while data is being filled do nothing. The currency checkbox sets the
' shared pMonSel and pTdCSel and writes the rate into tbTipoCambio, which the total and discount
' handlers read back to convert amounts to national currency. Text changes on key fields call
' HabilitarBotonAgregaYBorraTodo and VerificaSiActivaLeerXL again, so button states follow what
' has been typed.
Imports clsAVI7N
Imports System.IO

Partial Public Class ucCompra
    Inherits UserControl

    ''' <summary>
    ''' Works only in mode 2 and shows a message in any other mode. The selected document type picks
    ''' the import path. With no selection oTipoDoc stays Nothing, no Case matches, and the click
    ''' does nothing. Values other than I, R and T also do nothing.
    ''' </summary>
    Private Sub btnLeerXL_Click(sender As Object, e As EventArgs) Handles btnLeerXL.Click

        Dim oTipoDoc As String = Nothing

        If pProcesoDeOperacion = 2 Then
            If cmbTipoDeDocumento.SelectedIndex >= 0 Then oTipoDoc = cmbTipoDeDocumento.SelectedValue
            'DECISIONES DEPENDIENDO DEL TIPO DE DOCUMENTO A PROCESAR
            Select Case oTipoDoc

                Case "I"

                    ' The same four variables and dataset go first to ValidarInventario and then
                    ' to ProcesarElInventario, so the second call receives whatever the first
                    ' leaves in them.
                    Dim poProveedor As Integer = 0
                    Dim poMoneda As Integer = 0
                    Dim poRemision As Integer = 0
                    Dim poNFactura As Integer = 0

                    Dim poDsArchivoXLS As New DataSet
                    ' Both tables are created before validation so that the dataset already has
                    ' them when ValidarInventario and ProcesarElInventario use it.
                    CrearTablaDeArticulos(poDsArchivoXLS)
                    CrearTablaDeImpuestos(poDsArchivoXLS)


                    ' Processing runs only when validation returns True.
                    If ValidarInventario(poProveedor, poMoneda, poRemision, poNFactura, poDsArchivoXLS) = False Then Exit Sub
                    ProcesarElInventario(poProveedor, poMoneda, poRemision, poNFactura, poDsArchivoXLS)
                    Exit Sub

                Case "R"

                    btnLeerXLRemision()

                Case "T"

                    btnLeerXLTraspaso()
            End Select
        Else
            MsgBox("Solo se permite al agregar un nuevo documento.", vbInformation, "LEER XL NO PERMITIDO")
        End If
    End Sub

    Private Sub btnLeerXML_Click(sender As Object, e As EventArgs) Handles btnLeerXML.Click

        Dim oFD As New OpenFileDialog
        Dim poFile As String = ""

        With oFD
            .CheckFileExists = True
            .CheckPathExists = True
            ' The dialog opens in the Downloads folder under the user profile and accepts one
            ' existing file.
            .InitialDirectory = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
            .Multiselect = False
            .DefaultExt = "xml"
            .FileName = ""
            .Filter = "Archivos XML (*.xml)|*.xml|Todos los archivos (*.*)|*.*"
            .Title = "Seleccionar fichero XML a a importar."
        End With ' oFD    

        If oFD.ShowDialog() = DialogResult.OK Then

            Try

                poFile = oFD.FileName

            Catch Ex As Exception

                MessageBox.Show("Cannot read file from disk. Original error: " & Ex.Message)

            End Try


        End If ' oFD.ShowDialog() = DialogResult.OK 

        ' poFile stays empty when the dialog is cancelled, so the import chain below runs only for
        ' a chosen path.
        If poFile.Trim > "" Then
            ' Order matters: import the file, fill in the tax grids, empty the R and T tax grids,
            ' then validate again with the same "Leave" argument the leave handlers use.
            ImportarArchivo(poFile)
            ComplementarGridsImpuestos()
            dgvImpuestosR.Rows.Clear()
            dgvImpuestosT.Rows.Clear()
            btnValidaDocumentoClick("Leave")
        End If

    End Sub

    Private Sub btnTipoDeMoneda_Click(sender As Object, e As EventArgs) Handles btnTipoDeMoneda.Click

        ' The combo is refreshed only in modes 2 and 3, and the button itself is passed as the
        ' sender.
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then ActualizaInformacionDelCombo(sender)

    End Sub

    Private Sub btnValidaDocumento_Click(sender As Object, e As EventArgs) Handles btnValidaDocumento.Click
        ' "Boton" marks the button as the trigger; the leave handlers and the XML import pass
        ' "Leave" instead.
        btnValidaDocumentoClick("Boton")
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click

        Dim oVideoTurorial As New clsVideoTutorial.clsVideoTutorial With {
            .Video = "https://www.youtube.com/embed/ca-BJeBWAp8"
        }

        oVideoTurorial.VideoTutorial()

    End Sub

    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged

        ' Checked switches to national currency: the combo is hidden and emptied, pMonSel takes
        ' pMON and the rate becomes 1.
        If chbMonedaNacional.Checked = True Then

            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' Setting the index to -1 raises cmbMoneda_SelectedIndexChanged unless Cargando is
            ' set, and its no-selection branch locks tbTipoCambio at "1.00".
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True

            pMonSel = pMON
            pTdCSel = 1

        Else

            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' Selecting the first item raises the combo's change handlers before the rate lookup
            ' below runs.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMonedaNacional.Visible = False

            If cmbMoneda.Items.Count > 0 Then

                Dim oHistorico As New clsALVIVIO.clsMantHistoricoMonedas
                Dim dr As OleDb.OleDbDataReader = Nothing
                Dim poFechaDTC, poHoraV As Object

                Dim poPorValorDeCompra, poPorValorDeVenta, poPorValorPromedio As Decimal

                Dim UsarVC, UsarVV, UsarVP As Boolean

                ' Reads the rate record for the currency just selected in the combo.
                dr = oHistorico.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)

                ' Only the first row is read. With no rows, pMonSel and pTdCSel keep their
                ' previous values, and the reader is still closed below.
                If dr.HasRows = True Then

                    dr.Read()

                    poFechaDTC = dr.Item("Fecha")
                    poHoraV = dr.Item("Hora")

                    poPorValorDeCompra = dr.Item("ValorDeCompra")
                    poPorValorDeVenta = dr.Item("ValorDeVenta")
                    poPorValorPromedio = dr.Item("ValorPromedio")

                    pMonSel = dr.Item("Moneda").ToString.Trim

                    UsarVC = dr.Item("UsarVC")
                    UsarVV = dr.Item("UsarVV")
                    UsarVP = dr.Item("UsarVP")

                    ' The first flag set wins, checked in the order purchase, sale, average. For
                    ' example, UsarVC False, UsarVV True and ValorDeVenta 17.25 give pTdCSel 17.25
                    ' even when UsarVP is also True. If no flag is set, pTdCSel is left unchanged.
                    If UsarVC = True Then
                        pTdCSel = poPorValorDeCompra
                    ElseIf UsarVV = True Then
                        pTdCSel = poPorValorDeVenta
                    ElseIf UsarVP = True Then
                        pTdCSel = poPorValorPromedio
                    End If

                End If ' dr.HasRows = True
                dr.Close()

                ' The warning appears only in modes 2 and 3.
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then

                    MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." & vbCrLf &
                           vbCrLf &
                           "Moneda seleccionada [" & pMonSel.trim & "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00##") & "]", vbExclamation, "VENTA EN MONEDA EXTRANJERA")

                End If

                ' This pattern shows two to four decimals: 17.5 becomes "17.50" and 17.123456
                ' becomes "17.1235".
                tbTipoCambio.Text = Format(pTdCSel, "###,###,###,##0.00##")

                ' Recomputes the national total: a total of 100 at rate 17.5 gives "1,750.00".
                If IsNumeric(tbTotalSurtido.Text) Then

                    Dim poTotal As Decimal = tbTotalSurtido.Text
                    Dim poRes As Decimal = 0
                    poRes = poTotal * pTdCSel
                    tbTotalSurtidoMN.Text = Format(poRes, "###,###,###,##0.00####")

                End If

            Else

                ' With no currencies loaded, the control falls back to national currency at rate
                ' 1.
                pMonSel = pMON
                pTdCSel = 1

            End If ' cmbMoneda.Items.Count > 0

        End If

    End Sub

    Private Sub dgvProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        ' Column 0 and mode 7 are ignored. The column name decides whether the clicked row is
        ' edited or deleted.
        If e.ColumnIndex > 0 AndAlso pProcesoDeOperacion <> 7 Then

            If dgvProductos.Columns(e.ColumnIndex).Name = "dgvModificar" Then

                ModificaProducto(e.RowIndex)

            ElseIf dgvProductos.Columns(e.ColumnIndex).Name = "dgvBorrar" Then

                BorrarProducto(e.RowIndex)

            End If

        End If
    End Sub

    Private Sub dgvPagos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPagos.CellClick


        If e.ColumnIndex > 0 Then

            ' Only the dgvConsultarIP column responds, and it only shows a notice.
            If dgvPagos.Columns(e.ColumnIndex).Name = "dgvConsultarIP" Then

                MsgBox("Opcion en desarrollo.")
            End If

        End If
    End Sub

    Private Sub dgvProductos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        ' Stores the column index in the shared gColumna for other parts of the class.
        gColumna = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Editable fields turn yellow on focus; CamposGenerales_LostFocus sets them back to white.
    ''' </summary>
    Private Sub CamposGenerales_GotFocus(sender As Object, e As EventArgs) Handles tbProveedor.GotFocus, tbRemision.GotFocus, tbNFactura.GotFocus, tbSFactura.GotFocus, tbOrdenDeCompra.GotFocus,
        tbTipoCambio.GotFocus, UuidTextBox.GotFocus, tbTotalSurtido.GotFocus, tbTotalPedido.GotFocus, tbFlete.GotFocus
        If sender.readonly = False Then oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        ' The character is upper-cased before its code is taken. A code equal to gp_ImpuestoRMN
        ' runs CampoNumericoProveedor instead of the digit filter.
        Dim poAscii As Short = Asc(UCase(e.KeyChar))

        If poAscii = gp_ImpuestoRMN Then
            Call CampoNumericoProveedor()
        Else
            poAscii = oProcGenerales.SoloNumeros(poAscii, False)
            ' A zero from SoloNumeros means the key is rejected, so it is swallowed.
            If poAscii = 0 Then e.Handled = True
        End If

        ' Enter and Escape are swallowed in every case, after the filter.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True

    End Sub

    Private Sub CamposNumericosMoneda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbTipoCambio.KeyPress,
        tbTotalSurtido.Keypress, tbTotalPedido.Keypress
        ' Same scheme as the provider field, except SoloNumeros gets True here, and a key equal to
        ' gp_ImpuestoRMN passes without filtering.
        Dim poAscii As Short = Asc(UCase(e.KeyChar))

        If Not poAscii = gp_ImpuestoRMN Then
            poAscii = oProcGenerales.SoloNumeros(poAscii, True)
            If poAscii = 0 Then e.Handled = True
        End If

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True

    End Sub

    Private Sub CamposAlfanumericos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbRemision.KeyPress, tbNFactura.KeyPress, tbSFactura.KeyPress, tbOrdenDeCompra.KeyPress, UuidTextBox.Keypress
        Dim poAscii As Short = Asc(UCase(e.KeyChar))

        If Not poAscii = gp_ImpuestoRMN Then
            ' Letters and digits are filtered with the flag set shown. As elsewhere, a zero result
            ' rejects the key, and Enter and Escape are swallowed afterwards.
            poAscii = oProcGenerales.SoloLetrasYNumeros(poAscii, False, True, True, False)
            If poAscii = 0 Then e.Handled = True
        End If

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Text that is not numeric leaves its value at 0. The percentage written back is whatever
    ''' poPorcentaje holds after CalculaPorcentajeDescuento, and the national discount is discount
    ''' times rate: 50 at 17.5 gives "875.00". The purchase total is then recalculated.
    ''' </summary>
    Private Sub tbDescuento_Leave(sender As Object, e As EventArgs) Handles tbDescuento.Leave

        Dim poTdCSel As Decimal = 0

        Dim poTotalSur As Decimal = 0
        Dim poPorcentaje As Decimal = 0
        Dim poDescuentoNum As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then poTdCSel = tbTipoCambio.Text
        If IsNumeric(tbSubTotal.Text) Then poTotalSur = tbSubTotal.Text
        If IsNumeric(tbPorcDescuento.Text) Then poPorcentaje = tbPorcDescuento.Text
        If IsNumeric(tbDescuento.Text) Then poDescuentoNum = tbDescuento.Text

        CalculaPorcentajeDescuento(poTotalSur, poPorcentaje, poDescuentoNum)

        tbPorcDescuento.Text = Format(poPorcentaje, "###,###,###,##0.00##")
        tbDescuentoMN.Text = Format(poDescuentoNum * poTdCSel, "###,###,###,##0.00####")

        CalcularTotalCompra()

    End Sub

    ''' <summary>
    ''' Mirror of the foreign-currency handler: it uses the national subtotal and divides by the
    ''' rate (875 at 17.5 gives 50). A zero rate leaves tbDescuento untouched instead of dividing.
    ''' </summary>
    Private Sub tbDescuentoMN_Leave(sender As Object, e As EventArgs) Handles tbDescuentoMN.Leave

        Dim poTdCSel As Decimal = 0

        Dim poTotalSur As Decimal = 0
        Dim poPorcentaje As Decimal = 0
        Dim poDescuentoNum As Decimal = 0
        Dim poDescuentoMN As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then poTdCSel = tbTipoCambio.Text
        If IsNumeric(tbSubTotalMN.Text) Then poTotalSur = tbSubTotalMN.Text
        If IsNumeric(tbPorcDescuento.Text) Then poPorcentaje = tbPorcDescuento.Text
        If IsNumeric(tbDescuentoMN.Text) Then poDescuentoMN = tbDescuentoMN.Text

        CalculaPorcentajeDescuento(poTotalSur, poPorcentaje, poDescuentoMN)

        tbPorcDescuento.Text = Format(poPorcentaje, "###,###,###,##0.00##")
        If poTdCSel <> 0 Then tbDescuento.Text = Format(poDescuentoMN / poTdCSel, "###,###,###,##0.00####")

        CalcularTotalCompra()

    End Sub

    ''' <summary>
    ''' Works the other way round: the percentage yields the discount amount through
    ''' CalculaValorDescuento. Both discount boxes are shown with exactly two decimals.
    ''' </summary>
    Private Sub tbPorcDescuento_Leave(sender As Object, e As EventArgs) Handles tbPorcDescuento.Leave

        Dim poTdCSel As Decimal = 0

        Dim poTotalSur As Decimal = 0
        Dim poPorcentaje As Decimal = 0
        Dim poDescuentoNum As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then poTdCSel = tbTipoCambio.Text
        If IsNumeric(tbSubTotal.Text) Then poTotalSur = tbSubTotal.Text
        If IsNumeric(tbPorcDescuento.Text) Then poPorcentaje = tbPorcDescuento.Text
        If IsNumeric(tbDescuento.Text) Then poDescuentoNum = tbDescuento.Text

        CalculaValorDescuento(poTotalSur, poPorcentaje, poDescuentoNum)

        tbDescuento.Text = Format(poDescuentoNum, "###,###,###,##0.00")
        tbDescuentoMN.Text = Format(poDescuentoNum * poTdCSel, "###,###,###,##0.00")

    End Sub

    Private Sub tbProveedor_Leave(sender As Object, e As EventArgs) Handles tbProveedor.Leave

        ' Runs the same provider routine the key handler uses for the gp_ImpuestoRMN key.
        Call CampoNumericoProveedor()

    End Sub

    Private Sub tbRemision_Leave(sender As Object, e As EventArgs) Handles tbRemision.Leave, tbNFactura.Leave

        ' Leaving the remission or invoice number validates the document again with the "Leave"
        ' trigger.
        btnValidaDocumentoClick("Leave")

    End Sub

    Private Sub ucCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '23/mar/2022
        If VerificarExistenciaDeInformacionBase() = False Then

            RaiseEvent CerrarElControl()
            Exit Sub

        End If

        tbMonedaNacional.Visible = True
        cmbMoneda.Visible = False
        cmbMoneda.SelectedIndex = -1

        ' Mode 0 configures nothing.
        If pProcesoDeOperacion = 0 Then
            'Inhabilita todo en caso de que no se defina; aunque esta una buena proteccion; mas sin embargo el acceso
            'requiere que si o si, se establescan los valores para agregar, modificar o borrar.
        ElseIf pProcesoDeOperacion = 2 Then
            ' Mode 2 starts a new document with id 0 and focus on the provider field.
            ControlesAgrega()           '09/jul/2022
            tbIdCompraE.Text = 0        '09/jul/2022
            tbProveedor.Focus()         '09/jul/2022
        ElseIf pProcesoDeOperacion = 3 Then
            tbIdCompraE.Text = pIdCompraE          'El lugar donde se debe de jalar el codigo es en el main del sistema de compras.

            ' Modes 3, 4 and 7 load the record with the mode set to 0, so handlers here that test
            ' for 2 or 3, such as the currency warning and the Leer XL checks, take their inactive
            ' branches during loading. The real mode is restored afterwards.
            pProcesoDeOperacion = 0
            btnAceptarClick()

            ControlesModifica()         '09/jul/2022
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 4 Then
            tbIdCompraE.Text = pIdCompraE          'El lugar donde se debe de jalar el codigo es en el main del sistema de compras.

            pProcesoDeOperacion = 0
            btnAceptarClick()

            ' Mode 4 uses the same control setup as mode 7, but only mode 7 also disables
            ' btnAceptar.
            ControlesBorrarCompra()         '09/jul/2022
            pProcesoDeOperacion = 4

        ElseIf pProcesoDeOperacion = 7 Then

            tbIdCompraE.Text = pIdCompraE          'El lugar donde se debe de jalar el codigo es en el main del sistema de compras.

            pProcesoDeOperacion = 0
            btnAceptarClick()

            ControlesBorrarCompra()         '09/jul/2022
            pProcesoDeOperacion = 7

            btnAceptar.Enabled = False
        End If

    End Sub

    Private Sub CamposGenerales_LostFocus(sender As Object, e As EventArgs) Handles tbProveedor.LostFocus, tbRemision.LostFocus, tbNFactura.LostFocus, tbSFactura.LostFocus,
        tbOrdenDeCompra.LostFocus, tbTipoCambio.LostFocus, UuidTextBox.LostFocus, tbTotalSurtido.LostFocus, tbTotalPedido.LostFocus, tbFlete.LostFocus
        Dim poObjeto = sender.name

        ' Money fields are normalized on leave: "1234.5" becomes "1,234.50", and any text that is
        ' not numeric becomes "0.00".
        If poObjeto = "tbTipoCambio" Or poObjeto = "tbTotalPedido" Or poObjeto = "tbPorcentajeRESICO" Or poObjeto = "tbTotaPedido" Or
            poObjeto = "tbTotalSurtido" Or poObjeto = "tbFlete" Then

            If IsNumeric((sender.text)) Then
                sender.text = Format(CDec(sender.text), "###,###,###,##0.00##")
            Else
                sender.text = "0.00"
            End If

        End If

        ' Restores the white background set against the yellow from the GotFocus handler.
        If sender.readonly = False Then oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub


    Private Sub ucCompra_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' Centers the loading label in the product tab and lets the UI repaint. Any layout
            ' exception is ignored.
            lblCargandoInformacion.Top = (tpDetalleDeProductos.Height - lblCargandoInformacion.Height) / 2
            lblCargandoInformacion.Left = (tpDetalleDeProductos.Width - lblCargandoInformacion.Width) / 2
            lblCargandoInformacion.Refresh()
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.RowEnter

        ' gRenglon is updated even while the grid is loading. The tax grids are reloaded only when
        ' CargandoGrid is False.
        gRenglon = e.RowIndex

        If CargandoGrid = False Then

            LimpiarGridsDeImpuestos()

            ' Column 0 holds the product key, and taxes are shown only for values of 0 or more.
            If dgvProductos(0, e.RowIndex).Value >= 0 Then
                MostrarImpuestosDelProducto(dgvProductos(0, e.RowIndex).Value)
            End If

        End If
    End Sub

    Private Sub cmbMoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMoneda.SelectedIndexChanged

        ' Changes made while Cargando is set are ignored.
        If Cargando = True Then Exit Sub

        If cmbMoneda.SelectedIndex >= 0 Then

            ' MXN locks the rate at "1.00" and hides the foreign-currency totals.
            If cmbMoneda.SelectedValue = "MXN" Then

                tbTipoCambio.Enabled = False
                tbTipoCambio.Text = "1.00"
                tbTipoCambio.ReadOnly = True
                tbTipoCambio.TabStop = False

                MostrarTotalesME(False)

            Else

                ' A foreign currency in modes 2 and 3 makes the rate editable and resets it to
                ' "1.00".
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then

                    tbTipoCambio.Enabled = True
                    tbTipoCambio.Text = "1.00"
                    tbTipoCambio.ReadOnly = False
                    tbTipoCambio.TabStop = True

                    MostrarTotalesME(True)


                Else

                    ' In other modes the rate stays read-only and its text is kept, so a rate
                    ' loaded with the record is preserved.
                    tbTipoCambio.Enabled = False
                    tbTipoCambio.ReadOnly = True
                    tbTipoCambio.TabStop = False

                    MostrarTotalesME(True)

                End If

            End If

        Else

            ' With no currency selected, the control behaves as for MXN.
            tbTipoCambio.Enabled = False
            tbTipoCambio.Text = "1.00"
            tbTipoCambio.ReadOnly = True
            tbTipoCambio.TabStop = False

            MostrarTotalesME(False)

        End If ' cmbMoneda.SelectedIndex >= 0

    End Sub

    Private Sub cmbMoneda_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMoneda.SelectedValueChanged

        ' Unlike the index handler, this one does not check Cargando. It runs only when an item is
        ' selected, and only mode 2 rechecks Leer XL.
        If cmbMoneda.SelectedIndex >= 0 Then

            HabilitarBotonAgregaYBorraTodo(VerificaHabilitarBotonAgregaYBorraTodo)
            If pProcesoDeOperacion = 2 Then VerificaSiActivaLeerXL()

        End If

    End Sub

    Private Sub cmbTipoDeDocumento_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTipoDeDocumento.SelectedValueChanged


        If Cargando = True Then Exit Sub

        If cmbTipoDeDocumento.SelectedIndex >= 0 Then

            ' Switching to invoice type "F" in modes 2 or 3 shows the invoice panel, date and
            ' UUID. A warning appears first if products are already captured.
            If cmbTipoDeDocumento.SelectedValue = "F" Then

                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then

                    If dgvProductos.Rows.Count > 0 Then
                        MsgBox("Cambiar de cualquier documento a factura obliga borrar los registros que carecen de seleccion de impuestos. Y tendrá que volver a capturarlos.", vbInformation, "POSIBLE RECAPTURA DE PRODUCTOS")
                    End If

                    pnlRemision.Visible = False
                    pnlRemision.Enabled = False

                    pnlFactura.Visible = True
                    pnlFactura.Enabled = True

                    lblFechaFactura.Visible = True
                    dtpFechaFactura.Visible = True
                    dtpFechaFactura.Enabled = True

                    lblUUID.Visible = True
                    UuidTextBox.Visible = True
                    UuidTextBox.Enabled = True

                    ' The ">" forces upper case and each "&" takes one character, in groups of
                    ' 8-4-4-4-12.
                    UuidTextBox.Mask = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"

                End If ' pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3

            Else                                        '17/jul/2022

                ' Any non-invoice type clears the XML flag and the payment method and terms,
                ' whatever the mode.
                ViaXML = False
                _paymentMethod = Nothing
                _paymentTerms = Nothing

                If pProcesoDeOperacion = 2 Then

                    pnlRemision.Visible = True
                    pnlRemision.Enabled = True

                    ' With automatic remission numbers the field is locked and shows fixed
                    ' placeholder text; otherwise it is editable and blank.
                    If RemisionAutonumerica = True Then
                        tbRemision.Enabled = False
                        tbRemision.Text = "REMXXXXXX"
                    Else
                        tbRemision.Enabled = True
                        tbRemision.Text = ""
                    End If

                    pnlFactura.Visible = False
                    pnlFactura.Enabled = False

                    lblFechaFactura.Visible = False
                    dtpFechaFactura.Visible = False
                    dtpFechaFactura.Enabled = False

                    lblUUID.Visible = False
                    UuidTextBox.Visible = False
                    UuidTextBox.Enabled = False

                    UuidTextBox.Mask = ""

                    VerificaSiActivaLeerXL()

                ElseIf pProcesoDeOperacion = 3 Then

                    ' Mode 3 shows the remission panel but leaves tbRemision as loaded.
                    pnlRemision.Visible = True
                    pnlRemision.Enabled = True

                    pnlFactura.Visible = False
                    pnlFactura.Enabled = False

                    lblFechaFactura.Visible = False
                    dtpFechaFactura.Visible = False
                    dtpFechaFactura.Enabled = False

                    lblUUID.Visible = False
                    UuidTextBox.Visible = False
                    UuidTextBox.Enabled = False

                    UuidTextBox.Mask = ""

                End If

            End If  ' cmbTipoDeDocumento.SelectedValue = "F" Then

        Else

            ' With no document type selected, both panels are hidden and the UUID mask is reset.
            pnlRemision.Visible = False
            pnlRemision.Enabled = False

            pnlFactura.Visible = False
            pnlFactura.Enabled = False

            lblFechaFactura.Visible = False
            dtpFechaFactura.Visible = False
            dtpFechaFactura.Enabled = False

            lblUUID.Visible = False
            UuidTextBox.Visible = False
            UuidTextBox.Enabled = False

            UuidTextBox.Mask = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"

        End If ' cmbTipoDeDocumento.SelectedIndex >= 0

        ' Button state is checked again after every document type change, even when nothing above
        ' ran.
        HabilitarBotonAgregaYBorraTodo(VerificaHabilitarBotonAgregaYBorraTodo)

    End Sub

    Private Sub CamposAlfanumericos_TextChanged(sender As Object, e As EventArgs) Handles _
        tbNombreProveedor.TextChanged, tbRemision.TextChanged, tbNFactura.TextChanged, tbSFactura.TextChanged, tbTipoCambio.TextChanged,
        tbTotalSurtido.TextChanged

        ' Any edit to these fields checks the add and delete-all buttons again.
        HabilitarBotonAgregaYBorraTodo(VerificaHabilitarBotonAgregaYBorraTodo)

        Dim poObjeto = sender.name

        If poObjeto = "tbRemision" Then

            If pProcesoDeOperacion = 2 Then VerificaSiActivaLeerXL()

        ElseIf poObjeto = "tbTotalSurtido" Then

            Dim poTdCSel As Decimal = 1
            Dim poTotalE As Decimal = 0
            Dim poTotalN As Decimal = 0

            ' A rate that is not numeric counts as 1, so the national total then equals the
            ' foreign total.
            If IsNumeric(tbTipoCambio.Text) Then poTdCSel = tbTipoCambio.Text
            If IsNumeric(tbTotalSurtido.Text) Then poTotalE = tbTotalSurtido.Text

            poTotalN = poTotalE * poTdCSel
            tbTotalSurtidoMN.Text = Format(poTotalN, "###,###,###,##0.00####")

            If pProcesoDeOperacion = 2 Then VerificaSiActivaLeerXL()

        End If

    End Sub

    Private Sub tbFlete_TextChanged(sender As Object, e As EventArgs) Handles tbFlete.TextChanged
        ' The total is recalculated on every keystroke in the freight box.
        CalcularTotalCompra()
    End Sub

    Private Sub tbProveedor_TextChanged(sender As Object, e As EventArgs) Handles tbProveedor.TextChanged

        ' pProveedor changes only when the text is numeric; otherwise it keeps its previous value.
        If IsNumeric(tbProveedor.Text) Then pProveedor = CInt(tbProveedor.Text)

        If pProcesoDeOperacion = 2 Then VerificaSiActivaLeerXL()

    End Sub


End Class
