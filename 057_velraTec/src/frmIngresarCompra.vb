Public Class frmIngresarCompra

    ''' <summary>
    ''' Hides and closes (Mono re-enables the owner windows of a modal dialog only when it closes);
    ''' shown with ShowDialog, this form stays undisposed for its caller.
    ''' </summary>
    Private Sub UcIngresarCompra1_CerrarElControl() Handles UcIngresarCompra1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
