Imports clsProcGenerales
Imports clsCapturaDePago

Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Spreads ImporteVentaFinal across the rows by each row's share of the current total, so the
    ''' new final prices add up to ImporteVentaFinal when the shares add to 100 percent.
    ''' </summary>
    Private Sub ReprocesarPorDescuentoPorVenta(ByVal Descuento As Decimal, ByVal ImporteDescontado As Decimal, ByVal ImporteDescontadoMN As Decimal, ByVal ImporteVentaFinal As Decimal, ByVal ImporteVentaFinalMN As Decimal)
        ' The progress window is shown modeless with this control as owner, advances one step per
        ' grid row, and is disposed at the end.
        Dim fBar As New frmProgressBar
        fBar.lblTitulo.Text = "PROCESANDO PRODUCTOS"
        fBar.pbrAvance.Minimum = 0
        fBar.pbrAvance.Maximum = dgvCaja.Rows.Count
        fBar.BringToFront()
        fBar.StartPosition = FormStartPosition.CenterScreen
        fBar.Show(Me)
        Dim ImporteTotal As Decimal = 0
        Dim ImporteTotalMN As Decimal = 0

        ' Totals are read once before the loop because the loop changes these same text boxes row
        ' by row; every row's share is measured against this starting total.
        If IsNumeric(tbTotal.Text) Then ImporteTotal = CDec(tbTotal.Text)
        If IsNumeric(tbTotalMN.Text) Then ImporteTotalMN = CDec(tbTotalMN.Text)

        Try
        For Each MyRow As DataGridViewRow In Me.dgvCaja.Rows
            Dim IdVentaE As Integer = 0
            Dim NumeroDeRenglon As Integer = 0
            Dim CodigoDeProducto As String = Nothing
            Dim Descripcion As String
            Dim Cantidad As Decimal = 0
            Dim Precio As Decimal = 0
            Dim PrecioMN As Decimal = 0
            Dim DescuentoRenglon As Decimal = 0
            Dim ImporteDescontadoAnterior As Decimal = 0
            Dim ImporteDescontadoAnteriorMN As Decimal = 0
            Dim PorcentajeDeParticipacion As Decimal = 0
            Dim PorcentajeDeParticipacionMN As Decimal
            Dim PrecioDeVentaFinal As Decimal = 0
            Dim PrecioDeVentaFinalMN As Decimal = 0
            Dim Impuesto_Retencion_Final As Decimal = 0
            Dim Impuesto_RetencionMN_Final As Decimal = 0
            Dim Impuesto_Traslado_Final As Decimal = 0
            Dim Impuesto_TrasladoMN_Final As Decimal = 0
            Dim PrecioFacturar As Decimal = 0
            Dim PrecioFacturarMN As Decimal = 0
            Dim Impuesto_Retencion As Decimal = 0
            Dim Impuesto_RetencionMN As Decimal = 0
            Dim Impuesto_Traslado As Decimal = 0
            Dim Impuesto_TrasladoMN As Decimal = 0
            Dim PuntosPorVenta As Decimal = 0
            Dim IdUsuarioVendedor As Integer = 0
            Dim NumeroDeSerie As Object = Nothing
            Dim SeVende As Boolean = False
            Dim PrecioP1 As Integer = 0
            Dim PrecioP2 As Integer = 0

            ' Cells are read by position; a non-numeric cell leaves its variable at the default
            ' set above.
            If IsNumeric(tbIdVentaE.Text) Then IdVentaE = CInt(tbIdVentaE.Text)
            If IsNumeric(MyRow.Cells(0).Value) Then NumeroDeRenglon = CInt(MyRow.Cells(0).Value)
            If MyRow.Cells(1).Value.ToString.Trim.Length > 0 Then Descripcion = CStr(MyRow.Cells(1).Value)
            If MyRow.Cells(3).Value.ToString.Trim.Length > 0 Then CodigoDeProducto = CStr(MyRow.Cells(3).Value)
            If IsNumeric(MyRow.Cells(4).Value) Then Cantidad = CDec(MyRow.Cells(4).Value)
            If IsNumeric(MyRow.Cells(6).Value) Then Precio = CDec(MyRow.Cells(6).Value)
            If IsNumeric(MyRow.Cells(7).Value) Then PrecioMN = CDec(MyRow.Cells(7).Value)
            If IsNumeric(MyRow.Cells(8).Value) Then DescuentoRenglon = CDec(MyRow.Cells(8).Value)

            ' When the sale is in national currency, both previous discount amounts come from cell
            ' 10; otherwise cell 9 holds the sale-currency amount.
            If pMonedaVenta = pMonedaNacional Then
                If IsNumeric(MyRow.Cells(10).Value) Then ImporteDescontadoAnterior = CDec(MyRow.Cells(10).Value)
                If IsNumeric(MyRow.Cells(10).Value) Then ImporteDescontadoAnteriorMN = CDec(MyRow.Cells(10).Value)
            Else
                If IsNumeric(MyRow.Cells(9).Value) Then ImporteDescontadoAnterior = CDec(MyRow.Cells(9).Value)
                If IsNumeric(MyRow.Cells(10).Value) Then ImporteDescontadoAnteriorMN = CDec(MyRow.Cells(10).Value)
            End If

            If IsNumeric(MyRow.Cells(11).Value) Then PrecioDeVentaFinal = CDec(MyRow.Cells(11).Value)
            If IsNumeric(MyRow.Cells(12).Value) Then PrecioDeVentaFinalMN = CDec(MyRow.Cells(12).Value)
            If IsNumeric(MyRow.Cells(17).Value) Then PrecioFacturar = CDec(MyRow.Cells(17).Value)
            If IsNumeric(MyRow.Cells(18).Value) Then PrecioFacturarMN = CDec(MyRow.Cells(18).Value)
            If IsNumeric(MyRow.Cells(19).Value) Then Impuesto_Retencion = CDec(MyRow.Cells(19).Value)
            If IsNumeric(MyRow.Cells(20).Value) Then Impuesto_RetencionMN = CDec(MyRow.Cells(20).Value)
            If IsNumeric(MyRow.Cells(21).Value) Then Impuesto_Traslado = CDec(MyRow.Cells(21).Value)
            If IsNumeric(MyRow.Cells(22).Value) Then Impuesto_TrasladoMN = CDec(MyRow.Cells(22).Value)
            If IsNumeric(MyRow.Cells(25).Value) Then IdUsuarioVendedor = CInt(MyRow.Cells(25).Value)
            ' A missing serial cell becomes an empty string, while a blank one leaves
            ' NumeroDeSerie as Nothing; either value goes to RegrabarVentaDetalle.
            If Not IsNothing(MyRow.Cells(23).Value) Then
                If MyRow.Cells(23).Value.ToString.Trim.Length > 0 Then NumeroDeSerie = MyRow.Cells(23).Value
            Else
                NumeroDeSerie = ""
            End If
            ' SeVende is set only when cell 33 passes IsNumeric, and CBool turns any nonzero
            ' number into True.
            If IsNumeric(MyRow.Cells(33).Value) Then SeVende = CBool(MyRow.Cells(33).Value)
            If IsNumeric(MyRow.Cells(27).Value) Then PrecioP1 = CInt(MyRow.Cells(27).Value)
            If IsNumeric(MyRow.Cells(28).Value) Then PrecioP2 = CInt(MyRow.Cells(28).Value)

            ' The row's amounts from before the change are handed, with all ten total boxes, to
            ' DisminuyeImportesEnTotales. The new amounts go to AcumulaImportesEnTotales after
            ' recalculation, so each row leaves the ticket totals and re-enters them once.
            DisminuyeImportesEnTotales(Precio, PrecioMN, DescuentoRenglon, ImporteDescontadoAnterior, ImporteDescontadoAnteriorMN, PrecioDeVentaFinal, PrecioDeVentaFinalMN, _
                                       PrecioFacturar, PrecioFacturarMN, _
                                       Impuesto_Retencion, Impuesto_RetencionMN, _
                                       Impuesto_Traslado, Impuesto_TrasladoMN, _
                                       PuntosPorVenta, _
                                       tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta, tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)

            If Descuento > 100 Then Descuento = 100
            ' The row's share of the total, in percent. Example: a billed price of 50 in a total
            ' of 200 gives 25; with a final sale amount of 180, the row's new final price is 45.
            PorcentajeDeParticipacion = (((PrecioFacturar * 100) / ImporteTotal))
            PorcentajeDeParticipacionMN = (((PrecioFacturarMN * 100) / ImporteTotalMN))
            'Actulizar los precios Finales
            PrecioDeVentaFinal = (ImporteVentaFinal * PorcentajeDeParticipacion) / 100
            PrecioDeVentaFinalMN = (ImporteVentaFinalMN * PorcentajeDeParticipacionMN) / 100
            ' Row discount percent implied by the new final price. Continuing the example with
            ' quantity 2 and unit price 25: 45 / 2 = 22.5, which is 90 percent of 25. The discount
            ' is therefore 10, and the discounted amount is 2 × 25 − 45 = 5.
            If Cantidad <> 0 AndAlso Precio <> 0 Then DescuentoRenglon = 100 - ((((PrecioDeVentaFinal / Cantidad) * 100) / Precio))
            ImporteDescontado = ((Precio * Cantidad) - PrecioDeVentaFinal)
            ImporteDescontadoMN = ((PrecioMN * Cantidad) - PrecioDeVentaFinalMN)

            Dim rs As OleDb.OleDbDataReader = Nothing

            ' The third dimension gains one tax slot per processed row, and ReDim Preserve keeps
            ' the values already stored; the first call creates the array with a single slot.
            If IsNothing(cDetImpRet) Then
                ReDim cDetImpRet(500, 5, 0)
            Else
                ReDim Preserve cDetImpRet(500, 5, UBound(cDetImpRet, 3) + 1)
            End If
            'CALCULANDO Y ACTULIZANDO PRECIOS Y DESCUENTOS INDIVIDUALES DE LOS IMPUESTOS QUE CONSTITUYEN EL IVA 
            For RI As Integer = 0 To UBound(cDetImpRet, 3)
                ' Each tax is extracted from a tax-inclusive price as price − price / (1 + rate /
                ' 100). Example: 116 at 16 percent gives 116 − 100 = 16. The amounts of all slots
                ' are summed into the row's withheld totals.
                Dim cImpuesto As Decimal = 0
                cImpuesto = (PrecioDeVentaFinal - (PrecioDeVentaFinal / (1 + (cDetImpRet(MyRow.Index, 1, RI) / 100))))
                cDetImpRet(MyRow.Index, 2, RI) = cImpuesto
                Impuesto_Retencion_Final += cImpuesto
                cImpuesto = 0
                cImpuesto = (PrecioDeVentaFinalMN - (PrecioDeVentaFinalMN / (1 + (cDetImpRet(MyRow.Index, 1, RI) / 100))))
                cDetImpRet(MyRow.Index, 3, RI) = cImpuesto
                Impuesto_RetencionMN_Final += cImpuesto
            Next

            If IsNothing(cDetImpTra) Then
                ReDim cDetImpTra(500, 5, 0)
            Else
                ReDim Preserve cDetImpTra(500, 5, UBound(cDetImpTra, 3) + 1)
            End If
            'CALCULANDO Y ACTULIZANDO PRECIOS Y DESCUENTOS INDIVIDUALES DE LOS IMPUESTOS QUE CONSTITUYEN EL IVA
            For TI As Integer = 0 To UBound(cDetImpTra, 3)
                Dim cImpuesto As Decimal = 0
                ' Same extraction as for withheld taxes, summed into the row's transferred totals
                ' in both currencies.
                cImpuesto = (PrecioDeVentaFinal - (PrecioDeVentaFinal / (1 + (cDetImpTra(MyRow.Index, 1, TI) / 100))))
                cDetImpTra(MyRow.Index, 2, TI) = cImpuesto
                Impuesto_Traslado_Final += cImpuesto
                cImpuesto = 0
                cImpuesto = (PrecioDeVentaFinalMN - (PrecioDeVentaFinalMN / (1 + (cDetImpTra(MyRow.Index, 1, TI) / 100))))
                cDetImpTra(MyRow.Index, 3, TI) = cImpuesto
                Impuesto_TrasladoMN_Final += cImpuesto
            Next

            ' After recalculation the billed price equals the final sale price and the stored
            ' taxes equal the new sums, so the billed and final columns of the grid show the same
            ' amounts.
            PrecioFacturar = PrecioDeVentaFinal
            PrecioFacturarMN = PrecioDeVentaFinalMN

            Impuesto_Retencion = Impuesto_Retencion_Final
            Impuesto_RetencionMN = Impuesto_RetencionMN_Final
            Impuesto_Traslado = Impuesto_Traslado_Final
            Impuesto_TrasladoMN = Impuesto_TrasladoMN_Final
            ' The line is saved with the discount rounded to three decimals, while the grid shows
            ' it with two to four.
            rs = syraNor.mdlDefinicionesGlobales.oMantOpCaja.RegrabarVentaDetalle(pBaseDeDatos, pServidor, IdVentaE, NumeroDeRenglon, CodigoDeProducto, Cantidad, pMonedaVenta, pTdCSel, Precio, _
                                                                          PrecioMN, Math.Round(DescuentoRenglon, 3), IdUsuarioVendedor, NumeroDeSerie, SeVende, PrecioP1, PrecioP2)
            ' Only the first result row is checked. On a result other than OK a message is shown,
            ' but the grid row and totals are still updated and the loop goes on.
            If rs.HasRows Then
                rs.Read()
                If rs.Item("Resultado") <> "OK" Then
                    MsgBox("Ha ocurrido un error al actualizar la informacion del impuesto del producto. Notifique al encargado de sistemas.", vbCritical, "ERROR AL REGISTRAR PRODUCTO")
                End If
            End If
            rs.Close()

            ' Cells are written back as formatted text with group separators; the IsNumeric and
            ' CDec reads above parse that text again on a later pass.
            MyRow.Cells(8).Value = Format(DescuentoRenglon, "###,###,###,##0.00##")
            MyRow.Cells(9).Value = Format(ImporteDescontado, "###,###,###,##0.00####")
            MyRow.Cells(10).Value = Format(ImporteDescontadoMN, "###,###,###,##0.00####")
            MyRow.Cells(11).Value = Format(PrecioDeVentaFinal, "###,###,###,##0.00####")
            MyRow.Cells(12).Value = Format(PrecioDeVentaFinalMN, "###,###,###,##0.00####")
            MyRow.Cells(13).Value = Format(Impuesto_Retencion_Final, "###,###,###,##0.00####")
            MyRow.Cells(14).Value = Format(Impuesto_RetencionMN_Final, "###,###,###,##0.00####")
            MyRow.Cells(15).Value = Format(Impuesto_Traslado_Final, "###,###,###,##0.00####")
            MyRow.Cells(16).Value = Format(Impuesto_TrasladoMN_Final, "###,###,###,##0.00####")
            MyRow.Cells(17).Value = Format(PrecioFacturar, "###,###,###,##0.00####")
            MyRow.Cells(18).Value = Format(PrecioFacturarMN, "###,###,###,##0.00####")
            MyRow.Cells(19).Value = Format(Impuesto_Retencion, "###,###,###,##0.00####")
            MyRow.Cells(20).Value = Format(Impuesto_RetencionMN, "###,###,###,##0.00####")
            MyRow.Cells(21).Value = Format(Impuesto_Traslado, "###,###,###,##0.00####")
            MyRow.Cells(22).Value = Format(Impuesto_TrasladoMN, "###,###,###,##0.00####")

            'Actualiza los importes del Ticket
            AcumulaImportesEnTotales(pMonedaVenta, pTdCSel, Precio, PrecioMN, DescuentoRenglon, ImporteDescontado, ImporteDescontadoMN, PrecioDeVentaFinal, PrecioDeVentaFinalMN, _
                                     PrecioFacturar, PrecioFacturarMN, _
                                     Impuesto_Retencion, Impuesto_RetencionMN, _
                                     Impuesto_Traslado, Impuesto_TrasladoMN, _
                                     PuntosPorVenta, _
                                     tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta, tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)
            ' Any error from stepping the bar, such as passing its maximum, is ignored so the
            ' progress display never stops the save loop.
            Try
                fBar.pbrAvance.Value += 1
                fBar.Refresh()
            Catch ex As Exception

            End Try
        Next

        ' The bar is forced to full before the window closes, whatever count the loop reached.
        fBar.pbrAvance.Value = fBar.pbrAvance.Maximum
        fBar.Refresh()
        Finally
        fBar.Hide()
        fBar.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when capture is cancelled or ends with an unrecognized code, 1 for a normal
    ''' payment and 2 for credit.
    ''' </summary>
    Private Function CapturarElPago() As Integer
        Dim TipoDePago As Integer = 0
        Dim ImporteTotal As Decimal = 0
        Dim ImporteTotalMN As Decimal = 0
        If IsNumeric(tbTotal.Text) Then ImporteTotal = CDec(tbTotal.Text)
        If IsNumeric(tbTotalMN.Text) Then ImporteTotalMN = CDec(tbTotalMN.Text)

        oCapturarPago = New clsCapturaDePagos
        With oCapturarPago
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .Almacen = pAlmacen
            .Caja = pCaja
            .TipoDeDocumento = "I"
            .FechaDeOperacion = pFechaDeOperacion
            .DGyCP = pDGyCP
            .MonedaNacional = pMonedaNacional
            .MonedaVenta = pMonedaVenta
            .TipoCambio = pTdCSel
            .ProgramaOrigen = "C"
            ' Customer data is passed only for a numeric customer number above zero; otherwise the
            ' sale goes with customer 0 and no tax ID or regime.
            If IsNumeric(tbCliente.Text) Then
                If CDbl(tbCliente.Text) > 0 Then
                    .Cliente = CInt(tbCliente.Text)
                    .RFC = CStr(RFCCliente.ToString.Trim)
                    .Regimen = CStr(RegimenFiscal)
                Else
                    .Cliente = 0
                    .RFC = Nothing
                    .Regimen = Nothing
                End If
            Else
                .Cliente = 0
                .RFC = Nothing
                .Regimen = Nothing
            End If
            .IdVentaE = pIdVentaE
            .IdPagoE = 0
            .AbonosAPagar = Nothing
            ' The totals are converted from the text boxes at this point and sent as formatted
            ' text with two decimals.
            .TotalAPagar = Format(CDec(tbTotal.Text), "###,###,###,##0.00")
            .TotalAPagarMN = Format(CDec(tbTotalMN.Text), "###,###,###,##0.00")
            .NombreDeUsuario = pUsuario.Trim
            ' CapturarInformacion runs the capture, and CodigoDeFin is read afterwards to choose
            ' the result.
            .CapturarInformacion()
            If .CodigoDeFin = "CANCELADO" Then
                TipoDePago = 0
                .Finalizar()
            Else
                ' For any code other than CANCELADO, the payment results are copied into the
                ' fields before Finalizar is called.
                pPagoInicial = .PagoInicial
                pPagoInicialMN = .PagoInicialMN
                pNumeroDePagos = .NumeroDePagos
                pCambio = .Cambio
                If .CodigoDeFin = "NORMAL" Then
                    TipoDePago = 1
                ElseIf .CodigoDeFin = "CREDITO" Then
                    TipoDePago = 2
                Else
                    ' An unrecognized end code sets the control's Tag to ERROR and leaves the
                    ' return value at 0, while the payment results stay copied.
                    Me.Tag = "ERROR"
                End If
                .Finalizar()
            End If
        End With
        Return TipoDePago
    End Function


End Class
