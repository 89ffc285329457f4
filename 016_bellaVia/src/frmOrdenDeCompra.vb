Public Class frmOrdenDeCompra

    ''' <summary>
    ''' Hides, not closes, when the embedded order control raises CerrarElControl.
    ''' </summary>
    Private Sub UcOrdenDeCompra1_CerrarElControl() Handles UcOrdenDeCompra1.CerrarElControl
        Me.Hide()
    End Sub
End Class
