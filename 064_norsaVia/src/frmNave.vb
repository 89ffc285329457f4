''' <summary>
''' Hosts the bay editor for ucNaves; closes when the control is done.
''' </summary>
Public Class frmNave

    Private Sub UcNave1_CerrarElControl() Handles UcNave1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
