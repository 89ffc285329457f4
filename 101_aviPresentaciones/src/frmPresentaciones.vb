''' <summary>
''' Hosts the presentation editor for the catalogue grid; closes when the control is done.
''' </summary>
Public Class frmPresentaciones

    Private Sub UcPresentaciones1_CerrarElControl() Handles UcPresentaciones1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
