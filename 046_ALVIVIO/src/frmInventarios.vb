''' <summary>
''' Host of 085's list of physical inventories (ucInventarios), which Productos > Inventario > Inventarios
''' opens as a child of the main window after setting UcInventarios1's properties.
''' </summary>
Public Class frmInventarios
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcInventarios1 As ralbeVia.ucInventarios

    Public Sub New()
        UcInventarios1 = New ralbeVia.ucInventarios With {.Name = "UcInventarios1", .Dock = DockStyle.Fill}
        ClientSize = New Size(900, 550)
        Controls.Add(UcInventarios1)
        Name = "frmInventarios"
        Text = "Inventarios"
    End Sub
End Class
