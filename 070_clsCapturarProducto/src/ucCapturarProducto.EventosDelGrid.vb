Imports clsBuscarP.clsBuscarP
Imports clsBuscarXP.clsBuscarXP
Imports clsNumDeSerie.clsNumDeSerie
Imports clsCrearNDCPS.clsCrearNDCPS
Imports clsImprimirNotaDeCredito.clsImprimirNotaDeCredito
Imports clsVideoTutorial
Imports clsCapturarSubProducto.clsCapturarSubProducto

Partial Public Class ucCapturarProducto
    Inherits System.Windows.Forms.UserControl

    Private Sub dgvCaja_CellClick(sender As System.Object, e As DataGridViewCellEventArgs) Handles dgvCaja.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            ' The grid buttons act only while the capture stage is 0; the Text string is compared
            ' numerically, so any other stage ignores clicks on the grid.
            If tbProcesoDeCaptura.Text = 0 Then
                cNumeroDeRenglon = e.RowIndex
                If dgvCaja.Columns(e.ColumnIndex).Name = "dgvModificar" Then
                    MsgBox("En esta opcion no se permite modificar el registro. Borre el registro e ingreselo de nuevo", MsgBoxStyle.Exclamation, "PROCESO BLOQUEADO")
                ElseIf dgvCaja.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                    ' The row is painted red on yellow while the confirmation is open so the
                    ' cashier sees which line will go; Cancel restores the normal colours.
                    dgvCaja.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                    dgvCaja.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                    ' DefaultButton2 makes Cancel the default, so pressing Enter by accident keeps
                    ' the product.
                    If MsgBox("El producto: [" & dgvCaja.Item(1, cNumeroDeRenglon).Value & "] será eliminado de la cuenta. Desea continuar?", MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, "BORRAR PRODUCTO DE LA CUENTA") = MsgBoxResult.Cancel Then
                        dgvCaja.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                        dgvCaja.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                    Else
                        ' The related records are removed before RemoveAt because they need the
                        ' key and serial values still held in this row; after RemoveAt the later
                        ' rows shift up one index.
                        BorrarRegistroDeProductos(dgvCaja.Item(0, cNumeroDeRenglon).Value)
                        BorrarRegistroDeGridDeImpuestos(dgvCaja.Item(1, cNumeroDeRenglon).Value, cNumeroDeRenglon)
                        dgvCaja.Rows.RemoveAt(cNumeroDeRenglon)
                    End If
                ElseIf dgvCaja.Columns(e.ColumnIndex).Name = "dgvDescuento" Then
                    Dim cCveAlmacenI As Integer = pIdVentaE
                    Dim cNumMovtoI As Integer = 0
                    Dim cDescripcionI As String = Nothing
                    Dim cNumSerieI As String = Nothing
                    Dim cCantidadI As Decimal = 0
                    Dim cPrecioVendDolI As Decimal = 0
                    Dim cPrecioVendMNI As Decimal = 0
                    Dim cPorcDescI As Decimal = 0
                    Dim cImporteDescI As Decimal = 0
                    Dim cImporteDescMNI As Decimal = 0
                    Dim cPrecioFinalI As Decimal = 0
                    Dim cPrecioFinalMNI As Decimal = 0
                    Dim cImpRetI As Decimal = 0
                    Dim cImpRetMNI As Decimal = 0
                    Dim cImpTraI As Decimal = 0
                    Dim cImpTraMNI As Decimal = 0
                    Dim cImporteI As Decimal = 0
                    Dim cImporteMNI As Decimal = 0
                    Dim cRetenidosI As Decimal = 0
                    Dim cRetenidosMNI As Decimal = 0
                    Dim cTrasladadosI As Decimal = 0
                    Dim cTrasladadosMNI As Decimal = 0
                    Dim cCveProductoI As Integer = 0
                    Dim cSubProductoI As Object = Nothing
                    Dim cEsSubProductoI As Boolean = False
                    Dim cCveProdFabricanteI As Integer = 0
                    Dim cCvePosicionI As Integer = 0
                    ' Each grid value is copied into a local so the recalculation works on
                    ' Decimals; a blank or non-numeric cell leaves the local at its initial 0 or
                    ' Nothing instead of failing the conversion.
                    If IsNumeric(dgvCaja.Item(0, cNumeroDeRenglon).Value) Then
                        cNumMovtoI = dgvCaja.Item(0, cNumeroDeRenglon).Value
                    End If
                    If dgvCaja.Item(1, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then
                        cNumSerieI = dgvCaja.Item(1, cNumeroDeRenglon).Value
                    End If
                    If dgvCaja.Item(3, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then
                        cDescripcionI = dgvCaja.Item(3, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(4, cNumeroDeRenglon).Value) Then
                        cCantidadI = dgvCaja.Item(4, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(6, cNumeroDeRenglon).Value) Then
                        cPrecioVendDolI = dgvCaja.Item(6, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(7, cNumeroDeRenglon).Value) Then
                        cPrecioVendMNI = dgvCaja.Item(7, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(8, cNumeroDeRenglon).Value) Then
                        cPorcDescI = dgvCaja.Item(8, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(9, cNumeroDeRenglon).Value) Then
                        cImporteDescI = dgvCaja.Item(9, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(10, cNumeroDeRenglon).Value) Then
                        cImporteDescMNI = dgvCaja.Item(10, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(11, cNumeroDeRenglon).Value) Then
                        cPrecioFinalI = dgvCaja.Item(11, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(12, cNumeroDeRenglon).Value) Then
                        cPrecioFinalMNI = dgvCaja.Item(12, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(17, cNumeroDeRenglon).Value) Then
                        cImporteI = dgvCaja.Item(17, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(18, cNumeroDeRenglon).Value) Then
                        cImporteMNI = dgvCaja.Item(18, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(19, cNumeroDeRenglon).Value) Then
                        cRetenidosI = dgvCaja.Item(19, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(20, cNumeroDeRenglon).Value) Then
                        cRetenidosMNI = dgvCaja.Item(20, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(21, cNumeroDeRenglon).Value) Then
                        cTrasladadosI = dgvCaja.Item(21, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(22, cNumeroDeRenglon).Value) Then
                        cTrasladadosMNI = dgvCaja.Item(22, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(25, cNumeroDeRenglon).Value) Then
                        cCveProductoI = dgvCaja.Item(25, cNumeroDeRenglon).Value
                    End If
                    ' A missing sub-product cell becomes an empty string, while a present but
                    ' blank cell leaves cSubProductoI as Nothing.
                    If Not IsNothing(dgvCaja.Item(23, cNumeroDeRenglon).Value) Then
                        If dgvCaja.Item(23, cNumeroDeRenglon).Value.ToString.Trim.Length > 0 Then
                            cSubProductoI = dgvCaja.Item(23, cNumeroDeRenglon).Value
                        End If
                    Else
                        cSubProductoI = ""
                    End If
                    ' Column 33 is numeric and converts to Boolean, so any nonzero value marks the
                    ' line as a sub-product.
                    If IsNumeric(dgvCaja.Item(33, cNumeroDeRenglon).Value) Then
                        cEsSubProductoI = dgvCaja.Item(33, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(27, cNumeroDeRenglon).Value) Then
                        cCveProdFabricanteI = dgvCaja.Item(27, cNumeroDeRenglon).Value
                    End If
                    If IsNumeric(dgvCaja.Item(28, cNumeroDeRenglon).Value) Then
                        cCvePosicionI = dgvCaja.Item(28, cNumeroDeRenglon).Value
                    End If
                    Dim oFrmDescuento As New frmDescuento()
                    oFrmDescuento.MonedaNacional = pMonedaNacional
                    oFrmDescuento.Moneda = pMonedaVenta
                    oFrmDescuento.TipoDeCambio = pTipoCambio
                    ' Only the original sale prices go to the dialog; both final prices start at 0
                    ' so the dialog works out the discounted values itself.
                    oFrmDescuento.PrecioVenta = dgvCaja.Item(6, cNumeroDeRenglon).Value
                    oFrmDescuento.PrecioVentaMN = dgvCaja.Item(7, cNumeroDeRenglon).Value
                    oFrmDescuento.PrecioFinal = 0
                    oFrmDescuento.PrecioFinalMN = 0
                    oFrmDescuento.StartPosition = FormStartPosition.CenterParent
                    oFrmDescuento.ShowDialog(Me)
                    ' The dialog writes "A" into tbSalir when the discount is accepted; any other
                    ' value skips the recalculation and the save.
                    If oFrmDescuento.tbSalir.Text = "A" Then
                        Dim oDataReaderMov As OleDb.OleDbDataReader = Nothing
                        ' The ToString format rounds before the string converts back to Decimal,
                        ' so the discount keeps 4 decimals and the amounts 6; for example
                        ' 12.3456789 becomes 12.345679.
                        cPorcDescI = oFrmDescuento.Descuento.ToString("n4")
                        cImporteDescI = oFrmDescuento.ImporteDescuento.ToString("n6")
                        cImporteDescMNI = oFrmDescuento.ImporteDescuentoMN.ToString("n6")
                        cPrecioFinalI = oFrmDescuento.PrecioFinal.ToString("n6")
                        cPrecioFinalMNI = oFrmDescuento.PrecioFinalMN.ToString("n6")

                        If IsNothing(cDetImpRet) Then
                            ' The first discount creates the array; after that ReDim Preserve may
                            ' change only the last dimension, so each later discount adds one more
                            ' tax slot while the row and field sizes stay at 500 and 5.
                            ReDim cDetImpRet(500, 5, 0)
                        Else
                            ReDim Preserve cDetImpRet(500, 5, UBound(cDetImpRet, 3) + 1)
                        End If
                        For ij = 0 To UBound(cDetImpRet, 3)
                            Dim iIva_I As Decimal = 0
                            ' The final price already includes the tax, so the tax is price minus
                            ' price divided by one plus the rate; at a final price of 116 and a
                            ' rate of 16 this gives 116 - 116/1.16 = 16.
                            iIva_I = cPrecioFinalI - (cPrecioFinalI / (1 + (cDetImpRet(cNumeroDeRenglon, 1, ij) / 100)))
                            cDetImpRet(cNumeroDeRenglon, 2, ij) = iIva_I
                            cImpRetI = cImpRetI + iIva_I

                            ' The same extraction is repeated on the national-currency final price
                            ' so both currencies keep their own rounding rather than converting
                            ' one from the other.
                            iIva_I = cPrecioFinalMNI - (cPrecioFinalMNI / (1 + (cDetImpRet(cNumeroDeRenglon, 1, ij) / 100)))
                            cDetImpRet(cNumeroDeRenglon, 3, ij) = iIva_I
                            cImpRetMNI = cImpRetMNI + iIva_I
                        Next
                        If IsNothing(cDetImpTra) Then
                            ReDim cDetImpTra(500, 5, 0)
                        Else
                            ReDim Preserve cDetImpTra(500, 5, UBound(cDetImpTra, 3) + 1)
                        End If

                        ' Transferred taxes are extracted the same way as the withheld ones, slot
                        ' by slot, and summed into cImpTraI and cImpTraMNI as per-unit amounts.
                        For ij = 0 To UBound(cDetImpTra, 3)
                            Dim iIva_I As Decimal = 0
                            iIva_I = cPrecioFinalI - (cPrecioFinalI / (1 + (cDetImpTra(cNumeroDeRenglon, 1, ij) / 100)))
                            cDetImpTra(cNumeroDeRenglon, 2, ij) = iIva_I
                            cImpTraI = cImpTraI + iIva_I

                            iIva_I = cPrecioFinalMNI - (cPrecioFinalMNI / (1 + (cDetImpTra(cNumeroDeRenglon, 1, ij) / 100)))
                            cDetImpTra(cNumeroDeRenglon, 3, ij) = iIva_I
                            cImpTraMNI = cImpTraMNI + iIva_I
                        Next

                        ' The per-unit values scale by quantity to give the line amounts; for
                        ' example a final price of 116 with 16 of transferred tax and a quantity
                        ' of 3 gives an amount of 348 and transferred taxes of 48.
                        cImporteI = cPrecioFinalI * cCantidadI
                        cImporteMNI = cPrecioFinalMNI * cCantidadI
                        cRetenidosI = cImpRetI * cCantidadI
                        cRetenidosMNI = cImpRetMNI * cCantidadI
                        cTrasladadosI = cImpTraI * cCantidadI
                        cTrasladadosMNI = cImpTraMNI * cCantidadI

                        ' The detail is saved again with the new discount percentage; the stored
                        ' procedure answers with a row whose Resultado column is "OK" on success.
                        oDataReaderMov = oMantOpCaja.RegrabarVentaDetalle(pBaseDeDatos, pServidor, cCveAlmacenI, cNumMovtoI, cDescripcionI, cCantidadI, pMonedaVenta, pTipoCambio, cPrecioVendDolI, cPrecioVendMNI, cPorcDescI, cCveProductoI, cSubProductoI, cEsSubProductoI, cCveProdFabricanteI, cCvePosicionI)
                        ' An empty reader shows no message, so only a row whose Resultado is not
                        ' "OK" is reported as an error.
                        If oDataReaderMov.HasRows Then
                            oDataReaderMov.Read()
                            If Not oDataReaderMov("Resultado") = "OK" Then
                                MsgBox("Ha ocurrido un error al actualizar la informacion del producto. Notifique al encargado de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR PRODUCTO")
                            End If
                        End If
                        oDataReaderMov.Close()
                    Else
                        If IsNumeric(dgvCaja.Item(13, cNumeroDeRenglon).Value) Then cImpRetI = dgvCaja.Item(13, cNumeroDeRenglon).Value
                        If IsNumeric(dgvCaja.Item(14, cNumeroDeRenglon).Value) Then cImpRetMNI = dgvCaja.Item(14, cNumeroDeRenglon).Value
                        If IsNumeric(dgvCaja.Item(15, cNumeroDeRenglon).Value) Then cImpTraI = dgvCaja.Item(15, cNumeroDeRenglon).Value
                        If IsNumeric(dgvCaja.Item(16, cNumeroDeRenglon).Value) Then cImpTraMNI = dgvCaja.Item(16, cNumeroDeRenglon).Value
                    End If
                    ' The grid and the totals are updated whether or not the dialog was accepted;
                    ' on cancel, columns 8 to 22 are rewritten from the values read from the row.
                    oFrmDescuento.Dispose()
                    oFrmDescuento = Nothing
                    ' The percentage keeps at least 2 and at most 4 decimals, so 12.5 shows as
                    ' 12.50 and 12.34567 as 12.3457; the amount columns below allow up to 6
                    ' decimals.
                    dgvCaja.Item(8, cNumeroDeRenglon).Value = Format(cPorcDescI, "###,###,###,##0.00##")
                    dgvCaja.Item(9, cNumeroDeRenglon).Value = Format(cImporteDescI, "###,###,###,##0.00####")
                    dgvCaja.Item(10, cNumeroDeRenglon).Value = Format(cImporteDescMNI, "###,###,###,##0.00####")
                    dgvCaja.Item(11, cNumeroDeRenglon).Value = Format(cPrecioFinalI, "###,###,###,##0.00####")
                    dgvCaja.Item(12, cNumeroDeRenglon).Value = Format(cPrecioFinalMNI, "###,###,###,##0.00####")
                    ' Columns 13 to 16 take the per-unit tax sums from the loops above, and
                    ' columns 19 to 22 take the same sums multiplied by quantity.
                    dgvCaja.Item(13, cNumeroDeRenglon).Value = Format(cImpRetI, "###,###,###,##0.00####")
                    dgvCaja.Item(14, cNumeroDeRenglon).Value = Format(cImpRetMNI, "###,###,###,##0.00####")
                    dgvCaja.Item(15, cNumeroDeRenglon).Value = Format(cImpTraI, "###,###,###,##0.00####")
                    dgvCaja.Item(16, cNumeroDeRenglon).Value = Format(cImpTraMNI, "###,###,###,##0.00####")
                    dgvCaja.Item(17, cNumeroDeRenglon).Value = Format(cImporteI, "###,###,###,##0.00####")
                    dgvCaja.Item(18, cNumeroDeRenglon).Value = Format(cImporteMNI, "###,###,###,##0.00####")
                    dgvCaja.Item(19, cNumeroDeRenglon).Value = Format(cRetenidosI, "###,###,###,##0.00####")
                    dgvCaja.Item(20, cNumeroDeRenglon).Value = Format(cRetenidosMNI, "###,###,###,##0.00####")
                    dgvCaja.Item(21, cNumeroDeRenglon).Value = Format(cTrasladadosI, "###,###,###,##0.00####")
                    dgvCaja.Item(22, cNumeroDeRenglon).Value = Format(cTrasladadosMNI, "###,###,###,##0.00####")
                    ' ACUMULA EN LOS TOTALES
                    AcumulaImportesEnTotales(pMonedaVenta, pTipoCambio, cPrecioFinalI, cPrecioFinalMNI, cImporteI, cImporteMNI, cRetenidosI, cRetenidosMNI, cTrasladadosI, cTrasladadosMNI, tbPrecioO, tbTotalO, tbPrecioP, tbTotalP, tbPrecioD, tbTotalD, lblNDC)
                Else
                    ' A click on any other column clears the selected product code.
                    cProducto = ""
                End If ' boton del grid
            End If
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs)
    End Sub
    Private Sub btnRegistrar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        ' The button stays disabled while registration runs so a second click cannot register the
        ' sale twice; it is enabled again whatever the outcome.
        Me.btnAceptar.Enabled = False
        If btnRegistrarClick() Then RaiseEvent CerrarElControl()
        Me.btnAceptar.Enabled = True
    End Sub

    Private Sub pbVideoTutorial_Click(sender As System.Object, e As System.EventArgs) Handles pbVideoTutorial.Click
        ' Opens the tutorial video for this screen through the shared tutorial viewer.
        Dim oFrmVideoTutorial As New clsVideoTutorial.clsVideoTutorial()
        oFrmVideoTutorial.Video = "https://www.youtube.com/watch?v=BqdCC1XP5LU"
        oFrmVideoTutorial.VideoTutorial()
    End Sub
    Private Sub ucCapturarProducto_ControlRemoved(sender As System.Object, e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        ' The port is closed only if it is open, whenever a child control is removed from this
        ' control.
        If serialPort.IsOpen Then serialPort.Close()
    End Sub

    Private Sub tbCaptura_GotFocus(sender As Object, e As System.EventArgs) Handles tbCaptura.GotFocus
        If Not tbCaptura.ReadOnly Then
            ' The field is highlighted only when it is editable; its text is then selected so new
            ' typing replaces it, and DoEvents repaints the field at once.
            Call oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, pTecladoEnPantalla)
            sender.select()
            sender.selectall()
            sender.refresh()
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub
    Private Sub cboPrecio_GotFocus(sender As Object, e As System.EventArgs) Handles cboPrecio.GotFocus
        ' While the capture stage is 3, focus stays on the price list so the cashier chooses a
        ' price before going on.
        If Me.tbProcesoDeCaptura.Text = 3 Then
            Me.cboPrecio.Select()
            Me.cboPrecio.Focus()
        End If
    End Sub
    Private Sub tbCaptura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbCaptura.KeyDown
        ' F2 starts the product search, with the wait cursor shown until the search returns.
        If e.KeyCode = Keys.F2 Then
            Me.Cursor = Cursors.WaitCursor
            BuscarProducto()
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
