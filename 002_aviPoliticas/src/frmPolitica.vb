''' <summary>
''' Hosts the editor of one return policy; closes when the control is done.
''' </summary>
Public Class frmPolitica

    Private Sub UcPolitica1_CerrarElControl() Handles UcPolitica1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
