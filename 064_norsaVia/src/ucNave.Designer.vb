<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNave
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucNave))
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.tbIdNave = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbUbicacion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chbActivo = New System.Windows.Forms.CheckBox()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(498, 194)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 10
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(98, 3)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(435, 20)
        Me.tbAlmacenNombre.TabIndex = 13
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(55, 3)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(40, 20)
        Me.tbAlmacen.TabIndex = 12
        Me.tbAlmacen.TabStop = False
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(4, 7)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(48, 13)
        Me.Label109.TabIndex = 14
        Me.Label109.Text = "Almacen"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Nave"
        '
        'tbDescripcion
        '
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcion.Location = New System.Drawing.Point(98, 26)
        Me.tbDescripcion.MaxLength = 254
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(435, 20)
        Me.tbDescripcion.TabIndex = 16
        '
        'tbIdNave
        '
        Me.tbIdNave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdNave.Location = New System.Drawing.Point(55, 26)
        Me.tbIdNave.Name = "tbIdNave"
        Me.tbIdNave.ReadOnly = True
        Me.tbIdNave.Size = New System.Drawing.Size(40, 20)
        Me.tbIdNave.TabIndex = 15
        Me.tbIdNave.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Ubicación"
        '
        'tbUbicacion
        '
        Me.tbUbicacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbUbicacion.Location = New System.Drawing.Point(98, 49)
        Me.tbUbicacion.MaxLength = 254
        Me.tbUbicacion.Multiline = True
        Me.tbUbicacion.Name = "tbUbicacion"
        Me.tbUbicacion.Size = New System.Drawing.Size(462, 139)
        Me.tbUbicacion.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 194)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Registro activo"
        '
        'chbActivo
        '
        Me.chbActivo.AutoSize = True
        Me.chbActivo.Location = New System.Drawing.Point(98, 194)
        Me.chbActivo.Name = "chbActivo"
        Me.chbActivo.Size = New System.Drawing.Size(15, 14)
        Me.chbActivo.TabIndex = 21
        Me.chbActivo.UseVisualStyleBackColor = True
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(535, 2)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 80
        Me.pbVideoTutorial.TabStop = False
        '
        'ucNave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.chbActivo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbUbicacion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.tbIdNave)
        Me.Controls.Add(Me.Label109)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.btnAceptar)
        Me.Name = "ucNave"
        Me.Size = New System.Drawing.Size(563, 259)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAceptar As Button
    Friend WithEvents tbAlmacenNombre As TextBox
    Friend WithEvents tbAlmacen As TextBox
    Friend WithEvents Label109 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents tbDescripcion As TextBox
    Friend WithEvents tbIdNave As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tbUbicacion As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents chbActivo As CheckBox
    Friend WithEvents pbVideoTutorial As PictureBox
End Class
