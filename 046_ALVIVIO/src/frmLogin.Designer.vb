<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.tbVerificaContraseña = New System.Windows.Forms.TextBox()
        Me.lblVerificaContraseña = New System.Windows.Forms.Label()
        Me.cmbAlmacen = New System.Windows.Forms.ComboBox()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.chbVerContraseña = New System.Windows.Forms.CheckBox()
        Me.chbVerVerificar = New System.Windows.Forms.CheckBox()
        Me.chbTecladoEnPantalla = New System.Windows.Forms.CheckBox()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackgroundImage = CType(resources.GetObject("LogoPictureBox.BackgroundImage"), System.Drawing.Image)
        Me.LogoPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.LogoPictureBox.Location = New System.Drawing.Point(4, 37)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(152, 140)
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'UsernameLabel
        '
        Me.UsernameLabel.AutoSize = True
        Me.UsernameLabel.Location = New System.Drawing.Point(177, 37)
        Me.UsernameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(122, 16)
        Me.UsernameLabel.TabIndex = 2
        Me.UsernameLabel.Text = "&Nombre de usuario"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Location = New System.Drawing.Point(177, 85)
        Me.PasswordLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(76, 16)
        Me.PasswordLabel.TabIndex = 4
        Me.PasswordLabel.Text = "&Contraseña"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbUsuario
        '
        Me.tbUsuario.Location = New System.Drawing.Point(180, 57)
        Me.tbUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUsuario.MaxLength = 15
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.Size = New System.Drawing.Size(209, 22)
        Me.tbUsuario.TabIndex = 3
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(180, 105)
        Me.tbPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPassword.MaxLength = 15
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(209, 22)
        Me.tbPassword.TabIndex = 5
        '
        'OK
        '
        Me.OK.BackgroundImage = CType(resources.GetObject("OK.BackgroundImage"), System.Drawing.Image)
        Me.OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.OK.Location = New System.Drawing.Point(457, 37)
        Me.OK.Margin = New System.Windows.Forms.Padding(4)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(85, 68)
        Me.OK.TabIndex = 10
        Me.OK.Text = "&Aceptar"
        Me.OK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Cancel
        '
        Me.Cancel.BackgroundImage = CType(resources.GetObject("Cancel.BackgroundImage"), System.Drawing.Image)
        Me.Cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(457, 110)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(85, 68)
        Me.Cancel.TabIndex = 11
        Me.Cancel.Text = "Canc&elar"
        Me.Cancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tbVerificaContraseña
        '
        Me.tbVerificaContraseña.Location = New System.Drawing.Point(179, 153)
        Me.tbVerificaContraseña.Margin = New System.Windows.Forms.Padding(4)
        Me.tbVerificaContraseña.MaxLength = 15
        Me.tbVerificaContraseña.Name = "tbVerificaContraseña"
        Me.tbVerificaContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbVerificaContraseña.Size = New System.Drawing.Size(209, 22)
        Me.tbVerificaContraseña.TabIndex = 8
        '
        'lblVerificaContraseña
        '
        Me.lblVerificaContraseña.AutoSize = True
        Me.lblVerificaContraseña.Location = New System.Drawing.Point(176, 133)
        Me.lblVerificaContraseña.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerificaContraseña.Name = "lblVerificaContraseña"
        Me.lblVerificaContraseña.Size = New System.Drawing.Size(128, 16)
        Me.lblVerificaContraseña.TabIndex = 7
        Me.lblVerificaContraseña.Text = "&Verificar Contraseña"
        Me.lblVerificaContraseña.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAlmacen
        '
        Me.cmbAlmacen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmacen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacen.FormattingEnabled = True
        Me.cmbAlmacen.Location = New System.Drawing.Point(76, 6)
        Me.cmbAlmacen.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAlmacen.Name = "cmbAlmacen"
        Me.cmbAlmacen.Size = New System.Drawing.Size(465, 24)
        Me.cmbAlmacen.TabIndex = 1
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Location = New System.Drawing.Point(8, 11)
        Me.lblAlmacen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(60, 16)
        Me.lblAlmacen.TabIndex = 0
        Me.lblAlmacen.Text = "Almacen"
        Me.lblAlmacen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chbVerContraseña
        '
        Me.chbVerContraseña.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbVerContraseña.BackColor = System.Drawing.Color.IndianRed
        Me.chbVerContraseña.BackgroundImage = CType(resources.GetObject("chbVerContraseña.BackgroundImage"), System.Drawing.Image)
        Me.chbVerContraseña.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chbVerContraseña.Location = New System.Drawing.Point(392, 105)
        Me.chbVerContraseña.Margin = New System.Windows.Forms.Padding(4)
        Me.chbVerContraseña.Name = "chbVerContraseña"
        Me.chbVerContraseña.Size = New System.Drawing.Size(32, 25)
        Me.chbVerContraseña.TabIndex = 6
        Me.chbVerContraseña.UseVisualStyleBackColor = False
        Me.chbVerContraseña.Visible = False
        '
        'chbVerVerificar
        '
        Me.chbVerVerificar.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbVerVerificar.BackColor = System.Drawing.Color.IndianRed
        Me.chbVerVerificar.BackgroundImage = CType(resources.GetObject("chbVerVerificar.BackgroundImage"), System.Drawing.Image)
        Me.chbVerVerificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chbVerVerificar.Location = New System.Drawing.Point(392, 153)
        Me.chbVerVerificar.Margin = New System.Windows.Forms.Padding(4)
        Me.chbVerVerificar.Name = "chbVerVerificar"
        Me.chbVerVerificar.Size = New System.Drawing.Size(32, 25)
        Me.chbVerVerificar.TabIndex = 9
        Me.chbVerVerificar.UseVisualStyleBackColor = False
        Me.chbVerVerificar.Visible = False
        '
        'chbTecladoEnPantalla
        '
        Me.chbTecladoEnPantalla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbTecladoEnPantalla.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbTecladoEnPantalla.BackColor = System.Drawing.Color.Transparent
        Me.chbTecladoEnPantalla.BackgroundImage = CType(resources.GetObject("chbTecladoEnPantalla.BackgroundImage"), System.Drawing.Image)
        Me.chbTecladoEnPantalla.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chbTecladoEnPantalla.Location = New System.Drawing.Point(4, 144)
        Me.chbTecladoEnPantalla.Name = "chbTecladoEnPantalla"
        Me.chbTecladoEnPantalla.Size = New System.Drawing.Size(52, 34)
        Me.chbTecladoEnPantalla.TabIndex = 78
        Me.chbTecladoEnPantalla.UseVisualStyleBackColor = False
        '
        'frmLogin
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(547, 181)
        Me.Controls.Add(Me.chbTecladoEnPantalla)
        Me.Controls.Add(Me.chbVerVerificar)
        Me.Controls.Add(Me.chbVerContraseña)
        Me.Controls.Add(Me.lblAlmacen)
        Me.Controls.Add(Me.cmbAlmacen)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.tbVerificaContraseña)
        Me.Controls.Add(Me.lblVerificaContraseña)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Iniciar Sesión"
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbVerificaContraseña As System.Windows.Forms.TextBox
    Friend WithEvents lblVerificaContraseña As System.Windows.Forms.Label
    Friend WithEvents cmbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlmacen As System.Windows.Forms.Label
    Friend WithEvents chbVerContraseña As System.Windows.Forms.CheckBox
    Friend WithEvents chbVerVerificar As System.Windows.Forms.CheckBox
    Friend WithEvents chbTecladoEnPantalla As System.Windows.Forms.CheckBox

End Class
