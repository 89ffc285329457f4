''' <summary>
''' The window of the sales-by-client report: it holds ucReporteVXCLI filling it.
''' </summary>
Public Class frmReporteVXCLI
    Inherits Form

    Public WithEvents UcReporteVXCLI1 As New ucReporteVXCLI With {.Name = "UcReporteVXCLI1", .Dock = DockStyle.Fill}

    Public Sub New()
        Me.Name = "frmReporteVXCLI"
        Me.Text = "Reporte de ventas por cliente"
        Me.ClientSize = New Size(910, 643)
        Me.Controls.Add(UcReporteVXCLI1)
    End Sub
End Class
