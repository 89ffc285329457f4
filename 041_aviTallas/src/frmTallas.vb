''' <summary>
''' Hosts the size editor for the catalogue grid; closes when the control is done.
''' </summary>
Public Class frmTallas

    Private Sub UcTallas1_CerrarElControl() Handles UcTallas1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
