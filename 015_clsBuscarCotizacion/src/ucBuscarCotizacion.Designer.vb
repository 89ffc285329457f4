<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBuscarCotizacion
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
    Friend WithEvents gbBuscarPor As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBuscarCotizacion))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbBuscarPor = New System.Windows.Forms.GroupBox()
        Me.rbtnFechas = New System.Windows.Forms.RadioButton()
        Me.rbtnCliente = New System.Windows.Forms.RadioButton()
        Me.rbtnVendedor = New System.Windows.Forms.RadioButton()
        Me.gbClienteVendedor = New System.Windows.Forms.GroupBox()
        Me.tbVC = New System.Windows.Forms.TextBox()
        Me.gbFechas = New System.Windows.Forms.GroupBox()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvCotizaciones = New System.Windows.Forms.DataGridView()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbCotizacion = New System.Windows.Forms.TextBox()
        Me.gbBuscarPor.SuspendLayout()
        Me.gbClienteVendedor.SuspendLayout()
        Me.gbFechas.SuspendLayout()
        CType(Me.dgvCotizaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbBuscarPor
        '
        Me.gbBuscarPor.Controls.Add(Me.rbtnFechas)
        Me.gbBuscarPor.Controls.Add(Me.rbtnCliente)
        Me.gbBuscarPor.Controls.Add(Me.rbtnVendedor)
        Me.gbBuscarPor.Location = New System.Drawing.Point(0, 0)
        Me.gbBuscarPor.Name = "gbBuscarPor"
        Me.gbBuscarPor.Size = New System.Drawing.Size(181, 45)
        Me.gbBuscarPor.TabIndex = 0
        Me.gbBuscarPor.TabStop = False
        Me.gbBuscarPor.Text = "Buscar por"
        '
        'rbtnFechas
        '
        Me.rbtnFechas.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnFechas.AutoSize = True
        Me.rbtnFechas.BackColor = System.Drawing.Color.Orange
        Me.rbtnFechas.Location = New System.Drawing.Point(119, 16)
        Me.rbtnFechas.Name = "rbtnFechas"
        Me.rbtnFechas.Size = New System.Drawing.Size(52, 23)
        Me.rbtnFechas.TabIndex = 2
        Me.rbtnFechas.TabStop = True
        Me.rbtnFechas.Text = "Fechas"
        Me.rbtnFechas.UseVisualStyleBackColor = False
        '
        'rbtnCliente
        '
        Me.rbtnCliente.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnCliente.AutoSize = True
        Me.rbtnCliente.BackColor = System.Drawing.Color.Orange
        Me.rbtnCliente.Location = New System.Drawing.Point(68, 16)
        Me.rbtnCliente.Name = "rbtnCliente"
        Me.rbtnCliente.Size = New System.Drawing.Size(49, 23)
        Me.rbtnCliente.TabIndex = 1
        Me.rbtnCliente.TabStop = True
        Me.rbtnCliente.Text = "Cliente"
        Me.rbtnCliente.UseVisualStyleBackColor = False
        '
        'rbtnVendedor
        '
        Me.rbtnVendedor.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnVendedor.AutoSize = True
        Me.rbtnVendedor.BackColor = System.Drawing.Color.Orange
        Me.rbtnVendedor.Location = New System.Drawing.Point(3, 16)
        Me.rbtnVendedor.Name = "rbtnVendedor"
        Me.rbtnVendedor.Size = New System.Drawing.Size(63, 23)
        Me.rbtnVendedor.TabIndex = 0
        Me.rbtnVendedor.TabStop = True
        Me.rbtnVendedor.Text = "Vendedor"
        Me.rbtnVendedor.UseVisualStyleBackColor = False
        '
        'gbClienteVendedor
        '
        Me.gbClienteVendedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbClienteVendedor.Controls.Add(Me.tbVC)
        Me.gbClienteVendedor.Location = New System.Drawing.Point(183, 0)
        Me.gbClienteVendedor.Name = "gbClienteVendedor"
        Me.gbClienteVendedor.Size = New System.Drawing.Size(334, 45)
        Me.gbClienteVendedor.TabIndex = 1
        Me.gbClienteVendedor.TabStop = False
        '
        'tbVC
        '
        Me.tbVC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbVC.Location = New System.Drawing.Point(3, 16)
        Me.tbVC.Name = "tbVC"
        Me.tbVC.Size = New System.Drawing.Size(325, 20)
        Me.tbVC.TabIndex = 0
        '
        'gbFechas
        '
        Me.gbFechas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFechas.Controls.Add(Me.dtpFechaHasta)
        Me.gbFechas.Controls.Add(Me.Label20)
        Me.gbFechas.Controls.Add(Me.dtpFechaDesde)
        Me.gbFechas.Controls.Add(Me.Label13)
        Me.gbFechas.Location = New System.Drawing.Point(183, 0)
        Me.gbFechas.Name = "gbFechas"
        Me.gbFechas.Size = New System.Drawing.Size(331, 45)
        Me.gbFechas.TabIndex = 2
        Me.gbFechas.TabStop = False
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(193, 16)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(105, 20)
        Me.dtpFechaHasta.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(155, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Hasta"
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(47, 16)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(105, 20)
        Me.dtpFechaDesde.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Desde"
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.Location = New System.Drawing.Point(3, 51)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(512, 33)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.Text = "Buscar cotizaciones"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'dgvCotizaciones
        '
        Me.dgvCotizaciones.AllowUserToAddRows = False
        Me.dgvCotizaciones.AllowUserToDeleteRows = False
        Me.dgvCotizaciones.AllowUserToOrderColumns = True
        Me.dgvCotizaciones.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCotizaciones.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCotizaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCotizaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCotizaciones.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCotizaciones.Location = New System.Drawing.Point(3, 90)
        Me.dgvCotizaciones.Name = "dgvCotizaciones"
        Me.dgvCotizaciones.Size = New System.Drawing.Size(511, 200)
        Me.dgvCotizaciones.TabIndex = 49
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(432, 311)
        Me.tbSalir.MaxLength = 7
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(19, 20)
        Me.tbSalir.TabIndex = 50
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(457, 292)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(57, 49)
        Me.btnAceptar.TabIndex = 51
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbCotizacion
        '
        Me.tbCotizacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCotizacion.BackColor = System.Drawing.Color.Yellow
        Me.tbCotizacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCotizacion.Enabled = False
        Me.tbCotizacion.Location = New System.Drawing.Point(3, 311)
        Me.tbCotizacion.MaxLength = 7
        Me.tbCotizacion.Name = "tbCotizacion"
        Me.tbCotizacion.ReadOnly = True
        Me.tbCotizacion.Size = New System.Drawing.Size(19, 20)
        Me.tbCotizacion.TabIndex = 52
        Me.tbCotizacion.Text = "0"
        Me.tbCotizacion.Visible = False
        '
        'ucBuscarCotizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbCotizacion)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvCotizaciones)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.gbBuscarPor)
        Me.Controls.Add(Me.gbClienteVendedor)
        Me.Controls.Add(Me.gbFechas)
        Me.Name = "ucBuscarCotizacion"
        Me.Size = New System.Drawing.Size(517, 344)
        Me.gbBuscarPor.ResumeLayout(False)
        Me.gbBuscarPor.PerformLayout()
        Me.gbClienteVendedor.ResumeLayout(False)
        Me.gbClienteVendedor.PerformLayout()
        Me.gbFechas.ResumeLayout(False)
        Me.gbFechas.PerformLayout()
        CType(Me.dgvCotizaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbtnVendedor As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnFechas As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCliente As System.Windows.Forms.RadioButton
    Friend WithEvents gbClienteVendedor As System.Windows.Forms.GroupBox
    Friend WithEvents tbVC As System.Windows.Forms.TextBox
    Friend WithEvents gbFechas As System.Windows.Forms.GroupBox
    Friend WithEvents dtpFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvCotizaciones As System.Windows.Forms.DataGridView
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbCotizacion As System.Windows.Forms.TextBox

End Class
