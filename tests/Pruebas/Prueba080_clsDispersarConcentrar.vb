Imports Xunit

''' <summary>
''' 080_clsDispersarConcentrar: the split dialog that the product conversion screen (029) opens
''' through clsDispersarValor shows the resulting pieces as they are typed, refuses a split into
''' fewer than two parts and hands back quantity and parts once accepted (no database).
''' </summary>
Public Class Prueba080_clsDispersarConcentrar

    <Fact>
    Public Sub LaDispersionPideDosPartesOMasYEntregaCantidadYPartes()
        Dim Resultado As String = ""
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Dispersar valor" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                Reloj.Stop()
                Dim tbValor = f.Controls.Find("tbValor", True)(0)
                Dim tbDispersarEn = f.Controls.Find("tbDispersarEn", True)(0)
                Dim btnAceptar = CType(f.Controls.Find("btnAceptar", True)(0), Button)
                tbValor.Text = "4"
                tbDispersarEn.Text = "1"
                btnAceptar.PerformClick()
                tbDispersarEn.Text = "12"
                Resultado = f.Controls.Find("tbResultado", True)(0).Text
                btnAceptar.PerformClick()
            End Sub

        Dim oclsDispersar As New clsDispersarConcentrar.clsDispersarValor
        oclsDispersar.SeleccionDeIngreso = "X"
        oclsDispersar.ValorEstablecido = 10
        oclsDispersar.ValorMinimo = 1
        oclsDispersar.ValorMaximo = 10
        oclsDispersar.ValorDispersion = 0
        Using Contestador As New ContestadorDeMensajes
            Reloj.Start()
            oclsDispersar.DispersarValor()
            Reloj.Dispose()
            Assert.Single(Contestador.Mensajes)
            Assert.Contains("No puede ingresar un valor de dispersión menor a [2]", Contestador.Mensajes(0))
        End Using

        ' 4 units split in 12 parts each give 48 pieces.
        Assert.Equal("48", Resultado)
        Assert.Equal("A", oclsDispersar.Salir)
        Assert.Equal(4D, CDec(oclsDispersar.ValorEstablecido))
        Assert.Equal(12D, CDec(oclsDispersar.ValorDispersion))
        oclsDispersar.Finalizar()
    End Sub

End Class
