Imports System.Math

Partial Public Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

#Region " *=* Declaraciones *=* "
    Public Event CerrarElControl As CerrarElControlEventHandler

#End Region
#Region " *=* Campos de GRID DE COMPRACXP y COMPPRAC *=* "

#End Region
#Region " *=* Propiedades *=* "
    ''' <summary>
    ''' A positive id is shown in tbProveedor, so 152 shows "152". Zero or a negative value leaves
    ''' the box empty.
    ''' </summary>
    WriteOnly Property Proveedor() As Integer
        Set(ByVal Value As Integer)
            pProveedor = Value
            If pProveedor > 0 Then
                tbProveedor.Text = pProveedor
            Else
                tbProveedor.Text = ""
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stores the name and copies it straight into the display box.
    ''' </summary>
    WriteOnly Property NombreProveedor() As String
        Set(ByVal Value As String)
            pNombreProveedor = Value
            tbNombreProveedor.Text = pNombreProveedor
        End Set
    End Property
#Region " *=* Propiedades de Asignación *=* "
    ''' <summary>
    ''' Write-only settings that the host assigns before showing the control; this code only stores
    ''' them in their fields.
    ''' </summary>
    WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property
    WriteOnly Property AlmacenCompra() As Integer
        Set(ByVal Value As Integer)
            pAlmacenCompra = Value
        End Set
    End Property
    WriteOnly Property AlmacenNombre() As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property
    WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property
    WriteOnly Property IdCompraE() As Integer
        Set(ByVal Value As Integer)
            pIdCompraE = Value
        End Set
    End Property
    WriteOnly Property NombreDeUsuario() As String
        Set(ByVal Value As String)
            pNombreDeUsuario = Value
        End Set
    End Property
#End Region
#End Region
#Region " *=* Eventos Formales *=* "
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    ''' <summary>
    ''' Completion needs at least one row; with an empty grid the user gets an error message
    ''' instead.
    ''' </summary>
    Private Sub btnComplementaInformacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComplementaInformacion.Click
        If dgvProductos.Rows.Count > 0 Then
            ComplementarInformacion()
        Else
            MsgBox("Agregue algún producto para buscar su información en la base de datos.", MsgBoxStyle.Critical, "GRID SIN PRODUCTOS")
        End If
    End Sub
    ''' <summary>
    ''' Runs ValidarProducto over every row while counting incomplete products, then enables or
    ''' disables Aceptar on that count.
    ''' </summary>
    Private Sub btnValidarInformacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidarInformacion.Click
        Dim RegistrosSinInformacion As Integer = 0
        Dim Procesados As Integer = 0

        ' The progress window is a separate top-most form. DoEvents lets it repaint while the
        ' validation loop holds the UI thread.
        Dim prgProgressBar As New frmProgressBar
        With prgProgressBar
            .ValorMinimo = 0
            .ValorMaximo = dgvProductos.Rows.Count
            .Valor = 0
            .lblProcesados.Text = 0
            .lblProcesar.Text = dgvProductos.Rows.Count

            .StartPosition = FormStartPosition.CenterScreen
            .TopMost = True
            .Show()
            Application.DoEvents()
        End With

        For Each dgvR As DataGridViewRow In dgvProductos.Rows
            ' The counter travels with each row index; only its value after the loop decides which
            ' message appears and whether Aceptar is enabled.
            ValidarProducto(dgvR.Index, RegistrosSinInformacion)

            Procesados += 1

            With prgProgressBar
                .Valor = Procesados
                Application.DoEvents()
            End With
        Next

        With prgProgressBar
            .Valor = dgvProductos.Rows.Count
        End With

        prgProgressBar.Hide()
        prgProgressBar.Dispose()

        ' A nonzero count leaves Aceptar disabled until the incomplete rows are completed and
        ' validation is run again. For example, 3 incomplete rows out of 20 keep it disabled, and
        ' 0 out of 20 enable it.
        If RegistrosSinInformacion > 0 Then
            MsgBox("Existen productos con información incompleta. Se señalan en color naranja." + Chr(13) + Chr(10) + _
                   "Complete la información presionando el botón [Producto] dentro del grid para procesar los productos de forma individual," + Chr(13) + Chr(10) + _
                   "o presione el boton [Completar información en todos los productos].", MsgBoxStyle.Information, "INFORMACÍON DE PRODUCTOS INCOMPLETA")
            btnAceptar.Enabled = False
        Else
            MsgBox("Productos con información completa. Dé click en el boton [ACEPTAR].", MsgBoxStyle.Information, "INFORMACÍON COMPLETA")
            btnAceptar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' In mode 7 every cell edit is cancelled before it starts, so the grid can only be viewed.
    ''' </summary>
    Private Sub dgvProductos_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvProductos.CellBeginEdit
        If pProcesoDeOperacion = 7 Then
            e.Cancel = True
        End If
    End Sub
    Private Sub dgvProductos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        ' Clicks in column 0 never reach the button check.
        If e.ColumnIndex > 0 AndAlso e.RowIndex >= 0 Then
            If dgvProductos.Columns(e.ColumnIndex).Name = "dgvProducto" Then
                If pProcesoDeOperacion = 7 Then Exit Sub
                ' Only mode 6 processes the row. In other modes, such as 0 during Load, a click on
                ' the button column does nothing except the column resize below.
                If pProcesoDeOperacion = 6 Then
                    Dim RegSIN As Integer = 0

                    ' The grid is disabled and the wait cursor is shown, so clicks handled during
                    ' DoEvents do not reach the grid while this row is being processed.
                    dgvProductos.Enabled = False
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' The order matters: the detail is completed first, then re-validated, and
                    ' finally its display columns are reloaded from the stored record.
                    ComplementaCompraDetalle(dgvProductos.Item(0, e.RowIndex).Value, dgvProductos.Item(3, e.RowIndex).Value)
                    ValidarProducto(e.RowIndex, RegSIN)

                    Call ActualizarProductoProcesado(pIdCompraE, dgvProductos.Item(0, e.RowIndex).Value, e.RowIndex)

                    dgvProductos.Enabled = True
                    Cursor = Cursors.Default
                    Application.DoEvents()
                End If
            End If
        End If
        ' Runs after every grid click, whatever the column or mode.
        dgvProductos.AutoResizeColumns()
    End Sub
    Private Sub dgvProductos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        gColumna = e.ColumnIndex
    End Sub
#End Region
#Region " *=* Eventos modificados 12juniop2009 *=* "
    ''' <summary>
    ''' Paints the focused header field yellow; the matching LostFocus handler paints it white
    ''' again.
    ''' </summary>
    Private Sub CamposGenerales_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFlete.GotFocus, _
                                                                                                        tbProveedor.GotFocus, _
                                                                                                        tbTotalSurtido.GotFocus, _
                                                                                                        tbTotalPedido.GotFocus, _
                                                                                                        tbOrdenDeCompra.GotFocus, _
                                                                                                        tbTipoCambio.GotFocus, _
                                                                                                        tbRemision.GotFocus, _
                                                                                                        tbNFactura.GotFocus, _
                                                                                                        tbSFactura.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, System.Drawing.Color.Yellow)
    End Sub
    Private Sub tbProveedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbProveedor.KeyPress
        Dim tmpCaracter As Short
        ' The key is upper-cased before its code is taken, so a letter is judged by its capital
        ' form.
        tmpCaracter = Asc(UCase(e.KeyChar))
        ' A key whose code equals the value of gp_Descuento runs the supplier-number handling at
        ' once, the same as leaving the field. Every other key goes through the numeric filter.
        If tmpCaracter = gp_Descuento Then
            CampoNumericoProveedor()
        Else
            tmpCaracter = oProcGenerales.SoloNumeros(tmpCaracter, False)
            ' The filter returns 0 for a rejected key; setting Handled keeps that key out of the
            ' text box.
            If tmpCaracter = 0 Then e.Handled = True
        End If
    End Sub
    Private Sub CamposNumericosMoneda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTotalSurtido.KeyPress, _
                                                                                                                                tbTotalPedido.KeyPress, _
                                                                                                                                tbTipoCambio.KeyPress
        Dim tmpCaracter As Short
        tmpCaracter = Asc(UCase(e.KeyChar))
        ' Amount and exchange-rate fields follow the same scheme, but call the filter with True as
        ' its second argument.
        If tmpCaracter <> gp_Descuento Then
            tmpCaracter = oProcGenerales.SoloNumeros(tmpCaracter, True)
            If tmpCaracter = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CamposAlfanumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbOrdenDeCompra.KeyPress, _
                                                                                                                               tbRemision.KeyPress, _
                                                                                                                               tbNFactura.KeyPress, _
                                                                                                                               tbSFactura.KeyPress
        Dim tmpCaracter As Short
        tmpCaracter = Asc(UCase(e.KeyChar))
        If tmpCaracter <> gp_Descuento Then
            ' Codes equal to gp_Descuento pass untouched; all other keys go through the
            ' letters-and-digits filter.
            tmpCaracter = oProcGenerales.SoloLetrasYNumeros(tmpCaracter, False, True, True, False)
            If tmpCaracter = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works back from the discount amount the user typed to the percentage and to the
    ''' local-currency amount.
    ''' </summary>
    Private Sub tbDescuento_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescuento.Leave
        Dim TCambio As Decimal = 0, Subtotal As Decimal = 0, PorcDescuen As Decimal = 0, DescuentoMO As Decimal = 0

        ' A non-numeric box leaves its variable at 0, so an empty exchange rate gives a
        ' local-currency discount of 0.
        If IsNumeric(tbTipoCambio.Text) Then TCambio = tbTipoCambio.Text
        If IsNumeric(tbSubTotal.Text) Then Subtotal = tbSubTotal.Text
        If IsNumeric(tbPorcDescuento.Text) Then PorcDescuen = tbPorcDescuento.Text
        If IsNumeric(tbDescuento.Text) Then DescuentoMO = tbDescuento.Text

        ' The subtotal shown already carries the percentage shown: the amount is taken over the
        ' subtotal before it.
        If PorcDescuen < 100 Then Subtotal = Subtotal * 100 / (100 - PorcDescuen)
        Call CalculaPorcentajeDescuento(Subtotal, PorcDescuen, DescuentoMO)

        ' Writing the percentage text raises tbPorcDescuento_TextChanged unless Cargando is True.
        ' That handler's recalculation therefore runs here before CalcularTotalCompra.
        tbPorcDescuento.Text = Format(PorcDescuen, "###,###,###,##0.00##")
        ' Example: a discount of 50.00 at a rate of 17.50 gives 875.00 in local currency.
        tbDescuentoMN.Text = Format(DescuentoMO * TCambio, "###,###,###,##0.00####")
        CalcularTotalCompra()
    End Sub
    ''' <summary>
    ''' The reverse path: from the local-currency discount to the foreign-currency one.
    ''' </summary>
    Private Sub tbDescuentoMN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescuentoMN.Leave
        Dim TCambio As Decimal = 0, SubtotalMN As Decimal = 0, PorcDescuen As Decimal = 0, DescuentoME As Decimal = 0, DescuentoMN As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then TCambio = tbTipoCambio.Text
        If IsNumeric(tbSubTotalMN.Text) Then SubtotalMN = tbSubTotalMN.Text
        If IsNumeric(tbPorcDescuento.Text) Then PorcDescuen = tbPorcDescuento.Text
        If IsNumeric(tbDescuentoMN.Text) Then DescuentoMN = tbDescuentoMN.Text

        If PorcDescuen < 100 Then SubtotalMN = SubtotalMN * 100 / (100 - PorcDescuen)
        Call CalculaPorcentajeDescuento(SubtotalMN, PorcDescuen, DescuentoMN)

        tbPorcDescuento.Text = Format(PorcDescuen, "###,###,###,##0.00##")
        ' Example: 875 / 17.5 gives 50. When the rate box is empty, non-numeric or zero, TCambio
        ' is 0 and the foreign-currency discount box is left as it is.
        If TCambio <> 0 Then tbDescuento.Text = Format(DescuentoMN / TCambio, "###,###,###,##0.00####")
        CalcularTotalCompra()
    End Sub
    ''' <summary>
    ''' Leaving the supplier box runs the same handling as the key checked in tbProveedor_KeyPress.
    ''' </summary>
    Private Sub tbProveedor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProveedor.Leave
        CampoNumericoProveedor()
    End Sub
#End Region
#Region " *=* Eventos de formato *=* "
    Private Sub ucCompra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbIdCompraE.Text = pIdCompraE

        ' btnAceptarClick and ControlesAgregaModifica run while the mode is 0, which keeps the
        ' grid's row button inert. Mode 6 is set only after both have finished.
        pProcesoDeOperacion = 0

        btnAceptarClick()

        ControlesAgregaModifica()

        pProcesoDeOperacion = 6
    End Sub
    Private Sub CamposGenerales_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFlete.LostFocus, _
                                                                                                       tbProveedor.LostFocus, _
                                                                                                       tbTotalSurtido.LostFocus, _
                                                                                                       tbTotalPedido.LostFocus, _
                                                                                                       tbOrdenDeCompra.LostFocus, _
                                                                                                       tbTipoCambio.LostFocus, _
                                                                                                       tbRemision.LostFocus, _
                                                                                                       tbNFactura.LostFocus, _
                                                                                                       tbSFactura.LostFocus
        ' Only the amount, rate and freight boxes are reformatted. The order, remission and
        ' invoice boxes are just repainted and keep their text.
        If sender.name = "tbTipoCambio" Or _
               sender.name = "tbTotalPedido" Or _
               sender.name = "tbPorcentajeRESICO" Or _
               sender.name = "tbTotaPedido" Or _
               sender.name = "tbTotalSurtido" Or _
               sender.name = "tbFlete" Then
            If IsNumeric(sender.text) Then
                ' Example: "1234.5" becomes "1,234.50" under a culture with comma grouping and a
                ' dot decimal separator. Text that is not numeric becomes "0.00".
                sender.text = Format(CType(sender.text, Decimal), "###,###,###,##0.00")
            Else
                sender.text = "0.00"
            End If
        End If
        oProcGenerales.PintaFondoDelObjeto(sender, System.Drawing.Color.White)
    End Sub
    Private Sub ucIngresarCompra_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any exception raised while positioning the label is discarded, so resizing carries on.
        Try
            ' The integer position comes from a Double quotient rounded half to even. For example,
            ' a page height of 400 and a label height of 23 give 188.5, which is stored as 188.
            lblCargandoInformacion.Top = (tpDetalleDeProductos.Height - lblCargandoInformacion.Height) / 2
            lblCargandoInformacion.Left = (tpDetalleDeProductos.Width - lblCargandoInformacion.Width) / 2
            lblCargandoInformacion.Refresh()
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region " *=* Eventos de colores *=* "
    Private Sub dgvProductos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        ' The row index is stored even while loading; only the tax refresh below is skipped during
        ' loading.
        gRenglon = e.RowIndex
        If Not CargandoGrid Then
            ' The tax grids are cleared first, so nothing from the previously entered row remains
            ' when the lookup below is skipped.
            LimpiarGridsDeIntereses()
            ' A negative value in column 1 skips the lookup; otherwise the id in column 0 is
            ' passed to it.
            If dgvProductos.Item(1, e.RowIndex).Value >= 0 Then
                Call MostrarImpuestosDelProducto(dgvProductos.Item(0, e.RowIndex).Value)
            End If
        End If
    End Sub
#End Region
#Region " *=*Campos con total *=* "
    Private Sub CamposAlfanumericos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTotalSurtido.TextChanged
    End Sub
    Private Sub tbFlete_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFlete.TextChanged
        ' Recalculates on every change to the freight text, including the reformat done on
        ' LostFocus.
        CalcularTotalCompra()
    End Sub
#End Region
#Region " *=* Campos de afectación a Importes Generales *=* "
    ''' <summary>
    ''' Applies the percentage to both subtotals and to transferred taxes, as the products total
    ''' them, then rebuilds all totals. Retained taxes are only written back in the new format.
    ''' </summary>
    Private Sub tbPorcDescuento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPorcDescuento.TextChanged
        If Not Cargando Then
            ' The totals are summed again from the products, so the percentage applies to the
            ' figures before any discount, not to those a previous change already discounted; the
            ' retained taxes, which the product rows do not hold, keep what they showed.
            Dim Retenidos() As String = {tbTotalImpRet.Text, tbTotalImpRetMN.Text}
            SumarizaDetalleDeProductos(dgvProductos)
            tbTotalImpRet.Text = Retenidos(0) : tbTotalImpRetMN.Text = Retenidos(1)
            Dim TipoCambio As Decimal = 0, SubTotal As Decimal = 0, SubTotalMN As Decimal = 0, PorcDescuento As Decimal = 0, DescuentoMO As Decimal = 0, _
                DescuentoMN As Decimal = 0, TotalImpRet As Decimal = 0, TotalImpRetMN As Decimal = 0, TotalImpTra As Decimal = 0, TotalImpTraMN As Decimal = 0

            ' Any box that is not numeric contributes 0.
            If IsNumeric(tbTipoCambio.Text) Then TipoCambio = tbTipoCambio.Text
            If IsNumeric(tbSubTotal.Text) Then SubTotal = tbSubTotal.Text
            If IsNumeric(tbSubTotalMN.Text) Then SubTotalMN = tbSubTotalMN.Text
            If IsNumeric(tbPorcDescuento.Text) Then PorcDescuento = tbPorcDescuento.Text
            If IsNumeric(tbDescuento.Text) Then DescuentoMO = tbDescuento.Text
            If IsNumeric(tbDescuentoMN.Text) Then DescuentoMN = tbDescuentoMN.Text
            If IsNumeric(tbTotalImpRet.Text) Then TotalImpRet = tbTotalImpRet.Text
            If IsNumeric(tbTotalImpRetMN.Text) Then TotalImpRetMN = tbTotalImpRetMN.Text
            If IsNumeric(tbTotalImpTra.Text) Then TotalImpTra = tbTotalImpTra.Text
            If IsNumeric(tbTotalImpTraMN.Text) Then TotalImpTraMN = tbTotalImpTraMN.Text

            Call CalculaValorDescuento(SubTotal, PorcDescuento, DescuentoMO)
            tbDescuento.Text = Format(DescuentoMO, "###,###,###,##0.00####")
            ' The discounted value is written back into tbSubTotal below.
            SubTotal -= DescuentoMO

            Call CalculaValorDescuento(SubTotalMN, PorcDescuento, DescuentoMN)
            tbDescuentoMN.Text = Format(DescuentoMN, "###,###,###,##0.00####")
            SubTotalMN -= DescuentoMN

            ' Transferred taxes are reduced by the same percentage only when they are positive.
            ' For example, 160.00 at 10% becomes 144.00.
            If TotalImpTra > 0 Then
                TotalImpTra -= TotalImpTra * (PorcDescuento / 100)
                TotalImpTraMN -= TotalImpTraMN * (PorcDescuento / 100)
            End If

            tbSubTotal.Text = Format(SubTotal, "###,###,###,##0.00####")
            tbSubTotalMN.Text = Format(SubTotalMN, "###,###,###,##0.00####")
            tbTotalImpRet.Text = Format(TotalImpRet, "###,###,###,##0.00####")
            tbTotalImpRetMN.Text = Format(TotalImpRetMN, "###,###,###,##0.00####")
            tbTotalImpTra.Text = Format(TotalImpTra, "###,###,###,##0.00####")
            tbTotalImpTraMN.Text = Format(TotalImpTraMN, "###,###,###,##0.00####")
            ' The total is the discounted subtotal plus transferred taxes; retained taxes take no
            ' part. For example, a subtotal of 900 and taxes of 144 give 1,044.00.
            tbTotalCompra.Text = Format(SubTotal + TotalImpTra, "###,###,###,##0.00####")
            tbTotalCompraMN.Text = Format(SubTotalMN + TotalImpTraMN, "###,###,###,##0.00####")
            ' The supplied totals are copies of the purchase totals in both currencies.
            tbTotalSurtido.Text = tbTotalCompra.Text
            tbTotalSurtidoMN.Text = tbTotalCompraMN.Text
        End If
    End Sub
#End Region
#Region " *=* Métodos *=* "
#Region " *=* Cambiar información del Proveedor *=* "
    ''' <summary>
    ''' Reloads one detail row's descriptive, price and profit columns from the database after that
    ''' row has been completed.
    ''' </summary>
    Private Sub ActualizarProductoProcesado(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Renglon As Integer)
        Dim drConsultaCompras As System.Data.OleDb.OleDbDataReader
        drConsultaCompras = Nothing
        Dim TCambio As Decimal = 0

        ' A non-numeric rate leaves 0, which makes the local-currency sales estimate 0.
        If IsNumeric(tbTipoCambio.Text) Then TCambio = tbTipoCambio.Text

        ' The purchase id sent to the query is the field pIdCompraE, and IdCompraD selects the
        ' detail record. Only the first returned record is read.
        drConsultaCompras = oMantCompras.ConsultaCompraED(pBaseDeDatos, pServidor, pIdCompraE, IdCompraD)
        ' With no matching record, the grid row is left unchanged.
        If drConsultaCompras.HasRows Then
            drConsultaCompras.Read()

            ' Text columns are trimmed; the other columns are stored exactly as returned.
            dgvProductos.Item(5, Renglon).Value = drConsultaCompras.Item("Presentacion").ToString.Trim
            dgvProductos.Item(6, Renglon).Value = drConsultaCompras.Item("ContenidoDeLaPresentacion").ToString.Trim
            dgvProductos.Item(7, Renglon).Value = drConsultaCompras.Item("ClaveUnidad").ToString.Trim

            dgvProductos.Item(8, Renglon).Value = drConsultaCompras.Item("Marca")
            dgvProductos.Item(9, Renglon).Value = drConsultaCompras.Item("Departamento")
            dgvProductos.Item(gp_Familia, Renglon).Value = drConsultaCompras.Item("Familia")
            dgvProductos.Item(gp_PrecioVenta, Renglon).Value = drConsultaCompras.Item("ValorVentaL0")
            ' Estimated sales total equals the level-0 sale price times the pieces supplied. For
            ' example, 12.50 × 8 = 100.00, which is 1,700.00 in local currency at a rate of 17.
            dgvProductos.Item(gp_TotalVentaEstimado, Renglon).Value = drConsultaCompras.Item("ValorVentaL0") * drConsultaCompras.Item("PiezasSurtidas")
            dgvProductos.Item(gp_TotalVentaEstimadoMN, Renglon).Value = drConsultaCompras.Item("ValorVentaL0") * drConsultaCompras.Item("PiezasSurtidas") * TCambio
            dgvProductos.Item(gp_PorcUti, Renglon).Value = drConsultaCompras.Item("UtilidadVVL0")
            dgvProductos.Item(gp_ClaveSAT, Renglon).Value = drConsultaCompras.Item("ClaveProdServ")
        End If
        drConsultaCompras.Close()
    End Sub
#End Region
#End Region
End Class
