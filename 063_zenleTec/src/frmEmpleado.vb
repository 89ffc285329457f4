Public Class frmEmpleado

    Private Sub UcEmpleado1_CerrarElControl() Handles UcEmpleado1.CerrarElControl
        ' Hiding instead of closing keeps this form and its editor reusable.
        Me.Hide()
    End Sub
End Class
