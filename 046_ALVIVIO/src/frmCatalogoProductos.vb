''' <summary>
''' Host of 004's product catalogue (ucProductos), which Productos > Productos > Catálogo opens as a
''' child of the main window after setting UcProductos1's properties.
''' </summary>
Public Class frmCatalogoProductos
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcProductos1 As garveVex.ucProductos

    Public Sub New()
        UcProductos1 = New garveVex.ucProductos With {.Name = "UcProductos1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 600)
        Controls.Add(UcProductos1)
        Name = "frmCatalogoProductos"
        Text = "Catálogo de productos"
    End Sub
End Class
