''' <summary>
''' Host of the order view, written from 057's purchases list, which sets UcConsultarPedido1's
''' properties, calls InicializarControl and shows it. Aceptar on a loaded order closes it.
''' </summary>
Public Class frmConsultarPedido
    Inherits System.Windows.Forms.Form

    Public WithEvents UcConsultarPedido1 As New ucConsultarPedido

    Public Sub New()
        UcConsultarPedido1.Name = "UcConsultarPedido1"
        UcConsultarPedido1.Dock = DockStyle.Fill
        ClientSize = New Size(1050, 600)
        Controls.Add(UcConsultarPedido1)
        Name = "frmConsultarPedido"
        Text = "Consultar pedido"
    End Sub

    Private Sub UcConsultarPedido1_CerrarElControl() Handles UcConsultarPedido1.CerrarElControl
        Me.Close()
    End Sub
End Class
