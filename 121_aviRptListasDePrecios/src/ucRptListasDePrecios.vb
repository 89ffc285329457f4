Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The price lists report, written from its caller (046 ProRepListasDePrecios_Click, which sets the
''' connection, the warehouse and the prefix) and from the sibling report screens: the order picked
''' goes to clsMantProductos.DSListaDePrecios, whose price lists and branch header are bound to the
''' report file rptListasDePrecios.rpt and its header subreport.
''' </summary>
Public Class ucRptListasDePrecios
    Const rptListasDePrecios As String = "rptListasDePrecios.rpt"

    Dim pSVR As String = Nothing
    Dim pBDD As String = Nothing
    Dim pAlmacen As Integer = 0
    Dim pPFIJO As String = ""

    Public WriteOnly Property SVR() As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property BDD() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property Prefijo() As String
        Set(value As String)
            pPFIJO = value
        End Set
    End Property

    Private Sub ucRptListasDePrecios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbOrdenadoPor.SelectedIndex = 0
    End Sub

    Private Sub btnGenerar_Click(sender As Object, e As EventArgs) Handles btnGenerar.Click
        Dim RPTPth As String = Path.Combine(Application.StartupPath, If(pPFIJO, "").Trim & rptListasDePrecios)
        If Not File.Exists(RPTPth) Then
            MsgBox("No se encuentra el archivo " & RPTPth & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim Datos As DataSet = New clsAVI7N.clsMantProductos().DSListaDePrecios(pBDD, pSVR, cmbOrdenadoPor.Text, pAlmacen)
        Dim Reporte As New ReportDocument
        Reporte.Load(RPTPth)
        Reporte.Subreports("rptEncabezadoGV.rpt").SetDataSource(Datos.Tables("Encabezado"))
        Reporte.SetDataSource(Datos.Tables("LDP"))
        CrystalReportViewer1.ReportSource = Reporte
        CrystalReportViewer1.Visible = True
        Cursor = Cursors.Default
    End Sub
End Class
