''' <summary>
''' The payment complement's printout, as 059 asks for it: frmRptFactura40PPD makes the PDF of
''' the invoice and payment given and shows it; the PDF's name and path are handed back.
''' </summary>
Public Class clsRptFact40PPD
    Public Sub GenerarReporteDeFactura40PPD(ByVal SVR As String, ByVal BDD As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer,
                                            ByVal Prefijo As String, ByRef NombrePDF As String, ByRef ArchivoPDF As String)
        mdlDefinicionesGlobales.SRV = SVR
        mdlDefinicionesGlobales.BDD = BDD
        mdlDefinicionesGlobales.IdFacturaE = IdFacturaE
        mdlDefinicionesGlobales.IdAbonoE = IdAbonoE
        mdlDefinicionesGlobales.NombrePDF = ""
        mdlDefinicionesGlobales.ArchivoPDF = ""
        Dim Reporte As New frmRptFactura40PPD
        Reporte.InicializarControl()
        NombrePDF = mdlDefinicionesGlobales.NombrePDF
        ArchivoPDF = mdlDefinicionesGlobales.ArchivoPDF
        Reporte.Show()
    End Sub
End Class
