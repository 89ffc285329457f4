''' <summary>
''' Hosts ucCliente. One customer (the catalogue and the screens that show a customer open it); closes when the control is done.
''' </summary>
Public Class frmCliente

    Private Sub UcCliente1_CerrarElControl() Handles UcCliente1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
