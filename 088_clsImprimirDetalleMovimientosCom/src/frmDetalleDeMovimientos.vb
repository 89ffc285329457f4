Imports clsAVI7N
Imports CrystalDecisions.CrystalReports.Engine
Imports System
Imports System.IO
Imports System.Drawing.Printing
''' <summary>
''' Properties are set by the caller before the form opens. Pressing the process button checks that
''' both templates exist, fetches one DataSet for the chosen store and date, and binds it to the two
''' report viewers.
''' </summary>
Public Class frmDetalleDeMovimientos

    ''' <summary>
    ''' Each template name gets the PFijo prefix in front and is looked up in the program folder.
    ''' For example, PFijo "A " becomes "ArptDetalleCompras.rpt".
    ''' </summary>
    Const rptReporteDC As String = "rptDetalleCompras.rpt"
    Const rptReporteDP As String = "rptDetallePagos.rpt"
    ''' <summary>
    ''' A single data component is created with the form and reused on every click of the process
    ''' button.
    ''' </summary>
    Dim oDSMovimientos As New clsDSDetalleMovimientos
    ' What the properties below keep for the search and the printout.
    Dim pSVR As String = Nothing
    Dim pBDD As String = Nothing
    Dim pALM As Integer = 0
    Dim pALMN As Object = Nothing
    Dim pMI As Boolean = False
    Dim pCopias As Integer = 1
    Dim pPFIJO As Object = Nothing

    Public WriteOnly Property SVR() As String
        Set(ByVal Value As String)
            pSVR = Value
        End Set
    End Property
    Public WriteOnly Property BDD() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    ''' <summary>
    ''' ALM is passed with the picked date to the data component to choose which rows are fetched.
    ''' </summary>
    Public WriteOnly Property ALM() As Integer
        Set(ByVal Value As Integer)
            pALM = Value
        End Set
    End Property
    ''' <summary>
    ''' ALMN is only shown, as the store name in the read-only box when the form loads.
    ''' </summary>
    Public WriteOnly Property ALMN() As Object
        Set(ByVal Value As Object)
            pALMN = Value
        End Set
    End Property
    Public WriteOnly Property MI() As Boolean
        Set(ByVal Value As Boolean)
            pMI = Value
        End Set
    End Property
    Public WriteOnly Property Copias() As Integer
        Set(ByVal Value As Integer)
            pCopias = Value
        End Set
    End Property
    ''' <summary>
    ''' When PFijo is left unset, the templates are looked up by their bare names.
    ''' </summary>
    Public WriteOnly Property PFijo() As String
        Set(ByVal Value As String)
            pPFIJO = Value
        End Set
    End Property
    ''' <summary>
    ''' Both templates are checked before any data is fetched. If either is missing, a message is
    ''' shown and neither viewer changes.
    ''' </summary>
    Private Sub btnProcesar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcesar.Click
        Dim strRep As String = "", strReporteImp As String = ""

        Dim sImpresoraActual As New PrinterSettings
        Dim strImpresora As String = sImpresoraActual.PrinterName

        SVR = pSVR
        BDD = pBDD

        ' An unset prefix becomes empty, so the Trim and the joins below still work.
        If IsNothing(pPFIJO) Then pPFIJO = ""
        strRep = Path.Combine(System.Windows.Forms.Application.StartupPath, pPFIJO.ToString.Trim & rptReporteDC)
        If File.Exists(strRep) = False Then
            MsgBox("No se encuentra el archivo " & strRep & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If

        strReporteImp = Path.Combine(System.Windows.Forms.Application.StartupPath, pPFIJO.ToString.Trim & rptReporteDP)
        If File.Exists(strReporteImp) = False Then
            MsgBox("No se encuentra el archivo " & strReporteImp & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If

        Dim dtFecha As DateTime
        ' The full picker value, time of day included, goes to the data component.
        dtFecha = dtpFecha.Value

        Dim ds As New DataSet
        ' Three tables are read from the returned set: "Encabezado", "Compras" and "Pagos".
        ds = oDSMovimientos.DSDetalleMovimientosCompras(pBDD, pSVR, pALM, dtFecha)

        Dim rptCompras As New ReportDocument
        Dim rptPagos As New ReportDocument
        Dim rptEncabezado As New ReportDocument


        rptCompras.Load(strRep)
        ' Both reports load the same "Encabezado" table into their rptEncabezadoGV.rpt subreport,
        ' and each main report gets its own table.
        rptCompras.Subreports("rptEncabezadoGV.rpt").SetDataSource(ds.Tables("Encabezado"))
        rptCompras.SetDataSource(ds.Tables("Compras"))
        CerrarReporte(CrystalReportViewer2)
        CrystalReportViewer2.ReportSource = rptCompras
        CrystalReportViewer2.Show()

        rptPagos.Load(strReporteImp)
        rptPagos.Subreports("rptEncabezadoGV.rpt").SetDataSource(ds.Tables("Encabezado"))
        rptPagos.SetDataSource(ds.Tables("Pagos"))
        CerrarReporte(CrystalReportViewer3)
        CrystalReportViewer3.ReportSource = rptPagos
        CrystalReportViewer3.Show()
        rptEncabezado.Dispose()

    End Sub

    Private Sub frmDetalleDeMovimientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbAlmacenNombre.Text = pALMN
        ' The date starts at the current moment each time the form loads.
        dtpFecha.Value = Now
    End Sub

    Private Sub frmDetalleDeMovimientos_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        CerrarReporte(CrystalReportViewer2)
        CerrarReporte(CrystalReportViewer3)
    End Sub

    Private Sub CerrarReporte(ByVal visor As CrystalDecisions.Windows.Forms.CrystalReportViewer)
        Dim rpt As ReportDocument = TryCast(visor.ReportSource, ReportDocument)
        visor.ReportSource = Nothing
        If rpt IsNot Nothing Then
            rpt.Close()
            rpt.Dispose()
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

End Class
