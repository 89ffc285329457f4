Imports System.IO

Partial Public Class mdiMenuPrincipal
    Inherits Form









    Private Sub HerrVerBarraDeHerramientas_Click(sender As Object, e As EventArgs) Handles HerrVerBarraDeHerramientas.Click
    End Sub

    Private Sub HerrCEConfigurarEsteEquipo_Click(sender As Object, e As EventArgs) Handles HerrCEConfigurarEsteEquipo.Click

    End Sub



    ''' <summary>
    ''' Same counting rule as VerificaSiHayCajasAbiertas, applied to frmCotizador forms: the number
    ''' comes from the last match, and Cotizador0 is the last match tagged "0".
    ''' </summary>
    Private Function VerificaSiHayCotizadoresAbiertos(ByRef NumeroDeCotizador As Integer,
    ByRef Cotizador0 As frmCotizador) As Integer
        Dim pResultado As Integer = 0

        Cotizador0 = Nothing
        For Each vtCotizador As frmCotizador In Windows.Forms.Application.OpenForms().OfType(Of frmCotizador)
            If vtCotizador.Name.Trim() = "frmCotizador" Then
                NumeroDeCotizador = vtCotizador.NumeroDeCotizador
                If vtCotizador.Tag = "0" Then
                    Cotizador0 = vtCotizador
                End If
                pResultado = pResultado + 1
            End If
        Next

        Return pResultado

    End Function





End Class
