''' <summary>
''' Hosts the letterhead editor for the catalogue grid and the quoting-station setup; closes when
''' the control is done.
''' </summary>
Public Class frmMembretes

    Private Sub UcMembretes1_CerrarElControl() Handles UcMembretes1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The control sizes its grid columns only once it is told the form is on screen.
    ''' </summary>
    Private Sub frmMembretes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        UcMembretes1.Shown = True
    End Sub
End Class
