Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The report of customers with assigned prices, written from its caller (046
''' TerCliRepPreciosPorCliente_Click: server, database, warehouse, customer 0 and product "" for all,
''' currency, date, 1 to show it, report prefix) and from the sibling report screens: the customers'
''' products with the price of their list (clsMantPreciosPC.RSClientesConPrecioAsignadoPorProductoDS)
''' on the report file rptClientesConPA.rpt with the branch header, shown in a viewer window or
''' printed.
''' </summary>
Public Class clsClientesConPA
    Const rptClientesConPA As String = "rptClientesConPA.rpt"

    Public Sub ImprimirClientesConPA(ByVal SVR As String, ByVal BDD As String, ByVal Almacen As Integer, ByVal Cliente As Integer,
                                     ByVal Producto As Object, ByVal Moneda As Object, ByVal Fecha As Object, ByVal Mostrar As Integer,
                                     ByVal Prefijo As String)
        Dim RPTPth As String = Path.Combine(Application.StartupPath, If(Prefijo, "").Trim & rptClientesConPA)
        If Not File.Exists(RPTPth) Then
            MsgBox("No se encuentra el archivo " & RPTPth & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        Dim Datos As DataSet = New clsALVIVIO.clsMantPreciosPC().RSClientesConPrecioAsignadoPorProductoDS(BDD, SVR, Almacen, Cliente, Producto, Moneda, Fecha)
        Dim Reporte As New ReportDocument
        Reporte.Load(RPTPth)
        Reporte.Subreports("rptEncabezadoGV.rpt").SetDataSource(Datos.Tables("Encabezado"))
        Reporte.SetDataSource(Datos.Tables("Clientes"))
        If Mostrar <> 1 Then
            Reporte.PrintToPrinter(1, False, 0, 0)
            Exit Sub
        End If
        Using Visor As New Form With {.Name = "frmClientesConPA", .Text = "Clientes con precio asignado", .Width = 900, .Height = 600,
                                      .StartPosition = FormStartPosition.CenterScreen}
            Visor.Controls.Add(New CrystalDecisions.Windows.Forms.CrystalReportViewer With {.Dock = DockStyle.Fill, .Name = "CrystalReportViewer1", .ReportSource = Reporte})
            Visor.ShowDialog()
        End Using
    End Sub
End Class
