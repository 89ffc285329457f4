Public Class frmEmpleado

    Private Sub UcEmpleado1_CerrarElControl() Handles UcEmpleado1.CerrarElControl
        ' Closing after hiding ends the dialog under Mono too, which gives its owner back.
        Me.Hide()
        Me.Close()
    End Sub
End Class
