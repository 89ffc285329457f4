''' <summary>
''' Hosts ucInventario anchored on all four sides, so it grows and shrinks with the window; ucInventarios
''' shows it as a dialog, which closes when the control is done.
''' </summary>
Public Class frmInventario

    Private Sub UcInventario1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UcInventario1.Load

    End Sub

    Private Sub UcInventario1_CerrarElControl() Handles UcInventario1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
