Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The report of products per customer, written from its caller (046
''' TerCliRepProductosPorCliente_Click: server, database, warehouse, report prefix) and from the
''' sibling report screens: every customer's assigned products (clsMantProductos.
''' RSProductosAsignadosACliente, no product picked) on the report file rptProductosXC.rpt with the
''' branch header, shown in a viewer window.
''' </summary>
Public Class clsProductosXC
    Const rptProductosXC As String = "rptProductosXC.rpt"

    Public Sub ImprimirProductosXC(ByVal SVR As String, ByVal BDD As String, ByVal Almacen As Integer, ByVal Prefijo As String)
        Dim RPTPth As String = Path.Combine(Application.StartupPath, If(Prefijo, "").Trim & rptProductosXC)
        If Not File.Exists(RPTPth) Then
            MsgBox("No se encuentra el archivo " & RPTPth & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        Dim Datos As New DataSet
        Datos.Tables.Add("Encabezado").Load(New clsGARLERA7N.clsConsEncabezados().RSEncabezadoDeReportes(BDD, SVR, Almacen))
        Datos.Tables.Add("Productos").Load(New clsAVI7N.clsMantProductos().RSProductosAsignadosACliente(BDD, SVR, Almacen, ""))
        Dim Reporte As New ReportDocument
        Reporte.Load(RPTPth)
        Reporte.Subreports("rptEncabezadoGV.rpt").SetDataSource(Datos.Tables("Encabezado"))
        Reporte.SetDataSource(Datos.Tables("Productos"))
        Using Visor As New Form With {.Name = "frmProductosXC", .Text = "Productos por cliente", .Width = 900, .Height = 600,
                                      .StartPosition = FormStartPosition.CenterScreen}
            Visor.Controls.Add(New CrystalDecisions.Windows.Forms.CrystalReportViewer With {.Dock = DockStyle.Fill, .Name = "CrystalReportViewer1", .ReportSource = Reporte})
            Visor.ShowDialog()
        End Using
    End Sub
End Class
