''' <summary>
''' Host of ucNotaDeCredito (a customer credit note), which ucNotasDeCredito opens after setting its
''' properties; the control's CerrarElControl closes it.
''' </summary>
Public Class frmNotaDeCredito
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcNotaDeCredito1 As ucNotaDeCredito

    Public Sub New()
        UcNotaDeCredito1 = New ucNotaDeCredito With {.Name = "UcNotaDeCredito1", .Dock = DockStyle.Fill}
        ClientSize = New Size(900, 600)
        Controls.Add(UcNotaDeCredito1)
        Name = "frmNotaDeCredito"
        Text = "Nota de crédito"
    End Sub

    Private Sub UcNotaDeCredito1_CerrarElControl() Handles UcNotaDeCredito1.CerrarElControl
        Close()
    End Sub
End Class
