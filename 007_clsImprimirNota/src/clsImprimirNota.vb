Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The sale note, written from its callers (056's till, 009, 097: server, database, sale, report
''' prefix): the note's data (clsMantNotas.DSNotaPorVenta: the sale, its lines, its delivery address,
''' the till's return policy, the branch header and the customer) on the report file
''' rptNotaDeVenta.rpt, shown in a viewer window from which it is printed.
''' </summary>
Public Class clsImprimirNota
    Const rptNotaDeVenta As String = "rptNotaDeVenta.rpt"

    Public Sub ImprimirNota(ByVal SVR As String, ByVal BDD As String, ByVal IdVentaE As Integer, ByVal Prefijo As String)
        Dim RPTPth As String = Path.Combine(Application.StartupPath, If(Prefijo, "").Trim & rptNotaDeVenta)
        If Not File.Exists(RPTPth) Then
            MsgBox("No se encuentra el archivo " & RPTPth & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        Dim Datos As DataSet = New clsALVIVIO.clsMantNotas().DSNotaPorVenta(BDD, SVR, IdVentaE)
        Dim Reporte As New ReportDocument
        Reporte.Load(RPTPth)
        If Datos.Tables.Contains("Encabezado") Then Reporte.Subreports("rptEncabezadoGV.rpt").SetDataSource(Datos.Tables("Encabezado"))
        Reporte.SetDataSource(Datos)
        Using Visor As New Form With {.Name = "frmNota", .Text = "Nota de venta", .Width = 800, .Height = 600,
                                      .StartPosition = FormStartPosition.CenterScreen}
            Visor.Controls.Add(New CrystalDecisions.Windows.Forms.CrystalReportViewer With {.Dock = DockStyle.Fill, .Name = "CrystalReportViewer1", .ReportSource = Reporte})
            Visor.ShowDialog()
        End Using
    End Sub
End Class
