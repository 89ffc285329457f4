Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The cancellation acknowledgement's printout, as 059 asks for it: the cancelled invoice's data
''' on rptCancelacion40.rpt (or the branch prefix's own), exported as a PDF into the branch's PDF
''' folder; the PDF's name and path are handed back.
''' </summary>
Public Class clsRptCancelacion40
    Public Sub GenerarReporteDeCancelacion40(ByVal SVR As String, ByVal BDD As String, ByVal IdFacturaE As Integer, ByVal Prefijo As String,
                                             ByRef NombrePDF As String, ByRef ArchivoPDF As String)
        Dim oDSFactura40 As New clsAVI7N.clsDSFactura40
        Dim dsReporte As DataSet = oDSFactura40.DSConsultarInformacion(BDD, SVR, IdFacturaE)
        If dsReporte.Tables("Factura").Rows.Count = 0 Then Exit Sub
        Dim Factura As DataRow = dsReporte.Tables("Factura").Rows(0)
        Dim NombreFisicoRpt As String = Path.Combine(Application.StartupPath, Prefijo.Trim & NombreRpt)
        If Not File.Exists(NombreFisicoRpt) Then NombreFisicoRpt = Path.Combine(Application.StartupPath, NombreRpt)
        Dim rptCancelacion As New ReportDocument
        rptCancelacion.Load(NombreFisicoRpt)
        rptCancelacion.SetDataSource(dsReporte.Tables("Factura"))
        NombrePDF = Factura("Emisor_rfc").ToString.Trim & "_cancelacion_" & Format(CDate(Factura("fecha")), "yyyyMMdd") & "_" & Factura("Serie").ToString.Trim & Factura("Folio").ToString.Trim & ".pdf"
        ArchivoPDF = Path.Combine(dsReporte.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas PDF").ToString.Trim, NombrePDF)
        rptCancelacion.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, ArchivoPDF)
        mdlDefinicionesGlobales.NombrePDF = NombrePDF
        mdlDefinicionesGlobales.ArchivoPDF = ArchivoPDF
    End Sub
End Class

''' <summary>
''' The payment complement's cancellation printout: the same acknowledgement, as 059's
''' clsGenerarCancelacion40PPD asks for it.
''' </summary>
Public Class clsRptCancelacion40PPD
    Public Sub GenerarReporteDeCancelacion40PPD(ByVal SVR As String, ByVal BDD As String, ByVal IdFacturaE As Integer, ByVal Prefijo As String,
                                                ByRef NombrePDF As String, ByRef ArchivoPDF As String)
        Dim Reporte As New clsRptCancelacion40
        Reporte.GenerarReporteDeCancelacion40(SVR, BDD, IdFacturaE, Prefijo, NombrePDF, ArchivoPDF)
    End Sub
End Class
