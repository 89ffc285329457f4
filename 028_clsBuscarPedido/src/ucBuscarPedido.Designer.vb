<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBuscarPedido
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBuscarPedido))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbCotizacion = New System.Windows.Forms.TextBox()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgvPedidos = New System.Windows.Forms.DataGridView()
        Me.btnBuscar = New System.Windows.Forms.Button()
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
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBuscarPor.SuspendLayout()
        Me.gbClienteVendedor.SuspendLayout()
        Me.gbFechas.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbCotizacion
        '
        Me.tbCotizacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCotizacion.BackColor = System.Drawing.Color.Yellow
        Me.tbCotizacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCotizacion.Enabled = False
        Me.tbCotizacion.Location = New System.Drawing.Point(4, 385)
        Me.tbCotizacion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCotizacion.MaxLength = 7
        Me.tbCotizacion.Name = "tbCotizacion"
        Me.tbCotizacion.ReadOnly = True
        Me.tbCotizacion.Size = New System.Drawing.Size(24, 22)
        Me.tbCotizacion.TabIndex = 60
        Me.tbCotizacion.Text = "0"
        Me.tbCotizacion.Visible = False
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(576, 385)
        Me.tbSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.tbSalir.MaxLength = 7
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(24, 22)
        Me.tbSalir.TabIndex = 58
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(609, 361)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 60)
        Me.btnAceptar.TabIndex = 59
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dgvPedidos
        '
        Me.dgvPedidos.AllowUserToAddRows = False
        Me.dgvPedidos.AllowUserToDeleteRows = False
        Me.dgvPedidos.AllowUserToOrderColumns = True
        Me.dgvPedidos.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPedidos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPedidos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedidos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPedidos.Location = New System.Drawing.Point(4, 113)
        Me.dgvPedidos.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvPedidos.Name = "dgvPedidos"
        Me.dgvPedidos.RowHeadersWidth = 51
        Me.dgvPedidos.Size = New System.Drawing.Size(681, 246)
        Me.dgvPedidos.TabIndex = 57
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.Location = New System.Drawing.Point(4, 65)
        Me.btnBuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(683, 41)
        Me.btnBuscar.TabIndex = 56
        Me.btnBuscar.Text = "Buscar pedidos"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'gbBuscarPor
        '
        Me.gbBuscarPor.Controls.Add(Me.rbtnFechas)
        Me.gbBuscarPor.Controls.Add(Me.rbtnCliente)
        Me.gbBuscarPor.Controls.Add(Me.rbtnVendedor)
        Me.gbBuscarPor.Location = New System.Drawing.Point(0, 2)
        Me.gbBuscarPor.Margin = New System.Windows.Forms.Padding(4)
        Me.gbBuscarPor.Name = "gbBuscarPor"
        Me.gbBuscarPor.Padding = New System.Windows.Forms.Padding(4)
        Me.gbBuscarPor.Size = New System.Drawing.Size(241, 55)
        Me.gbBuscarPor.TabIndex = 53
        Me.gbBuscarPor.TabStop = False
        Me.gbBuscarPor.Text = "Buscar por"
        '
        'rbtnFechas
        '
        Me.rbtnFechas.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnFechas.AutoSize = True
        Me.rbtnFechas.BackColor = System.Drawing.Color.Orange
        Me.rbtnFechas.Location = New System.Drawing.Point(159, 20)
        Me.rbtnFechas.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnFechas.Name = "rbtnFechas"
        Me.rbtnFechas.Size = New System.Drawing.Size(62, 26)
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
        Me.rbtnCliente.Location = New System.Drawing.Point(91, 20)
        Me.rbtnCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnCliente.Name = "rbtnCliente"
        Me.rbtnCliente.Size = New System.Drawing.Size(58, 26)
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
        Me.rbtnVendedor.Location = New System.Drawing.Point(4, 20)
        Me.rbtnVendedor.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnVendedor.Name = "rbtnVendedor"
        Me.rbtnVendedor.Size = New System.Drawing.Size(77, 26)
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
        Me.gbClienteVendedor.Location = New System.Drawing.Point(244, 2)
        Me.gbClienteVendedor.Margin = New System.Windows.Forms.Padding(4)
        Me.gbClienteVendedor.Name = "gbClienteVendedor"
        Me.gbClienteVendedor.Padding = New System.Windows.Forms.Padding(4)
        Me.gbClienteVendedor.Size = New System.Drawing.Size(445, 55)
        Me.gbClienteVendedor.TabIndex = 54
        Me.gbClienteVendedor.TabStop = False
        '
        'tbVC
        '
        Me.tbVC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbVC.Location = New System.Drawing.Point(4, 20)
        Me.tbVC.Margin = New System.Windows.Forms.Padding(4)
        Me.tbVC.Name = "tbVC"
        Me.tbVC.Size = New System.Drawing.Size(432, 22)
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
        Me.gbFechas.Location = New System.Drawing.Point(244, 2)
        Me.gbFechas.Margin = New System.Windows.Forms.Padding(4)
        Me.gbFechas.Name = "gbFechas"
        Me.gbFechas.Padding = New System.Windows.Forms.Padding(4)
        Me.gbFechas.Size = New System.Drawing.Size(441, 55)
        Me.gbFechas.TabIndex = 55
        Me.gbFechas.TabStop = False
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(257, 20)
        Me.dtpFechaHasta.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(139, 22)
        Me.dtpFechaHasta.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(207, 25)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 16)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Hasta"
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(63, 20)
        Me.dtpFechaDesde.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(139, 22)
        Me.dtpFechaDesde.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 25)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 16)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Desde"
        '
        'ucBuscarPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbCotizacion)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvPedidos)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.gbBuscarPor)
        Me.Controls.Add(Me.gbClienteVendedor)
        Me.Controls.Add(Me.gbFechas)
        Me.Name = "ucBuscarPedido"
        Me.Size = New System.Drawing.Size(689, 423)
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBuscarPor.ResumeLayout(False)
        Me.gbBuscarPor.PerformLayout()
        Me.gbClienteVendedor.ResumeLayout(False)
        Me.gbClienteVendedor.PerformLayout()
        Me.gbFechas.ResumeLayout(False)
        Me.gbFechas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbCotizacion As TextBox
    Friend WithEvents tbSalir As TextBox
    Friend WithEvents btnAceptar As Button
    Friend WithEvents dgvPedidos As DataGridView
    Friend WithEvents btnBuscar As Button
    Friend WithEvents gbBuscarPor As GroupBox
    Friend WithEvents rbtnFechas As RadioButton
    Friend WithEvents rbtnCliente As RadioButton
    Friend WithEvents rbtnVendedor As RadioButton
    Friend WithEvents gbClienteVendedor As GroupBox
    Friend WithEvents tbVC As TextBox
    Friend WithEvents gbFechas As GroupBox
    Friend WithEvents dtpFechaHasta As DateTimePicker
    Friend WithEvents Label20 As Label
    Friend WithEvents dtpFechaDesde As DateTimePicker
    Friend WithEvents Label13 As Label
End Class
