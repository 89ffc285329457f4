''' <summary>
''' Hides the form when the hosted generator control raises CerrarElControl.
''' </summary>
Public Class frmGeneradorDeCodigos
    Private Sub UcGeneradorDeCodigos1_CerrarElControl() Handles UcGeneradorDeCodigos1.CerrarElControl
        Me.Hide()
    End Sub
End Class
