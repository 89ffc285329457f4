''' <summary>
''' Host of ucCancelarNDC (the cancellation of a credit note), which ucNotasDeCredito opens after
''' setting its properties; the control's CerrarElControl closes it.
''' </summary>
Public Class frmCancelarNDC
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCancelarNDC1 As ucCancelarNDC

    Public Sub New()
        UcCancelarNDC1 = New ucCancelarNDC With {.Name = "UcCancelarNDC1", .Dock = DockStyle.Fill}
        ClientSize = New Size(700, 450)
        Controls.Add(UcCancelarNDC1)
        Name = "frmCancelarNDC"
        Text = "Cancelar nota de crédito"
    End Sub

    Private Sub UcCancelarNDC1_CerrarElControl() Handles UcCancelarNDC1.CerrarElControl
        Close()
    End Sub
End Class
