''' <summary>
''' Host of ucAplicarInventario, which ucAplicarInventarios sets up and shows as a dialog through the default
''' instance to apply the counts of one shelf. Written from that call.
''' </summary>
Public Class frmAplicarInventario
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcAplicarInventario1 As ucAplicarInventario

    Public Sub New()
        UcAplicarInventario1 = New ucAplicarInventario With {.Name = "UcAplicarInventario1", .Dock = DockStyle.Fill}
        ClientSize = UcAplicarInventario1.Size
        Controls.Add(UcAplicarInventario1)
        Name = "frmAplicarInventario"
        Text = "Aplicar inventario"
    End Sub
End Class
