''' <summary>
''' Asks the reason for cancelling a ticket (ucCorteDeCaja.ProcesarCancelarTicket). Aceptar with a
''' reason typed leaves "A" in txtSalir and the reason in Motivo; Cancelar, or closing the window,
''' leaves txtSalir empty and the cancellation is abandoned.
''' </summary>
Public Class frmMotivoDeCancelacion
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbMotivo As New TextBox With {.Name = "tbMotivo", .Location = New Point(12, 30), .Size = New Size(360, 20), .MaxLength = 250}
    Friend WithEvents btnAceptar As New Button With {.Name = "btnAceptar", .Text = "Aceptar", .Location = New Point(216, 64)}
    Friend WithEvents btnCancelar As New Button With {.Name = "btnCancelar", .Text = "Cancelar", .Location = New Point(297, 64)}
    Public txtSalir As New TextBox With {.Name = "txtSalir", .Visible = False}

    Public Sub New()
        Me.Controls.AddRange({New Label With {.Text = "Motivo de la cancelación:", .Location = New Point(12, 10), .AutoSize = True}, tbMotivo, btnAceptar, btnCancelar, txtSalir})
        Me.ClientSize = New Size(384, 100)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMotivoDeCancelacion"
        Me.Text = "CANCELAR TICKET"
    End Sub

    Public ReadOnly Property Motivo As String
        Get
            Return tbMotivo.Text
        End Get
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If tbMotivo.Text.Trim.Length = 0 Then
            MsgBox("Escriba el motivo de la cancelación.", MsgBoxStyle.Exclamation, "MOTIVO DE CANCELACION")
            tbMotivo.Focus()
            Exit Sub
        End If
        txtSalir.Text = "A"
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        txtSalir.Text = ""
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
