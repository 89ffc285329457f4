Public Class frmIngresarCompra

    ''' <summary>
    ''' Hides rather than closes, so this form stays undisposed and can be shown again.
    ''' </summary>
    Private Sub UcIngresarCompra1_CerrarElControl() Handles UcIngresarCompra1.CerrarElControl
        Me.Hide()
    End Sub
End Class
