Public Class ucSeleccionDeCotizacion
    ''' <summary>
    ''' Raised after a button stores its code in Respuesta and disables all three buttons, so a
    ''' handler can read the choice right away.
    ''' </summary>
    Public Event SalirDeSeleccionDeImpresion()


    ''' <summary>
    ''' Stays 0 until a button is clicked; then 1 means ticket, 2 sheet, 3 transfer.
    ''' </summary>
    Dim pRespuesta As Integer = 0
    Dim Cargando As Boolean = True

    Public ReadOnly Property Respuesta() As Integer
        Get
            Return pRespuesta
        End Get
    End Property
    Private Sub btnTicket_Click(sender As Object, e As EventArgs) Handles btnTicket.Click
        pRespuesta = 1
        ProtegerBotones()
        RaiseEvent SalirDeSeleccionDeImpresion()
    End Sub
    Private Sub btnHoja_Click(sender As Object, e As EventArgs) Handles btnHoja.Click
        pRespuesta = 2
        ProtegerBotones()
        RaiseEvent SalirDeSeleccionDeImpresion()
    End Sub
    Private Sub btnTraslado_Click(sender As Object, e As EventArgs) Handles btnTraslado.Click
        pRespuesta = 3
        ProtegerBotones()
        RaiseEvent SalirDeSeleccionDeImpresion()
    End Sub

    ''' <summary>
    ''' Disables every choice so the first click stands; nothing in this class enables them again.
    ''' </summary>
    Private Sub ProtegerBotones()
        btnTicket.Enabled = False
        btnHoja.Enabled = False
        btnTraslado.Enabled = False
    End Sub
End Class
