''' <summary>
''' Host of ucCapturarInventario, which ucInventarios shows as a dialog to capture ("C") or verify ("V")
''' the counts of an inventory's shelf; it closes when the control is accepted. Written from that call.
''' </summary>
Public Class frmCapturarInventario
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCapturarInventario1 As ucCapturarInventario

    Public Sub New()
        UcCapturarInventario1 = New ucCapturarInventario With {.Name = "UcCapturarInventario1", .Dock = DockStyle.Fill}
        ClientSize = UcCapturarInventario1.Size
        Controls.Add(UcCapturarInventario1)
        Name = "frmCapturarInventario"
        Text = "Capturar inventario"
    End Sub

    Private Sub UcCapturarInventario1_CerrarElControl() Handles UcCapturarInventario1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
