''' <summary>
''' Hosts the supplier maintenance control and hides and closes itself when that control raises
''' CerrarElControl.
''' </summary>
Public Class frmProveedores

    Private Sub UcProveedores1_CerrarElControl() Handles UcProveedores1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
