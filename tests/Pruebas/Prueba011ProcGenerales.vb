' Checks that the general routines give the results the screens rely on. Each fact calls one
' shared clsProcGenerales instance and compares its results with fixed values.
Imports Xunit
Imports clsProcGenerales

''' <summary>
''' The rules of 011 that the screens rest on: key filters, empty-value defaults before a value
''' goes to a stored procedure, and the money, quantity and RFC formats.
''' </summary>
Public Class Prueba011ProcGenerales
    Private ReadOnly PG As New clsProcGenerales.clsProcGenerales

    <Fact>
    Public Sub SoloNumerosDejaPasarDigitosYTeclasDeControl()
        Assert.Equal(CShort(Asc("7")), PG.SoloNumeros(Asc("7")))
        Assert.Equal(0S, PG.SoloNumeros(Asc("a")))
        Assert.Equal(0S, PG.SoloNumeros(Asc(".")))
        ' With the second argument True, a decimal point is let through as well.
        Assert.Equal(CShort(Asc(".")), PG.SoloNumeros(Asc("."), True))
        Assert.Equal(8S, PG.SoloNumeros(8))
        Assert.Equal(13S, PG.SoloNumeros(13))
    End Sub

    <Fact>
    Public Sub ValidaNulosDaCeroOTextoVacioONuloSegunSeQuiera()
        Assert.Equal(0, PG.ValidaNulosCampoN(DBNull.Value))
        Assert.Equal(0, PG.ValidaNulosCampoN("   "))
        ' With the second argument True, Nothing comes back as DBNull.Value instead of zero.
        Assert.Equal(DBNull.Value, PG.ValidaNulosCampoN(Nothing, True))
        Assert.Equal(12.5D, PG.ValidaNulosCampoN(12.5D))
        Assert.Equal("", PG.ValidaNulosCampoA(DBNull.Value))
        Assert.Equal(DBNull.Value, PG.ValidaNulosCampoA("", True))
        Assert.Equal(" abc ", PG.ValidaNulosCampoA(" abc "))
    End Sub

    <Fact>
    Public Sub FormatosDeMonedaCantidadYRFC()
        Dim Caja As New TextBox
        PG.AplicaFormatoDeMoneda(Caja, 1234.5)
        Assert.Equal("$1,234.50", Caja.Text)
        PG.AplicaFormatoDeMonedaSS(Caja, "no es número")
        ' A value that is not a number shows as 0.00, without the currency sign that
        ' AplicaFormatoDeMoneda adds.
        Assert.Equal("0.00", Caja.Text)
        PG.AplicaFormatoDeProducto(Caja, 2)
        Assert.Equal("2.000", Caja.Text)
        Dim RFC As New TextBox With {.Text = "ABC-010203XYZ"}
        ' The source text may already contain a dash. The result still has one dash after the
        ' letter prefix and one after the six digits, for a three-letter or a four-letter prefix.
        PG.AplicaFormatoRFC(Caja, RFC)
        Assert.Equal("ABC-010203-XYZ", Caja.Text)
        RFC.Text = "ABCD010203XY1"
        PG.AplicaFormatoRFC(Caja, RFC)
        Assert.Equal("ABCD-010203-XY1", Caja.Text)
    End Sub

    <Fact>
    Public Sub PorcentajeDeUtilidadSobreElCosto()
        ' Profit is measured over the cost: (100 - 80) / 80 x 100 = 25. A cost of 0 gives 0
        ' instead of a division error.
        Assert.Equal(25D, PG.CalcularPorcentajeDeUtilidad(80D, 100D))
        Assert.Equal(0D, PG.CalcularPorcentajeDeUtilidad(0D, 100D))
    End Sub
End Class
