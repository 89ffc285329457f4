''' <summary>
''' Hosts the level-code editor ucCapturaNivel for ucCapturaNiveles; closes when the control is done.
''' </summary>
Public Class frmCapturaNivel

    Private Sub UcCapturaNivel1_CerrarElControl() Handles UcCapturaNivel1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
