<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPoliticaD
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPoliticaD))
        Me.tbPoliticaDescripcion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbIdPoliticaD = New System.Windows.Forms.TextBox()
        Me.chbUnderline = New System.Windows.Forms.CheckBox()
        Me.lblUnderline = New System.Windows.Forms.Label()
        Me.chbBold = New System.Windows.Forms.CheckBox()
        Me.lblNegritas = New System.Windows.Forms.Label()
        Me.tbFechaActualizacion = New System.Windows.Forms.TextBox()
        Me.lblFechaActualizacion = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbIdPoliticaE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbPoliticaDescripcion
        '
        Me.tbPoliticaDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbPoliticaDescripcion.Location = New System.Drawing.Point(125, 3)
        Me.tbPoliticaDescripcion.Name = "tbPoliticaDescripcion"
        Me.tbPoliticaDescripcion.ReadOnly = True
        Me.tbPoliticaDescripcion.Size = New System.Drawing.Size(465, 20)
        Me.tbPoliticaDescripcion.TabIndex = 2
        Me.tbPoliticaDescripcion.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Id"
        '
        'tbIdPoliticaD
        '
        Me.tbIdPoliticaD.Location = New System.Drawing.Point(72, 25)
        Me.tbIdPoliticaD.Name = "tbIdPoliticaD"
        Me.tbIdPoliticaD.ReadOnly = True
        Me.tbIdPoliticaD.Size = New System.Drawing.Size(48, 20)
        Me.tbIdPoliticaD.TabIndex = 4
        Me.tbIdPoliticaD.TabStop = False
        '
        'chbUnderline
        '
        Me.chbUnderline.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbUnderline.AutoSize = True
        Me.chbUnderline.Location = New System.Drawing.Point(233, 225)
        Me.chbUnderline.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chbUnderline.Name = "chbUnderline"
        Me.chbUnderline.Size = New System.Drawing.Size(45, 19)
        Me.chbUnderline.TabIndex = 10
        Me.chbUnderline.Text = "No"
        Me.chbUnderline.UseVisualStyleBackColor = True
        '
        'lblUnderline
        '
        Me.lblUnderline.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUnderline.AutoSize = True
        Me.lblUnderline.Location = New System.Drawing.Point(172, 229)
        Me.lblUnderline.Name = "lblUnderline"
        Me.lblUnderline.Size = New System.Drawing.Size(66, 15)
        Me.lblUnderline.TabIndex = 9
        Me.lblUnderline.Text = "Subrayado"
        '
        'chbBold
        '
        Me.chbBold.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbBold.AutoSize = True
        Me.chbBold.Location = New System.Drawing.Point(124, 225)
        Me.chbBold.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chbBold.Name = "chbBold"
        Me.chbBold.Size = New System.Drawing.Size(45, 19)
        Me.chbBold.TabIndex = 8
        Me.chbBold.Text = "No"
        Me.chbBold.UseVisualStyleBackColor = True
        '
        'lblNegritas
        '
        Me.lblNegritas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNegritas.AutoSize = True
        Me.lblNegritas.Location = New System.Drawing.Point(74, 229)
        Me.lblNegritas.Name = "lblNegritas"
        Me.lblNegritas.Size = New System.Drawing.Size(56, 15)
        Me.lblNegritas.TabIndex = 7
        Me.lblNegritas.Text = "Negritas:"
        '
        'tbFechaActualizacion
        '
        Me.tbFechaActualizacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbFechaActualizacion.Location = New System.Drawing.Point(398, 228)
        Me.tbFechaActualizacion.Name = "tbFechaActualizacion"
        Me.tbFechaActualizacion.ReadOnly = True
        Me.tbFechaActualizacion.Size = New System.Drawing.Size(158, 20)
        Me.tbFechaActualizacion.TabIndex = 12
        Me.tbFechaActualizacion.TabStop = False
        '
        'lblFechaActualizacion
        '
        Me.lblFechaActualizacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFechaActualizacion.AutoSize = True
        Me.lblFechaActualizacion.Location = New System.Drawing.Point(284, 229)
        Me.lblFechaActualizacion.Name = "lblFechaActualizacion"
        Me.lblFechaActualizacion.Size = New System.Drawing.Size(133, 15)
        Me.lblFechaActualizacion.TabIndex = 11
        Me.lblFechaActualizacion.Text = "Fecha de actualizacion"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(558, 223)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 13
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.Location = New System.Drawing.Point(72, 50)
        Me.tbDescripcion.Multiline = True
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbDescripcion.Size = New System.Drawing.Size(549, 168)
        Me.tbDescripcion.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Descripcion"
        '
        'tbIdPoliticaE
        '
        Me.tbIdPoliticaE.Location = New System.Drawing.Point(72, 3)
        Me.tbIdPoliticaE.Name = "tbIdPoliticaE"
        Me.tbIdPoliticaE.ReadOnly = True
        Me.tbIdPoliticaE.Size = New System.Drawing.Size(48, 20)
        Me.tbIdPoliticaE.TabIndex = 1
        Me.tbIdPoliticaE.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Política"
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(596, 3)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 95
        Me.pbVideoTutorial.TabStop = False
        '
        'ucPoliticaD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbPoliticaDescripcion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbIdPoliticaD)
        Me.Controls.Add(Me.chbUnderline)
        Me.Controls.Add(Me.lblUnderline)
        Me.Controls.Add(Me.chbBold)
        Me.Controls.Add(Me.lblNegritas)
        Me.Controls.Add(Me.tbFechaActualizacion)
        Me.Controls.Add(Me.lblFechaActualizacion)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbIdPoliticaE)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "ucPoliticaD"
        Me.Size = New System.Drawing.Size(623, 288)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPoliticaDescripcion As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents tbIdPoliticaD As TextBox
    Friend WithEvents chbUnderline As CheckBox
    Friend WithEvents lblUnderline As Label
    Friend WithEvents chbBold As CheckBox
    Friend WithEvents lblNegritas As Label
    Friend WithEvents tbFechaActualizacion As TextBox
    Friend WithEvents lblFechaActualizacion As Label
    Friend WithEvents btnAceptar As Button
    Friend WithEvents tbDescripcion As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tbIdPoliticaE As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pbVideoTutorial As PictureBox
End Class
