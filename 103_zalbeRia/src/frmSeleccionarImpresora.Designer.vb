<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSeleccionarImpresora
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeleccionarImpresora))
        Me.pnlAnchoTicketTermico = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rbtnITT48 = New System.Windows.Forms.RadioButton()
        Me.rbtnITT58 = New System.Windows.Forms.RadioButton()
        Me.rbtnITT80 = New System.Windows.Forms.RadioButton()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.pnlAnchoTicketTermico.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlAnchoTicketTermico
        '
        Me.pnlAnchoTicketTermico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnchoTicketTermico.Controls.Add(Me.Label8)
        Me.pnlAnchoTicketTermico.Controls.Add(Me.rbtnITT48)
        Me.pnlAnchoTicketTermico.Controls.Add(Me.rbtnITT58)
        Me.pnlAnchoTicketTermico.Controls.Add(Me.rbtnITT80)
        Me.pnlAnchoTicketTermico.Location = New System.Drawing.Point(4, 3)
        Me.pnlAnchoTicketTermico.Name = "pnlAnchoTicketTermico"
        Me.pnlAnchoTicketTermico.Size = New System.Drawing.Size(334, 26)
        Me.pnlAnchoTicketTermico.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Seleccionar ancho de la impresora"
        '
        'rbtnITT48
        '
        Me.rbtnITT48.AutoSize = True
        Me.rbtnITT48.Enabled = False
        Me.rbtnITT48.Location = New System.Drawing.Point(182, 4)
        Me.rbtnITT48.Name = "rbtnITT48"
        Me.rbtnITT48.Size = New System.Drawing.Size(37, 17)
        Me.rbtnITT48.TabIndex = 1
        Me.rbtnITT48.Text = "48"
        Me.rbtnITT48.UseVisualStyleBackColor = True
        Me.rbtnITT48.Visible = False
        '
        'rbtnITT58
        '
        Me.rbtnITT58.AutoSize = True
        Me.rbtnITT58.Enabled = False
        Me.rbtnITT58.Location = New System.Drawing.Point(235, 4)
        Me.rbtnITT58.Name = "rbtnITT58"
        Me.rbtnITT58.Size = New System.Drawing.Size(37, 17)
        Me.rbtnITT58.TabIndex = 2
        Me.rbtnITT58.Text = "58"
        Me.rbtnITT58.UseVisualStyleBackColor = True
        Me.rbtnITT58.Visible = False
        '
        'rbtnITT80
        '
        Me.rbtnITT80.AutoSize = True
        Me.rbtnITT80.Checked = True
        Me.rbtnITT80.Enabled = False
        Me.rbtnITT80.Location = New System.Drawing.Point(290, 4)
        Me.rbtnITT80.Name = "rbtnITT80"
        Me.rbtnITT80.Size = New System.Drawing.Size(37, 17)
        Me.rbtnITT80.TabIndex = 3
        Me.rbtnITT80.TabStop = True
        Me.rbtnITT80.Text = "80"
        Me.rbtnITT80.UseVisualStyleBackColor = True
        Me.rbtnITT80.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(264, 30)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(74, 62)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbSalir
        '
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(4, 33)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(20, 20)
        Me.tbSalir.TabIndex = 7
        Me.tbSalir.TabStop = False
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'frmSeleccionarImpresora
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 96)
        Me.Controls.Add(Me.pnlAnchoTicketTermico)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeleccionarImpresora"
        Me.Text = "Seleccionar Impresora"
        Me.pnlAnchoTicketTermico.ResumeLayout(False)
        Me.pnlAnchoTicketTermico.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlAnchoTicketTermico As Panel
    Public WithEvents rbtnITT48 As RadioButton
    Public WithEvents rbtnITT58 As RadioButton
    Public WithEvents rbtnITT80 As RadioButton
    Friend WithEvents btnAceptar As Button
    Friend WithEvents Label8 As Label
    Public WithEvents tbSalir As TextBox
End Class
