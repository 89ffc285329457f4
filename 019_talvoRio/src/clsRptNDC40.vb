''' <summary>
''' The credit note's printout, as 059 names it (talvoRio.clsRptNDC40): frmRptNDC makes the PDF of
''' the credit note given and shows it; the PDF's name and path are handed back.
''' </summary>
Public Class clsRptNDC40
    Public Sub GenerarReporteDeNotaDeCredito40(ByVal SVR As String, ByVal BDD As String, ByVal NDC As Integer,
                                               ByRef NombrePDF As String, ByRef ArchivoPDF As String)
        mdlDefinicionesGlobales.SRV = SVR
        mdlDefinicionesGlobales.BDD = BDD
        mdlDefinicionesGlobales.NdC = NDC
        mdlDefinicionesGlobales.NombrePDF = ""
        mdlDefinicionesGlobales.ArchivoPDF = ""
        Dim Reporte As New frmRptNDC
        Reporte.InicializarControl()
        NombrePDF = mdlDefinicionesGlobales.NombrePDF
        ArchivoPDF = mdlDefinicionesGlobales.ArchivoPDF
        Reporte.Show()
    End Sub
End Class
