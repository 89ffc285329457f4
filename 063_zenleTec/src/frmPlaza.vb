Public Class frmPlaza

    Private Sub UcPlaza1_CerrarElControl() Handles UcPlaza1.CerrarElControl
        ' Only hidden, never disposed here, so the editor can reappear.
        Me.Hide()
    End Sub
End Class
