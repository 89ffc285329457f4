''' <summary>
''' The invoice's printout, as 059 asks for it: frmRptFactura40G makes the PDF of the invoice
''' given and shows it, with the customer's mail to send it; the PDF's name and path are handed back.
''' </summary>
Public Class clsRptFact40
    Public Sub GenerarReporteDeFactura40(ByVal SVR As String, ByVal BDD As String, ByVal IdFacturaE As Integer, ByVal Prefijo As String,
                                         ByVal IncluirAddenda As String, ByRef NombrePDF As String, ByRef ArchivoPDF As String)
        mdlDefinicionesGlobales.SVR = SVR
        mdlDefinicionesGlobales.BDD = BDD
        mdlDefinicionesGlobales.IdFacturaE = IdFacturaE
        mdlDefinicionesGlobales.Addenda = IncluirAddenda
        mdlDefinicionesGlobales.NombrePDF = ""
        mdlDefinicionesGlobales.ArchivoPDF = ""
        Dim Reporte As New frmRptFactura40G
        Reporte.InicializarControl()
        NombrePDF = mdlDefinicionesGlobales.NombrePDF
        ArchivoPDF = mdlDefinicionesGlobales.ArchivoPDF
        Reporte.Show()
    End Sub
End Class
