''' <summary>
''' Hosts ucInventario anchored on all four sides, so it grows and shrinks with the window.
''' </summary>
Public Class frmInventario

    Private Sub UcInventario1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UcInventario1.Load

    End Sub
End Class
