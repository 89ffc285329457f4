Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The products report, written from its caller (046 ProRepProductos_Click, which sets the
''' properties and shows the control without an InicializarControl call) and from the sibling report
''' screens: the brand, department and family picked from the general data set (none: all) and the
''' order go to clsMantProductos.DSReporteDeProductos, whose products and branch header are bound to
''' the report file rptProductos.rpt and its header subreport.
''' </summary>
Public Class ucRptProductos
    Const rptProductos As String = "rptProductos.rpt"

    Dim pSVR As String = Nothing
    Dim pBDD As String = Nothing
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim pDGyCP As New DataSet
    Dim pPFIJO As String = ""
    Dim pUsuario As String = Nothing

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
    Public WriteOnly Property AlmacenNombre() As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property DGyCP() As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Prefijo() As String
        Set(value As String)
            pPFIJO = value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>Binds a combo to a table of the general data set, with nothing selected.</summary>
    Private Sub LlenarCombo(combo As ComboBox, tabla As DataTable, llave As String)
        combo.DataSource = tabla
        combo.DisplayMember = "Descripcion"
        combo.ValueMember = llave
        combo.SelectedIndex = -1
    End Sub

    Private Sub ucRptProductos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbAlmacenNombre.Text = pAlmacenNombre
        If pDGyCP Is Nothing Then Exit Sub
        If pDGyCP.Tables.Contains("MAR") Then LlenarCombo(cmbMarca, pDGyCP.Tables("MAR"), "Marca")
        If pDGyCP.Tables.Contains("DEP") Then LlenarCombo(cmbDepartamento, pDGyCP.Tables("DEP"), "Departamento")
        cmbOrdenadoPor.SelectedIndex = 0
    End Sub

    ''' <summary>The families of the picked department only, as the general filter lists them.</summary>
    Private Sub cmbDepartamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDepartamento.SelectedIndexChanged
        If cmbDepartamento.SelectedIndex < 0 OrElse Not pDGyCP.Tables.Contains("FAM") Then
            cmbFamilia.DataSource = Nothing
            Exit Sub
        End If
        Dim familias As DataTable = pDGyCP.Tables("FAM").Clone
        For Each fila As DataRow In pDGyCP.Tables("FAM").Select("Departamento=" & CInt(cmbDepartamento.SelectedValue))
            familias.ImportRow(fila)
        Next
        LlenarCombo(cmbFamilia, familias, "Familia")
    End Sub

    Private Function Elegido(combo As ComboBox) As Integer
        Return If(combo.SelectedIndex >= 0, CInt(combo.SelectedValue), 0)
    End Function

    Private Sub btnGenerar_Click(sender As Object, e As EventArgs) Handles btnGenerar.Click
        Dim RPTPth As String = Path.Combine(Application.StartupPath, If(pPFIJO, "").Trim & rptProductos)
        If Not File.Exists(RPTPth) Then
            MsgBox("No se encuentra el archivo " & RPTPth & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim Datos As DataSet = New clsAVI7N.clsMantProductos().DSReporteDeProductos(pBDD, pSVR, pAlmacen, Elegido(cmbMarca),
                                                                                 Elegido(cmbDepartamento), Elegido(cmbFamilia), cmbOrdenadoPor.Text)
        Dim Reporte As New ReportDocument
        Reporte.Load(RPTPth)
        Reporte.Subreports("rptEncabezadoGV.rpt").SetDataSource(Datos.Tables("Encabezado"))
        Reporte.SetDataSource(Datos.Tables("Productos"))
        CrystalReportViewer1.ReportSource = Reporte
        CrystalReportViewer1.Visible = True
        Cursor = Cursors.Default
    End Sub
End Class
