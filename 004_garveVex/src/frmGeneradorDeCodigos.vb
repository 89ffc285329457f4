''' <summary>
''' Hides and closes the form when the hosted generator control raises CerrarElControl (Mono gives
''' input back to the window under a modal dialog only when it closes).
''' </summary>
Public Class frmGeneradorDeCodigos
    Private Sub UcGeneradorDeCodigos1_CerrarElControl() Handles UcGeneradorDeCodigos1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
