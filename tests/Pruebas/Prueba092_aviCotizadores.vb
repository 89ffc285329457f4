Imports Xunit

''' <summary>
''' 092_aviCotizadores: the quoting station's description is built from the warehouse and the
''' station number, each padded to three digits, as the number is typed (no database).
''' </summary>
Public Class Prueba092_aviCotizadores

    Private Function Texto(uc As Control, nombre As String) As Control
        Return uc.Controls.Find(nombre, True)(0)
    End Function

    <Fact>
    Public Sub LaDescripcionSeArmaConAlmacenYCotizador()
        Using uc As New aviCotizadores.ucCotizadores
            uc.Almacen = 5
            Texto(uc, "tbCotizador").Text = "12"
            Assert.Equal("COTIZADOR 005-012", Texto(uc, "tbDescripcion").Text)

            ' A number that is not numeric counts as station 0.
            Texto(uc, "tbCotizador").Text = "x"
            Assert.Equal("COTIZADOR 005-000", Texto(uc, "tbDescripcion").Text)
        End Using
    End Sub

End Class
