Public Class ucSeleccionDePedido

#Region "Atributos"
    ''' <summary>
    ''' 0 until a button is clicked, then 1 for ticket or 2 for sheet.
    ''' </summary>
    Private pRespuesta As Integer = 0
    Private Cargando As Boolean = True
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Raised after the choice is stored, so handlers can already read Respuesta.
    ''' </summary>
    Public Event SalirDeSeleccionDeImpresion()
#End Region

#Region "Propiedades"
    Public ReadOnly Property Respuesta() As Integer
        Get
            Return pRespuesta
        End Get
    End Property
#End Region

#Region "Metodos"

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

    ''' <summary>
    ''' Disabling both buttons keeps the first click's answer, so no second click can change it or
    ''' raise the event again.
    ''' </summary>
    Private Sub ProtegerBotones()
        btnTicket.Enabled = False
        btnHoja.Enabled = False
    End Sub
#End Region


End Class
