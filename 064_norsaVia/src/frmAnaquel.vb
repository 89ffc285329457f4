''' <summary>
''' Hosts the shelf editor for ucAnaqueles; closes when the control is done.
''' </summary>
Public Class frmAnaquel

    Private Sub UcAnaquel1_CerrarElControl() Handles UcAnaquel1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
