''' <summary>
''' Host of 057's purchase list (ucCompras), which Compras > Compras opens as a child of the main
''' window after setting UcCompras1's properties.
''' </summary>
Public Class frmCompras
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCompras1 As velraTec.ucCompras

    Public Sub New()
        UcCompras1 = New velraTec.ucCompras With {.Name = "UcCompras1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1100, 620)
        Controls.Add(UcCompras1)
        Name = "frmCompras"
        Text = "Compras"
    End Sub
End Class
