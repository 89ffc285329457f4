Partial Class ucCapturarProducto
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCapturarProducto))
        Me.pnlCaptura = New System.Windows.Forms.Panel()
        Me.tbPUMN = New System.Windows.Forms.TextBox()
        Me.lblCaptura = New System.Windows.Forms.Label()
        Me.tbPUME = New System.Windows.Forms.TextBox()
        Me.lblRegistros = New System.Windows.Forms.Label()
        Me.tbRegistros = New System.Windows.Forms.TextBox()
        Me.lblArticulos = New System.Windows.Forms.Label()
        Me.tbArticulos = New System.Windows.Forms.TextBox()
        Me.tbCaptura = New System.Windows.Forms.TextBox()
        Me.cboPrecio = New System.Windows.Forms.ComboBox()
        Me.dgvCaja = New System.Windows.Forms.DataGridView()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbIdCompraD = New System.Windows.Forms.TextBox()
        Me.tbIdCompraE = New System.Windows.Forms.TextBox()
        Me.tbProcesoDeCaptura = New System.Windows.Forms.TextBox()
        Me.tbCaja = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.tbPrecioP = New System.Windows.Forms.TextBox()
        Me.lblPrecioO = New System.Windows.Forms.Label()
        Me.tbPrecioO = New System.Windows.Forms.TextBox()
        Me.lblOrigen = New System.Windows.Forms.Label()
        Me.tbTotalP = New System.Windows.Forms.TextBox()
        Me.lblTotalO = New System.Windows.Forms.Label()
        Me.tbTotalO = New System.Windows.Forms.TextBox()
        Me.lblEnProceso = New System.Windows.Forms.Label()
        Me.lblDiferencia = New System.Windows.Forms.Label()
        Me.tbPrecioD = New System.Windows.Forms.TextBox()
        Me.tbTotalD = New System.Windows.Forms.TextBox()
        Me.lblNDC = New System.Windows.Forms.Label()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.pnlCaptura.SuspendLayout()
        CType(Me.dgvCaja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCaptura
        '
        Me.pnlCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCaptura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCaptura.Controls.Add(Me.tbPUMN)
        Me.pnlCaptura.Controls.Add(Me.lblCaptura)
        Me.pnlCaptura.Controls.Add(Me.tbPUME)
        Me.pnlCaptura.Controls.Add(Me.lblRegistros)
        Me.pnlCaptura.Controls.Add(Me.tbRegistros)
        Me.pnlCaptura.Controls.Add(Me.lblArticulos)
        Me.pnlCaptura.Controls.Add(Me.tbArticulos)
        Me.pnlCaptura.Controls.Add(Me.tbCaptura)
        Me.pnlCaptura.Controls.Add(Me.cboPrecio)
        Me.pnlCaptura.Location = New System.Drawing.Point(0, 112)
        Me.pnlCaptura.Name = "pnlCaptura"
        Me.pnlCaptura.Size = New System.Drawing.Size(1076, 55)
        Me.pnlCaptura.TabIndex = 50
        '
        'tbPUMN
        '
        Me.tbPUMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPUMN.BackColor = System.Drawing.Color.Yellow
        Me.tbPUMN.Enabled = False
        Me.tbPUMN.Location = New System.Drawing.Point(24, 29)
        Me.tbPUMN.Name = "tbPUMN"
        Me.tbPUMN.Size = New System.Drawing.Size(17, 20)
        Me.tbPUMN.TabIndex = 91
        Me.tbPUMN.Text = "0"
        Me.tbPUMN.Visible = False
        '
        'lblCaptura
        '
        Me.lblCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCaptura.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptura.Location = New System.Drawing.Point(6, 4)
        Me.lblCaptura.Name = "lblCaptura"
        Me.lblCaptura.Size = New System.Drawing.Size(1064, 17)
        Me.lblCaptura.TabIndex = 63
        '
        'tbPUME
        '
        Me.tbPUME.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPUME.BackColor = System.Drawing.Color.Yellow
        Me.tbPUME.Enabled = False
        Me.tbPUME.Location = New System.Drawing.Point(6, 29)
        Me.tbPUME.Name = "tbPUME"
        Me.tbPUME.Size = New System.Drawing.Size(17, 20)
        Me.tbPUME.TabIndex = 90
        Me.tbPUME.Text = "0"
        Me.tbPUME.Visible = False
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistros.Location = New System.Drawing.Point(954, 31)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(59, 15)
        Me.lblRegistros.TabIndex = 57
        Me.lblRegistros.Text = "Registros"
        '
        'tbRegistros
        '
        Me.tbRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRegistros.Location = New System.Drawing.Point(1016, 28)
        Me.tbRegistros.MaxLength = 7
        Me.tbRegistros.Name = "tbRegistros"
        Me.tbRegistros.ReadOnly = True
        Me.tbRegistros.Size = New System.Drawing.Size(55, 21)
        Me.tbRegistros.TabIndex = 56
        Me.tbRegistros.TabStop = False
        '
        'lblArticulos
        '
        Me.lblArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArticulos.AutoSize = True
        Me.lblArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticulos.Location = New System.Drawing.Point(845, 31)
        Me.lblArticulos.Name = "lblArticulos"
        Me.lblArticulos.Size = New System.Drawing.Size(53, 15)
        Me.lblArticulos.TabIndex = 55
        Me.lblArticulos.Text = "Articulos"
        '
        'tbArticulos
        '
        Me.tbArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbArticulos.Location = New System.Drawing.Point(905, 28)
        Me.tbArticulos.MaxLength = 7
        Me.tbArticulos.Name = "tbArticulos"
        Me.tbArticulos.ReadOnly = True
        Me.tbArticulos.Size = New System.Drawing.Size(46, 21)
        Me.tbArticulos.TabIndex = 29
        Me.tbArticulos.TabStop = False
        '
        'tbCaptura
        '
        Me.tbCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCaptura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCaptura.Location = New System.Drawing.Point(6, 25)
        Me.tbCaptura.Name = "tbCaptura"
        Me.tbCaptura.Size = New System.Drawing.Size(836, 26)
        Me.tbCaptura.TabIndex = 27
        '
        'cboPrecio
        '
        Me.cboPrecio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrecio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboPrecio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPrecio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrecio.FormattingEnabled = True
        Me.cboPrecio.Location = New System.Drawing.Point(6, 26)
        Me.cboPrecio.Name = "cboPrecio"
        Me.cboPrecio.Size = New System.Drawing.Size(836, 23)
        Me.cboPrecio.TabIndex = 54
        '
        'dgvCaja
        '
        Me.dgvCaja.AllowUserToAddRows = False
        Me.dgvCaja.AllowUserToDeleteRows = False
        Me.dgvCaja.AllowUserToOrderColumns = True
        Me.dgvCaja.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCaja.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCaja.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCaja.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCaja.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCaja.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCaja.Location = New System.Drawing.Point(1, 3)
        Me.dgvCaja.Name = "dgvCaja"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCaja.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCaja.RowHeadersWidth = 51
        Me.dgvCaja.Size = New System.Drawing.Size(1076, 106)
        Me.dgvCaja.TabIndex = 51
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Enabled = False
        Me.btnAceptar.Location = New System.Drawing.Point(1004, 168)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(71, 66)
        Me.btnAceptar.TabIndex = 62
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbIdCompraD
        '
        Me.tbIdCompraD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraD.Enabled = False
        Me.tbIdCompraD.Location = New System.Drawing.Point(84, 144)
        Me.tbIdCompraD.Name = "tbIdCompraD"
        Me.tbIdCompraD.Size = New System.Drawing.Size(17, 20)
        Me.tbIdCompraD.TabIndex = 68
        Me.tbIdCompraD.Text = "0"
        Me.tbIdCompraD.Visible = False
        '
        'tbIdCompraE
        '
        Me.tbIdCompraE.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraE.Enabled = False
        Me.tbIdCompraE.Location = New System.Drawing.Point(66, 144)
        Me.tbIdCompraE.Name = "tbIdCompraE"
        Me.tbIdCompraE.Size = New System.Drawing.Size(17, 20)
        Me.tbIdCompraE.TabIndex = 67
        Me.tbIdCompraE.Text = "0"
        Me.tbIdCompraE.Visible = False
        '
        'tbProcesoDeCaptura
        '
        Me.tbProcesoDeCaptura.BackColor = System.Drawing.Color.Yellow
        Me.tbProcesoDeCaptura.Enabled = False
        Me.tbProcesoDeCaptura.Location = New System.Drawing.Point(48, 144)
        Me.tbProcesoDeCaptura.Name = "tbProcesoDeCaptura"
        Me.tbProcesoDeCaptura.Size = New System.Drawing.Size(17, 20)
        Me.tbProcesoDeCaptura.TabIndex = 64
        Me.tbProcesoDeCaptura.Text = "0"
        Me.tbProcesoDeCaptura.Visible = False
        '
        'tbCaja
        '
        Me.tbCaja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbCaja.BackColor = System.Drawing.Color.Yellow
        Me.tbCaja.Enabled = False
        Me.tbCaja.Location = New System.Drawing.Point(21, 172)
        Me.tbCaja.Name = "tbCaja"
        Me.tbCaja.Size = New System.Drawing.Size(17, 20)
        Me.tbCaja.TabIndex = 66
        Me.tbCaja.Text = "0"
        Me.tbCaja.Visible = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacen.BackColor = System.Drawing.Color.Yellow
        Me.tbAlmacen.Enabled = False
        Me.tbAlmacen.Location = New System.Drawing.Point(3, 172)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.Size = New System.Drawing.Size(17, 20)
        Me.tbAlmacen.TabIndex = 65
        Me.tbAlmacen.Text = "0"
        Me.tbAlmacen.Visible = False
        '
        'tbPrecioP
        '
        Me.tbPrecioP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioP.Location = New System.Drawing.Point(450, 181)
        Me.tbPrecioP.MaxLength = 7
        Me.tbPrecioP.Name = "tbPrecioP"
        Me.tbPrecioP.ReadOnly = True
        Me.tbPrecioP.Size = New System.Drawing.Size(124, 23)
        Me.tbPrecioP.TabIndex = 71
        Me.tbPrecioP.TabStop = False
        Me.tbPrecioP.Text = "0.00"
        Me.tbPrecioP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPrecioO
        '
        Me.lblPrecioO.AutoSize = True
        Me.lblPrecioO.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrecioO.Location = New System.Drawing.Point(152, 184)
        Me.lblPrecioO.Name = "lblPrecioO"
        Me.lblPrecioO.Size = New System.Drawing.Size(54, 17)
        Me.lblPrecioO.TabIndex = 70
        Me.lblPrecioO.Text = "Precio"
        '
        'tbPrecioO
        '
        Me.tbPrecioO.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioO.Location = New System.Drawing.Point(211, 181)
        Me.tbPrecioO.MaxLength = 7
        Me.tbPrecioO.Name = "tbPrecioO"
        Me.tbPrecioO.ReadOnly = True
        Me.tbPrecioO.Size = New System.Drawing.Size(132, 23)
        Me.tbPrecioO.TabIndex = 69
        Me.tbPrecioO.TabStop = False
        Me.tbPrecioO.Text = "0.00"
        Me.tbPrecioO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOrigen
        '
        Me.lblOrigen.AutoSize = True
        Me.lblOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrigen.Location = New System.Drawing.Point(89, 184)
        Me.lblOrigen.Name = "lblOrigen"
        Me.lblOrigen.Size = New System.Drawing.Size(57, 17)
        Me.lblOrigen.TabIndex = 73
        Me.lblOrigen.Text = "Origen"
        '
        'tbTotalP
        '
        Me.tbTotalP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalP.Location = New System.Drawing.Point(450, 209)
        Me.tbTotalP.MaxLength = 7
        Me.tbTotalP.Name = "tbTotalP"
        Me.tbTotalP.ReadOnly = True
        Me.tbTotalP.Size = New System.Drawing.Size(124, 23)
        Me.tbTotalP.TabIndex = 76
        Me.tbTotalP.TabStop = False
        Me.tbTotalP.Text = "0.00"
        Me.tbTotalP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalO
        '
        Me.lblTotalO.AutoSize = True
        Me.lblTotalO.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalO.Location = New System.Drawing.Point(152, 212)
        Me.lblTotalO.Name = "lblTotalO"
        Me.lblTotalO.Size = New System.Drawing.Size(45, 17)
        Me.lblTotalO.TabIndex = 75
        Me.lblTotalO.Text = "Total"
        '
        'tbTotalO
        '
        Me.tbTotalO.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalO.Location = New System.Drawing.Point(211, 209)
        Me.tbTotalO.MaxLength = 7
        Me.tbTotalO.Name = "tbTotalO"
        Me.tbTotalO.ReadOnly = True
        Me.tbTotalO.Size = New System.Drawing.Size(132, 23)
        Me.tbTotalO.TabIndex = 74
        Me.tbTotalO.TabStop = False
        Me.tbTotalO.Text = "0.00"
        Me.tbTotalO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEnProceso
        '
        Me.lblEnProceso.AutoSize = True
        Me.lblEnProceso.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnProceso.Location = New System.Drawing.Point(354, 184)
        Me.lblEnProceso.Name = "lblEnProceso"
        Me.lblEnProceso.Size = New System.Drawing.Size(90, 17)
        Me.lblEnProceso.TabIndex = 77
        Me.lblEnProceso.Text = "En proceso"
        '
        'lblDiferencia
        '
        Me.lblDiferencia.AutoSize = True
        Me.lblDiferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiferencia.Location = New System.Drawing.Point(585, 184)
        Me.lblDiferencia.Name = "lblDiferencia"
        Me.lblDiferencia.Size = New System.Drawing.Size(82, 17)
        Me.lblDiferencia.TabIndex = 78
        Me.lblDiferencia.Text = "Diferencia"
        '
        'tbPrecioD
        '
        Me.tbPrecioD.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioD.Location = New System.Drawing.Point(681, 181)
        Me.tbPrecioD.MaxLength = 7
        Me.tbPrecioD.Name = "tbPrecioD"
        Me.tbPrecioD.ReadOnly = True
        Me.tbPrecioD.Size = New System.Drawing.Size(124, 23)
        Me.tbPrecioD.TabIndex = 79
        Me.tbPrecioD.TabStop = False
        Me.tbPrecioD.Text = "0.00"
        Me.tbPrecioD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalD
        '
        Me.tbTotalD.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalD.Location = New System.Drawing.Point(681, 209)
        Me.tbTotalD.MaxLength = 7
        Me.tbTotalD.Name = "tbTotalD"
        Me.tbTotalD.ReadOnly = True
        Me.tbTotalD.Size = New System.Drawing.Size(124, 23)
        Me.tbTotalD.TabIndex = 80
        Me.tbTotalD.TabStop = False
        Me.tbTotalD.Text = "0.00"
        Me.tbTotalD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNDC
        '
        Me.lblNDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNDC.Location = New System.Drawing.Point(828, 184)
        Me.lblNDC.Name = "lblNDC"
        Me.lblNDC.Size = New System.Drawing.Size(170, 42)
        Me.lblNDC.TabIndex = 81
        Me.lblNDC.Text = "NOTA DE CRÉDITO"
        Me.lblNDC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNDC.Visible = False
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(3, 210)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 87
        Me.pbVideoTutorial.TabStop = False
        '
        'ucCapturarProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.lblNDC)
        Me.Controls.Add(Me.tbTotalD)
        Me.Controls.Add(Me.tbPrecioD)
        Me.Controls.Add(Me.lblDiferencia)
        Me.Controls.Add(Me.lblEnProceso)
        Me.Controls.Add(Me.tbTotalP)
        Me.Controls.Add(Me.lblTotalO)
        Me.Controls.Add(Me.tbTotalO)
        Me.Controls.Add(Me.lblOrigen)
        Me.Controls.Add(Me.tbPrecioP)
        Me.Controls.Add(Me.lblPrecioO)
        Me.Controls.Add(Me.tbPrecioO)
        Me.Controls.Add(Me.tbIdCompraD)
        Me.Controls.Add(Me.tbIdCompraE)
        Me.Controls.Add(Me.tbProcesoDeCaptura)
        Me.Controls.Add(Me.tbCaja)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvCaja)
        Me.Controls.Add(Me.pnlCaptura)
        Me.Name = "ucCapturarProducto"
        Me.Size = New System.Drawing.Size(1079, 238)
        Me.pnlCaptura.ResumeLayout(False)
        Me.pnlCaptura.PerformLayout()
        CType(Me.dgvCaja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
