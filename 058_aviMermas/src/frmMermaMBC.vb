''' <summary>
''' Host of a recorded waste (ucMermaMBC: view, modify, delete), shown as a dialog by ucMermas after it sets
''' UcMermaMBC1's properties and calls its InicializarControl; it closes when the control is done.
''' </summary>
Public Class frmMermaMBC
    Inherits System.Windows.Forms.Form

    Public WithEvents UcMermaMBC1 As ucMermaMBC

    Public Sub New()
        UcMermaMBC1 = New ucMermaMBC With {.Name = "UcMermaMBC1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 620)
        Controls.Add(UcMermaMBC1)
        Name = "frmMermaMBC"
        Text = "Mermas"
    End Sub

    Private Sub UcMermaMBC1_CerrarElControl() Handles UcMermaMBC1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
