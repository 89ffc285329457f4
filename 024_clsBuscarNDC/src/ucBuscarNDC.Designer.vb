<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBuscarNDC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBuscarNDC))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbBuscarPor = New System.Windows.Forms.GroupBox()
        Me.rbtnFechas = New System.Windows.Forms.RadioButton()
        Me.rbtnCliente = New System.Windows.Forms.RadioButton()
        Me.gbFechas = New System.Windows.Forms.GroupBox()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gbClienteVendedor = New System.Windows.Forms.GroupBox()
        Me.tbVC = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgvNotasDeCredito = New System.Windows.Forms.DataGridView()
        Me.gbBuscarPor.SuspendLayout()
        Me.gbFechas.SuspendLayout()
        Me.gbClienteVendedor.SuspendLayout()
        CType(Me.dgvNotasDeCredito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbBuscarPor
        '
        Me.gbBuscarPor.Controls.Add(Me.rbtnFechas)
        Me.gbBuscarPor.Controls.Add(Me.rbtnCliente)
        Me.gbBuscarPor.Location = New System.Drawing.Point(3, 3)
        Me.gbBuscarPor.Name = "gbBuscarPor"
        Me.gbBuscarPor.Size = New System.Drawing.Size(117, 45)
        Me.gbBuscarPor.TabIndex = 0
        Me.gbBuscarPor.TabStop = False
        Me.gbBuscarPor.Text = "Buscar por"
        '
        'rbtnFechas
        '
        Me.rbtnFechas.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnFechas.AutoSize = True
        Me.rbtnFechas.BackColor = System.Drawing.Color.Orange
        Me.rbtnFechas.Location = New System.Drawing.Point(57, 16)
        Me.rbtnFechas.Name = "rbtnFechas"
        Me.rbtnFechas.Size = New System.Drawing.Size(52, 23)
        Me.rbtnFechas.TabIndex = 1
        Me.rbtnFechas.TabStop = True
        Me.rbtnFechas.Text = "Fechas"
        Me.rbtnFechas.UseVisualStyleBackColor = False
        '
        'rbtnCliente
        '
        Me.rbtnCliente.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnCliente.AutoSize = True
        Me.rbtnCliente.BackColor = System.Drawing.Color.Orange
        Me.rbtnCliente.Location = New System.Drawing.Point(6, 16)
        Me.rbtnCliente.Name = "rbtnCliente"
        Me.rbtnCliente.Size = New System.Drawing.Size(49, 23)
        Me.rbtnCliente.TabIndex = 0
        Me.rbtnCliente.TabStop = True
        Me.rbtnCliente.Text = "Cliente"
        Me.rbtnCliente.UseVisualStyleBackColor = False
        '
        'gbFechas
        '
        Me.gbFechas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFechas.Controls.Add(Me.dtpFechaHasta)
        Me.gbFechas.Controls.Add(Me.Label20)
        Me.gbFechas.Controls.Add(Me.dtpFechaDesde)
        Me.gbFechas.Controls.Add(Me.Label13)
        Me.gbFechas.Location = New System.Drawing.Point(123, 3)
        Me.gbFechas.Name = "gbFechas"
        Me.gbFechas.Size = New System.Drawing.Size(391, 45)
        Me.gbFechas.TabIndex = 1
        Me.gbFechas.TabStop = False
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(193, 16)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(105, 20)
        Me.dtpFechaHasta.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(155, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Hasta"
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(47, 16)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(105, 20)
        Me.dtpFechaDesde.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Desde"
        '
        'gbClienteVendedor
        '
        Me.gbClienteVendedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbClienteVendedor.Controls.Add(Me.tbVC)
        Me.gbClienteVendedor.Location = New System.Drawing.Point(123, 3)
        Me.gbClienteVendedor.Name = "gbClienteVendedor"
        Me.gbClienteVendedor.Size = New System.Drawing.Size(391, 45)
        Me.gbClienteVendedor.TabIndex = 5
        Me.gbClienteVendedor.TabStop = False
        '
        'tbVC
        '
        Me.tbVC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbVC.Location = New System.Drawing.Point(3, 16)
        Me.tbVC.Name = "tbVC"
        Me.tbVC.Size = New System.Drawing.Size(382, 20)
        Me.tbVC.TabIndex = 0
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.Location = New System.Drawing.Point(3, 48)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(512, 33)
        Me.btnBuscar.TabIndex = 2
        Me.btnBuscar.Text = "Buscar Nota de Crédito"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(433, 291)
        Me.tbSalir.MaxLength = 7
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(19, 20)
        Me.tbSalir.TabIndex = 4
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(458, 272)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(57, 49)
        Me.btnAceptar.TabIndex = 5
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dgvNotasDeCredito
        '
        Me.dgvNotasDeCredito.AllowUserToAddRows = False
        Me.dgvNotasDeCredito.AllowUserToDeleteRows = False
        Me.dgvNotasDeCredito.AllowUserToOrderColumns = True
        Me.dgvNotasDeCredito.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvNotasDeCredito.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvNotasDeCredito.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNotasDeCredito.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNotasDeCredito.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvNotasDeCredito.Location = New System.Drawing.Point(3, 90)
        Me.dgvNotasDeCredito.Name = "dgvNotasDeCredito"
        Me.dgvNotasDeCredito.Size = New System.Drawing.Size(511, 176)
        Me.dgvNotasDeCredito.TabIndex = 3
        '
        'ucBuscarNDC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvNotasDeCredito)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.gbBuscarPor)
        Me.Controls.Add(Me.gbFechas)
        Me.Controls.Add(Me.gbClienteVendedor)
        Me.Name = "ucBuscarNDC"
        Me.Size = New System.Drawing.Size(517, 324)
        Me.gbBuscarPor.ResumeLayout(False)
        Me.gbBuscarPor.PerformLayout()
        Me.gbFechas.ResumeLayout(False)
        Me.gbFechas.PerformLayout()
        Me.gbClienteVendedor.ResumeLayout(False)
        Me.gbClienteVendedor.PerformLayout()
        CType(Me.dgvNotasDeCredito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbBuscarPor As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnFechas As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCliente As System.Windows.Forms.RadioButton
    Friend WithEvents gbFechas As System.Windows.Forms.GroupBox
    Friend WithEvents dtpFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gbClienteVendedor As System.Windows.Forms.GroupBox
    Friend WithEvents tbVC As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dgvNotasDeCredito As System.Windows.Forms.DataGridView

End Class
