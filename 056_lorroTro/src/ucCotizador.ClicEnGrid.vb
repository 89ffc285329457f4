Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Dispatches on the clicked column's name: modify, delete, reprint label or discount. Header
    ''' clicks (index -1) are ignored, and so are all clicks unless the capture-process box reads 0,
    ''' so no line changes while a capture is in progress.
    ''' </summary>
    Private Sub dgvCaja_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCaja.CellClick


        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If Me.tbProcesoDeCaptura.Text = 0 Then
                cNumeroDeRenglon = e.RowIndex

                Dim oCol As Integer
                Dim oFila As Integer

                ' Columns 30 and 31 act as flags; a non-numeric value counts as 0. Modification is
                ' refused only when both equal 1. For example, 1 and 0, or 0 and 1, still lets the
                ' line be modified.
                If Me.dgvCaja.Columns(e.ColumnIndex).Name = "dgvModificar" Then

                    oCol = 0
                    oFila = 0
                    If IsNumeric(Me.dgvCaja(30, cNumeroDeRenglon).Value) Then oCol = Me.dgvCaja(30, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(31, cNumeroDeRenglon).Value) Then oFila = Me.dgvCaja(31, cNumeroDeRenglon).Value

                    If oCol = 1 Then
                        If oFila = 1 Then
                            MsgBox("No se permite modificar el producto. Si desea agregar. Procese el faltante como nuevo producto.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MODIFICACION NO PERMITIDA")
                            Exit Sub
                        Else
                            ModificarValoresDeProductoRegistrado()
                        End If
                    Else
                        ModificarValoresDeProductoRegistrado()
                    End If

                ElseIf Me.dgvCaja.Columns(e.ColumnIndex).Name = "dgvBorrar" Then


                    ' The row is painted red on yellow while the confirmation is shown, and
                    ' restored if the user cancels. Cancel is the default button, so pressing
                    ' Enter keeps the line.
                    Me.dgvCaja.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                    Me.dgvCaja.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                    If MsgBox("El producto: [" & Me.dgvCaja.Item(1, cNumeroDeRenglon).Value & "] será eliminado de la cuenta. Desea continuar?", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO DE LA CUENTA") = MsgBoxResult.Cancel Then
                        Me.dgvCaja.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                        Me.dgvCaja.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                        Exit Sub
                    End If

                    ' Runs first because it reads the row's stored amounts to subtract them from
                    ' the article count and every total box. Once RemoveAt runs, those values are
                    ' gone from the grid.
                    ObtenerLosValoresGuardadosYRestarlos(cNumeroDeRenglon, Me.dgvCaja, Me.tbArticulos, Me.tbSubTotal, Me.tbSubTotalMN, Me.tbDescuento, Me.tbDescuentoMN, Me.tbImpuestos, Me.tbImpuestosMN, Me.tbTotal, Me.tbTotalMN, Me.tbTotalEnPuntos, ArrSubPro)

                    ' Deletes the saved line by the id in column 0, then clears its tax-grid
                    ' entries by product code (column 1) and row index. Only after both does it
                    ' remove the grid row, so cNumeroDeRenglon still points at the right row for
                    ' both calls.
                    BorrarRegistroDeCotizaciones(Me.dgvCaja.Item(0, cNumeroDeRenglon).Value)
                    BorrarRegistroDeGridDeImpuestos(Me.dgvCaja.Item(1, cNumeroDeRenglon).Value, cNumeroDeRenglon)
                    Me.dgvCaja.Rows.RemoveAt(cNumeroDeRenglon)

                ElseIf Me.dgvCaja.Columns(e.ColumnIndex).Name = "dgvReimprimir" Then
                    ' Reprinting works only when pEtiquetaXP is set; otherwise the click does
                    ' nothing. The label takes the code from column 1, the text from column 3, the
                    ' quantity from column 4 and the price from column 12.
                    If pEtiquetaXP Then
                        Dim oProducto As String
                        Dim oLote As String
                        Dim oCant As Decimal
                        Dim oPrecio As Decimal

                        oProducto = ""
                        oLote = ""
                        oCant = 0
                        oPrecio = 0

                        If Me.dgvCaja(1, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then oProducto = Me.dgvCaja(1, cNumeroDeRenglon).Value.ToString.Trim
                        If Me.dgvCaja(3, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then oLote = Me.dgvCaja(3, cNumeroDeRenglon).Value.ToString.Trim

                        If IsNumeric(Me.dgvCaja(4, cNumeroDeRenglon).Value) Then oCant = Me.dgvCaja(4, cNumeroDeRenglon).Value
                        If IsNumeric(Me.dgvCaja(12, cNumeroDeRenglon).Value) Then oPrecio = Me.dgvCaja(12, cNumeroDeRenglon).Value

                        ' A label is printed only for a non-blank code and a quantity above zero.
                        ' A non-numeric quantity stays 0, so nothing prints.
                        If oProducto.ToString.Trim.Length > 0 And oCant > 0 Then

                            Dim oImprimirEtiqueta As New clsImpresionEtiquetas
                            Call oImprimirEtiqueta.ImprimirEtiqueta50x25(pImpresoraT2, pAlmacenNombre, oProducto, oLote, oCant, oPrecio, pFechaDeOperacion)

                        End If
                    End If
                ElseIf Me.dgvCaja.Columns(e.ColumnIndex).Name = "dgvDescuento" Then
                    'Calculando Descuento
                    Dim xIdPedido As Integer
                    Dim xIdRenglon As Integer
                    Dim xCodigo As String
                    Dim xDesc As String
                    Dim xCant As Decimal
                    Dim xPrVenta As Decimal
                    Dim xPrVentaMN As Decimal
                    Dim xRenDesc As Decimal
                    Dim xDesImp As Decimal
                    Dim xDesImpMN As Decimal
                    Dim xPrFin As Decimal
                    Dim xPrFinMN As Decimal
                    Dim oImpIVARet As Decimal
                    Dim oImpIVARetMN As Decimal
                    Dim oImpIVATra As Decimal
                    Dim oImpIVATraMN As Decimal
                    Dim xIva As Decimal
                    Dim xIvaMN As Decimal
                    Dim xIeps As Decimal
                    Dim xIepsMN As Decimal
                    Dim xImpTra As Decimal
                    Dim xImpTraMN As Decimal
                    Dim xPuntos As Decimal
                    Dim xIdMoneda As Integer
                    Dim xTipoDeCambio As Object
                    Dim xAfectaCantidad As Boolean
                    Dim xIdServicio As Integer
                    Dim xIdServicioDetalle As Integer

                    xIdPedido = 0
                    xIdRenglon = 0
                    xCodigo = Nothing
                    xDesc = Nothing
                    xCant = 0
                    xPrVenta = 0
                    xPrVentaMN = 0
                    xRenDesc = 0
                    xDesImp = 0
                    xDesImpMN = 0
                    xPrFin = 0
                    xPrFinMN = 0
                    oImpIVARet = 0
                    oImpIVARetMN = 0
                    oImpIVATra = 0
                    oImpIVATraMN = 0
                    xIva = 0
                    xIvaMN = 0
                    xIeps = 0
                    xIepsMN = 0
                    xImpTra = 0
                    xImpTraMN = 0
                    xPuntos = 0
                    xIdMoneda = 0
                    xTipoDeCambio = Nothing
                    xAfectaCantidad = False
                    xIdServicio = 0
                    xIdServicioDetalle = 0


                    ' Every numeric field below defaults to 0 when its cell is not numeric, and
                    ' text fields stay Nothing when blank, so the later arithmetic always has a
                    ' value to work with.
                    If IsNumeric(Me.tbIdCotizacion.Text) Then xIdPedido = Me.tbIdCotizacion.Text
                    If IsNumeric(Me.dgvCaja(0, cNumeroDeRenglon).Value) Then xIdRenglon = Me.dgvCaja(0, cNumeroDeRenglon).Value
                    If Me.dgvCaja(1, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then xCodigo = Me.dgvCaja(1, cNumeroDeRenglon).Value
                    If Me.dgvCaja(3, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then xDesc = Me.dgvCaja(3, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(4, cNumeroDeRenglon).Value) Then xCant = Me.dgvCaja(4, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(6, cNumeroDeRenglon).Value) Then xPrVenta = Me.dgvCaja(6, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(7, cNumeroDeRenglon).Value) Then xPrVentaMN = Me.dgvCaja(7, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(8, cNumeroDeRenglon).Value) Then xRenDesc = Me.dgvCaja(8, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(9, cNumeroDeRenglon).Value) Then xDesImp = Me.dgvCaja(9, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(10, cNumeroDeRenglon).Value) Then xDesImpMN = Me.dgvCaja(10, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(11, cNumeroDeRenglon).Value) Then xPrFin = Me.dgvCaja(11, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(12, cNumeroDeRenglon).Value) Then xPrFinMN = Me.dgvCaja(12, cNumeroDeRenglon).Value

                    If IsNumeric(Me.dgvCaja(17, cNumeroDeRenglon).Value) Then xIva = Me.dgvCaja(17, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(18, cNumeroDeRenglon).Value) Then xIvaMN = Me.dgvCaja(18, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(19, cNumeroDeRenglon).Value) Then xIeps = Me.dgvCaja(19, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(20, cNumeroDeRenglon).Value) Then xIepsMN = Me.dgvCaja(20, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(21, cNumeroDeRenglon).Value) Then xImpTra = Me.dgvCaja(21, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(22, cNumeroDeRenglon).Value) Then xImpTraMN = Me.dgvCaja(22, cNumeroDeRenglon).Value


                    If IsNumeric(Me.dgvCaja(25, cNumeroDeRenglon).Value) Then xIdMoneda = Me.dgvCaja(25, cNumeroDeRenglon).Value
                    ' Column 23 is copied as-is if it has text. An empty cell (Nothing) becomes an
                    ' empty string, while a cell holding only spaces leaves xTipoDeCambio as
                    ' Nothing.
                    If Not IsNothing(Me.dgvCaja(23, cNumeroDeRenglon).Value) Then
                        If Me.dgvCaja(23, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then xTipoDeCambio = Me.dgvCaja(23, cNumeroDeRenglon).Value
                    Else
                        xTipoDeCambio = ""
                    End If

                    If IsNumeric(Me.dgvCaja(33, cNumeroDeRenglon).Value) Then xAfectaCantidad = Me.dgvCaja(33, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(27, cNumeroDeRenglon).Value) Then xIdServicio = Me.dgvCaja(27, cNumeroDeRenglon).Value
                    If IsNumeric(Me.dgvCaja(28, cNumeroDeRenglon).Value) Then xIdServicioDetalle = Me.dgvCaja(28, cNumeroDeRenglon).Value


                    ' Takes the line's current amounts out of the totals before the dialog opens.
                    ' AcumulaImportesEnTotales at the end adds the line back, so the totals hold
                    ' it exactly once whether or not a discount is applied. xPuntos is always 0
                    ' here.
                    Call DisminuyeImportesEnTotales(xPrVenta, xPrVentaMN, xRenDesc, xDesImp, xDesImpMN, xPrFin, xPrFinMN, xIva, xIvaMN, xIeps, xIepsMN, xImpTra, xImpTraMN, xPuntos, Me.tbSubTotal, Me.tbDescuento, Me.tbImpuestos, Me.tbTotal, Me.tbPuntosPorVenta, Me.tbSubTotalMN, Me.tbDescuentoMN, Me.tbImpuestosMN, Me.tbTotalMN, Me.tbPuntosPorVentaMN)

                    ' The dialog starts from the line's list prices in both currencies, with both
                    ' final prices at zero, and returns the discount and resulting prices.
                    Dim oDescuento As New frmDescuento
                    oDescuento.MonedaNacional = pMonedaNacional
                    oDescuento.Moneda = pMonedaCotizacion
                    oDescuento.TipoDeCambio = pTdCSel
                    oDescuento.PrecioVenta = Me.dgvCaja(6, cNumeroDeRenglon).Value
                    oDescuento.PrecioVentaMN = Me.dgvCaja(7, cNumeroDeRenglon).Value
                    oDescuento.PrecioFinal = 0
                    oDescuento.PrecioFinalMN = 0
                    oDescuento.StartPosition = FormStartPosition.CenterParent
                    oDescuento.ShowDialog(Me)

                    ' The dialog writes "A" to tbSalir when accepted. Any other value skips
                    ' recalculation and saving, and the row is rewritten below with the values
                    ' read from it.
                    If oDescuento.tbSalir.Text = "A" Then
                        Dim RsCotizaciones As OleDb.OleDbDataReader = Nothing
                        ' Each value goes through a number-format string, so the discount is
                        ' rounded to 4 decimals and the amounts to 6 before being converted back
                        ' to Decimal.
                        xRenDesc = oDescuento.Descuento.ToString("n4") 'RenDesc
                        xDesImp = oDescuento.ImporteDescuento.ToString("n6") 'Desimp
                        xDesImpMN = oDescuento.ImporteDescuentoMN.ToString("n6") 'Desimp
                        xPrFin = oDescuento.PrecioFinal.ToString("n6")
                        xPrFinMN = oDescuento.PrecioFinalMN.ToString("n6")

                        ' On first use the arrays are created with one tax slot. After that, each
                        ' accepted discount adds one more slot in the third dimension, and ReDim
                        ' Preserve keeps earlier contents because only that last dimension grows.
                        If IsNothing(cDetImpRet) Then
                            ReDim cDetImpRet(500, 5, 0)
                        Else
                            ReDim Preserve cDetImpRet(500, 5, UBound(cDetImpRet, 3) + 1)
                        End If
                        For ir As Integer = 0 To UBound(cDetImpRet, 3)
                            Dim oBase As Decimal = 0
                            ' Extracts the tax already included in a tax-inclusive price. For a
                            ' final price of 116 and a rate of 16, 116 - 116 / 1.16 = 16. The
                            ' result is stored per slot in both currencies and summed into
                            ' oImpIVARet and oImpIVARetMN.
                            oBase = xPrFin - (xPrFin / (1 + (cDetImpRet(cNumeroDeRenglon, 1, ir) / 100)))

                            cDetImpRet(cNumeroDeRenglon, 2, ir) = oBase
                            oImpIVARet += oBase

                            oBase = 0
                            oBase = xPrFinMN - (xPrFinMN / (1 + (cDetImpRet(cNumeroDeRenglon, 1, ir) / 100)))

                            cDetImpRet(cNumeroDeRenglon, 3, ir) = oBase
                            oImpIVARetMN += oBase
                        Next

                        If IsNothing(cDetImpTra) Then
                            ReDim cDetImpTra(500, 5, 0)
                        Else
                            ReDim Preserve cDetImpTra(500, 5, UBound(cDetImpTra, 3) + 1)
                        End If
                        For ir As Integer = 0 To UBound(cDetImpTra, 3)
                            Dim oBase As Decimal = 0
                            ' Same included-tax extraction for the second tax array. Its per-unit
                            ' sums become oImpIVATra and oImpIVATraMN.
                            oBase = xPrFin - (xPrFin / (1 + (cDetImpTra(cNumeroDeRenglon, 1, ir) / 100)))

                            cDetImpTra(cNumeroDeRenglon, 2, ir) = oBase
                            oImpIVATra += oBase

                            oBase = 0
                            oBase = xPrFinMN - (xPrFinMN / (1 + (cDetImpTra(cNumeroDeRenglon, 1, ir) / 100)))

                            cDetImpTra(cNumeroDeRenglon, 3, ir) = oBase
                            oImpIVATraMN += oBase
                        Next

                        ' Line amounts are per-unit values times the quantity. A final price of
                        ' 116 with quantity 2 puts 232 in columns 17 and 18, and the summed taxes
                        ' times 2 go into columns 19 to 22.
                        xIva = xPrFin * xCant
                        xIvaMN = xPrFinMN * xCant
                        xIeps = oImpIVARet * xCant
                        xIepsMN = oImpIVARetMN * xCant
                        xImpTra = oImpIVATra * xCant
                        xImpTraMN = oImpIVATraMN * xCant


                        ' Re-saves the detail line with the new discount. The first row's
                        ' Resultado column must be "OK"; any other value shows an error, and a
                        ' reply with no rows shows nothing. The grid is still updated either way.
                        RsCotizaciones = oMantCotizaciones.RegrabarCotizacionDetalle(pBaseDeDatos, pServidor, xIdPedido, xIdRenglon, xDesc, xCant, pMonedaCotizacion, pTdCSel, xPrVenta, xPrVentaMN, xRenDesc, xIdMoneda, xTipoDeCambio, xIdServicio, xIdServicioDetalle)
                        If RsCotizaciones.HasRows Then
                            RsCotizaciones.Read()
                            Select Case RsCotizaciones("Resultado")
                                Case "OK"
                                Case Else
                                    MsgBox("Ha ocurrido un error al actualizar la informacion del impuesto del producto. Notifique al encargado de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL REGISTRAR PRODUCTO")
                            End Select
                        End If
                        RsCotizaciones.Close()
                    Else
                        If IsNumeric(Me.dgvCaja(13, cNumeroDeRenglon).Value) Then oImpIVARet = Me.dgvCaja(13, cNumeroDeRenglon).Value
                        If IsNumeric(Me.dgvCaja(14, cNumeroDeRenglon).Value) Then oImpIVARetMN = Me.dgvCaja(14, cNumeroDeRenglon).Value
                        If IsNumeric(Me.dgvCaja(15, cNumeroDeRenglon).Value) Then oImpIVATra = Me.dgvCaja(15, cNumeroDeRenglon).Value
                        If IsNumeric(Me.dgvCaja(16, cNumeroDeRenglon).Value) Then oImpIVATraMN = Me.dgvCaja(16, cNumeroDeRenglon).Value
                    End If

                    oDescuento.Dispose()
                    oDescuento = Nothing

                    ' Each pattern shows thousands separators and at least two decimals: up to
                    ' four for the discount and up to six for amounts. For example, 5 shows as
                    ' 5.00 and 1234.5678 as 1,234.5678.
                    dgvCaja(8, cNumeroDeRenglon).Value = Format(xRenDesc, "###,###,###,##0.00##")
                    dgvCaja(9, cNumeroDeRenglon).Value = Format(xDesImp, "###,###,###,##0.00####")
                    dgvCaja(10, cNumeroDeRenglon).Value = Format(xDesImpMN, "###,###,###,##0.00####")
                    dgvCaja(11, cNumeroDeRenglon).Value = Format(xPrFin, "###,###,###,##0.00####")
                    dgvCaja(12, cNumeroDeRenglon).Value = Format(xPrFinMN, "###,###,###,##0.00####")

                    dgvCaja(13, cNumeroDeRenglon).Value = Format(oImpIVARet, "###,###,###,##0.00####")
                    dgvCaja(14, cNumeroDeRenglon).Value = Format(oImpIVARetMN, "###,###,###,##0.00####")
                    dgvCaja(15, cNumeroDeRenglon).Value = Format(oImpIVATra, "###,###,###,##0.00####")
                    dgvCaja(16, cNumeroDeRenglon).Value = Format(oImpIVATraMN, "###,###,###,##0.00####")


                    dgvCaja(17, cNumeroDeRenglon).Value = Format(xIva, "###,###,###,##0.00####")
                    dgvCaja(18, cNumeroDeRenglon).Value = Format(xIvaMN, "###,###,###,##0.00####")
                    dgvCaja(19, cNumeroDeRenglon).Value = Format(xIeps, "###,###,###,##0.00####")
                    dgvCaja(20, cNumeroDeRenglon).Value = Format(xIepsMN, "###,###,###,##0.00####")
                    dgvCaja(21, cNumeroDeRenglon).Value = Format(xImpTra, "###,###,###,##0.00####")
                    dgvCaja(22, cNumeroDeRenglon).Value = Format(xImpTraMN, "###,###,###,##0.00####")

                    ' Adds the line's current values back into both currencies' totals, balancing
                    ' the earlier DisminuyeImportesEnTotales.
                    Call AcumulaImportesEnTotales(pMonedaCotizacion, pTdCSel, xPrVenta, xPrVentaMN, xRenDesc, xDesImp, xDesImpMN, xPrFin, xPrFinMN, xIva, xIvaMN, xIeps, xIepsMN, xImpTra, xImpTraMN, xPuntos, Me.tbSubTotal, Me.tbDescuento, Me.tbImpuestos, Me.tbTotal, Me.tbPuntosPorVenta, Me.tbSubTotalMN, Me.tbDescuentoMN, Me.tbImpuestosMN, Me.tbTotalMN, Me.tbPuntosPorVentaMN)
                Else
                    ' A click on any other column only clears cProducto.
                    cProducto = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshing the customer runs the same routine as the reprocess action.
    ''' </summary>
    Private Sub btnActualizarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizarCliente.Click
        Call btnReprocesarClick()
    End Sub

    Private Sub btnCotizacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCotizacion.Click

        ' The search control needs the database and server set and InicializarControl called
        ' before the dialog opens. Registro is read only after ShowDialog returns.
        Me.Cursor = Cursors.WaitCursor

        Dim Forma As New frmBuscarCotizacion
        With Forma
            .UcBuscarCotizacion1.BaseDeDatos = pBaseDeDatos
            .UcBuscarCotizacion1.Servidor = pServidor
            .UcBuscarCotizacion1.InicializarControl()
            .ShowDialog(Me)

            Try
                ' A quotation is loaded only when the chosen record is numeric and positive. If
                ' reading or loading throws, the customer code and name boxes are cleared instead.
                If IsNumeric(.UcBuscarCotizacion1.Registro) Then
                    If .UcBuscarCotizacion1.Registro > 0 Then
                        Me.tbCotizacionRegistrada.Text = .UcBuscarCotizacion1.Registro
                        Call CargaCotizacionACotizacion(.UcBuscarCotizacion1.Registro)
                    End If
                End If
            Catch ex As Exception
                Me.tbCliente.Text = ""
                Me.tbClienteNombre.Text = ""
            End Try
        End With

        Forma.Dispose()
        Me.Cursor = Cursors.Default

        ' Focus returns to the capture box if visible, else to the price list, so the user can
        ' keep entering lines.
        If Me.tbCaptura.Visible Then
            Me.tbCaptura.Focus()
        ElseIf Me.cboPrecio.Visible Then
            Me.cboPrecio.Focus()
        End If
    End Sub

End Class
