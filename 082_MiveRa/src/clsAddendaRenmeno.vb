''' <summary>
''' Wrapper that 056's till creates to capture a customer's Renmeno addenda after an invoice
''' (written from ucCaja's call). The capture screen ucMiveRa stays out of the build until the
''' Renmeno classes it names (clsRenmeno.Renmeno, clsMiveRa, ArmarAddenda) exist, so the capture
''' ends as not done ("CANCELADO"), the answer ucMiveRa gives when it is left without saving.
''' </summary>
Public Class clsAddendaRenmeno
    Public Property NombreXML As String
    Public Property Almacen As Integer
    Public Property Servidor As String
    Public Property BaseDeDatos As String
    Public Property Serie As String
    Public Property Folio As String
    Public Property TipoDeDocumento As String
    Public Property Detalle As Object
    Public Property DetImpRet As Object
    Public Property DetImpTra As Object
    Public Property SubTotal As Decimal
    Public Property Total As Decimal
    Public Property CodigoDeFin As String = ""

    Public Sub CapturarInformacion()
        CodigoDeFin = "CANCELADO"
    End Sub
End Class
