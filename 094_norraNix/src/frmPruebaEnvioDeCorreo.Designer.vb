<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPruebaEnvioDeCorreo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPruebaEnvioDeCorreo))
        Me.btnEnviar = New System.Windows.Forms.Button()
        Me.tbMensaje = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbAsunto = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbPuerto = New System.Windows.Forms.TextBox()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbServidor = New System.Windows.Forms.TextBox()
        Me.btnBuscarXML = New System.Windows.Forms.Button()
        Me.btnBuscarPDF = New System.Windows.Forms.Button()
        Me.tbArchivoXML = New System.Windows.Forms.TextBox()
        Me.tbArchivoPDF = New System.Windows.Forms.TextBox()
        Me.tbDestinatario = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnEnviar
        '
        Me.btnEnviar.BackgroundImage = CType(resources.GetObject("btnEnviar.BackgroundImage"), System.Drawing.Image)
        Me.btnEnviar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEnviar.Location = New System.Drawing.Point(412, 278)
        Me.btnEnviar.Name = "btnEnviar"
        Me.btnEnviar.Size = New System.Drawing.Size(72, 64)
        Me.btnEnviar.TabIndex = 18
        Me.btnEnviar.Text = "Enviar"
        Me.btnEnviar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEnviar.UseVisualStyleBackColor = True
        '
        'tbMensaje
        '
        Me.tbMensaje.Location = New System.Drawing.Point(124, 149)
        Me.tbMensaje.Multiline = True
        Me.tbMensaje.Name = "tbMensaje"
        Me.tbMensaje.Size = New System.Drawing.Size(360, 53)
        Me.tbMensaje.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 151)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Mensaje"
        '
        'tbAsunto
        '
        Me.tbAsunto.Location = New System.Drawing.Point(124, 103)
        Me.tbAsunto.Name = "tbAsunto"
        Me.tbAsunto.Size = New System.Drawing.Size(360, 20)
        Me.tbAsunto.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Asunto"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(388, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Puerto"
        '
        'tbPuerto
        '
        Me.tbPuerto.Enabled = False
        Me.tbPuerto.Location = New System.Drawing.Point(432, 55)
        Me.tbPuerto.Name = "tbPuerto"
        Me.tbPuerto.ReadOnly = True
        Me.tbPuerto.Size = New System.Drawing.Size(52, 20)
        Me.tbPuerto.TabIndex = 7
        Me.tbPuerto.TabStop = False
        '
        'tbPassword
        '
        Me.tbPassword.Enabled = False
        Me.tbPassword.Location = New System.Drawing.Point(124, 55)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.ReadOnly = True
        Me.tbPassword.Size = New System.Drawing.Size(125, 20)
        Me.tbPassword.TabIndex = 5
        Me.tbPassword.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Password"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Usuario"
        '
        'tbUsuario
        '
        Me.tbUsuario.Enabled = False
        Me.tbUsuario.Location = New System.Drawing.Point(124, 32)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(360, 20)
        Me.tbUsuario.TabIndex = 3
        Me.tbUsuario.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Servidor de correo"
        '
        'tbServidor
        '
        Me.tbServidor.Enabled = False
        Me.tbServidor.Location = New System.Drawing.Point(124, 9)
        Me.tbServidor.Name = "tbServidor"
        Me.tbServidor.ReadOnly = True
        Me.tbServidor.Size = New System.Drawing.Size(360, 20)
        Me.tbServidor.TabIndex = 1
        Me.tbServidor.TabStop = False
        '
        'btnBuscarXML
        '
        Me.btnBuscarXML.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarXML.Location = New System.Drawing.Point(11, 248)
        Me.btnBuscarXML.Name = "btnBuscarXML"
        Me.btnBuscarXML.Size = New System.Drawing.Size(107, 23)
        Me.btnBuscarXML.TabIndex = 16
        Me.btnBuscarXML.Text = "Archivo XML"
        Me.btnBuscarXML.UseVisualStyleBackColor = False
        '
        'btnBuscarPDF
        '
        Me.btnBuscarPDF.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarPDF.Location = New System.Drawing.Point(11, 224)
        Me.btnBuscarPDF.Name = "btnBuscarPDF"
        Me.btnBuscarPDF.Size = New System.Drawing.Size(107, 23)
        Me.btnBuscarPDF.TabIndex = 14
        Me.btnBuscarPDF.Text = "Archivo PDF"
        Me.btnBuscarPDF.UseVisualStyleBackColor = False
        '
        'tbArchivoXML
        '
        Me.tbArchivoXML.Enabled = False
        Me.tbArchivoXML.Location = New System.Drawing.Point(124, 249)
        Me.tbArchivoXML.Name = "tbArchivoXML"
        Me.tbArchivoXML.ReadOnly = True
        Me.tbArchivoXML.Size = New System.Drawing.Size(360, 20)
        Me.tbArchivoXML.TabIndex = 17
        Me.tbArchivoXML.TabStop = False
        '
        'tbArchivoPDF
        '
        Me.tbArchivoPDF.Enabled = False
        Me.tbArchivoPDF.Location = New System.Drawing.Point(124, 226)
        Me.tbArchivoPDF.Name = "tbArchivoPDF"
        Me.tbArchivoPDF.ReadOnly = True
        Me.tbArchivoPDF.Size = New System.Drawing.Size(360, 20)
        Me.tbArchivoPDF.TabIndex = 15
        Me.tbArchivoPDF.TabStop = False
        '
        'tbDestinatario
        '
        Me.tbDestinatario.Location = New System.Drawing.Point(124, 126)
        Me.tbDestinatario.Name = "tbDestinatario"
        Me.tbDestinatario.Size = New System.Drawing.Size(360, 20)
        Me.tbDestinatario.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Direccion de correo"
        '
        'frmPruebaEnvioDeCorreo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 345)
        Me.Controls.Add(Me.btnEnviar)
        Me.Controls.Add(Me.tbMensaje)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbAsunto)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbPuerto)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbServidor)
        Me.Controls.Add(Me.btnBuscarXML)
        Me.Controls.Add(Me.btnBuscarPDF)
        Me.Controls.Add(Me.tbArchivoXML)
        Me.Controls.Add(Me.tbArchivoPDF)
        Me.Controls.Add(Me.tbDestinatario)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPruebaEnvioDeCorreo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prueba envio de Correo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnEnviar As System.Windows.Forms.Button
    Friend WithEvents tbMensaje As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbAsunto As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbPuerto As System.Windows.Forms.TextBox
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbServidor As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscarXML As System.Windows.Forms.Button
    Friend WithEvents btnBuscarPDF As System.Windows.Forms.Button
    Friend WithEvents tbArchivoXML As System.Windows.Forms.TextBox
    Friend WithEvents tbArchivoPDF As System.Windows.Forms.TextBox
    Friend WithEvents tbDestinatario As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
