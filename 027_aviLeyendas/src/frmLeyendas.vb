''' <summary>
''' Hosts the footer-legend editor for the catalogue grid and the quoting-station setup; closes when the control is done.
''' </summary>
Public Class frmLeyendas

    Private Sub UcLeyendas1_CerrarElControl() Handles UcLeyendas1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The control sizes its grid columns only once it is told the form is on screen.
    ''' </summary>
    Private Sub frmLeyendas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        UcLeyendas1.Shown = True
    End Sub
End Class
