Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The quotation printouts, written from their callers (056's quoting station, 037's reprint):
''' ImprimirCotizacionH, the full page (rptCotizacionH over clsMantCotizaciones.RSDatosCotizacionHDS),
''' and ImprimirCotizacionT, the ticket of the width of the thermal printer (rptCotizacion48/58/80
''' over RSDatosCotizacionDS, with the station's letterhead, legend and logo). Each quotation is
''' exported as the PDF the quotation window sends (Cotizaciones\Cotizacion_&lt;number&gt;.pdf beside
''' the program); then it is printed, or shown in that window (frmRptCotizaciones) with the
''' customer's mail and mobile to send it to.
''' </summary>
Public Class clsRptCotizaciones

    Public Sub ImprimirCotizacionH(ByVal SVR As String, ByVal BDD As String, ByVal IdCotizacionE As Integer, ByVal Imprimir As Boolean,
                                   ByVal Copias As Integer, ByVal Prefijo As String)
        Dim Datos As DataSet = New clsAVI7N.clsMantCotizaciones().RSDatosCotizacionHDS(BDD, SVR, IdCotizacionE)
        Dim Reporte As New rptCotizacionH
        Reporte.Subreports("rptEncabezadoGV.rpt").SetDataSource(Datos.Tables("Encabezado"))
        Reporte.SetDataSource(Datos.Tables("Cotizacion"))
        Entregar(Reporte, Datos.Tables("Cotizacion"), IdCotizacionE, Imprimir, "", Copias)
    End Sub

    Public Sub ImprimirCotizacionT(ByVal SVR As String, ByVal BDD As String, ByVal IdCotizacionE As Integer, ByVal Imprimir As Boolean,
                                   ByVal Impresora1 As Object, ByVal ITT48 As Boolean, ByVal ITT58 As Boolean, ByVal ITT80 As Boolean,
                                   ByVal Impresora2 As Object, ByVal IMT48 As Boolean, ByVal IMT58 As Boolean, ByVal IMT80 As Boolean,
                                   ByVal Copias As Integer, ByVal Prefijo As String)
        Dim Datos As DataSet = New clsAVI7N.clsMantCotizaciones().RSDatosCotizacionDS(BDD, SVR, IdCotizacionE)
        Dim Ancho As Integer = If(ITT48, 48, If(ITT58, 58, 80))
        Dim Reporte As ReportDocument = If(Ancho = 48, New rptCotizacion48, If(Ancho = 58, CType(New rptCotizacion58, ReportDocument), New rptCotizacion80))
        Reporte.Subreports("rptEncabezadoCot" & Ancho & ".rpt").SetDataSource(Datos.Tables("Membrete"))
        Reporte.Subreports("rptLeyendaCot" & Ancho & ".rpt").SetDataSource(Datos.Tables("Leyenda"))
        Reporte.Subreports("rptLogotipoCot" & Ancho & ".rpt").SetDataSource(Datos.Tables("Logotipo"))
        Reporte.SetDataSource(Datos.Tables("Cotizacion"))
        Entregar(Reporte, Datos.Tables("Cotizacion"), IdCotizacionE, Imprimir, Impresora1, Copias)
    End Sub

    ''' <summary>The value of a column of the quotation's first row, or "".</summary>
    Private Function Dato(ByVal Cotizacion As DataTable, ByVal Columna As String) As String
        If Cotizacion.Rows.Count = 0 OrElse Not Cotizacion.Columns.Contains(Columna) OrElse IsDBNull(Cotizacion.Rows(0)(Columna)) Then Return ""
        Return CStr(Cotizacion.Rows(0)(Columna))
    End Function

    Private Sub Entregar(ByVal Reporte As ReportDocument, ByVal Cotizacion As DataTable, ByVal IdCotizacionE As Integer, ByVal Imprimir As Boolean,
                         ByVal Impresora As Object, ByVal Copias As Integer)
        pRAF_PDF = Path.Combine(Application.StartupPath, "Cotizaciones")
        ORPT = IdCotizacionE
        Directory.CreateDirectory(pRAF_PDF)
        Dim NombrePDF As String = "Cotizacion_" & Format(ORPT, "00000000000000") & ".pdf"
        Reporte.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, Path.Combine(pRAF_PDF, NombrePDF))
        If Imprimir Then
            If CStr(Impresora) > "" Then Reporte.PrintOptions.PrinterName = CStr(Impresora)
            Reporte.PrintToPrinter(Copias, False, 0, 0)
            Exit Sub
        End If
        Using Ventana As New frmRptCotizaciones
            Ventana.NombrePDF = NombrePDF
            Ventana.ArchivoPDF = Path.Combine(pRAF_PDF, NombrePDF)
            Ventana.Mail1 = Dato(Cotizacion, "e-mail1")
            Ventana.Mail2 = Dato(Cotizacion, "e-mail2")
            Ventana.Celular = Dato(Cotizacion, "Movil")
            Ventana.CrystalReportViewer1.ReportSource = Reporte
            Ventana.StartPosition = FormStartPosition.CenterScreen
            Ventana.ShowDialog()
        End Using
    End Sub
End Class
