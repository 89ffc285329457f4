Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class ucCotizador
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
        ' The text box is set only after InitializeComponent, because it exists only once the
        ' designer code has built it; the capture counter starts at zero.
        tbProcesoDeCaptura.Text = CStr(0)
    End Sub

    ''' <summary>
    ''' Saves the header of quote pIdCotizacionE and, unless the reply row says NOK, copies the
    ''' quote id, warehouse and operation number into the uv_ fields. Each value is taken from its
    ''' text box only when it is numeric or non-blank; otherwise it is sent as Nothing or zero.
    ''' </summary>
    Private Sub RegistrarCotizacion()
        Dim resultado As OleDbDataReader = Nothing
        Dim IdClienteE As Object = Nothing
        Dim IdVendedorE As Object = Nothing
        Dim PorcentajeDeComision As Decimal = 0
        Dim Total As Decimal = 0
        Dim Observaciones As Object = Nothing
        ' A non-numeric customer id leaves IdClienteE as Nothing, so the header is saved with no
        ' customer.
        If IsNumeric(tbCliente.Text) = True Then
            IdClienteE = tbCliente.Text
        End If
        If IsNumeric(tbVendedor.Text) = True Then
            IdVendedorE = tbVendedor.Text
        End If
        If IsNumeric(tbPorcentajeComision.Text) = True Then
            PorcentajeDeComision = CDec(tbPorcentajeComision.Text)
        End If
        If IsNumeric(tbTotal.Text) = True Then
            Total = CDec(tbTotal.Text)
        End If
        If tbObservaciones.Text.Trim.Length > 0 Then
            Observaciones = tbObservaciones.Text.Trim
        End If
        ' A customer typed as 0 is also sent as Nothing, so a blank and a zero id give the same
        ' no-customer header; the salesperson id below follows the same rule.
        If IdClienteE = 0 Then
            IdClienteE = Nothing
        End If
        If IdVendedorE = 0 Then
            IdVendedorE = Nothing
        End If
        ' The reply has one row whose Resultado column holds OK or NOK and, on failure, a Codigo
        ' de error column that is shown to the user.
        resultado = oMantCotizaciones.RegrabarGeneralesCotizacion(pBaseDeDatos, pServidor, pIdCotizacionE, IdClienteE, IdVendedorE, PorcentajeDeComision, Observaciones)
        If resultado.HasRows = True Then
            resultado.Read()
            If resultado("Resultado") = "NOK" Then
                MsgBox("Error al actualizar generales de cotizacion. Error [" & resultado("Codigo de error").ToString.Trim & "]. Notifique al administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR")
                ' Leaving here skips the uv_ assignments, so after a failed save the previous
                ' operation numbers stay in place.
                resultado.Close()
                Exit Sub
            End If
        End If
        resultado.Close()
        'ASIGNAR NUMERO DE OPERACION INICIA
        uv_IdCotizacion = pIdCotizacionE
        ' CInt and CLng need whole numbers in the warehouse and quote text boxes; any other text
        ' throws an InvalidCastException.
        uv_Almacen = CInt(tbAlmacen.Text)
        uv_Operacion = CLng(tbCotizacion.Text)
        'ASIGNAR NUMERO DE OPERACION TERMINA
    End Sub

    ''' <summary>
    ''' Spreads a sale-wide final amount over every grid line in proportion to each line's share of
    ''' the original total. For each line it works out the discount percent, the discounted amount
    ''' and the taxes again, stores the line and writes the values back to the grid. Each row's old
    ''' amounts go to DisminuyeImportesEnTotales before the rework and its new ones go to
    ''' AcumulaImportesEnTotales after it, both with the same total text boxes.
    ''' </summary>
    Private Sub ReprocesarPorDescuentoPorVenta(Descuento As Decimal, ImporteDescontado As Decimal, ImporteDescontadoMN As Decimal, _
                                       ImporteVentaFinal As Decimal, ImporteVentaFinalMN As Decimal)
        Dim f As New frmProgressBar
        f.lblTitulo.Text = "PROCESANDO PRODUCTOS"
        f.pbrAvance.Minimum = 0
        ' The bar takes one step per grid row, and after the loop it is set to its maximum in any
        ' case.
        f.pbrAvance.Maximum = dgvCaja.Rows.Count
        f.BringToFront()
        f.StartPosition = FormStartPosition.CenterScreen
        f.Show(Me)
        'ACUMULAR IMPORTES ORIGINALES
        Dim ImporteTOT As Decimal = 0
        Dim ImporteTOTMN As Decimal = 0
        ' The original totals are read once, before any row is reworked, so every line's share
        ' below is measured against the same starting total even though the total boxes are passed
        ' to the per-row calls.
        If IsNumeric(tbTotal.Text) = True Then
            ImporteTOT = CDec(tbTotal.Text)
        End If
        If IsNumeric(tbTotalMN.Text) = True Then
            ImporteTOTMN = CDec(tbTotalMN.Text)
        End If
        'ACUMULAR IMPORTES ORIGINALES
        For Each regl As DataGridViewRow In dgvCaja.Rows
            ' par1 is the same quote id for every row. The other parameters come from fixed
            ' columns of this row and stay 0, Nothing or False when the cell is not numeric or is
            ' blank.
            Dim par1 As Integer = 0
            Dim par2 As Integer = 0
            Dim par3 As String = Nothing
            Dim par4 As Decimal = 0
            Dim par5 As Decimal = 0
            Dim par6 As Decimal = 0
            Dim par7 As Decimal = 0
            Dim par8 As Decimal = 0
            Dim par9 As Decimal = 0
            Dim par10 As Decimal = 0
            Dim par11 As Decimal = 0
            Dim par12 As Decimal = 0
            Dim par13 As Decimal = 0
            Dim par14 As Decimal = 0
            Dim par15 As Decimal = 0
            Dim par16 As Decimal = 0
            Dim par17 As Decimal = 0
            Dim par18 As Integer = 0
            Dim par19 As Object = Nothing
            Dim par20 As Boolean = False
            Dim par21 As Integer = 0
            Dim par22 As Integer = 0
            ' par23 is never filled from the grid, so both total calls receive 0 for it.
            Dim par23 As Decimal = 0
            'DETALLE ACTUAL INICIO
            If IsNumeric(tbIdCotizacion.Text) = True Then
                par1 = CInt(tbIdCotizacion.Text)
            End If
            If IsNumeric(regl.Cells(0).Value) = True Then
                par2 = CInt(regl.Cells(0).Value)
            End If
            If regl.Cells(1).Value.ToString.Trim.Length > 0 Then
                Dim x As String = CStr(regl.Cells(1).Value)
            End If
            If regl.Cells(3).Value.ToString.Trim.Length > 0 Then
                par3 = CStr(regl.Cells(3).Value)
            End If
            If IsNumeric(regl.Cells(4).Value) = True Then
                par4 = CDec(regl.Cells(4).Value)
            End If
            If IsNumeric(regl.Cells(6).Value) = True Then
                par5 = CDec(regl.Cells(6).Value)
            End If
            If IsNumeric(regl.Cells(7).Value) = True Then
                par6 = CDec(regl.Cells(7).Value)
            End If
            If IsNumeric(regl.Cells(8).Value) = True Then
                par7 = CDec(regl.Cells(8).Value)
            End If
            ' When the quote is in national currency, par8 and par9 both come from column 10;
            ' otherwise par8 takes the amount in column 9.
            If pMonedaCotizacion = pMonedaNacional Then
                If IsNumeric(regl.Cells(10).Value) = True Then
                    par8 = CDec(regl.Cells(10).Value)
                End If
                If IsNumeric(regl.Cells(10).Value) = True Then
                    par9 = CDec(regl.Cells(10).Value)
                End If
            Else
                If IsNumeric(regl.Cells(9).Value) = True Then
                    par8 = CDec(regl.Cells(9).Value)
                End If
                If IsNumeric(regl.Cells(10).Value) = True Then
                    par9 = CDec(regl.Cells(10).Value)
                End If
            End If
            If IsNumeric(regl.Cells(11).Value) = True Then
                par10 = CDec(regl.Cells(11).Value)
            End If
            If IsNumeric(regl.Cells(12).Value) = True Then
                par11 = CDec(regl.Cells(12).Value)
            End If
            If IsNumeric(regl.Cells(17).Value) = True Then
                par12 = CDec(regl.Cells(17).Value)
            End If
            If IsNumeric(regl.Cells(18).Value) = True Then
                par13 = CDec(regl.Cells(18).Value)
            End If
            If IsNumeric(regl.Cells(19).Value) = True Then
                par14 = CDec(regl.Cells(19).Value)
            End If
            If IsNumeric(regl.Cells(20).Value) = True Then
                par15 = CDec(regl.Cells(20).Value)
            End If
            If IsNumeric(regl.Cells(21).Value) = True Then
                par16 = CDec(regl.Cells(21).Value)
            End If
            If IsNumeric(regl.Cells(22).Value) = True Then
                par17 = CDec(regl.Cells(22).Value)
            End If
            If IsNumeric(regl.Cells(25).Value) = True Then
                par18 = CInt(regl.Cells(25).Value)
            End If
            ' A missing value in column 23 is sent as an empty string, while a blank one stays
            ' Nothing.
            If IsNothing(regl.Cells(23).Value) = False Then
                If regl.Cells(23).Value.ToString.Trim.Length > 0 Then
                    par19 = regl.Cells(23).Value
                End If
            Else
                par19 = ""
            End If
            ' Column 33 is read as a number, and any nonzero value becomes True.
            If IsNumeric(regl.Cells(33).Value) = True Then
                par20 = CBool(regl.Cells(33).Value)
            End If
            If IsNumeric(regl.Cells(27).Value) = True Then
                par21 = CInt(regl.Cells(27).Value)
            End If
            If IsNumeric(regl.Cells(28).Value) = True Then
                par22 = CInt(regl.Cells(28).Value)
            End If
            'DETALLE ACTUAL TERMINA
            'Recalcular descuento base
            'QUITAR CALCULO DEL IMPORTE DEL DESCUENTO
            DisminuyeImportesEnTotales(par5, par6, par7, par8, par9, par10, par11, par12, par13, par14, par15, par16, par17, par23, tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta, tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)
            'QUITAR CALCULO DEL IMPORTE DEL DESCUENTO
            If Descuento > 100 Then
                Descuento = 100
            End If
            'CALCULAR NUEVO IMPORTE DEL DESCUENTO
            Dim ImporteDelDescuentoAplicado As Decimal = 0
            Dim ImporteDelDescuentoAplicadoMN As Decimal = 0
            ' This is the line's share of the original total as a percent: a line of 250 in a
            ' total of 1000 gives 25. Both totals must be nonzero, because Decimal division by
            ' zero throws.
            ImporteDelDescuentoAplicado = par12 * 100 / ImporteTOT
            ImporteDelDescuentoAplicadoMN = par13 * 100 / ImporteTOTMN
            ' The line's new final amount is that share of the sale's final amount, so 25 percent
            ' of 800 gives 200; the national figure applies the national share to ImporteVentaFinalMN.
            par10 = ImporteVentaFinal * ImporteDelDescuentoAplicado / 100
            par11 = ImporteVentaFinalMN * ImporteDelDescuentoAplicadoMN / 100
            ' The discount percent is derived from the new amount: 200 divided by par4 = 2 gives
            ' 100, which is 80 percent of par5 = 125, so par7 becomes 20. par4 and par5 must be
            ' nonzero.
            par7 = 100 - ((par10 / par4) * 100 / par5)
            'CALCULAR NUEVO IMPORTE DEL DESCUENTO
            'CALCULAR NUEVO IMPORTE DESCONTADO (solo para dejar el control ya calculado)
            ImporteDescontado = (par5 * par4) - par10
            ' ImporteDescontado is par5 times par4 less the new final amount, so 125 × 2 − 200 =
            ' 50. Its national twin uses par6 and par11, already in national currency.
            ImporteDescontadoMN = ((par6 * par4) - par11)
            'CALCULAR NUEVO IMPORTE DESCONTADO
            'CALCULAR IMPUESTOS
            Dim cImpRetenidos As Decimal = 0
            Dim cImpRetenidosMN As Decimal = 0
            Dim cImpTrasladados As Decimal = 0
            Dim cImpTrasladadosMN As Decimal = 0
            ' Each row grows the third dimension by one slice, since ReDim Preserve may only grow
            ' the last dimension. New slices hold a zero rate, so they add no tax.
            If IsNothing(cDetImpRet) = True Then
                ReDim cDetImpRet(500, 5, 0)
            Else
                ReDim Preserve cDetImpRet(500, 5, cDetImpRet.GetUpperBound(2) + 1)
            End If
            ' Every slice for this row (regl.Index) reads its rate from index 1 and writes the tax
            ' to index 2 for the quote currency and to index 3 for national currency.
            For r1 As Integer = 0 To cDetImpRet.GetUpperBound(2)
                Dim ImpRetFinal As Decimal = 0
                ' The tax is taken out of a tax-included amount: 116 at a 16 percent rate gives
                ' 116 − 116 / 1.16 = 16.
                ImpRetFinal = par10 - (par10 / (1 + (cDetImpRet(regl.Index, 1, r1) / 100)))
                cDetImpRet(regl.Index, 2, r1) = CDec(ImpRetFinal)
                cImpRetenidos += ImpRetFinal
                'MONEDA NACIONAL
                ImpRetFinal = 0
                ImpRetFinal = par11 - (par11 / (1 + (cDetImpRet(regl.Index, 1, r1) / 100)))
                cDetImpRet(regl.Index, 3, r1) = CDec(ImpRetFinal)
                cImpRetenidosMN += ImpRetFinal
            Next
            If IsNothing(cDetImpTra) = True Then
                ReDim cDetImpTra(500, 5, 0)
            Else
                ReDim Preserve cDetImpTra(500, 5, cDetImpTra.GetUpperBound(2) + 1)
            End If
            ' Transferred taxes on cDetImpTra use the same slicing and the same formula as the
            ' withheld taxes above.
            For r1 As Integer = 0 To cDetImpTra.GetUpperBound(2)
                Dim ImpTraFinal As Decimal = 0
                ImpTraFinal = par10 - (par10 / (1 + (cDetImpTra(regl.Index, 1, r1) / 100)))
                cDetImpTra(regl.Index, 2, r1) = CDec(ImpTraFinal)
                cImpTrasladados += ImpTraFinal
                'MONEDA NACIONAL
                ImpTraFinal = 0
                ImpTraFinal = par11 - (par11 / (1 + (cDetImpTra(regl.Index, 1, r1) / 100)))
                cDetImpTra(regl.Index, 3, r1) = CDec(ImpTraFinal)
                cImpTrasladadosMN += ImpTraFinal
            Next

            'CALCULAR IMPUESTOS
            par12 = par10
            ' par12 and par13 now hold the new final amounts, and par14 to par17 the tax sums, in
            ' place of what columns 17 to 22 held.
            par13 = par11
            par14 = cImpRetenidos
            par15 = cImpRetenidosMN
            par16 = cImpTrasladados
            par17 = cImpTrasladadosMN

            ' The line is saved with the current currency and exchange rate. A reply other than OK
            ' only shows a warning, and the loop goes on with the next row.
            Dim ConsPrecios As OleDbDataReader = oMantCotizaciones.RegrabarCotizacionDetalle(pBaseDeDatos, pServidor, par1, par2, par3, par4, pMonedaCotizacion, pTdCSel, par5, par6, par7, par18, par19, par21, par22)
            If ConsPrecios.HasRows = True Then
                ConsPrecios.Read()
                If Not ConsPrecios("Resultado") = "OK" Then
                    MsgBox("Ha ocurrido un error al actualizar la informacion del impuesto del producto. Notifique al encargado de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR PRODUCTO")
                End If
            End If
            ConsPrecios.Close()


            ' The grid receives the new values as text with thousands separators and at least two
            ' decimals: up to four for the discount percent and up to six for amounts.
            regl.Cells(8).Value = Format(par7, "###,###,###,##0.00##")
            regl.Cells(9).Value = Format(ImporteDescontado, "###,###,###,##0.00####")
            regl.Cells(10).Value = Format(ImporteDescontadoMN, "###,###,###,##0.00####")
            regl.Cells(11).Value = Format(par10, "###,###,###,##0.00####")
            regl.Cells(12).Value = Format(par11, "###,###,###,##0.00####")
            regl.Cells(13).Value = Format(cImpRetenidos, "###,###,###,##0.00####")
            regl.Cells(14).Value = Format(cImpRetenidosMN, "###,###,###,##0.00####")
            regl.Cells(15).Value = Format(cImpTrasladados, "###,###,###,##0.00####")
            regl.Cells(16).Value = Format(cImpTrasladadosMN, "###,###,###,##0.00####")
            regl.Cells(17).Value = Format(par12, "###,###,###,##0.00####")
            regl.Cells(18).Value = Format(par13, "###,###,###,##0.00####")
            regl.Cells(19).Value = Format(par14, "###,###,###,##0.00####")
            regl.Cells(20).Value = Format(par15, "###,###,###,##0.00####")
            regl.Cells(21).Value = Format(par16, "###,###,###,##0.00####")
            regl.Cells(22).Value = Format(par17, "###,###,###,##0.00####")
            'SUMAR IMPORTES FINALES A TOTALES
            AcumulaImportesEnTotales(pMonedaCotizacion, pTdCSel, par5, par6, par7, ImporteDescontado, ImporteDescontadoMN, par10, par11, par12, par13, par14, par15, par16, par17, par23, tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta, tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)
            'SUMAR IMPORTES FINALES A TOTALES
            Try
                ' The Try keeps a progress-bar error from stopping the loop, because any exception
                ' raised here is ignored.
                f.pbrAvance.Value += 1
                f.Refresh()
            Catch ex As Exception
            End Try
        Next
        ' These closing steps run only after every row is done, and the form is disposed, so each
        ' call builds a fresh one.
        f.pbrAvance.Value = f.pbrAvance.Maximum
        f.Refresh()
        f.Hide()
        f.Dispose()
    End Sub

End Class
