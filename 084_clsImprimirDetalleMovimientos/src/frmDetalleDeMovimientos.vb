Imports clsAVI7N
Imports System.IO

Public Class frmDetalleDeMovimientos
    ''' <summary>
    ''' Template file names are each prefixed with pPFIJO and looked up in the application's startup
    ''' folder, so a prefix of " A_ " becomes "A_rptCaratula.rpt" after trimming.
    ''' </summary>
    Private Const rptReporteC As String = "rptCaratula.rpt"
    Private Const rptReporteDV As String = "rptDetalleMovimientos.rpt"
    Private Const rptReporteAPR As String = "rptAbonosPorRecibir.rpt"
    Private Const rptReporteDA As String = "rptDetalleAbonos.rpt"
    Private Const rptReporteDS As String = "rptDetalleServicios.rpt"



    ''' <summary>
    ''' A single data-access object per form instance is reused on every Procesar click; it returns
    ''' one DataSet holding all tables the five reports need.
    ''' </summary>
    Dim oDSMovimientos As clsDSDetalleMovimientos = New clsDSDetalleMovimientos
    ' What the properties below keep for the search and the printout.
    Dim pSVR As String = Nothing
    Dim pBDD As String = Nothing
    Dim pALM As Integer = 0
    Dim pALMN As Object = Nothing
    Dim pCJA As Integer = 0
    Dim pMI As Boolean = False
    Dim pID As Object = Nothing
    Dim pCopias As Integer = 1
    Dim pPFIJO As Object = Nothing
    'Variables requeridas para la impresion
    Public WriteOnly Property SVR() As String
        Set(value As String)
            ' The server name is passed straight to the data query together with BDD, so both must
            ' be set before Procesar is clicked.
            pSVR = value
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    ''' <summary>
    ''' The store number only filters the query; the store name shown on screen comes separately
    ''' from ALMN.
    ''' </summary>
    Public WriteOnly Property ALM() As Integer
        Set(value As Integer)
            pALM = value
        End Set
    End Property
    ''' <summary>
    ''' The store name is read once, in Load, so it must be set before the form is shown or the text
    ''' box will not reflect it.
    ''' </summary>
    Public WriteOnly Property ALMN() As Object
        Set(value As Object)
            pALMN = value
        End Set
    End Property
    ''' <summary>
    ''' The register number both filters the query and, through Load, fills the red register label;
    ''' it too must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property CJA() As Integer
        Set(value As Integer)
            pCJA = value
        End Set
    End Property
    Public WriteOnly Property MI() As Boolean
        Set(value As Boolean)
            pMI = value
        End Set
    End Property
    Public WriteOnly Property ID() As Object
        Set(value As Object)
            pID = value
        End Set
    End Property
    Public WriteOnly Property Copias() As Integer
        Set(value As Integer)
            pCopias = value
        End Set
    End Property
    ''' <summary>
    ''' The prefix selects alternate template sets; when left unset, the click handler turns it into
    ''' an empty string so the plain names are used.
    ''' </summary>
    Public WriteOnly Property PFijo() As String
        Set(value As String)
            pPFIJO = value
        End Set
    End Property

    ''' <summary>
    ''' The handler checks all five templates, runs one query for the picked date, and then binds
    ''' each report and its header subreport to its own table of that DataSet.
    ''' </summary>
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Dim rptReporteCompleto As String = ""
        Dim rptReporteDVCompleto As String = ""
        Dim rptReporteAPRCompleto As String = ""
        Dim rptReporteDACompleto As String = ""
        Dim rptReporteDSCompleto As String = ""

        Dim printDoc As New System.Drawing.Printing.PrinterSettings()
        Dim ImpSelect As String = printDoc.PrinterName()

        SVR = pSVR
        BDD = pBDD

        ' cargar los reportes necesarios para esta impresion
        If IsNothing(pPFIJO) Then
            ' Without this default, the pPFIJO.ToString calls below would fail on Nothing.
            pPFIJO = ""
        End If
        rptReporteCompleto = Path.Combine(Application.StartupPath, (pPFIJO.ToString.Trim & rptReporteC))
        ' Checks run in a fixed order and stop at the first missing template, before any data is
        ' read, so the viewers keep whatever they showed from a previous run.
        If Not File.Exists(rptReporteCompleto) Then
            MsgBox("No se encuentra el archivo " & rptReporteCompleto & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        rptReporteDVCompleto = Path.Combine(Application.StartupPath, (pPFIJO.ToString.Trim & rptReporteDV))
        If Not File.Exists(rptReporteDVCompleto) Then
            MsgBox("No se encuentra el archivo " & rptReporteDVCompleto & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        rptReporteAPRCompleto = Path.Combine(Application.StartupPath, (pPFIJO.ToString.Trim & rptReporteAPR))
        If Not File.Exists(rptReporteAPRCompleto) Then
            MsgBox("No se encuentra el archivo " & rptReporteAPRCompleto & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        rptReporteDACompleto = Path.Combine(Application.StartupPath, (pPFIJO.ToString.Trim & rptReporteDA))
        If Not File.Exists(rptReporteDACompleto) Then
            MsgBox("No se encuentra el archivo " & rptReporteDACompleto & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        rptReporteDSCompleto = Path.Combine(Application.StartupPath, (pPFIJO.ToString.Trim & rptReporteDS))
        If Not File.Exists(rptReporteDSCompleto) Then
            MsgBox("No se encuentra el archivo " & rptReporteDSCompleto & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If

        'Mostrar reporte
        Dim fecha As Date = dtpFecha.Value
        Dim dsDetalle As DataSet = New DataSet
        ' The picker's full value, including the time of day set in Load, is what the query
        ' receives along with database, server, store and register.
        dsDetalle = oDSMovimientos.DSDetalleMovimientos(pBDD, pSVR, pALM, pCJA, fecha)
        LiberarReportes()
        'Reporte de detalle de ventas
        Dim orptReporteC = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim orptReporteDV = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim orptReporteAPR = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim orptReporteDA = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim orptReporteDS = New CrystalDecisions.CrystalReports.Engine.ReportDocument


        ' New ReportDocument objects are loaded on each click and replace the viewers' previous
        ' sources. Each header subreport is fed the shared "Encabezado" table, and the main report
        ' gets its own table.
        Try
        orptReporteC.Load(rptReporteCompleto)
        orptReporteC.Subreports("rptEncabezadoGV.rpt").SetDataSource(dsDetalle.Tables("Encabezado"))
        orptReporteC.SetDataSource(dsDetalle.Tables("Caratula"))
        CrystalReportViewer1.ReportSource = orptReporteC
        CrystalReportViewer1.Show()

        orptReporteDV.Load(rptReporteDVCompleto)
        ' The movements and received-payments reports use the "GH" header subreport, while the
        ' other three use "GV"; the name must match the subreport inside the template.
        orptReporteDV.Subreports("rptEncabezadoGH.rpt").SetDataSource(dsDetalle.Tables("Encabezado"))
        orptReporteDV.SetDataSource(dsDetalle.Tables("Ventas"))
        CrystalReportViewer2.ReportSource = orptReporteDV
        CrystalReportViewer2.Show()

        orptReporteDA.Load(rptReporteDACompleto)
        orptReporteDA.Subreports("rptEncabezadoGH.rpt").SetDataSource(dsDetalle.Tables("Encabezado"))
        orptReporteDA.SetDataSource(dsDetalle.Tables("Abonos"))
        CrystalReportViewer3.ReportSource = orptReporteDA
        CrystalReportViewer3.Show()

        orptReporteAPR.Load(rptReporteAPRCompleto)
        orptReporteAPR.Subreports("rptEncabezadoGV.rpt").SetDataSource(dsDetalle.Tables("Encabezado"))
        ' The pending-payments report reads the "AbonosPR" table and goes to the fourth tab's
        ' viewer, not to a numbered one.
        orptReporteAPR.SetDataSource(dsDetalle.Tables("AbonosPR"))
        crvAbonosPorRecibir.ReportSource = orptReporteAPR
        crvAbonosPorRecibir.Show()


        orptReporteDS.Load(rptReporteDSCompleto)
        orptReporteDS.Subreports("rptEncabezadoGV.rpt").SetDataSource(dsDetalle.Tables("Encabezado"))
        orptReporteDS.SetDataSource(dsDetalle.Tables("Servicios"))
        CrystalReportViewer4.ReportSource = orptReporteDS
        CrystalReportViewer4.Show()
        Catch
            For Each visor In {CrystalReportViewer1, CrystalReportViewer2, CrystalReportViewer3, crvAbonosPorRecibir, CrystalReportViewer4}
                visor.ReportSource = Nothing
            Next
            For Each oReporte In {orptReporteC, orptReporteDV, orptReporteAPR, orptReporteDA, orptReporteDS}
                oReporte.Close()
                oReporte.Dispose()
            Next
            Throw
        End Try
    End Sub
    Private Sub LiberarReportes()
        For Each visor In {CrystalReportViewer1, CrystalReportViewer2, CrystalReportViewer3, crvAbonosPorRecibir, CrystalReportViewer4}
            Dim oAnterior = TryCast(visor.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            visor.ReportSource = Nothing
            If oAnterior IsNot Nothing Then
                oAnterior.Close()
                oAnterior.Dispose()
            End If
        Next
    End Sub
    Private Sub frmDetalleDeMovimientos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        LiberarReportes()
    End Sub
    Private Sub frmDetalleDeMovimientos_Load(sender As Object, e As EventArgs) Handles Me.Load
        tbAlmacenNombre.Text = CStr(pALMN)
        lblCaja.Text = CStr(pCJA)
        ' The date defaults to today each time the form loads, so a past day must be picked before
        ' Procesar is clicked.
        dtpFecha.Value = Now
    End Sub
End Class
