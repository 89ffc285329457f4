Public Class frmOrdenDeCompra

    ''' <summary>
    ''' Hides and closes when the embedded order control raises CerrarElControl (Mono re-enables
    ''' the owner of a modal dialog only when it closes).
    ''' </summary>
    Private Sub UcOrdenDeCompra1_CerrarElControl() Handles UcOrdenDeCompra1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
