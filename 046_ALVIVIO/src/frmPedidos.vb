''' <summary>
''' Host of 089's supplier orders (ucPedidos), which Terceros > Proveedores > Pedidos opens as a
''' child of the main window after setting UcPedidos1's properties and calling InicializarControl.
''' </summary>
Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcPedidos1 As syraNor.ucPedidos

    Public Sub New()
        UcPedidos1 = New syraNor.ucPedidos With {.Name = "UcPedidos1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 600)
        Controls.Add(UcPedidos1)
        Name = "frmPedidos"
        Text = "Pedidos"
    End Sub
End Class
