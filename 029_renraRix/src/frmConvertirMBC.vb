''' <summary>
''' Hosts ucConvertirProducto for an existing conversion (ucConversiones' Consultar, Modificar and
''' Borrar); those callers set its properties but call no InicializarControl, so Load does.
''' </summary>
Public Class frmConvertirMBC

    Private Sub frmConvertirMBC_Load(sender As Object, e As EventArgs) Handles Me.Load
        UcConvertirMBC1.InicializarControl()
    End Sub

    Private Sub UcConvertirMBC1_CerrarElControl() Handles UcConvertirMBC1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
