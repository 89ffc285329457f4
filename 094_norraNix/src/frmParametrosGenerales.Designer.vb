<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParametrosGenerales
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametrosGenerales))
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.gbCorreo = New System.Windows.Forms.GroupBox()
        Me.btnProbarEnvioDeCorreo = New System.Windows.Forms.Button()
        Me.tbConfirmaPassword = New System.Windows.Forms.TextBox()
        Me.tbPasswordSMTP = New System.Windows.Forms.TextBox()
        Me.tbPuertoSMTP = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbUsuarioSMTP = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbServidorSMTP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbCorreo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(327, 158)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(68, 62)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'gbCorreo
        '
        Me.gbCorreo.Controls.Add(Me.btnProbarEnvioDeCorreo)
        Me.gbCorreo.Controls.Add(Me.tbConfirmaPassword)
        Me.gbCorreo.Controls.Add(Me.tbPasswordSMTP)
        Me.gbCorreo.Controls.Add(Me.tbPuertoSMTP)
        Me.gbCorreo.Controls.Add(Me.Label10)
        Me.gbCorreo.Controls.Add(Me.Label9)
        Me.gbCorreo.Controls.Add(Me.Label8)
        Me.gbCorreo.Controls.Add(Me.tbUsuarioSMTP)
        Me.gbCorreo.Controls.Add(Me.Label7)
        Me.gbCorreo.Controls.Add(Me.tbServidorSMTP)
        Me.gbCorreo.Controls.Add(Me.Label2)
        Me.gbCorreo.Location = New System.Drawing.Point(2, 2)
        Me.gbCorreo.Name = "gbCorreo"
        Me.gbCorreo.Size = New System.Drawing.Size(395, 153)
        Me.gbCorreo.TabIndex = 0
        Me.gbCorreo.TabStop = False
        Me.gbCorreo.Text = "Servidor de correo SMTP"
        '
        'btnProbarEnvioDeCorreo
        '
        Me.btnProbarEnvioDeCorreo.BackColor = System.Drawing.Color.Orange
        Me.btnProbarEnvioDeCorreo.Location = New System.Drawing.Point(146, 122)
        Me.btnProbarEnvioDeCorreo.Name = "btnProbarEnvioDeCorreo"
        Me.btnProbarEnvioDeCorreo.Size = New System.Drawing.Size(155, 21)
        Me.btnProbarEnvioDeCorreo.TabIndex = 10
        Me.btnProbarEnvioDeCorreo.Text = "Probar envio de correo"
        Me.btnProbarEnvioDeCorreo.UseVisualStyleBackColor = False
        '
        'tbConfirmaPassword
        '
        Me.tbConfirmaPassword.Location = New System.Drawing.Point(81, 97)
        Me.tbConfirmaPassword.Name = "tbConfirmaPassword"
        Me.tbConfirmaPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbConfirmaPassword.Size = New System.Drawing.Size(220, 20)
        Me.tbConfirmaPassword.TabIndex = 7
        '
        'tbPasswordSMTP
        '
        Me.tbPasswordSMTP.Location = New System.Drawing.Point(81, 71)
        Me.tbPasswordSMTP.Name = "tbPasswordSMTP"
        Me.tbPasswordSMTP.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPasswordSMTP.Size = New System.Drawing.Size(220, 20)
        Me.tbPasswordSMTP.TabIndex = 5
        '
        'tbPuertoSMTP
        '
        Me.tbPuertoSMTP.Location = New System.Drawing.Point(81, 123)
        Me.tbPuertoSMTP.Name = "tbPuertoSMTP"
        Me.tbPuertoSMTP.Size = New System.Drawing.Size(59, 20)
        Me.tbPuertoSMTP.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Puerto"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "C. Password"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Password"
        '
        'tbUsuarioSMTP
        '
        Me.tbUsuarioSMTP.Location = New System.Drawing.Point(81, 45)
        Me.tbUsuarioSMTP.Name = "tbUsuarioSMTP"
        Me.tbUsuarioSMTP.Size = New System.Drawing.Size(220, 20)
        Me.tbUsuarioSMTP.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Usuario"
        '
        'tbServidorSMTP
        '
        Me.tbServidorSMTP.Location = New System.Drawing.Point(81, 19)
        Me.tbServidorSMTP.Name = "tbServidorSMTP"
        Me.tbServidorSMTP.Size = New System.Drawing.Size(308, 20)
        Me.tbServidorSMTP.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Servidor"
        '
        'frmParametrosGenerales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 223)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.gbCorreo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParametrosGenerales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parámetros Generales"
        Me.gbCorreo.ResumeLayout(False)
        Me.gbCorreo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents gbCorreo As System.Windows.Forms.GroupBox
    Friend WithEvents btnProbarEnvioDeCorreo As System.Windows.Forms.Button
    Friend WithEvents tbConfirmaPassword As System.Windows.Forms.TextBox
    Friend WithEvents tbPasswordSMTP As System.Windows.Forms.TextBox
    Friend WithEvents tbPuertoSMTP As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbUsuarioSMTP As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbServidorSMTP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
