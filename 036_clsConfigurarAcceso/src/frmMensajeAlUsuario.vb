''' <summary>
''' Tells the customer the administrator user created in the new database; ucConfiguraAcceso fills
''' tbUsuario (read-only) and shows it modally.
''' </summary>
Public Class frmMensajeAlUsuario
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button

    Public Sub New()
        lblMensaje = New System.Windows.Forms.Label
        tbUsuario = New System.Windows.Forms.TextBox
        btnAceptar = New System.Windows.Forms.Button
        SuspendLayout()
        lblMensaje.Location = New Point(12, 12)
        lblMensaje.Size = New Size(336, 40)
        lblMensaje.Text = "Se creó el usuario administrador de la base de datos." & vbCrLf & "Ingrese al sistema con el usuario:"
        ' The box starts empty; ucConfiguraAcceso fills it with the user name and makes it
        ' read-only before showing the form.
        tbUsuario.Location = New Point(12, 58)
        tbUsuario.Size = New Size(336, 20)
        btnAceptar.Location = New Point(273, 90)
        btnAceptar.Size = New Size(75, 25)
        btnAceptar.Text = "Aceptar"
        ' Because DialogResult is set, a click closes the modal dialog and returns OK without any
        ' Click handler.
        btnAceptar.DialogResult = DialogResult.OK
        ' The client height of 127 leaves a 12-pixel margin below the button, which ends at 115
        ' (90 + 25).
        ClientSize = New Size(360, 127)
        Controls.Add(lblMensaje)
        Controls.Add(tbUsuario)
        Controls.Add(btnAceptar)
        ' Enter also presses Aceptar, so the dialog can be closed from the keyboard while the user
        ' box is locked.
        AcceptButton = btnAceptar
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmMensajeAlUsuario"
        Text = "USUARIO ADMINISTRADOR"
        ResumeLayout(False)
        PerformLayout()
    End Sub
End Class
