''' <summary>
''' Asks a user's name and password before a price that requires authorisation is taken in a sale
''' (written from 070's KeyPressEnCboPrecio, which reads Resultado after the dialog): the user is
''' read with clsMantUsuarios.ConsultaUsuario and the price is "Autorizado" when the password is
''' the user's, "Denegado" otherwise.
''' </summary>
Public Class frmAutorizaCambioDePrecio
    Inherits Form

    Public Property BaseDeDatos As String
    Public Property Servidor As String
    Public Property IdVentaE As Integer
    Public Property Resultado As String

    Private tbUsuario As New TextBox With {.Location = New Point(110, 12), .Width = 160}
    Private tbPassword As New TextBox With {.Location = New Point(110, 40), .Width = 160, .PasswordChar = "*"c}
    Private WithEvents btnAceptar As New Button With {.Text = "Aceptar", .Location = New Point(110, 72)}
    Private WithEvents btnCancelar As New Button With {.Text = "Cancelar", .Location = New Point(195, 72)}

    Public Sub New()
        Text = "AUTORIZAR CAMBIO DE PRECIO"
        ClientSize = New Size(290, 108)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Controls.Add(New Label With {.Text = "Usuario", .Location = New Point(12, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Contraseña", .Location = New Point(12, 43), .AutoSize = True})
        Controls.AddRange(New Control() {tbUsuario, tbPassword, btnAceptar, btnCancelar})
        AcceptButton = btnAceptar
        CancelButton = btnCancelar
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Resultado = "Denegado"
        Dim oUsuarios As New clsAVI7N.clsMantUsuarios
        Using dr As OleDb.OleDbDataReader = oUsuarios.ConsultaUsuario(BaseDeDatos, Servidor, tbUsuario.Text.Trim)
            If dr.Read() AndAlso CStr(dr.Item("Contraseña")) = tbPassword.Text Then
                Resultado = "Autorizado"
            End If
        End Using
        Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Resultado = "Denegado"
        Close()
    End Sub
End Class
