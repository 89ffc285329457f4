''' <summary>
''' Host of 087's order view (clsConsultarPedido.ucConsultarPedido), which the purchase list opens
''' for a purchase's order after setting UcConsultarPedido1's properties.
''' </summary>
Public Class frmConsultarPedido
    Inherits System.Windows.Forms.Form

    Public WithEvents UcConsultarPedido1 As clsConsultarPedido.ucConsultarPedido

    Public Sub New()
        UcConsultarPedido1 = New clsConsultarPedido.ucConsultarPedido With {.Name = "UcConsultarPedido1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 620)
        Controls.Add(UcConsultarPedido1)
        Name = "frmConsultarPedido"
        Text = "Pedido"
    End Sub

    Private Sub UcConsultarPedido1_CerrarElControl() Handles UcConsultarPedido1.CerrarElControl
        Me.Close()
    End Sub
End Class
