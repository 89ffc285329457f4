''' <summary>
''' Hosts the supplier maintenance control and hides itself when that control raises
''' CerrarElControl.
''' </summary>
Public Class frmProveedores

    Private Sub UcProveedores1_CerrarElControl() Handles UcProveedores1.CerrarElControl
        Me.Hide()
    End Sub
End Class
