Public Class frmPlaza

    Private Sub UcPlaza1_CerrarElControl() Handles UcPlaza1.CerrarElControl
        ' Closed, not only hidden: under Mono a hidden modal dialog leaves its owner disabled.
        Me.Close()
    End Sub
End Class
