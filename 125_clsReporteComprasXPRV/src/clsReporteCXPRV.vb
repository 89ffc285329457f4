Imports System.IO

''' <summary>
''' The products bought by supplier (Compras > Reportes > Productos comprados), written from 046's
''' call, which hands the same arguments as to 005's sales-by-client report: ReporteComprasXPRV shows
''' frmReporteCXPRV, whose control lists the suppliers above 025's period filter and a report viewer.
''' Each search sends the supplier picked (none: all) and the period, with the product typed in the
''' filter, to clsRptsCompras.ReporteDeComprasPorProveedor, and binds the rows to
''' rptComprasXPRV.rpt with the branch header and the period caption.
''' </summary>
Public Class clsReporteCXPRV
    Public Sub ReporteComprasXPRV(ByVal SVR As String, ByVal BDD As String, ByVal DGyCP As DataSet, ByVal Almacen As Integer,
                                  ByVal AlmacenNombre As String, ByVal Moneda As String, ByVal TipoCambio As Decimal,
                                  ByVal FechaDeOperacion As Date, ByVal NombreDeUsuario As String)
        Dim Formulario As New frmReporteCXPRV
        Formulario.SVR = SVR
        Formulario.BDD = BDD
        Formulario.Almacen = Almacen
        Formulario.UcFiltroPeriodos1.SRV = SVR
        Formulario.UcFiltroPeriodos1.BDD = BDD
        Formulario.UcFiltroPeriodos1.Formulario = "CXP"
        Formulario.UcFiltroPeriodos1.VideoTutorial = ""
        Formulario.UcFiltroPeriodos1.Almacen = Almacen
        Formulario.UcFiltroPeriodos1.AlmacenNombre = AlmacenNombre
        Formulario.UcFiltroPeriodos1.NombreDeUsuario = NombreDeUsuario
        Formulario.UcFiltroPeriodos1.InicializarControl()
        Formulario.StartPosition = FormStartPosition.CenterScreen
        Formulario.Show()
    End Sub
End Class

''' <summary>The window of the purchases-by-supplier report.</summary>
Public Class frmReporteCXPRV
    Inherits Form
    Const rptComprasXPRV As String = "rptComprasXPRV.rpt"

    Friend SVR As String
    Friend BDD As String
    Friend Almacen As Integer
    Friend WithEvents cmbProveedor As New ComboBox With {.Name = "cmbProveedor", .DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top}
    Friend WithEvents UcFiltroPeriodos1 As New clsUIFiltros.ucFiltroPeriodos With {.Name = "UcFiltroPeriodos1"}
    Friend CrystalReportViewer1 As New CrystalDecisions.Windows.Forms.CrystalReportViewer With {.Name = "CrystalReportViewer1"}

    Public Sub New()
        Name = "frmReporteCXPRV"
        Text = "Productos comprados por proveedor"
        ClientSize = New Size(1214, 791)
        Controls.Add(CrystalReportViewer1)
        Controls.Add(UcFiltroPeriodos1)
        Controls.Add(cmbProveedor)
    End Sub

    ''' <summary>
    ''' The filter is sized as 054 sizes it (its own Resize lays its panels out 533 pixels narrower
    ''' than itself) below the supplier list, and the viewer fills the rest below it.
    ''' </summary>
    Private Sub frmReporteCXPRV_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        UcFiltroPeriodos1.SetBounds(0, cmbProveedor.Bottom, ClientSize.Width + 525, UcFiltroPeriodos1.Height)
        CrystalReportViewer1.SetBounds(0, UcFiltroPeriodos1.Bottom + 5, ClientSize.Width, ClientSize.Height - UcFiltroPeriodos1.Bottom - 5)
    End Sub

    Private Sub frmReporteCXPRV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Proveedores As New DataTable
        Proveedores.Load(New clsAVI7N.clsMantProveedores().ConsultaProveedoresPorNombre(BDD, SVR))
        cmbProveedor.DataSource = Proveedores
        cmbProveedor.DisplayMember = "Nombre"
        cmbProveedor.ValueMember = "Proveedor"
        cmbProveedor.SelectedIndex = -1
    End Sub

    Private Sub UcFiltroPeriodos1_BuscandoInformacion() Handles UcFiltroPeriodos1.BuscandoInformacion
        Dim RPTPth As String = Path.Combine(Application.StartupPath, rptComprasXPRV)
        If Not File.Exists(RPTPth) Then
            MsgBox("No se encuentra el archivo " & RPTPth & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        Dim TDS As Integer = CInt(UcFiltroPeriodos1.TipoDeSeleccion)
        Dim TDP As Integer = CInt(UcFiltroPeriodos1.TipoDePeriodo)
        Dim PER As Integer = CInt(UcFiltroPeriodos1.Periodo)
        Dim Proveedor As Integer = If(cmbProveedor.SelectedIndex >= 0, CInt(cmbProveedor.SelectedValue), 0)
        Dim Datos As New DataSet
        Datos.Tables.Add("Encabezado").Load(New clsGARLERA7N.clsConsEncabezados().RSEncabezadoDeReportes(BDD, SVR, Almacen))
        Datos.Tables.Add("Compras").Load(New clsAVI7N.clsRptsCompras().ReporteDeComprasPorProveedor(BDD, SVR, Almacen, Proveedor, "", "", "",
                                             UcFiltroPeriodos1.Producto, "", TDS, TDP, PER, UcFiltroPeriodos1.Año,
                                             UcFiltroPeriodos1.FechaDeInicio, UcFiltroPeriodos1.FechaDeTermino))
        ' The caption, as the sibling reports make it: the period's name, ANUAL, or the date range.
        Dim DescPer As String = ""
        If TDS = 1 Then
            Dim Nombres As Type() = {GetType(clsUIFiltros.Meses), GetType(clsUIFiltros.Bimestres), GetType(clsUIFiltros.Trimestres), GetType(clsUIFiltros.Cuatrimestres), GetType(clsUIFiltros.Semestres)}
            DescPer = If(TDP = 6, "ANUAL", If(TDP >= 1 AndAlso TDP <= 5, [Enum].GetNames(Nombres(TDP - 1))(PER - 1), ""))
        ElseIf TDS = 2 Then
            DescPer = UcFiltroPeriodos1.FechaDeInicio & " al " & UcFiltroPeriodos1.FechaDeTermino
        End If
        Dim Parametros As New CrystalDecisions.Shared.ParameterFields
        Dim Parametro As New CrystalDecisions.Shared.ParameterField With {.ParameterFieldName = "DescripcionPeriodo"}
        Parametro.CurrentValues.Add(New CrystalDecisions.Shared.ParameterDiscreteValue With {.Value = DescPer})
        Parametros.Add(Parametro)
        CrystalReportViewer1.ParameterFieldInfo = Parametros
        Dim Reporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Reporte.Load(RPTPth)
        Reporte.Subreports("rptEncabezadoGV.rpt").SetDataSource(Datos.Tables("Encabezado"))
        Reporte.SetDataSource(Datos.Tables("Compras"))
        CrystalReportViewer1.ReportSource = Reporte
    End Sub
End Class
