' Hides the form when its UcGeneradorDeCodigos1 control raises CerrarElControl.
Imports landaLia.ucGeneradorDeCodigos

Public Class frmGeneradorDeCodigos

    Private Sub UcGeneradorDeCodigos1_CerrarElControl() Handles UcGeneradorDeCodigos1.CerrarElControl
        ' Unlike Close, Hide leaves the form undisposed, so it can be shown again.
        Me.Hide()
    End Sub
End Class
