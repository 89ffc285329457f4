''' <summary>
''' Lets the customer pick one of the databases already registered to them (ucConfiguraAcceso fills
''' cmbBasesDeDatos). ClickEnAceptar is True only when the dialog was closed with Aceptar.
''' </summary>
Public Class frmBDDRegistradas
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents cmbBasesDeDatos As System.Windows.Forms.ComboBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button

    ''' <summary>
    ''' The caller reads this after the dialog closes. It stays False when the window is closed with
    ''' its X button.
    ''' </summary>
    Public ClickEnAceptar As Boolean = False

    Public Sub New()
        lblMensaje = New System.Windows.Forms.Label
        cmbBasesDeDatos = New System.Windows.Forms.ComboBox
        btnAceptar = New System.Windows.Forms.Button
        btnCancelar = New System.Windows.Forms.Button
        SuspendLayout()
        lblMensaje.Location = New Point(12, 12)
        lblMensaje.Size = New Size(336, 20)
        lblMensaje.Text = "Seleccione la base de datos a utilizar:"
        ' DropDownList allows only a listed database, never a typed name.
        cmbBasesDeDatos.DropDownStyle = ComboBoxStyle.DropDownList
        cmbBasesDeDatos.Location = New Point(12, 38)
        cmbBasesDeDatos.Size = New Size(336, 21)
        btnAceptar.Location = New Point(192, 72)
        btnAceptar.Size = New Size(75, 25)
        btnAceptar.Text = "Aceptar"
        btnCancelar.Location = New Point(273, 72)
        btnCancelar.Size = New Size(75, 25)
        btnCancelar.Text = "Cancelar"
        ClientSize = New Size(360, 109)
        Controls.Add(lblMensaje)
        Controls.Add(cmbBasesDeDatos)
        Controls.Add(btnAceptar)
        Controls.Add(btnCancelar)
        ' Enter clicks Aceptar and Esc clicks Cancelar, so both keys pass through the handlers
        ' that set ClickEnAceptar.
        AcceptButton = btnAceptar
        CancelButton = btnCancelar
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmBDDRegistradas"
        Text = "BASES DE DATOS REGISTRADAS"
        ResumeLayout(False)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' The flag is set before Close so it is already True when ShowDialog returns to the
        ' caller.
        ClickEnAceptar = True
        Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Resetting to False covers a dialog reused after an earlier Aceptar.
        ClickEnAceptar = False
        Close()
    End Sub
End Class
