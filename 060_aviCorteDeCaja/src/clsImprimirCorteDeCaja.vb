Imports CrystalDecisions.CrystalReports.Engine

Namespace clsImprimirCorteDeCaja
    ''' <summary>
    ''' Prints the cut of a till (ucCorteDeCaja's Corte button): the report header, the till's state
    ''' and its totals by payment form for the day (042 clsDSCorteDeCaja.DSCorteDeCajaTotales), in the
    ''' report of the ticket printer's width (Prefijo + rptCorteDeCaja48/58/80.rpt beside the program),
    ''' shown on screen when MostrarImpresion is set (as 107's ticket is), else printed on the till's
    ''' first ticket printer.
    ''' </summary>
    Public Class clsImprimirCorteDeCaja
        Public Sub ImprimirCorteDeCaja(ByVal SVR As String, ByVal BDD As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Date,
                                       ByVal MostrarImpresion As Boolean, ByVal Impresora1 As Object, ByVal ITT48 As Boolean, ByVal ITT58 As Boolean, ByVal ITT80 As Boolean,
                                       ByVal Impresora2 As Object, ByVal IMT48 As Boolean, ByVal IMT58 As Boolean, ByVal IMT80 As Boolean, ByVal Copias As Integer, ByVal Prefijo As Object)
            Dim Ancho As String = If(ITT48, "48", If(ITT58, "58", "80"))
            Dim Archivo As String = System.IO.Path.Combine(Application.StartupPath, If(Prefijo, "").ToString.Trim & "rptCorteDeCaja" & Ancho & ".rpt")
            If Not System.IO.File.Exists(Archivo) Then
                MsgBox("No se encuentra el archivo " & Archivo & ". Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "CORTE DE CAJA")
                Exit Sub
            End If

            Dim DS As DataSet = New clsGARLERA7N.clsDSCorteDeCaja().DSCorteDeCajaTotales(BDD, SVR, Almacen, Caja, Fecha)
            Using Reporte As New ReportDocument
                Reporte.Load(Archivo)
                Reporte.SetDataSource(DS)
                If MostrarImpresion Then
                    Using Visor As New Form With {.Name = "frmReporteCorteDeCaja", .Text = "Corte de caja", .Width = 420, .Height = 640, .StartPosition = FormStartPosition.CenterScreen}
                        Dim crv As New CrystalDecisions.Windows.Forms.CrystalReportViewer With {.Dock = DockStyle.Fill, .Name = "CrystalReportViewer1"}
                        Visor.Controls.Add(crv)
                        crv.ReportSource = Reporte
                        Visor.ShowDialog()
                    End Using
                Else
                    Reporte.PrintOptions.PrinterName = If(Impresora1, "").ToString.Trim
                    Reporte.PrintToPrinter(Copias, False, 0, 0)
                End If
            End Using
        End Sub
    End Class
End Namespace
