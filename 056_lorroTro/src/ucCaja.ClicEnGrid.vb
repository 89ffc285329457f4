Imports System.Data.OleDb

Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Chooses the action by the Name of the clicked column: modify, delete, reprint or discount.
    ''' Row-header clicks arrive with column -1 and are ignored.
    ''' </summary>
    Private Sub dgvCaja_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCaja.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If CDbl(tbProcesoDeCaptura.Text) = 0 Then
                ' Stored before any branch so the helpers and later lines all address the same
                ' row.
                cNumeroDeRenglon = e.RowIndex
                If dgvCaja.Columns(e.ColumnIndex).Name = "dgvModificar" Then
                    Dim cModificado As Integer = 0
                    Dim cBajaAutoNue As Integer = 0
                    cModificado = 0
                    cBajaAutoNue = 0
                    ' Columns 30 and 31 count as flags only when numeric; empty or text cells
                    ' count as 0.
                    If IsNumeric(dgvCaja.Item(30, cNumeroDeRenglon).Value) = True Then
                        cModificado = dgvCaja.Item(30, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(31, cNumeroDeRenglon).Value) = True Then
                        cBajaAutoNue = dgvCaja.Item(31, cNumeroDeRenglon).Value
                    End If
                    ' Editing is refused only when both flags are 1. Every other combination opens
                    ' the edit routine.
                    If cModificado = 1 Then
                        If cBajaAutoNue = 1 Then
                            MsgBox("No se permite modificar el producto. Si desea agregar. Procese el faltante como nuevo producto.", MsgBoxStyle.Exclamation, "MODIFICACION NO PERMITIDA")
                            Exit Sub
                        Else
                            ModificarValoresDeProductoRegistrado()
                            Exit Sub
                        End If
                    Else
                        ModificarValoresDeProductoRegistrado()
                        Exit Sub
                    End If
                End If
                If dgvCaja.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                    ' The row is painted red on yellow while the confirmation is open, so the
                    ' cashier sees which line will go.
                    dgvCaja.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                    dgvCaja.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                    ' DefaultButton2 makes Cancel the default, so pressing Enter keeps the line.
                    ' On Cancel the row's colors revert and nothing else changes.
                    If MsgBox("El producto: [" & dgvCaja.Item(1, cNumeroDeRenglon).Value & "] será eliminado de la cuenta. Desea continuar?", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO DE LA CUENTA") = MsgBoxResult.Cancel Then
                        dgvCaja.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                        dgvCaja.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                        Exit Sub
                    Else
                        ' The order matters. Totals are reduced, and the database record and
                        ' tax-grid rows are removed, while the grid row still exists, because each
                        ' of them reads its cells through cNumeroDeRenglon. RemoveAt must come
                        ' last.
                        ObtenerLosValoresGuardadosYRestarlos(cNumeroDeRenglon, dgvCaja, tbArticulos, tbSubTotal, tbSubTotalMN, tbDescuento, tbDescuentoMN, tbImpuestos, tbImpuestosMN, tbTotal, tbTotalMN, tbTotalEnPuntos, ArrSubPro)

                        '-Borrar el registro en la base de datos
                        BorrarRegistroDeProductos(CInt(dgvCaja.Item(0, cNumeroDeRenglon).Value))
                        'Borrado de registro del Grid de Impuestos
                        BorrarRegistroDeGridDeImpuestos(CStr(dgvCaja.Item(1, cNumeroDeRenglon).Value), cNumeroDeRenglon)
                        '-Borrar el registro del grid 
                        dgvCaja.Rows.RemoveAt(cNumeroDeRenglon)
                        Exit Sub
                    End If
                End If
                'Reimpresion de etiqueta para Punto de Venta
                If dgvCaja.Columns(e.ColumnIndex).Name = "dgvReimprimir" Then
                    If pEtiquetaXP = True Then
                        Dim cProducto As String = ""
                        Dim cSubProducto As String = ""
                        Dim cPreAux As Decimal = 0
                        Dim cPrecio As Decimal = 0
                        cProducto = ""
                        cSubProducto = ""
                        cPreAux = 0
                        cPrecio = 0
                        ' Columns 1 and 3 are trimmed; a blank cell leaves the empty default.
                        If dgvCaja.Item(1, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then
                            cProducto = dgvCaja.Item(1, cNumeroDeRenglon).Value.ToString.Trim
                        End If
                        If dgvCaja.Item(3, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then
                            cSubProducto = dgvCaja.Item(3, cNumeroDeRenglon).Value.ToString.Trim
                        End If
                        ' Non-numeric cells in columns 4 and 12 leave those amounts at 0.
                        If IsNumeric(dgvCaja.Item(4, cNumeroDeRenglon).Value) = True Then
                            cPreAux = CDec(dgvCaja.Item(4, cNumeroDeRenglon).Value)
                        End If
                        If IsNumeric(dgvCaja.Item(12, cNumeroDeRenglon).Value) = True Then
                            cPrecio = CDec(dgvCaja.Item(12, cNumeroDeRenglon).Value)
                        End If
                        ' A label prints only when the product code is non-empty and the column 4
                        ' value is positive. For example, product "A1" with 0 in column 4 prints
                        ' nothing.
                        If cProducto.ToString.Trim.Length > 0 Then
                            If cPreAux > 0 Then
                                Dim clsEtiquetas As New clsImpresionEtiquetas
                                ' Sends the second printer, store name, product, subproduct, the
                                ' column 4 value, the column 12 price and the operation date to
                                ' the 50x25 label routine.
                                clsEtiquetas.ImprimirEtiqueta50x25(pImpresoraT2, pAlmacenNombre, cProducto, cSubProducto, cPreAux, cPrecio, pFechaDeOperacion)
                            End If
                        End If
                    End If

                ElseIf dgvCaja.Columns(e.ColumnIndex).Name = "dgvDescuento" Then
                    'Mostrar cuadro de Descuentos
                    '===== Variables para quitar los descuentos anteriores
                    Dim cIdVenta As Integer = 0
                    ' Every value of the row is read into locals. Non-numeric cells leave 0 and
                    ' blank text cells leave Nothing, so the subtraction before the dialog and the
                    ' accumulation after it start from the same numbers.
                    Dim cIdVentaD As Integer = 0
                    Dim cIdProducto As String = Nothing
                    Dim cSubProducto As String = Nothing
                    Dim cPrecio As Decimal = 0
                    Dim cPorcentajeDescuento As Decimal = 0
                    Dim cqty As Decimal = 0

                    Dim cImporteDescuento As Decimal = 0
                    Dim cImporteDescuentoMN As Decimal = 0
                    Dim cPrecioFinal As Decimal = 0
                    Dim cPrecioFinalMN As Decimal = 0

                    Dim cIRRetenido As Decimal = 0
                    Dim cIRRetenidoMN As Decimal = 0
                    Dim cITrasladado As Decimal = 0
                    Dim cITrasladadoMN As Decimal = 0
                    Dim cImpuestoRetenido As Decimal = 0
                    Dim cImpuestoRetenidoMN As Decimal = 0
                    Dim cImpuestoTrasladado As Decimal = 0
                    Dim cImpuestoTrasladadoMN As Decimal = 0
                    Dim cSubTotalPorProducto As Decimal = 0
                    Dim cSubTotalPorProductoMN As Decimal = 0
                    Dim cDescuentoProducto As Decimal = 0
                    Dim cTotalPorDetallePuntos As Decimal = 0


                    Dim cPartidaAuxiliar As Integer = 0
                    Dim cSerieCapturado As Object = Nothing

                    Dim CNumeroSerie As Boolean = False
                    Dim cEliminado As Integer = 0
                    Dim cSubPartida As Integer = 0
                    '======= Fin de variables defindas para quitar descuentos anteriores

                    If IsNumeric(tbIdVentaE.Text) = True Then cIdVenta = tbIdVentaE.Text
                    If IsNumeric(dgvCaja.Item(0, cNumeroDeRenglon).Value) = True Then cIdVentaD = dgvCaja.Item(0, cNumeroDeRenglon).Value
                    If dgvCaja.Item(1, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then cIdProducto = dgvCaja.Item(1, cNumeroDeRenglon).Value
                    If dgvCaja.Item(3, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then cSubProducto = dgvCaja.Item(3, cNumeroDeRenglon).Value
                    ' Column 4 is the quantity that scales the per-unit final prices and taxes
                    ' further down.
                    If IsNumeric(dgvCaja.Item(4, cNumeroDeRenglon).Value) = True Then cqty = dgvCaja.Item(4, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(6, cNumeroDeRenglon).Value) = True Then cPrecio = dgvCaja.Item(6, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(7, cNumeroDeRenglon).Value) = True Then cDescuentoProducto = dgvCaja.Item(7, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(8, cNumeroDeRenglon).Value) = True Then cPorcentajeDescuento = dgvCaja.Item(8, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(9, cNumeroDeRenglon).Value) = True Then cImporteDescuento = dgvCaja.Item(9, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(10, cNumeroDeRenglon).Value) = True Then cImporteDescuentoMN = dgvCaja.Item(10, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(11, cNumeroDeRenglon).Value) = True Then cPrecioFinal = dgvCaja.Item(11, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(12, cNumeroDeRenglon).Value) = True Then cPrecioFinalMN = dgvCaja.Item(12, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(17, cNumeroDeRenglon).Value) = True Then cSubTotalPorProducto = dgvCaja.Item(17, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(18, cNumeroDeRenglon).Value) = True Then cSubTotalPorProductoMN = dgvCaja.Item(18, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(19, cNumeroDeRenglon).Value) = True Then cImpuestoRetenido = dgvCaja.Item(19, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(20, cNumeroDeRenglon).Value) = True Then cImpuestoRetenidoMN = dgvCaja.Item(20, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(21, cNumeroDeRenglon).Value) = True Then cImpuestoTrasladado = dgvCaja.Item(21, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(22, cNumeroDeRenglon).Value) = True Then cImpuestoTrasladadoMN = dgvCaja.Item(22, cNumeroDeRenglon).Value
                    If IsNumeric(dgvCaja.Item(25, cNumeroDeRenglon).Value) = True Then cPartidaAuxiliar = dgvCaja.Item(25, cNumeroDeRenglon).Value
                    ' Serial number: a Nothing cell becomes an empty string, a blank cell stays
                    ' Nothing, and any other value is kept as it is.
                    If Not IsNothing(dgvCaja.Item(23, cNumeroDeRenglon).Value) Then
                        If dgvCaja.Item(23, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then
                            cSerieCapturado = dgvCaja.Item(23, cNumeroDeRenglon).Value
                        End If
                    Else
                        cSerieCapturado = ""
                    End If
                    '-Prepara el Numero de Serie (Si ya esta capturado )
                    If IsNumeric(dgvCaja.Item(33, cNumeroDeRenglon).Value) = True Then
                        ' Any numeric nonzero value in column 33 becomes True.
                        CNumeroSerie = CBool(dgvCaja.Item(33, cNumeroDeRenglon).Value)
                    End If
                    '-Obtiene el status del Registro (Eliminado)
                    If IsNumeric(dgvCaja.Item(27, cNumeroDeRenglon).Value) = True Then
                        cEliminado = CInt(dgvCaja.Item(27, cNumeroDeRenglon).Value)
                    End If
                    '-Obtiene el número de Subpartida
                    If IsNumeric(dgvCaja.Item(28, cNumeroDeRenglon).Value) = True Then
                        cSubPartida = CInt(dgvCaja.Item(28, cNumeroDeRenglon).Value)
                    End If



                    '---- Descuenta los importes de impuestos
                    'Disminuye Importes en Totales y Pantalla
                    DisminuyeImportesEnTotales _
                                    (cPrecio, cDescuentoProducto _
                                    , cPorcentajeDescuento _
                                    , cImporteDescuento _
                                    , cImporteDescuentoMN _
                                    , cPrecioFinal _
                                    , cPrecioFinalMN _
                                    , cSubTotalPorProducto _
                                    , cSubTotalPorProductoMN _
                                    , cImpuestoRetenido _
                                    , cImpuestoRetenidoMN _
                                    , cImpuestoTrasladado _
                                    , cImpuestoTrasladadoMN _
                                    , cTotalPorDetallePuntos _
                                    , tbSubTotal _
                                    , tbDescuento _
                                    , tbImpuestos _
                                    , tbTotal _
                                    , tbPuntosPorVenta _
                                    , tbSubTotalMN _
                                    , tbDescuentoMN _
                                    , tbImpuestosMN _
                                    , tbTotalMN _
                                    , tbPuntosPorVentaMN)
                    '----Fin de sustracción de importes impuestos
                    'Mostrar los descuentos

                    Dim oFrmDescuento As New frmDescuento
                    ' The line's old amounts were already taken out of the totals just above. The
                    ' dialog receives column 6 as PrecioVenta and column 7 as PrecioVentaMN, and
                    ' its final prices start at 0 for it to fill in.
                    With oFrmDescuento
                        .MonedaNacional = pMonedaNacional
                        .Moneda = pMonedaVenta
                        .TipoDeCambio = pTdCSel
                        .PrecioVenta = dgvCaja.Item(6, cNumeroDeRenglon).Value
                        .PrecioVentaMN = dgvCaja.Item(7, cNumeroDeRenglon).Value

                        .PrecioFinal = 0
                        .PrecioFinalMN = 0

                        ' Modal and owned by this control, so the handler waits here until the
                        ' cashier closes it.
                        .StartPosition = FormStartPosition.CenterParent
                        .ShowDialog(Me)
                        ' A tbSalir text of "A" means the discount was accepted. Any other value
                        ' keeps the values read from the row, and no taxes are recalculated or
                        ' saved.
                        If .tbSalir.Text = "A" Then
                            If True Then
                                ' Rounds through a formatted string, so 12.345678 becomes
                                ' "12.3457" and then 12.3457. The group separators the n format
                                ' adds are parsed back by CDec in the current culture.
                                cPorcentajeDescuento = CDec(.Descuento.ToString("n4"))
                                cImporteDescuento = CDec(.ImporteDescuento.ToString("n6"))
                                cImporteDescuentoMN = CDec(.ImporteDescuentoMN.ToString("n6"))
                                cPrecioFinal = CDec(.PrecioFinal.ToString("n6"))
                                cPrecioFinalMN = CDec(.PrecioFinalMN.ToString("n6"))

                                'Modificacion para Cobro de Impuestos Incluidos  13/08//2019

                                '--------Prepara los cálculos de impuesto si el precio los Incluye

                                '--------fin de calculos de impuestos si el precio los incluye

                                If IsNothing(cDetImpRet) Then
                                    ' The first discount creates one tax slot. Each later
                                    ' acceptance adds another slot, since ReDim Preserve can only
                                    ' grow the last dimension. The loop then walks every slot for
                                    ' this row.
                                    ReDim cDetImpRet(500, 5, 0)
                                Else
                                    ReDim Preserve cDetImpRet(500, 5, UBound(cDetImpRet, 3) + 1)
                                End If
                                For r = 0 To UBound(cDetImpRet, 3)
                                    Dim cImpRetDesglosado As Decimal = 0
                                    cImpRetDesglosado = 0
                                    'cDetImpRet[Posición ,concepto ,Renglon del producto]
                                    cImpRetDesglosado = cPrecioFinal - (cPrecioFinal / (1 + (cDetImpRet(cNumeroDeRenglon, 1, r) / 100)))
                                    ' Each slot keeps its own amount, while cIRRetenido sums all
                                    ' slots for one unit in the sale currency, and cIRRetenidoMN
                                    ' does the same in national currency.
                                    cDetImpRet(cNumeroDeRenglon, 2, r) = cImpRetDesglosado
                                    cIRRetenido = cIRRetenido + cImpRetDesglosado
                                    cImpRetDesglosado = 0
                                    cImpRetDesglosado = cPrecioFinalMN - (cPrecioFinalMN / (1 + (cDetImpRet(cNumeroDeRenglon, 1, r) / 100)))
                                    cDetImpRet(cNumeroDeRenglon, 3, r) = cImpRetDesglosado
                                    cIRRetenidoMN = cIRRetenidoMN + cImpRetDesglosado
                                Next

                                If IsNothing(cDetImpTra) Then
                                    ReDim cDetImpTra(500, 5, 0)
                                Else
                                    ReDim Preserve cDetImpTra(500, 5, UBound(cDetImpTra, 3) + 1)
                                End If
                                For r = 0 To UBound(cDetImpTra, 3)
                                    Dim cImpTraDesglosado As Decimal = 0
                                    cImpTraDesglosado = 0
                                    ' Same inclusive extraction for transferred taxes. At a rate
                                    ' of 16, a final MN price of 58 yields 8.
                                    cImpTraDesglosado = cPrecioFinal - (cPrecioFinal / (1 + (cDetImpTra(cNumeroDeRenglon, 1, r) / 100)))
                                    cDetImpTra(cNumeroDeRenglon, 2, r) = cImpTraDesglosado
                                    cITrasladado = cITrasladado + cImpTraDesglosado
                                    cImpTraDesglosado = 0
                                    cImpTraDesglosado = cPrecioFinalMN - (cPrecioFinalMN / (1 + (cDetImpTra(cNumeroDeRenglon, 1, r) / 100)))
                                    cDetImpTra(cNumeroDeRenglon, 3, r) = cImpTraDesglosado
                                    cITrasladadoMN = cITrasladadoMN + cImpTraDesglosado
                                Next
                                '==== Fin de modificado
                                cSubTotalPorProducto = cPrecioFinal * cqty
                                ' Per-unit results are scaled by quantity. A final price of 116
                                ' with 16 tax and quantity 3 gives a subtotal of 348 and a tax of
                                ' 48.
                                cSubTotalPorProductoMN = cPrecioFinalMN * cqty

                                cImpuestoRetenido = cIRRetenido * cqty
                                cImpuestoRetenidoMN = cIRRetenidoMN * cqty

                                cImpuestoTrasladado = cITrasladado * cqty
                                cImpuestoTrasladadoMN = cITrasladadoMN * cqty

                                Dim drUpD As OleDbDataReader = Nothing
                                ' Saves the line with its original price, product discount, new
                                ' percent, partida, serial, eliminated status and subpartida. The
                                ' reply is expected to carry a Resultado column.
                                drUpD = oMantOpCaja.RegrabarVentaDetalle(pBaseDeDatos, pServidor, cIdVenta, cIdVentaD, cSubProducto, cqty, pMonedaVenta, pTdCSel, cPrecio, cDescuentoProducto, cPorcentajeDescuento, cPartidaAuxiliar, cSerieCapturado, CNumeroSerie, cEliminado, cSubPartida)
                                If drUpD.HasRows = True Then
                                    drUpD.Read()
                                    ' Only a first row whose Resultado is not "OK" shows the
                                    ' error. An empty reply shows nothing, and in both cases the
                                    ' grid and totals are still updated below.
                                    If Not drUpD.Item("Resultado") = "OK" Then
                                        MsgBox("Ha ocurrido un error al actualizar la informacion del producto. Notifique al encargado de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR PRODUCTO")
                                    End If
                                End If
                                drUpD.Close()
                            End If
                        Else
                            If IsNumeric(dgvCaja.Item(13, cNumeroDeRenglon).Value) = True Then cIRRetenido = dgvCaja.Item(13, cNumeroDeRenglon).Value
                            If IsNumeric(dgvCaja.Item(14, cNumeroDeRenglon).Value) = True Then cIRRetenidoMN = dgvCaja.Item(14, cNumeroDeRenglon).Value
                            If IsNumeric(dgvCaja.Item(15, cNumeroDeRenglon).Value) = True Then cITrasladado = dgvCaja.Item(15, cNumeroDeRenglon).Value
                            If IsNumeric(dgvCaja.Item(16, cNumeroDeRenglon).Value) = True Then cITrasladadoMN = dgvCaja.Item(16, cNumeroDeRenglon).Value
                        End If
                    End With
                    ' Disposed explicitly, because a form shown with ShowDialog is only hidden
                    ' when it closes.
                    oFrmDescuento.Dispose()
                    oFrmDescuento = Nothing


                    'Mostrar aplicando los Descuentos
                    dgvCaja.Item(8, cNumeroDeRenglon).Value = Format(cPorcentajeDescuento, "###,###,###,##0.00##")
                    ' Runs whether or not the dialog was accepted. Percents keep 2 to 4 decimals
                    ' and amounts 2 to 6, with group separators: 1234.5 shows as "1,234.50" and
                    ' 0.1234567 as "0.123457".
                    dgvCaja.Item(9, cNumeroDeRenglon).Value = Format(cImporteDescuento, "###,###,###,##0.00####")
                    dgvCaja.Item(10, cNumeroDeRenglon).Value = Format(cImporteDescuentoMN, "###,###,###,##0.00####")
                    dgvCaja.Item(11, cNumeroDeRenglon).Value = Format(cPrecioFinal, "###,###,###,##0.00####")
                    dgvCaja.Item(12, cNumeroDeRenglon).Value = Format(cPrecioFinalMN, "###,###,###,##0.00####")
                    ' Columns 13 to 16 receive the per-unit included taxes from the loops above.
                    dgvCaja.Item(13, cNumeroDeRenglon).Value = Format(cIRRetenido, "###,###,###,##0.00####")
                    dgvCaja.Item(14, cNumeroDeRenglon).Value = Format(cIRRetenidoMN, "###,###,###,##0.00####")
                    dgvCaja.Item(15, cNumeroDeRenglon).Value = Format(cITrasladado, "###,###,###,##0.00####")
                    dgvCaja.Item(16, cNumeroDeRenglon).Value = Format(cITrasladadoMN, "###,###,###,##0.00####")
                    ' Columns 17 to 22 receive the quantity-scaled line amounts.
                    dgvCaja.Item(17, cNumeroDeRenglon).Value = Format(cSubTotalPorProducto, "###,###,###,##0.00####")
                    dgvCaja.Item(18, cNumeroDeRenglon).Value = Format(cSubTotalPorProductoMN, "###,###,###,##0.00####")
                    dgvCaja.Item(19, cNumeroDeRenglon).Value = Format(cImpuestoRetenido, "###,###,###,##0.00####")
                    dgvCaja.Item(20, cNumeroDeRenglon).Value = Format(cImpuestoRetenidoMN, "###,###,###,##0.00####")
                    dgvCaja.Item(21, cNumeroDeRenglon).Value = Format(cImpuestoTrasladado, "###,###,###,##0.00####")
                    ' The accumulation after this row adds the line's amounts back into both
                    ' currency totals; when the dialog was not accepted, these are the same
                    ' amounts subtracted before it. The points amount is 0 in both calls.
                    dgvCaja.Item(22, cNumeroDeRenglon).Value = Format(cImpuestoTrasladadoMN, "###,###,###,##0.00####")

                    ''Acumula importes en Totales y Pantalla por Descuento,Impuestos y Subtotales
                    AcumulaImportesEnTotales(pMonedaVenta, pTdCSel _
                   , cPrecio, cDescuentoProducto _
                   , cPorcentajeDescuento _
                   , cImporteDescuento _
                   , cImporteDescuentoMN _
                   , cPrecioFinal _
                   , cPrecioFinalMN _
                   , cSubTotalPorProducto _
                   , cSubTotalPorProductoMN _
                   , cImpuestoRetenido _
                   , cImpuestoRetenidoMN _
                   , cImpuestoTrasladado _
                   , cImpuestoTrasladadoMN _
                   , cTotalPorDetallePuntos _
                   , tbSubTotal _
                   , tbDescuento _
                   , tbImpuestos _
                   , tbTotal _
                   , tbPuntosPorVenta _
                   , tbSubTotalMN _
                   , tbDescuentoMN _
                   , tbImpuestosMN _
                   , tbTotalMN _
                   , tbPuntosPorVentaMN)
                    ''Fin de acumula

                Else
                    'Limpiamos la variable para evitar que se repitan los eventos del Form
                    cProducto = ""

                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Refreshing the customer is handed entirely to btnReprocesarClick.
    ''' </summary>
    Private Sub btnActualizarCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarCliente.Click
        btnReprocesarClick()
    End Sub


    ''' <summary>
    ''' Copies this register's connection, store, user, prefix and both printers' settings into the
    ''' closing control, with printing shown, before displaying it.
    ''' </summary>
    Private Sub btnCorteDeCaja_Click(sender As Object, e As EventArgs) Handles btnCorteDeCaja.Click
        Dim oFrmCorteDeCaja As New frmCorteDeCaja
        With oFrmCorteDeCaja
            .UcCorteDeCaja1.Servidor = pServidor
            .UcCorteDeCaja1.BaseDeDatos = pBaseDeDatos
            .UcCorteDeCaja1.Almacen = pAlmacen
            .UcCorteDeCaja1.AlmacenNombre = pAlmacenNombre
            .UcCorteDeCaja1.Caja = pCaja
            .UcCorteDeCaja1.NombreDeUsuario = pUsuario
            .UcCorteDeCaja1.MostrarImpresion = True
            .UcCorteDeCaja1.Impresora1 = pImpresoraT1
            .UcCorteDeCaja1.ITT48 = pITT48
            .UcCorteDeCaja1.ITT58 = pITT58
            .UcCorteDeCaja1.ITT80 = pITT80
            .UcCorteDeCaja1.Impresora2 = pImpresoraT2
            .UcCorteDeCaja1.IMT48 = pIMT48
            .UcCorteDeCaja1.IMT58 = pIMT58
            .UcCorteDeCaja1.IMT80 = pIMT80
            .UcCorteDeCaja1.Prefijo = pPrefijo
            .StartPosition = FormStartPosition.CenterScreen
            ' Modal with no owner, centered on the screen. The form is disposed only after the
            ' cashier closes it.
            .ShowDialog()
        End With
        oFrmCorteDeCaja.Dispose()

    End Sub

End Class
