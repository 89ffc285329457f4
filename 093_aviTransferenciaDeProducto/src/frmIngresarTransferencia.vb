''' <summary>
''' Hosts 057's ucIngresarCompra to bring a transfer received (TA) into stock (ucTransferencias,
''' Ingresar); closes when the control is done. Written from its caller.
''' </summary>
Public Class frmIngresarTransferencia
    Inherits System.Windows.Forms.Form

    Public WithEvents UcIngresarCompra1 As velraTec.ucIngresarCompra

    Public Sub New()
        UcIngresarCompra1 = New velraTec.ucIngresarCompra With {.Name = "UcIngresarCompra1", .Dock = DockStyle.Fill}
        ClientSize = New Size(960, 545)
        Controls.Add(UcIngresarCompra1)
        Name = "frmIngresarTransferencia"
        Text = "Ingresar transferencia"
    End Sub

    Private Sub UcIngresarCompra1_CerrarElControl() Handles UcIngresarCompra1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
