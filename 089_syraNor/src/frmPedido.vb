Public Class frmPedido

    ''' <summary>
    ''' Hides and closes (Mono re-enables the owner windows of a modal dialog only when it closes);
    ''' shown with ShowDialog, the form and its ucPedido state stay undisposed for the caller.
    ''' </summary>
    Private Sub UcPedido1_CerrarElControl() Handles UcPedido1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub

End Class
