<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPolitica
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPolitica))
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbIdPoliticaE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbCreacion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chbVigente = New System.Windows.Forms.CheckBox()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(744, 33)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(83, 76)
        Me.btnAceptar.TabIndex = 14
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbIdPoliticaE
        '
        Me.tbIdPoliticaE.Location = New System.Drawing.Point(96, 4)
        Me.tbIdPoliticaE.Margin = New System.Windows.Forms.Padding(4)
        Me.tbIdPoliticaE.Name = "tbIdPoliticaE"
        Me.tbIdPoliticaE.ReadOnly = True
        Me.tbIdPoliticaE.Size = New System.Drawing.Size(63, 22)
        Me.tbIdPoliticaE.TabIndex = 1
        Me.tbIdPoliticaE.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Política"
        '
        'tbCreacion
        '
        Me.tbCreacion.Location = New System.Drawing.Point(96, 31)
        Me.tbCreacion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCreacion.Name = "tbCreacion"
        Me.tbCreacion.ReadOnly = True
        Me.tbCreacion.Size = New System.Drawing.Size(163, 22)
        Me.tbCreacion.TabIndex = 3
        Me.tbCreacion.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 34)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Creación:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(264, 34)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Vigente:"
        '
        'chbVigente
        '
        Me.chbVigente.AutoSize = True
        Me.chbVigente.Location = New System.Drawing.Point(326, 33)
        Me.chbVigente.Name = "chbVigente"
        Me.chbVigente.Size = New System.Drawing.Size(47, 20)
        Me.chbVigente.TabIndex = 5
        Me.chbVigente.Text = "No"
        Me.chbVigente.UseVisualStyleBackColor = True
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.Location = New System.Drawing.Point(167, 4)
        Me.tbDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(660, 22)
        Me.tbDescripcion.TabIndex = 17
        '
        'ucPolitica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.chbVigente)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbCreacion)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbIdPoliticaE)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucPolitica"
        Me.Size = New System.Drawing.Size(831, 113)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbIdPoliticaE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbCreacion As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chbVigente As System.Windows.Forms.CheckBox
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox

End Class
