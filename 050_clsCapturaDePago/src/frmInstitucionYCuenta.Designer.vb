<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInstitucionYCuenta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInstitucionYCuenta))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnLimpiarInstReceptora = New System.Windows.Forms.Button()
        Me.btnLimpiarInstEmisora = New System.Windows.Forms.Button()
        Me.cmbFormaDePago = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbMetodoDePago = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbCuentaReceptora = New System.Windows.Forms.ComboBox()
        Me.cmbCuentaEmisora = New System.Windows.Forms.ComboBox()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnLimpiarInstReceptora)
        Me.GroupBox1.Controls.Add(Me.btnLimpiarInstEmisora)
        Me.GroupBox1.Controls.Add(Me.cmbFormaDePago)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbMetodoDePago)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(439, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Institución"
        '
        'btnLimpiarInstReceptora
        '
        Me.btnLimpiarInstReceptora.BackColor = System.Drawing.Color.Orange
        Me.btnLimpiarInstReceptora.BackgroundImage = CType(resources.GetObject("btnLimpiarInstReceptora.BackgroundImage"), System.Drawing.Image)
        Me.btnLimpiarInstReceptora.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLimpiarInstReceptora.Location = New System.Drawing.Point(411, 39)
        Me.btnLimpiarInstReceptora.Name = "btnLimpiarInstReceptora"
        Me.btnLimpiarInstReceptora.Size = New System.Drawing.Size(25, 25)
        Me.btnLimpiarInstReceptora.TabIndex = 233
        Me.btnLimpiarInstReceptora.UseVisualStyleBackColor = False
        '
        'btnLimpiarInstEmisora
        '
        Me.btnLimpiarInstEmisora.BackColor = System.Drawing.Color.Orange
        Me.btnLimpiarInstEmisora.BackgroundImage = CType(resources.GetObject("btnLimpiarInstEmisora.BackgroundImage"), System.Drawing.Image)
        Me.btnLimpiarInstEmisora.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLimpiarInstEmisora.Location = New System.Drawing.Point(411, 15)
        Me.btnLimpiarInstEmisora.Name = "btnLimpiarInstEmisora"
        Me.btnLimpiarInstEmisora.Size = New System.Drawing.Size(25, 25)
        Me.btnLimpiarInstEmisora.TabIndex = 232
        Me.btnLimpiarInstEmisora.UseVisualStyleBackColor = False
        '
        'cmbFormaDePago
        '
        Me.cmbFormaDePago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFormaDePago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFormaDePago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormaDePago.FormattingEnabled = True
        Me.cmbFormaDePago.Location = New System.Drawing.Point(63, 42)
        Me.cmbFormaDePago.Name = "cmbFormaDePago"
        Me.cmbFormaDePago.Size = New System.Drawing.Size(347, 21)
        Me.cmbFormaDePago.TabIndex = 231
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 230
        Me.Label1.Text = "Receptor"
        '
        'cmbMetodoDePago
        '
        Me.cmbMetodoDePago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMetodoDePago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMetodoDePago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMetodoDePago.FormattingEnabled = True
        Me.cmbMetodoDePago.Location = New System.Drawing.Point(63, 17)
        Me.cmbMetodoDePago.Name = "cmbMetodoDePago"
        Me.cmbMetodoDePago.Size = New System.Drawing.Size(347, 21)
        Me.cmbMetodoDePago.TabIndex = 229
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 21)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 13)
        Me.Label29.TabIndex = 228
        Me.Label29.Text = "Emisor"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbCuentaReceptora)
        Me.GroupBox2.Controls.Add(Me.cmbCuentaEmisora)
        Me.GroupBox2.Location = New System.Drawing.Point(442, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(171, 72)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Institución"
        '
        'cmbCuentaReceptora
        '
        Me.cmbCuentaReceptora.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCuentaReceptora.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCuentaReceptora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCuentaReceptora.FormattingEnabled = True
        Me.cmbCuentaReceptora.Location = New System.Drawing.Point(3, 42)
        Me.cmbCuentaReceptora.Name = "cmbCuentaReceptora"
        Me.cmbCuentaReceptora.Size = New System.Drawing.Size(162, 21)
        Me.cmbCuentaReceptora.TabIndex = 233
        '
        'cmbCuentaEmisora
        '
        Me.cmbCuentaEmisora.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCuentaEmisora.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCuentaEmisora.FormattingEnabled = True
        Me.cmbCuentaEmisora.Location = New System.Drawing.Point(3, 17)
        Me.cmbCuentaEmisora.Name = "cmbCuentaEmisora"
        Me.cmbCuentaEmisora.Size = New System.Drawing.Size(162, 21)
        Me.cmbCuentaEmisora.TabIndex = 232
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Enabled = False
        Me.btnRegistrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegistrar.Location = New System.Drawing.Point(542, 75)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(71, 66)
        Me.btnRegistrar.TabIndex = 199
        Me.btnRegistrar.Text = "&Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'frmInstitucionYCuenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(616, 144)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInstitucionYCuenta"
        Me.Text = "Institucion y Cuenta"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFormaDePago As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbMetodoDePago As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnLimpiarInstEmisora As System.Windows.Forms.Button
    Friend WithEvents btnLimpiarInstReceptora As System.Windows.Forms.Button
    Friend WithEvents cmbCuentaReceptora As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCuentaEmisora As System.Windows.Forms.ComboBox
    Friend WithEvents btnRegistrar As System.Windows.Forms.Button
End Class
