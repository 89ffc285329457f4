Imports CrystalDecisions.CrystalReports.Engine

Namespace Global.clsImprimirNotaDeCredito
    ''' <summary>
    ''' The customer credit note's printout (the capture's module creates it as ImpNDC; 065's
    ''' ucNotaDeCredito prints a note it writes or consults): the branch's letterhead and legend for
    ''' notes and the note with its lines (042 clsMantNotasDeCredito.DSNotaDeCredito), in the report of
    ''' the ticket printer's width (Prefijo + rptNotaDeCredito48/58/80.rpt beside the program), shown on
    ''' screen when MostrarImpresion is set, else printed on the first ticket printer, as 060's cut is.
    ''' </summary>
    Public Class clsImprimirNotaDeCredito
        Public Sub ImprimirNotaDeCredito(ByVal SVR As String, ByVal BDD As String, ByVal Almacen As Integer, ByVal NotaDeCredito As Integer,
                                         ByVal MostrarImpresion As Boolean, ByVal Impresora1 As Object, ByVal ITT48 As Boolean, ByVal ITT58 As Boolean, ByVal ITT80 As Boolean,
                                         ByVal Impresora2 As Object, ByVal IMT48 As Boolean, ByVal IMT58 As Boolean, ByVal IMT80 As Boolean, ByVal Copias As Integer, ByVal Prefijo As Object)
            Dim Ancho As String = If(ITT48, "48", If(ITT58, "58", "80"))
            Dim Archivo As String = System.IO.Path.Combine(Application.StartupPath, If(Prefijo, "").ToString.Trim & "rptNotaDeCredito" & Ancho & ".rpt")
            If Not System.IO.File.Exists(Archivo) Then
                MsgBox("No se encuentra el archivo " & Archivo & ". Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "NOTA DE CREDITO")
                Exit Sub
            End If

            Dim DS As DataSet = New clsAVI7N.clsMantNotasDeCredito().DSNotaDeCredito(BDD, SVR, Almacen, NotaDeCredito)
            Using Reporte As New ReportDocument
                Reporte.Load(Archivo)
                Reporte.SetDataSource(DS)
                If MostrarImpresion Then
                    Using Visor As New Form With {.Name = "frmReporteNotaDeCredito", .Text = "Nota de crédito", .Width = 420, .Height = 640, .StartPosition = FormStartPosition.CenterScreen}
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
