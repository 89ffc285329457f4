''' <summary>
''' Hosts the colour editor for the catalogue grid; closes when the control is done.
''' </summary>
Public Class frmColores

    Private Sub UcColores1_CerrarElControl() Handles UcColores1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
