''' <summary>
''' Hosts ucConvertirProducto for a new conversion (ucConversiones' Nuevo); closes when the control is done.
''' </summary>
Public Class frmConvertirProducto

    Private Sub UcConvertirProducto1_CerrarElControl() Handles UcConvertirProducto1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
