''' <summary>
''' Hosts ucTransferencia, the capture of a new transfer (ucTransferencias, Nuevo); closes when the
''' control is done. Written from its caller.
''' </summary>
Public Class frmTransferencia
    Inherits System.Windows.Forms.Form

    Public WithEvents UcTransferencia1 As ucTransferencia

    Public Sub New()
        UcTransferencia1 = New ucTransferencia With {.Name = "UcTransferencia1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 650)
        Controls.Add(UcTransferencia1)
        Name = "frmTransferencia"
        Text = "Transferencia de producto"
    End Sub

    Private Sub UcTransferencia1_CerrarElControl() Handles UcTransferencia1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
