''' <summary>
''' Hosts the cash-register editor for the catalogue grid; closes when the control is done.
''' </summary>
Public Class frmCajas

    Private Sub UcCajas1_CerrarElControl() Handles UcCajas1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
