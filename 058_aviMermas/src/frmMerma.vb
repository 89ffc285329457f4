''' <summary>
''' Host of the waste capture (ucMerma), shown as a dialog by ucMermas after it sets
''' UcMerma1's properties and calls its InicializarControl; it closes when the control is done.
''' </summary>
Public Class frmMerma
    Inherits System.Windows.Forms.Form

    Public WithEvents UcMerma1 As ucMerma

    Public Sub New()
        UcMerma1 = New ucMerma With {.Name = "UcMerma1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 620)
        Controls.Add(UcMerma1)
        Name = "frmMerma"
        Text = "Mermas"
    End Sub

    Private Sub UcMerma1_CerrarElControl() Handles UcMerma1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
