Imports Xunit

''' <summary>
''' 105_clsCapturarValor: the quantity dialog that the shrinkage and transfer screens (058, 093)
''' open through clsCapturaValor refuses a value above the maximum, puts the limit back in the
''' box, and accepts it as a whole quantity (no database).
''' </summary>
Public Class Prueba105_clsCapturarValor

    <Fact>
    Public Sub UnaCantidadMayorAlMaximoSeRechazaYSeAceptaElLimiteEntero()
        Dim Mostrado As String = "", Corregido As String = ""
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Capturar valor" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                Reloj.Stop()
                Dim tbValor = f.Controls.Find("tbValor", True)(0)
                Dim btnAceptar = CType(f.Controls.Find("btnAceptar", True)(0), Button)
                Mostrado = tbValor.Text
                tbValor.Text = "3"
                btnAceptar.PerformClick()
                Corregido = tbValor.Text
                btnAceptar.PerformClick()
            End Sub

        Dim oCapturaValor As New clsCapturarValor.clsCapturaValor
        oCapturaValor.SeleccionDeIngreso = "C"
        oCapturaValor.ValorEstablecido = 2
        oCapturaValor.ValorMinimo = 0.001
        oCapturaValor.ValorMaximo = 2.5
        Using Contestador As New ContestadorDeMensajes
            Reloj.Start()
            oCapturaValor.CapturarValor()
            Reloj.Dispose()
            Assert.Single(Contestador.Mensajes)
            Assert.Contains("No puede ingresar un valor mayor a [2.500]", Contestador.Mensajes(0))
        End Using

        Assert.Equal("2.000", Mostrado)
        Assert.Equal("2.500", Corregido)
        ' Quantities are whole: 2.5 is accepted as 2 (ties go to the even number).
        Assert.Equal("A", oCapturaValor.Salir)
        Assert.Equal(2D, CDec(oCapturaValor.ValorEstablecido))
        oCapturaValor.Finalizar()
    End Sub

End Class
