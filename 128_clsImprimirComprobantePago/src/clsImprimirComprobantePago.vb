Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Written from its callers (009, 056, 097): the payment receipt of a credit, its data and payments
''' from clsMantCXC.DSComprobanteP, printed straight to the printer when asked.
''' </summary>
Public Class clsImprimirComprobantePago

    Public Sub ImprimirComprobanteP(Servidor As String, BaseDeDatos As String, Credito As Integer, ImprimirDirecto As Boolean, Mostrar As Boolean, Impresora As String, Parametro1 As String, Parametro2 As String)
        Dim rpt As New ReportDocument
        rpt.SetDataSource(New clsALVIVIO.clsMantCXC().DSComprobanteP(BaseDeDatos, Servidor, Credito, 0))
        If Impresora > "" Then rpt.PrintOptions.PrinterName = Impresora
        If ImprimirDirecto Then rpt.PrintToPrinter(1, False, 0, 0)
    End Sub

End Class
