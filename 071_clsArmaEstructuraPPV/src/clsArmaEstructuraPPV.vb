Imports System.Math

''' <summary>
''' The price options of a product's price lists, as 096's price-per-customer screen shows them: the
''' routine the till and order screens hold in their own modules, in the class 096 creates.
''' </summary>
Public Class clsArmaEstructuraPPV
    ''' <summary>
    ''' Builds the price options offered for a product as an Object array: first index is a field
    ''' slot, second is one option. Slot 0 is always 1, slot 1 the price list, slot 2 the text shown,
    ''' 3 to 19 the unit, discount, final, tax and global amounts with their MN twins, 20 and 21 tax
    ''' details, 22 points; slots 23 to 25 stay empty. TipoDeProceso 0 lists every price row, 1 uses
    ''' the first row's list, 2 the list in ListaDePrecios; any other value returns Nothing.
    ''' </summary>
    Public Function ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion As DataSet, MonNal As Object, MonSel As Object, TdCSel As Decimal, Producto As String, Descripcion As String, Tabla As String, Cantidad As Decimal, TipoDeProceso As Integer, ByRef ValorSignificativo As Integer, ByRef ListaDePrecios As Integer, ByRef PrecioPorUnidad As Decimal, ByRef PrecioPorUnidadMN As Decimal, ByRef Descuento As Decimal, ByRef ImporteDescontado As Decimal, ByRef ImporteDescontadoMN As Decimal, ByRef PrecioFinal As Decimal, ByRef PrecioFinalMN As Decimal, ByRef ImpRetPU As Decimal, ByRef ImpRetPUMN As Decimal, ByRef ImpTraPU As Decimal, ByRef ImpTraPUMN As Decimal, ByRef PrecioGlobal As Decimal, ByRef PrecioGlobalMN As Decimal, ByRef ImpRetGlobal As Decimal, ByRef ImpRetGlobalMN As Decimal, ByRef ImpTraGlobal As Decimal, ByRef ImpTraGlobalMN As Decimal, ByRef DetImpRet As Object(,), ByRef DetImpTra As Object(,), ByRef ValorEnPuntos As Decimal) As Array
        Dim AEnvio(,) As Object = Nothing
        ValorSignificativo = 1
        If TipoDeProceso = 0 Then
            ' Each row's Lista value is passed to TrabajarPrecios as a row position in the same table,
            ' so list numbers must match the row order of Tabla.
            For Each Precios As DataRow In dsInformacion.Tables(Tabla).Rows
                Dim cPrecioNal As Decimal = 0
                Dim cPrecioMN As Decimal = 0
                Dim cList As Integer = Precios("Lista")
                Dim cRequiereAutorizacion As Boolean = Precios("Requiere autorizacion")
                Descripcion = ""
                ' The two quantity-range columns choose the list for the typed quantity: when both bounds
                ' are positive and the quantity lies inside them, that row's list becomes ListaDePrecios.
                ' Example: ranges 1-9 and 10-99 with quantity 12 select the second row's list; when
                ' several ranges match, the last one wins.
                If IsNumeric(Precios("Cantidad inicial de producto para precio")) Then
                    cPrecioNal = Precios("Cantidad inicial de producto para precio")
                End If
                If IsNumeric(Precios("Cantidad final de producto para precio")) Then
                    cPrecioMN = Precios("Cantidad final de producto para precio")
                End If
                If cPrecioNal > 0 And cPrecioMN > 0 Then
                    If Cantidad >= cPrecioNal And Cantidad <= cPrecioMN Then
                        ListaDePrecios = cList
                    End If
                End If
                TrabajarPrecios(dsInformacion, MonNal, MonSel, TdCSel, Tabla, cList, Cantidad, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, ImpRetPUMN, ImpTraPU, ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra, ValorEnPuntos)
                ' The first row always opens column 0; later rows add a column only when they produced a
                ' global price. If the first row has no global price, column 0 stays empty and the next
                ' priced row goes into column 1.
                If IsNothing(AEnvio) Then
                    ReDim AEnvio(25, 0)
                Else
                    If PrecioGlobal > 0 Then
                        ReDim Preserve AEnvio(25, UBound(AEnvio, 2) + 1)
                    End If
                End If
                ' Only rows with both a unit price and a global price are filled in, so a row whose price
                ' stayed zero is not offered.
                If PrecioPorUnidad > 0 Then
                    If PrecioGlobal > 0 Then
                        ValorEnPuntos = ValorEnPuntos * Cantidad
                        ' Quantities above zero and up to 0.999 get a fraction prefix. Example in the national
                        ' currency: quantity 0.5 at 10.00 a unit with a global of 5.00 reads "PRECIO POR
                        ' FRACCION-> Precio por unidad: [10.00]     A pagar: $5.00".
                        Descripcion = IIf(Cantidad > 0 And Cantidad <= 0.999, "PRECIO POR FRACCION-> ", "")
                        If MonNal = MonSel Then
                            Descripcion = Descripcion & "Precio por unidad: [" & Format(PrecioPorUnidadMN, "###,###,###,##0.00") & "]" & Space(5)
                            Descripcion = Descripcion & "A pagar: $" & Format(PrecioGlobalMN, "###,###,###,##0.00")
                            If cRequiereAutorizacion Then
                                Descripcion = Descripcion & " *** REQUIERE AUTORIZACION ***"
                            End If
                        Else
                            ' In a foreign currency the text opens with the national code and the MN unit and
                            ' global prices in parentheses. It then shows the selected-currency unit price and
                            ' amount due.
                            Descripcion += "(" & MonNal.trim & ":" & Format(PrecioPorUnidadMN, "###,###,###,##0.00") & ":" & Format(PrecioGlobalMN, "###,###,###,##0.00") & ")" & "      Precio por unidad: [" & Format(PrecioPorUnidad, "###,###,###,##0.00") & "]" & Space(5)
                            Descripcion = Descripcion & "A pagar: $" & Format(PrecioGlobal, "###,###,###,##0.00")
                            If cRequiereAutorizacion Then
                                Descripcion = Descripcion & " *** REQUIERE AUTORIZACION ***"
                            End If
                        End If
                        AEnvio(2, UBound(AEnvio, 2)) = Descripcion
                        AEnvio(3, UBound(AEnvio, 2)) = PrecioPorUnidad
                        AEnvio(4, UBound(AEnvio, 2)) = PrecioPorUnidadMN
                        AEnvio(5, UBound(AEnvio, 2)) = Descuento
                        AEnvio(6, UBound(AEnvio, 2)) = ImporteDescontado
                        AEnvio(7, UBound(AEnvio, 2)) = ImporteDescontadoMN
                        AEnvio(8, UBound(AEnvio, 2)) = PrecioFinal
                        AEnvio(9, UBound(AEnvio, 2)) = PrecioFinalMN
                        AEnvio(10, UBound(AEnvio, 2)) = ImpRetPU
                        AEnvio(11, UBound(AEnvio, 2)) = ImpRetPUMN
                        AEnvio(12, UBound(AEnvio, 2)) = ImpTraPU
                        AEnvio(13, UBound(AEnvio, 2)) = ImpTraPUMN
                        AEnvio(14, UBound(AEnvio, 2)) = PrecioGlobal
                        AEnvio(15, UBound(AEnvio, 2)) = PrecioGlobalMN
                        AEnvio(16, UBound(AEnvio, 2)) = ImpRetGlobal
                        AEnvio(17, UBound(AEnvio, 2)) = ImpRetGlobalMN
                        AEnvio(18, UBound(AEnvio, 2)) = ImpTraGlobal
                        AEnvio(19, UBound(AEnvio, 2)) = ImpTraGlobalMN
                        AEnvio(20, UBound(AEnvio, 2)) = DetImpRet
                        AEnvio(21, UBound(AEnvio, 2)) = DetImpTra
                        AEnvio(22, UBound(AEnvio, 2)) = ValorEnPuntos
                        AEnvio(0, UBound(AEnvio, 2)) = ValorSignificativo
                        AEnvio(1, UBound(AEnvio, 2)) = cList
                    End If
                End If
            Next
        ElseIf TipoDeProceso = 1 Then
            ' Process 1 prices the table's first row using the list stored in it. The caller's
            ' Descripcion is used unchanged as the option text.
            Dim cList As Integer = dsInformacion.Tables(Tabla).Rows(0)("Lista")
            TrabajarPrecios(dsInformacion, MonNal, MonSel, TdCSel, Tabla, cList, Cantidad, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, ImpRetPUMN, ImpTraPU, ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra, ValorEnPuntos)
            If IsNothing(AEnvio) Then
                ReDim AEnvio(25, 0)
            Else
                ReDim Preserve AEnvio(25, UBound(AEnvio, 2) + 1)
            End If
            ' In processes 1 and 2 the single column exists even when no price is found, so the caller
            ' gets a one-column array of Nothing rather than Nothing itself.
            If PrecioPorUnidad > 0 Then
                ValorEnPuntos = ValorEnPuntos * Cantidad
                AEnvio(2, UBound(AEnvio, 2)) = Descripcion
                AEnvio(3, UBound(AEnvio, 2)) = PrecioPorUnidad
                AEnvio(4, UBound(AEnvio, 2)) = PrecioPorUnidadMN
                AEnvio(5, UBound(AEnvio, 2)) = Descuento
                AEnvio(6, UBound(AEnvio, 2)) = ImporteDescontado
                AEnvio(7, UBound(AEnvio, 2)) = ImporteDescontadoMN
                AEnvio(8, UBound(AEnvio, 2)) = PrecioFinal
                AEnvio(9, UBound(AEnvio, 2)) = PrecioFinalMN
                AEnvio(10, UBound(AEnvio, 2)) = ImpRetPU
                AEnvio(11, UBound(AEnvio, 2)) = ImpRetPUMN
                AEnvio(12, UBound(AEnvio, 2)) = ImpTraPU
                AEnvio(13, UBound(AEnvio, 2)) = ImpTraPUMN
                AEnvio(14, UBound(AEnvio, 2)) = PrecioGlobal
                AEnvio(15, UBound(AEnvio, 2)) = PrecioGlobalMN
                AEnvio(16, UBound(AEnvio, 2)) = ImpRetGlobal
                AEnvio(17, UBound(AEnvio, 2)) = ImpRetGlobalMN
                AEnvio(18, UBound(AEnvio, 2)) = ImpTraGlobal
                AEnvio(19, UBound(AEnvio, 2)) = ImpTraGlobalMN
                AEnvio(20, UBound(AEnvio, 2)) = DetImpRet
                AEnvio(21, UBound(AEnvio, 2)) = DetImpTra
                AEnvio(22, UBound(AEnvio, 2)) = ValorEnPuntos
                AEnvio(0, UBound(AEnvio, 2)) = ValorSignificativo
                AEnvio(1, UBound(AEnvio, 2)) = cList
            End If
        ElseIf TipoDeProceso = 2 Then
            ' Process 2 prices the row given by the caller's ListaDePrecios and fills only the
            ' selected-currency slots. The MN slots 4, 7, 9, 11, 13, 15, 17 and 19 stay Nothing.
            TrabajarPrecios(dsInformacion, MonNal, MonSel, TdCSel, Tabla, ListaDePrecios, Cantidad, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, ImpRetPUMN, ImpTraPU, ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra, ValorEnPuntos)
            If IsNothing(AEnvio) Then
                ReDim AEnvio(25, 0)
            Else
                ReDim Preserve AEnvio(25, UBound(AEnvio, 2) + 1)
            End If
            If PrecioPorUnidad > 0 Then
                ValorEnPuntos = ValorEnPuntos * Cantidad
                AEnvio(2, UBound(AEnvio, 2)) = Descripcion
                AEnvio(3, UBound(AEnvio, 2)) = PrecioPorUnidad
                AEnvio(5, UBound(AEnvio, 2)) = Descuento
                AEnvio(6, UBound(AEnvio, 2)) = ImporteDescontado
                AEnvio(8, UBound(AEnvio, 2)) = PrecioFinal
                AEnvio(10, UBound(AEnvio, 2)) = ImpRetPU
                AEnvio(12, UBound(AEnvio, 2)) = ImpTraPU
                AEnvio(14, UBound(AEnvio, 2)) = PrecioGlobal
                AEnvio(16, UBound(AEnvio, 2)) = ImpRetGlobal
                AEnvio(18, UBound(AEnvio, 2)) = ImpTraGlobal
                AEnvio(20, UBound(AEnvio, 2)) = DetImpRet
                AEnvio(21, UBound(AEnvio, 2)) = DetImpTra
                AEnvio(22, UBound(AEnvio, 2)) = ValorEnPuntos
                AEnvio(0, UBound(AEnvio, 2)) = ValorSignificativo
                AEnvio(1, UBound(AEnvio, 2)) = ListaDePrecios
            End If
        End If
        Return AEnvio
    End Function
    ''' <summary>
    ''' Prices one row of Tabla for the quantity, working out discount and taxes in both the selected
    ''' currency and MN. Registro is a row position in Tabla. Amounts are computed in locals and
    ''' copied to the ByRef outputs only at the end, rounded to six decimals.
    ''' </summary>
    Private Sub TrabajarPrecios(dsInformacion As DataSet, MonNal As String, MonSel As String, TdCSel As Decimal, Tabla As String, Registro As Integer, Cantidad As Decimal, ByRef PrecioPorUnidad As Decimal, ByRef PrecioPorUnidadMN As Decimal, ByRef Descuento As Decimal, ByRef ImporteDescontado As Decimal, ByRef ImporteDescontadoMN As Decimal, ByRef PrecioFinal As Decimal, ByRef PrecioFinalMN As Decimal, ByRef ImpRetPU As Decimal, ByRef ImpRetPUMN As Decimal, ByRef ImpTraPU As Decimal, ByRef ImpTraPUMN As Decimal, ByRef PrecioGlobal As Decimal, ByRef PrecioGlobalMN As Decimal, ByRef ImpRetGlobal As Decimal, ByRef ImpRetGlobalMN As Decimal, ByRef ImpTraGlobal As Decimal, ByRef ImpTraGlobalMN As Decimal, ByRef DetImpRet As Object(,), ByRef DetImpTra As Object(,), ByRef ValorEnPuntos As Decimal)
        Dim cCantidad As Decimal = 0
        Dim cPrecioPorUnidadXML1 As Decimal = 0
        Dim cPrecioPorUnidadXML1MN As Decimal = 0
        Dim cDescuento As Decimal = 0
        Dim cImporteDescontado As Decimal = 0
        Dim cImporteDescontadoMN As Decimal = 0
        Dim cPrecioFinal As Decimal = 0
        Dim cPrecioFinalMN As Decimal = 0
        Dim cImpRetPU As Decimal = 0
        Dim cImpRetPUMN As Decimal = 0
        Dim cImpTraPU As Decimal = 0
        Dim cImpTraPUMN As Decimal = 0
        Dim cPrecioGlobal As Decimal = 0
        Dim cPrecioGlobalMN As Decimal = 0
        Dim cImpRetGlobal As Decimal = 0
        Dim cImpRetGlobalMN As Decimal = 0
        Dim cImpTraGlobal As Decimal = 0
        Dim cImpTraGlobalMN As Decimal = 0
        Dim cDetImpRet As Object(,) = Nothing
        Dim cDetImpTra As Object(,) = Nothing
        Dim cTipoImpuesto As String = ""
        Dim cDescripcionImpto As String = ""
        Dim cValorMaximo As Decimal = 0
        Dim cClaveImpuesto As String = ""
        Dim cPorcentajeImpto As Integer = 0
        ReDim cDetImpRet(5, 0)
        ReDim cDetImpTra(5, 0)
        If IsNumeric(Cantidad) Then
            cCantidad = Cantidad
        End If
        If MonSel = MonNal Then
            ' A price column that is DBNull or not numeric reads as zero.
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVenta")) Then
                cPrecioPorUnidadXML1 = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVenta")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVentaMN")) Then
                cPrecioPorUnidadXML1MN = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVentaMN")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinal")) Then
                cPrecioFinal = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinal")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinalMN")) Then
                cPrecioFinalMN = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinalMN")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("Descuento")) Then
                cDescuento = dsInformacion.Tables(Tabla).Rows(Registro)("Descuento")
            End If
        Else
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVenta")) Then
                cPrecioPorUnidadXML1 = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVenta")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVentaMN")) Then
                cPrecioPorUnidadXML1MN = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVentaMN")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinal")) Then
                cPrecioFinal = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinal")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinalMN")) Then
                cPrecioFinalMN = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinalMN")
            End If
            If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("Descuento")) Then
                cDescuento = dsInformacion.Tables(Tabla).Rows(Registro)("Descuento")
            End If
            ' When the currencies differ but the row holds the same unit price in both columns, the
            ' selected-currency prices are derived from MN by dividing by the exchange rate. Example: MN
            ' 180 at rate 18 gives 10. A rate of 0 makes the Decimal division throw.
            If cPrecioPorUnidadXML1 = cPrecioPorUnidadXML1MN Then
                cPrecioPorUnidadXML1 = Round(cPrecioPorUnidadXML1MN / TdCSel, 6)
                cPrecioFinal = Round(cPrecioFinalMN / TdCSel, 6)
            End If
        End If
        ' The discount amount is the gap between list price and final price times the quantity.
        ' Example: unit 100, final 90, quantity 3 gives 30.
        If cDescuento > 0 Then
            cImporteDescontado = (cPrecioPorUnidadXML1 - cPrecioFinal) * cCantidad
            cImporteDescontadoMN = (cPrecioPorUnidadXML1MN - cPrecioFinalMN) * cCantidad
        End If
        If dsInformacion.Tables("Impuestos").Rows.Count > 0 Then
            Dim cFila As Integer = 0
            ' Only tax rows of the same list as the priced row apply. The tax fields are not reset
            ' between rows, so a blank or non-numeric field keeps the value read from an earlier
            ' matching row.
            For Each Impuestos As DataRow In dsInformacion.Tables("Impuestos").Rows
                If Impuestos("Lista") = dsInformacion.Tables(Tabla).Rows(Registro)("Lista") Then
                    ReDim Preserve cDetImpTra(5, cFila)
                    If Len(Impuestos("TipoDeImpuesto").ToString.Trim) > 0 Then
                        cTipoImpuesto = Impuestos("TipoDeImpuesto").ToString.Trim
                    End If
                    If Len(Impuestos("Descripcion").ToString.Trim) > 0 Then
                        cDescripcionImpto = Impuestos("Descripcion").ToString.Trim
                    End If
                    If IsNumeric(Impuestos("ValorMaximo")) Then
                        cValorMaximo = Impuestos("ValorMaximo")
                    End If
                    If Len(Impuestos("ClaveImpuesto").ToString.Trim) > 0 Then
                        cClaveImpuesto = Impuestos("ClaveImpuesto").ToString.Trim
                    End If
                    If IsNumeric(Impuestos("Porcentaje")) Then
                        cPorcentajeImpto = Impuestos("Porcentaje")
                    End If
                    If cTipoImpuesto = "R" Then
                        ImpRetPU += Impuestos("Impuesto fijo")
                        ImpRetPUMN += Impuestos("Impuesto fijo")
                    ElseIf cTipoImpuesto = "T" Then
                        ' Transferred tax is treated as included in the final price and extracted from it.
                        ' Example: final 116 with ValorMaximo 16 gives 116 - 116/1.16 = 16 per unit; quantity
                        ' 2 gives a global price of 232 and a global tax of 32. With several matching
                        ' transferred-tax rows, the last one sets these amounts.
                        cImpTraPU = Round(cPrecioFinal - (cPrecioFinal / (1 + (cValorMaximo / 100))), 6)
                        cImpTraPUMN = Round(cPrecioFinalMN - (cPrecioFinalMN / (1 + (cValorMaximo / 100))), 6)
                        cPrecioGlobal = Round(cPrecioFinal * cCantidad, 6)
                        cPrecioGlobalMN = Round(cPrecioFinalMN * cCantidad, 6)
                        cImpTraGlobal = Round(cImpTraPU * cCantidad, 6)
                        cImpTraGlobalMN = Round(cImpTraPUMN * cCantidad, 6)
                        ' Detail columns: 0 description, 1 rate, 2 and 3 global tax in the selected currency
                        ' and MN, 4 tax key, 5 percentage.
                        cDetImpTra(0, cFila) = cDescripcionImpto
                        cDetImpTra(1, cFila) = cValorMaximo
                        cDetImpTra(2, cFila) = cImpTraGlobal
                        cDetImpTra(3, cFila) = cImpTraGlobalMN
                        cDetImpTra(4, cFila) = cClaveImpuesto
                        cDetImpTra(5, cFila) = cPorcentajeImpto
                    End If
                End If
            Next
        Else
            ' With no tax rows at all, the global price is final price times quantity, and the detail
            ' holds one row of blanks and zeros. When tax rows exist, only a matching "T" row sets the
            ' global price; otherwise it stays zero.
            cPrecioGlobal += Round(cPrecioFinal * cCantidad, 6)
            cDetImpTra(0, 0) = ""
            cDetImpTra(1, 0) = 0
            cDetImpTra(2, 0) = 0
            cDetImpTra(3, 0) = 0
            cDetImpTra(4, 0) = ""
            cDetImpTra(5, 0) = 0
        End If
        ' Every output is rounded to six decimals, the precision kept throughout these calculations.
        PrecioPorUnidad = Round(cPrecioPorUnidadXML1, 6)
        PrecioPorUnidadMN = Round(cPrecioPorUnidadXML1MN, 6)
        Descuento = Round(cDescuento, 6)
        ImporteDescontado = Round(cImporteDescontado, 6)
        ImporteDescontadoMN = Round(cImporteDescontadoMN, 6)
        PrecioFinal = Round(cPrecioFinal, 6)
        PrecioFinalMN = Round(cPrecioFinalMN, 6)
        ImpRetPU = Round(cImpRetPU, 6)
        ImpRetPUMN = Round(cImpRetPUMN, 6)
        ImpTraPU = Round(cImpTraPU, 6)
        ImpTraPUMN = Round(cImpTraPUMN, 6)
        PrecioGlobal = Round(cPrecioGlobal, 6)
        PrecioGlobalMN = Round(cPrecioGlobalMN, 6)
        ImpRetGlobal = Round(cImpRetGlobal, 6)
        ImpRetGlobalMN = Round(cImpRetGlobalMN, 6)
        ImpTraGlobal = Round(cImpTraGlobal, 6)
        ImpTraGlobalMN = Round(cImpTraGlobalMN, 6)
        DetImpRet = cDetImpRet
        DetImpTra = cDetImpTra
        ValorEnPuntos = Nothing
    End Sub
End Class
