Imports Xunit

''' <summary>
''' 071's clsArmaEstructuraPPV, as 096's price-per-customer tab calls it on a product's price lists
''' ("LDP") and taxes ("Impuestos"): one option per list that yields a price, with the text the
''' combo shows, the discount and the VAT taken out of the final price.
''' </summary>
Public Class Prueba071ArmaEstructuraPPV
    Private Shared Function Datos() As DataSet
        Dim ds As New DataSet
        Dim ldp = ds.Tables.Add("LDP")
        For Each c In {"Lista", "Requiere autorizacion", "Cantidad inicial de producto para precio", "Cantidad final de producto para precio", "PrecioDeVenta", "PrecioDeVentaMN", "PrecioFinal", "PrecioFinalMN", "Descuento"}
            ldp.Columns.Add(c, If(c = "Requiere autorizacion", GetType(Boolean), GetType(Decimal)))
        Next
        ldp.Rows.Add(0, False, 0, 0, 116, 116, 116, 116, 0)
        ldp.Rows.Add(1, True, 2, 10, 116, 116, 104.4, 104.4, 10)
        Dim imp = ds.Tables.Add("Impuestos")
        For Each c In {"Lista", "TipoDeImpuesto", "Descripcion", "ValorMaximo", "ClaveImpuesto", "Porcentaje", "Impuesto fijo"}
            imp.Columns.Add(c)
        Next
        imp.Rows.Add(0, "T", "IVA", 16, "002", 16, 0)
        imp.Rows.Add(1, "T", "IVA", 16, "002", 16, 0)
        Return ds
    End Function

    <Fact>
    Public Sub CadaListaDaSuOpcionConDescuentoEImpuesto()
        Dim lista As Integer = 0, valor As Integer = 0
        Dim d(16) As Decimal
        Dim ret As Object(,) = Nothing, tra As Object(,) = Nothing, puntos As Decimal = 0
        Dim a(,) As Object = New clsArmaEstructuraPPV.clsArmaEstructuraPPV().ArmaEstructuraParaMostrarPrecioDeVenta(Datos(), "MXN", "MXN", 1, "P1", "", "LDP", 2, 0, valor, lista, d(0), d(1), d(2), d(3), d(4), d(5), d(6), d(7), d(8), d(9), d(10), d(11), d(12), d(13), d(14), d(15), d(16), ret, tra, puntos)
        Assert.Equal(1, UBound(a, 2))
        Assert.Equal("Precio por unidad: [116.00]     A pagar: $232.00", a(2, 0))
        Assert.Equal("Precio por unidad: [116.00]     A pagar: $208.80 *** REQUIERE AUTORIZACION ***", a(2, 1))
        Assert.Equal({0D, 232D, 32D, 0D}, {CDec(a(6, 0)), CDec(a(14, 0)), CDec(a(18, 0)), CDec(a(1, 0))})
        Assert.Equal({23.2D, 208.8D, 28.8D, 1D}, {CDec(a(6, 1)), CDec(a(14, 1)), CDec(a(18, 1)), CDec(a(1, 1))})
        ' The quantity 2 lies in the second list's range, so that list is the one chosen.
        Assert.Equal(1, lista)

        ' Process 2 prices only the list asked for.
        lista = 0
        a = New clsArmaEstructuraPPV.clsArmaEstructuraPPV().ArmaEstructuraParaMostrarPrecioDeVenta(Datos(), "MXN", "MXN", 1, "P1", "PRODUCTO", "LDP", 1, 2, valor, lista, d(0), d(1), d(2), d(3), d(4), d(5), d(6), d(7), d(8), d(9), d(10), d(11), d(12), d(13), d(14), d(15), d(16), ret, tra, puntos)
        Assert.Equal(0, UBound(a, 2))
        Assert.Equal({"PRODUCTO", "116"}, {CStr(a(2, 0)), CDec(a(14, 0)).ToString("0.##")})
    End Sub
End Class
