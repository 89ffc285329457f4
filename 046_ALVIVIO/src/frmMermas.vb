''' <summary>
''' Host of 058's waste list (ucMermas), which Compras > Mermas and Productos > Mermas open as a child
''' of the main window after setting UcMermas1's properties.
''' </summary>
Public Class frmMermas
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcMermas1 As aviMermas.ucMermas

    Public Sub New()
        UcMermas1 = New aviMermas.ucMermas With {.Name = "UcMermas1", .Dock = DockStyle.Fill}
        ClientSize = New Size(900, 550)
        Controls.Add(UcMermas1)
        Name = "frmMermas"
        Text = "Mermas"
    End Sub
End Class
