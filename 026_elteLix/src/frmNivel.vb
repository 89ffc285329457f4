''' <summary>
''' Hosts the grade-level editor that ucNiveles opens; closes when the control is done.
''' </summary>
Public Class frmNivel

    Private Sub UcNivel1_CerrarElControl() Handles UcNivel1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
