''' <summary>
''' Hosts ucProveedores to show one supplier (the transfers and purchase reports open it from the
''' supplier cell of their grids); closes when the control is done.
''' </summary>
Public Class frmProveedor

    Private Sub UcProveedores1_CerrarElControl() Handles UcProveedores1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
