Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsarTKN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsarTKN))
        Me.btnUsarToken = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.tbPassword = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.btnAutorizado = New System.Windows.Forms.Button
        Me.pbFondo = New System.Windows.Forms.PictureBox
        Me.tbUsuario = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.pbFondo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnUsarToken
        '
        Me.btnUsarToken.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUsarToken.Location = New System.Drawing.Point(12, 132)
        Me.btnUsarToken.Name = "btnUsarToken"
        Me.btnUsarToken.Size = New System.Drawing.Size(119, 48)
        Me.btnUsarToken.TabIndex = 5
        Me.btnUsarToken.Text = "Usar &Token"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(137, 132)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(156, 48)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "&Aceptar"
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(37, 68)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(220, 20)
        Me.tbPassword.TabIndex = 4
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(134, 52)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(34, 13)
        Me.lblPassword.TabIndex = 3
        Me.lblPassword.Text = "&Clave"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAutorizado
        '
        Me.btnAutorizado.BackColor = System.Drawing.Color.Transparent
        Me.btnAutorizado.BackgroundImage = CType(resources.GetObject("btnAutorizado.BackgroundImage"), System.Drawing.Image)
        Me.btnAutorizado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAutorizado.Image = CType(resources.GetObject("btnAutorizado.Image"), System.Drawing.Image)
        Me.btnAutorizado.Location = New System.Drawing.Point(58, 0)
        Me.btnAutorizado.Name = "btnAutorizado"
        Me.btnAutorizado.Size = New System.Drawing.Size(182, 193)
        Me.btnAutorizado.TabIndex = 0
        Me.btnAutorizado.Text = "Autorizado"
        Me.btnAutorizado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAutorizado.UseVisualStyleBackColor = False
        Me.btnAutorizado.Visible = False
        '
        'pbFondo
        '
        Me.pbFondo.BackgroundImage = CType(resources.GetObject("pbFondo.BackgroundImage"), System.Drawing.Image)
        Me.pbFondo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbFondo.Location = New System.Drawing.Point(0, 0)
        Me.pbFondo.Name = "pbFondo"
        Me.pbFondo.Size = New System.Drawing.Size(300, 193)
        Me.pbFondo.TabIndex = 6
        Me.pbFondo.TabStop = False
        '
        'tbUsuario
        '
        Me.tbUsuario.Location = New System.Drawing.Point(37, 28)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbUsuario.Size = New System.Drawing.Size(220, 20)
        Me.tbUsuario.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(130, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "&Usuario"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmUsarTKN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 192)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnUsarToken)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.btnAutorizado)
        Me.Controls.Add(Me.pbFondo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUsarTKN"
        Me.Text = "Usar TOKEN"
        CType(Me.pbFondo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnUsarToken As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents btnAutorizado As System.Windows.Forms.Button
    Friend WithEvents pbFondo As System.Windows.Forms.PictureBox
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
