Imports lorleBex
''' <summary>
''' Answers CerrarElControl with Hide rather than Close, so the form stays undisposed and can be
''' shown again.
''' </summary>
Public Class frmMembreteYLeyendaNDC


    Private Sub UcMembreteYLeyenda1_CerrarElControl() Handles UcMembreteYLeyenda1.CerrarElControl
        Me.Hide()
    End Sub
End Class
