''' <summary>
''' Asks for one activity of a position (written from 062 ucPlaza's call: it clears tbActividad,
''' shows the dialog and reads tbActividad back).
''' </summary>
Public Class frmActividad
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub
End Class
