Partial Class ucSubDividirProducto
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSubDividirProducto))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbImpTraMN = New System.Windows.Forms.TextBox()
        Me.tbImpRetMN = New System.Windows.Forms.TextBox()
        Me.tbSubTotalMN = New System.Windows.Forms.TextBox()
        Me.pnlPedidoSurtido = New System.Windows.Forms.Panel()
        Me.dtpFechaPedido = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dtpFechaSurtido = New System.Windows.Forms.DateTimePicker()
        Me.pnlDocumento = New System.Windows.Forms.Panel()
        Me.tbDocumento = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgvImpRet = New System.Windows.Forms.DataGridView()
        Me.dgvIRSecuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIRBase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIRImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIRFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIRTasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIRImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIRClaveImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbTotalMN = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbPiezasApartado = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbPiezasExistencia = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tbPiezasRInventario = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbPiezasAInventario = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbPiezasDCliente = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tbPiezasVendidas = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbPiezasDProveedor = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbPiezasSurtidas = New System.Windows.Forms.TextBox()
        Me.btnBorraTodo = New System.Windows.Forms.Button()
        Me.btnAgregarProducto = New System.Windows.Forms.Button()
        Me.tbProveedorNombre = New System.Windows.Forms.TextBox()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.tcInformacion = New System.Windows.Forms.TabControl()
        Me.tpDetalleDeProductos = New System.Windows.Forms.TabPage()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSecuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPresentacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvContenido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoRMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoTMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvModificar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblCargandoInformacion = New System.Windows.Forms.Label()
        Me.tcImpuestos = New System.Windows.Forms.TabControl()
        Me.tpTraslados = New System.Windows.Forms.TabPage()
        Me.dgvImpuestosT = New System.Windows.Forms.DataGridView()
        Me.dgtIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgtImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtRangoOFijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtValorMinimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtValorMaximo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtLOF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtObjetoImp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtRegimenAplica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtValorCalculado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbTotImpTra = New System.Windows.Forms.TextBox()
        Me.tpRetenciones = New System.Windows.Forms.TabPage()
        Me.dgvImpuestosR = New System.Windows.Forms.DataGridView()
        Me.dgrIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgrImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrRangoOFijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrValorMinimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrValorMaximo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrLOF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrObjetoImp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrRegimenAplica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrValorCalculado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbTotImpRet = New System.Windows.Forms.TextBox()
        Me.tpCalendarioDePagos = New System.Windows.Forms.TabPage()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.dgvNPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaProgramada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteProgramado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImportePagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvConsultarIP = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tbAPC = New System.Windows.Forms.TextBox()
        Me.tbFDP = New System.Windows.Forms.TextBox()
        Me.tbMDP = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.tbAPartirDe = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.tbAnticipoDelPago = New System.Windows.Forms.TextBox()
        Me.tbAPagarCada = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tbAbonos = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.tbCreditoPor = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.tbFormaDePago = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tbMetodoDePago = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tbTotalAPagar = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.tbIdCompraEA = New System.Windows.Forms.TextBox()
        Me.lblCompraEA = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvImpTra = New System.Windows.Forms.DataGridView()
        Me.dgvITSecuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvITBase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvITImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvITFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvITTasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvITImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvITClaveImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvITPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlRemision = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbNotaORemision = New System.Windows.Forms.TextBox()
        Me.pnlFactura = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbSFactura = New System.Windows.Forms.TextBox()
        Me.tbNFactura = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbProductoDescripcion = New System.Windows.Forms.TextBox()
        Me.tbCantidad = New System.Windows.Forms.TextBox()
        Me.tbCostoMN = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.tbProducto = New System.Windows.Forms.TextBox()
        Me.tbIdCompraEO = New System.Windows.Forms.TextBox()
        Me.tbIdCompraDO = New System.Windows.Forms.TextBox()
        Me.tbIdCompraER = New System.Windows.Forms.TextBox()
        Me.lblCompraER = New System.Windows.Forms.Label()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPedidoSurtido.SuspendLayout()
        Me.pnlDocumento.SuspendLayout()
        CType(Me.dgvImpRet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcInformacion.SuspendLayout()
        Me.tpDetalleDeProductos.SuspendLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcImpuestos.SuspendLayout()
        Me.tpTraslados.SuspendLayout()
        CType(Me.dgvImpuestosT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRetenciones.SuspendLayout()
        CType(Me.dgvImpuestosR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCalendarioDePagos.SuspendLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvImpTra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRemision.SuspendLayout()
        Me.pnlFactura.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(993, 77)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 156
        Me.pbVideoTutorial.TabStop = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(875, 409)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, gp_ImpuestoRMN)
        Me.Label11.TabIndex = 133
        Me.Label11.Text = "M.N."
        '
        'tbImpTraMN
        '
        Me.tbImpTraMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbImpTraMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImpTraMN.Location = New System.Drawing.Point(848, 467)
        Me.tbImpTraMN.Name = "tbImpTraMN"
        Me.tbImpTraMN.ReadOnly = True
        Me.tbImpTraMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbImpTraMN.TabIndex = 137
        Me.tbImpTraMN.TabStop = False
        Me.tbImpTraMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbImpRetMN
        '
        Me.tbImpRetMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbImpRetMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImpRetMN.Location = New System.Drawing.Point(848, 446)
        Me.tbImpRetMN.Name = "tbImpRetMN"
        Me.tbImpRetMN.ReadOnly = True
        Me.tbImpRetMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbImpRetMN.TabIndex = 136
        Me.tbImpRetMN.TabStop = False
        Me.tbImpRetMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSubTotalMN
        '
        Me.tbSubTotalMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSubTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotalMN.Location = New System.Drawing.Point(848, 425)
        Me.tbSubTotalMN.Name = "tbSubTotalMN"
        Me.tbSubTotalMN.ReadOnly = True
        Me.tbSubTotalMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbSubTotalMN.TabIndex = 134
        Me.tbSubTotalMN.TabStop = False
        Me.tbSubTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlPedidoSurtido
        '
        Me.pnlPedidoSurtido.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlPedidoSurtido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPedidoSurtido.Controls.Add(Me.dtpFechaPedido)
        Me.pnlPedidoSurtido.Controls.Add(Me.Label12)
        Me.pnlPedidoSurtido.Controls.Add(Me.Label15)
        Me.pnlPedidoSurtido.Controls.Add(Me.dtpFechaSurtido)
        Me.pnlPedidoSurtido.Location = New System.Drawing.Point(731, 54)
        Me.pnlPedidoSurtido.Name = "pnlPedidoSurtido"
        Me.pnlPedidoSurtido.Size = New System.Drawing.Size(147, 48)
        Me.pnlPedidoSurtido.TabIndex = 101
        '
        'dtpFechaPedido
        '
        Me.dtpFechaPedido.Enabled = False
        Me.dtpFechaPedido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaPedido.Location = New System.Drawing.Point(52, 2)
        Me.dtpFechaPedido.Name = "dtpFechaPedido"
        Me.dtpFechaPedido.Size = New System.Drawing.Size(90, gp_Borrar)
        Me.dtpFechaPedido.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, gp_ImpuestoTMN)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Pedido"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(2, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, gp_ImpuestoRMN)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Surtido"
        '
        'dtpFechaSurtido
        '
        Me.dtpFechaSurtido.Enabled = False
        Me.dtpFechaSurtido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaSurtido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaSurtido.Location = New System.Drawing.Point(52, 25)
        Me.dtpFechaSurtido.Name = "dtpFechaSurtido"
        Me.dtpFechaSurtido.Size = New System.Drawing.Size(90, gp_Borrar)
        Me.dtpFechaSurtido.TabIndex = 5
        '
        'pnlDocumento
        '
        Me.pnlDocumento.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlDocumento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDocumento.Controls.Add(Me.tbDocumento)
        Me.pnlDocumento.Controls.Add(Me.Label4)
        Me.pnlDocumento.Location = New System.Drawing.Point(97, 54)
        Me.pnlDocumento.Name = "pnlDocumento"
        Me.pnlDocumento.Size = New System.Drawing.Size(200, 48)
        Me.pnlDocumento.TabIndex = 89
        '
        'tbDocumento
        '
        Me.tbDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDocumento.Location = New System.Drawing.Point(3, gp_ClaveSAT)
        Me.tbDocumento.MaxLength = gp_Borrar
        Me.tbDocumento.Name = "tbDocumento"
        Me.tbDocumento.ReadOnly = True
        Me.tbDocumento.Size = New System.Drawing.Size(190, gp_Columnas)
        Me.tbDocumento.TabIndex = gp_PrecioMN
        Me.tbDocumento.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, gp_ImpuestoRMN)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Documento"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(942, 458)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 73)
        Me.btnAceptar.TabIndex = 155
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dgvImpRet
        '
        Me.dgvImpRet.AllowUserToAddRows = False
        Me.dgvImpRet.AllowUserToDeleteRows = False
        Me.dgvImpRet.AllowUserToOrderColumns = True
        Me.dgvImpRet.AllowUserToResizeRows = False
        Me.dgvImpRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvImpRet.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpRet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpRet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIRSecuencia, Me.dgvIRBase, Me.dgvIRImpuesto, Me.dgvIRFactor, Me.dgvIRTasaOCuota, Me.dgvIRImporte, Me.dgvIRClaveImpuesto, Me.dgvPorcentaje})
        Me.dgvImpRet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpRet.Location = New System.Drawing.Point(195, 449)
        Me.dgvImpRet.Name = "dgvImpRet"
        Me.dgvImpRet.Size = New System.Drawing.Size(58, 82)
        Me.dgvImpRet.TabIndex = 121
        Me.dgvImpRet.Visible = False
        '
        'dgvIRSecuencia
        '
        Me.dgvIRSecuencia.HeaderText = "Secuencia"
        Me.dgvIRSecuencia.Name = "dgvIRSecuencia"
        Me.dgvIRSecuencia.ReadOnly = True
        Me.dgvIRSecuencia.Width = 83
        '
        'dgvIRBase
        '
        Me.dgvIRBase.HeaderText = "Base"
        Me.dgvIRBase.Name = "dgvIRBase"
        Me.dgvIRBase.ReadOnly = True
        Me.dgvIRBase.Width = 56
        '
        'dgvIRImpuesto
        '
        Me.dgvIRImpuesto.HeaderText = "Impuesto"
        Me.dgvIRImpuesto.Name = "dgvIRImpuesto"
        Me.dgvIRImpuesto.ReadOnly = True
        Me.dgvIRImpuesto.Width = 75
        '
        'dgvIRFactor
        '
        Me.dgvIRFactor.HeaderText = "Factor"
        Me.dgvIRFactor.Name = "dgvIRFactor"
        Me.dgvIRFactor.ReadOnly = True
        Me.dgvIRFactor.Width = 62
        '
        'dgvIRTasaOCuota
        '
        Me.dgvIRTasaOCuota.HeaderText = "TasaOCuota"
        Me.dgvIRTasaOCuota.Name = "dgvIRTasaOCuota"
        Me.dgvIRTasaOCuota.ReadOnly = True
        Me.dgvIRTasaOCuota.Width = 92
        '
        'dgvIRImporte
        '
        Me.dgvIRImporte.HeaderText = "Importe"
        Me.dgvIRImporte.Name = "dgvIRImporte"
        Me.dgvIRImporte.ReadOnly = True
        Me.dgvIRImporte.Width = 67
        '
        'dgvIRClaveImpuesto
        '
        Me.dgvIRClaveImpuesto.HeaderText = "ClaveImpuesto"
        Me.dgvIRClaveImpuesto.Name = "dgvIRClaveImpuesto"
        Me.dgvIRClaveImpuesto.ReadOnly = True
        Me.dgvIRClaveImpuesto.Width = 102
        '
        'dgvPorcentaje
        '
        Me.dgvPorcentaje.HeaderText = "Porcentaje"
        Me.dgvPorcentaje.Name = "dgvPorcentaje"
        Me.dgvPorcentaje.ReadOnly = True
        Me.dgvPorcentaje.Width = 83
        '
        'tbTotalMN
        '
        Me.tbTotalMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalMN.Location = New System.Drawing.Point(848, 505)
        Me.tbTotalMN.Name = "tbTotalMN"
        Me.tbTotalMN.ReadOnly = True
        Me.tbTotalMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalMN.TabIndex = 142
        Me.tbTotalMN.TabStop = False
        Me.tbTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(773, 508)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, gp_ImpuestoRMN)
        Me.Label29.TabIndex = 139
        Me.Label29.Text = "Total"
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(769, 470)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, gp_ImpuestoRMN)
        Me.Label27.TabIndex = 130
        Me.Label27.Text = "Total Imp. Tra."
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(769, 449)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, gp_ImpuestoRMN)
        Me.Label26.TabIndex = 128
        Me.Label26.Text = "Total Imp. Ret."
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(769, 428)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, gp_ImpuestoRMN)
        Me.Label24.TabIndex = 123
        Me.Label24.Text = "Sub Total"
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(192, 428)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(99, gp_ImpuestoRMN)
        Me.Label22.TabIndex = 119
        Me.Label22.Text = "Piezas Apartado"
        '
        'tbPiezasApartado
        '
        Me.tbPiezasApartado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasApartado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasApartado.Location = New System.Drawing.Point(300, 425)
        Me.tbPiezasApartado.Name = "tbPiezasApartado"
        Me.tbPiezasApartado.ReadOnly = True
        Me.tbPiezasApartado.Size = New System.Drawing.Size(76, gp_Borrar)
        Me.tbPiezasApartado.TabIndex = 120
        Me.tbPiezasApartado.TabStop = False
        Me.tbPiezasApartado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(192, 407)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(106, gp_ImpuestoRMN)
        Me.Label23.TabIndex = 117
        Me.Label23.Text = "Piezas Existencia"
        '
        'tbPiezasExistencia
        '
        Me.tbPiezasExistencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasExistencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasExistencia.Location = New System.Drawing.Point(300, 404)
        Me.tbPiezasExistencia.Name = "tbPiezasExistencia"
        Me.tbPiezasExistencia.ReadOnly = True
        Me.tbPiezasExistencia.Size = New System.Drawing.Size(76, gp_Borrar)
        Me.tbPiezasExistencia.TabIndex = 118
        Me.tbPiezasExistencia.TabStop = False
        Me.tbPiezasExistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(5, 512)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(102, gp_ImpuestoRMN)
        Me.Label21.TabIndex = 115
        Me.Label21.Text = "Piezas R. Inventario"
        '
        'tbPiezasRInventario
        '
        Me.tbPiezasRInventario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasRInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasRInventario.Location = New System.Drawing.Point(113, 509)
        Me.tbPiezasRInventario.Name = "tbPiezasRInventario"
        Me.tbPiezasRInventario.ReadOnly = True
        Me.tbPiezasRInventario.Size = New System.Drawing.Size(76, gp_Borrar)
        Me.tbPiezasRInventario.TabIndex = 116
        Me.tbPiezasRInventario.TabStop = False
        Me.tbPiezasRInventario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(5, 491)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, gp_ImpuestoRMN)
        Me.Label20.TabIndex = 113
        Me.Label20.Text = "Piezas A. Inventario"
        '
        'tbPiezasAInventario
        '
        Me.tbPiezasAInventario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasAInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasAInventario.Location = New System.Drawing.Point(113, 488)
        Me.tbPiezasAInventario.Name = "tbPiezasAInventario"
        Me.tbPiezasAInventario.ReadOnly = True
        Me.tbPiezasAInventario.Size = New System.Drawing.Size(76, gp_Borrar)
        Me.tbPiezasAInventario.TabIndex = 114
        Me.tbPiezasAInventario.TabStop = False
        Me.tbPiezasAInventario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(5, 470)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(87, gp_ImpuestoRMN)
        Me.Label19.TabIndex = 111
        Me.Label19.Text = "Piezas D. Cliente"
        '
        'tbPiezasDCliente
        '
        Me.tbPiezasDCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasDCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasDCliente.Location = New System.Drawing.Point(113, 467)
        Me.tbPiezasDCliente.Name = "tbPiezasDCliente"
        Me.tbPiezasDCliente.ReadOnly = True
        Me.tbPiezasDCliente.Size = New System.Drawing.Size(76, gp_Borrar)
        Me.tbPiezasDCliente.TabIndex = 112
        Me.tbPiezasDCliente.TabStop = False
        Me.tbPiezasDCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(5, 449)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, gp_ImpuestoRMN)
        Me.Label18.TabIndex = 109
        Me.Label18.Text = "Piezas Vendidas"
        '
        'tbPiezasVendidas
        '
        Me.tbPiezasVendidas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasVendidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasVendidas.Location = New System.Drawing.Point(113, 446)
        Me.tbPiezasVendidas.Name = "tbPiezasVendidas"
        Me.tbPiezasVendidas.ReadOnly = True
        Me.tbPiezasVendidas.Size = New System.Drawing.Size(76, gp_Borrar)
        Me.tbPiezasVendidas.TabIndex = 110
        Me.tbPiezasVendidas.TabStop = False
        Me.tbPiezasVendidas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(5, 428)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, gp_ImpuestoRMN)
        Me.Label17.TabIndex = 107
        Me.Label17.Text = "Piezas D. Proveedor"
        '
        'tbPiezasDProveedor
        '
        Me.tbPiezasDProveedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasDProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasDProveedor.Location = New System.Drawing.Point(113, 425)
        Me.tbPiezasDProveedor.Name = "tbPiezasDProveedor"
        Me.tbPiezasDProveedor.ReadOnly = True
        Me.tbPiezasDProveedor.Size = New System.Drawing.Size(76, gp_Borrar)
        Me.tbPiezasDProveedor.TabIndex = 108
        Me.tbPiezasDProveedor.TabStop = False
        Me.tbPiezasDProveedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 407)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, gp_ImpuestoRMN)
        Me.Label16.TabIndex = 105
        Me.Label16.Text = "Piezas Surtidas"
        '
        'tbPiezasSurtidas
        '
        Me.tbPiezasSurtidas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasSurtidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasSurtidas.Location = New System.Drawing.Point(113, 404)
        Me.tbPiezasSurtidas.Name = "tbPiezasSurtidas"
        Me.tbPiezasSurtidas.ReadOnly = True
        Me.tbPiezasSurtidas.Size = New System.Drawing.Size(76, gp_Borrar)
        Me.tbPiezasSurtidas.TabIndex = 106
        Me.tbPiezasSurtidas.TabStop = False
        Me.tbPiezasSurtidas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnBorraTodo
        '
        Me.btnBorraTodo.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnBorraTodo.Image = CType(resources.GetObject("btnBorraTodo.Image"), System.Drawing.Image)
        Me.btnBorraTodo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBorraTodo.Location = New System.Drawing.Point(5, 248)
        Me.btnBorraTodo.Name = "btnBorraTodo"
        Me.btnBorraTodo.Size = New System.Drawing.Size(88, 49)
        Me.btnBorraTodo.TabIndex = 103
        Me.btnBorraTodo.Text = "Borra todo"
        Me.btnBorraTodo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBorraTodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBorraTodo.UseVisualStyleBackColor = False
        '
        'btnAgregarProducto
        '
        Me.btnAgregarProducto.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnAgregarProducto.Image = CType(resources.GetObject("btnAgregarProducto.Image"), System.Drawing.Image)
        Me.btnAgregarProducto.Location = New System.Drawing.Point(5, 200)
        Me.btnAgregarProducto.Name = "btnAgregarProducto"
        Me.btnAgregarProducto.Size = New System.Drawing.Size(88, 49)
        Me.btnAgregarProducto.TabIndex = 102
        Me.btnAgregarProducto.Text = "Agrega"
        Me.btnAgregarProducto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregarProducto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAgregarProducto.UseVisualStyleBackColor = False
        '
        'tbProveedorNombre
        '
        Me.tbProveedorNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbProveedorNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProveedorNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedorNombre.Location = New System.Drawing.Point(150, 31)
        Me.tbProveedorNombre.Name = "tbProveedorNombre"
        Me.tbProveedorNombre.ReadOnly = True
        Me.tbProveedorNombre.Size = New System.Drawing.Size(676, gp_Columnas)
        Me.tbProveedorNombre.TabIndex = 86
        Me.tbProveedorNombre.TabStop = False
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(97, 31)
        Me.tbProveedor.MaxLength = 7
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.ReadOnly = True
        Me.tbProveedor.Size = New System.Drawing.Size(50, gp_Columnas)
        Me.tbProveedor.TabIndex = 85
        Me.tbProveedor.TabStop = False
        '
        'tcInformacion
        '
        Me.tcInformacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcInformacion.Controls.Add(Me.tpDetalleDeProductos)
        Me.tcInformacion.Controls.Add(Me.tpCalendarioDePagos)
        Me.tcInformacion.Location = New System.Drawing.Point(97, 162)
        Me.tcInformacion.Name = "tcInformacion"
        Me.tcInformacion.SelectedIndex = 0
        Me.tcInformacion.Size = New System.Drawing.Size(921, 240)
        Me.tcInformacion.TabIndex = 104
        '
        'tpDetalleDeProductos
        '
        Me.tpDetalleDeProductos.Controls.Add(Me.dgvProductos)
        Me.tpDetalleDeProductos.Controls.Add(Me.lblCargandoInformacion)
        Me.tpDetalleDeProductos.Controls.Add(Me.tcImpuestos)
        Me.tpDetalleDeProductos.Location = New System.Drawing.Point(4, 22)
        Me.tpDetalleDeProductos.Name = "tpDetalleDeProductos"
        Me.tpDetalleDeProductos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDetalleDeProductos.Size = New System.Drawing.Size(913, 214)
        Me.tpDetalleDeProductos.TabIndex = 0
        Me.tpDetalleDeProductos.Text = "Detalle de productos"
        Me.tpDetalleDeProductos.UseVisualStyleBackColor = True
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraD, Me.dgvSecuencia, Me.dgvCantidad, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPresentacion, Me.dgvContenido, Me.dgvCveUnidad, Me.dgvUnidad, Me.dgvPrecio, Me.dgvPrecioMN, Me.dgvDescuento, Me.dgvImpuestoR, Me.dgvImpuestoRMN, Me.dgvImpuestoT, Me.dgvImpuestoTMN, Me.dgvTotal, Me.dgvTotalMN, Me.dgvClaveProdServ, Me.dgvModificar, Me.dgvBorrar})
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(6, 3)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(622, 208)
        Me.dgvProductos.TabIndex = 0
        '
        'dgvIdCompraD
        '
        Me.dgvIdCompraD.HeaderText = "IdCompraD"
        Me.dgvIdCompraD.Name = "dgvIdCompraD"
        Me.dgvIdCompraD.ReadOnly = True
        Me.dgvIdCompraD.Visible = False
        Me.dgvIdCompraD.Width = 85
        '
        'dgvSecuencia
        '
        Me.dgvSecuencia.HeaderText = "Secuencia"
        Me.dgvSecuencia.Name = "dgvSecuencia"
        Me.dgvSecuencia.ReadOnly = True
        Me.dgvSecuencia.Visible = False
        Me.dgvSecuencia.Width = 83
        '
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Width = 74
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 75
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvPresentacion
        '
        Me.dgvPresentacion.HeaderText = "Presentacion"
        Me.dgvPresentacion.Name = "dgvPresentacion"
        Me.dgvPresentacion.ReadOnly = True
        Me.dgvPresentacion.Visible = False
        Me.dgvPresentacion.Width = 94
        '
        'dgvContenido
        '
        Me.dgvContenido.HeaderText = "Contenido"
        Me.dgvContenido.Name = "dgvContenido"
        Me.dgvContenido.ReadOnly = True
        Me.dgvContenido.Visible = False
        Me.dgvContenido.Width = 80
        '
        'dgvCveUnidad
        '
        Me.dgvCveUnidad.HeaderText = "Cve. Unidad"
        Me.dgvCveUnidad.Name = "dgvCveUnidad"
        Me.dgvCveUnidad.ReadOnly = True
        Me.dgvCveUnidad.Width = 91
        '
        'dgvUnidad
        '
        Me.dgvUnidad.HeaderText = "Unidad"
        Me.dgvUnidad.Name = "dgvUnidad"
        Me.dgvUnidad.ReadOnly = True
        Me.dgvUnidad.Visible = False
        Me.dgvUnidad.Width = 66
        '
        'dgvPrecio
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvPrecio.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPrecio.HeaderText = "Precio"
        Me.dgvPrecio.Name = "dgvPrecio"
        Me.dgvPrecio.ReadOnly = True
        Me.dgvPrecio.Width = 62
        '
        'dgvPrecioMN
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgvPrecioMN.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPrecioMN.HeaderText = "PrecioMN"
        Me.dgvPrecioMN.Name = "dgvPrecioMN"
        Me.dgvPrecioMN.ReadOnly = True
        Me.dgvPrecioMN.Width = 79
        '
        'dgvDescuento
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.NullValue = "0"
        Me.dgvDescuento.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDescuento.HeaderText = "Descuento"
        Me.dgvDescuento.Name = "dgvDescuento"
        Me.dgvDescuento.ReadOnly = True
        Me.dgvDescuento.Width = 84
        '
        'dgvImpuestoR
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvImpuestoR.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvImpuestoR.HeaderText = "Imp. Ret."
        Me.dgvImpuestoR.Name = "dgvImpuestoR"
        Me.dgvImpuestoR.ReadOnly = True
        Me.dgvImpuestoR.Visible = False
        Me.dgvImpuestoR.Width = 75
        '
        'dgvImpuestoRMN
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvImpuestoRMN.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvImpuestoRMN.HeaderText = "Imp.Ret.MN"
        Me.dgvImpuestoRMN.Name = "dgvImpuestoRMN"
        Me.dgvImpuestoRMN.ReadOnly = True
        Me.dgvImpuestoRMN.Visible = False
        Me.dgvImpuestoRMN.Width = 89
        '
        'dgvImpuestoT
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgvImpuestoT.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvImpuestoT.HeaderText = "Imp. Tra."
        Me.dgvImpuestoT.Name = "dgvImpuestoT"
        Me.dgvImpuestoT.ReadOnly = True
        Me.dgvImpuestoT.Visible = False
        Me.dgvImpuestoT.Width = 74
        '
        'dgvImpuestoTMN
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgvImpuestoTMN.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvImpuestoTMN.HeaderText = "Imp.Tra.MN"
        Me.dgvImpuestoTMN.Name = "dgvImpuestoTMN"
        Me.dgvImpuestoTMN.ReadOnly = True
        Me.dgvImpuestoTMN.Visible = False
        Me.dgvImpuestoTMN.Width = 88
        '
        'dgvTotal
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvTotal.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvTotal.HeaderText = "Total"
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.Width = 56
        '
        'dgvTotalMN
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgvTotalMN.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvTotalMN.HeaderText = "TotalMN"
        Me.dgvTotalMN.Name = "dgvTotalMN"
        Me.dgvTotalMN.ReadOnly = True
        Me.dgvTotalMN.Width = 73
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "Clave SAT"
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Width = 83
        '
        'dgvModificar
        '
        Me.dgvModificar.HeaderText = "Modificar"
        Me.dgvModificar.Name = "dgvModificar"
        Me.dgvModificar.Width = 56
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'lblCargandoInformacion
        '
        Me.lblCargandoInformacion.AutoSize = True
        Me.lblCargandoInformacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargandoInformacion.Location = New System.Drawing.Point(0, 0)
        Me.lblCargandoInformacion.Name = "lblCargandoInformacion"
        Me.lblCargandoInformacion.Size = New System.Drawing.Size(282, 22)
        Me.lblCargandoInformacion.TabIndex = 74
        Me.lblCargandoInformacion.Text = "CARGANDO INFORMACIÓN..."
        '
        'tcImpuestos
        '
        Me.tcImpuestos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcImpuestos.Controls.Add(Me.tpTraslados)
        Me.tcImpuestos.Controls.Add(Me.tpRetenciones)
        Me.tcImpuestos.Location = New System.Drawing.Point(628, 3)
        Me.tcImpuestos.Name = "tcImpuestos"
        Me.tcImpuestos.SelectedIndex = 0
        Me.tcImpuestos.Size = New System.Drawing.Size(285, 208)
        Me.tcImpuestos.TabIndex = 1
        '
        'tpTraslados
        '
        Me.tpTraslados.Controls.Add(Me.dgvImpuestosT)
        Me.tpTraslados.Controls.Add(Me.tbTotImpTra)
        Me.tpTraslados.Location = New System.Drawing.Point(4, 22)
        Me.tpTraslados.Name = "tpTraslados"
        Me.tpTraslados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTraslados.Size = New System.Drawing.Size(277, 182)
        Me.tpTraslados.TabIndex = 0
        Me.tpTraslados.Text = "Traslados"
        Me.tpTraslados.UseVisualStyleBackColor = True
        '
        'dgvImpuestosT
        '
        Me.dgvImpuestosT.AllowUserToAddRows = False
        Me.dgvImpuestosT.AllowUserToDeleteRows = False
        Me.dgvImpuestosT.AllowUserToOrderColumns = True
        Me.dgvImpuestosT.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvImpuestosT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvImpuestosT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpuestosT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpuestosT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgtIncluir, Me.dgtImpuesto, Me.dgtPorcentaje, Me.dgtDescripcion, Me.dgtRangoOFijo, Me.dgtValorMinimo, Me.dgtValorMaximo, Me.dgtFactor, Me.dgtLOF, Me.dgtObjetoImp, Me.dgtRegimenAplica, Me.dgtValorCalculado})
        Me.dgvImpuestosT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpuestosT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpuestosT.Location = New System.Drawing.Point(3, 3)
        Me.dgvImpuestosT.Name = "dgvImpuestosT"
        Me.dgvImpuestosT.Size = New System.Drawing.Size(271, 176)
        Me.dgvImpuestosT.TabIndex = 0
        '
        'dgtIncluir
        '
        Me.dgtIncluir.HeaderText = "Incluir"
        Me.dgtIncluir.Name = "dgtIncluir"
        Me.dgtIncluir.Width = 41
        '
        'dgtImpuesto
        '
        Me.dgtImpuesto.HeaderText = "Impuesto"
        Me.dgtImpuesto.Name = "dgtImpuesto"
        Me.dgtImpuesto.ReadOnly = True
        Me.dgtImpuesto.Visible = False
        '
        'dgtPorcentaje
        '
        Me.dgtPorcentaje.HeaderText = "Porcentaje"
        Me.dgtPorcentaje.Name = "dgtPorcentaje"
        Me.dgtPorcentaje.ReadOnly = True
        Me.dgtPorcentaje.Visible = False
        '
        'dgtDescripcion
        '
        Me.dgtDescripcion.HeaderText = "Descripcion"
        Me.dgtDescripcion.Name = "dgtDescripcion"
        Me.dgtDescripcion.ReadOnly = True
        Me.dgtDescripcion.Width = 88
        '
        'dgtRangoOFijo
        '
        Me.dgtRangoOFijo.HeaderText = "RangoOFijo"
        Me.dgtRangoOFijo.Name = "dgtRangoOFijo"
        Me.dgtRangoOFijo.ReadOnly = True
        Me.dgtRangoOFijo.Visible = False
        '
        'dgtValorMinimo
        '
        Me.dgtValorMinimo.HeaderText = "Valor Minimo"
        Me.dgtValorMinimo.Name = "dgtValorMinimo"
        Me.dgtValorMinimo.ReadOnly = True
        Me.dgtValorMinimo.Visible = False
        '
        'dgtValorMaximo
        '
        Me.dgtValorMaximo.HeaderText = "%"
        Me.dgtValorMaximo.Name = "dgtValorMaximo"
        Me.dgtValorMaximo.ReadOnly = True
        Me.dgtValorMaximo.Width = 40
        '
        'dgtFactor
        '
        Me.dgtFactor.HeaderText = "Factor"
        Me.dgtFactor.Name = "dgtFactor"
        Me.dgtFactor.ReadOnly = True
        Me.dgtFactor.Visible = False
        '
        'dgtLOF
        '
        Me.dgtLOF.HeaderText = "LocalOFederal"
        Me.dgtLOF.Name = "dgtLOF"
        Me.dgtLOF.ReadOnly = True
        Me.dgtLOF.Visible = False
        '
        'dgtObjetoImp
        '
        Me.dgtObjetoImp.HeaderText = "Objeto Imp."
        Me.dgtObjetoImp.Name = "dgtObjetoImp"
        Me.dgtObjetoImp.ReadOnly = True
        Me.dgtObjetoImp.Visible = False
        '
        'dgtRegimenAplica
        '
        Me.dgtRegimenAplica.HeaderText = "Regimen aplica"
        Me.dgtRegimenAplica.Name = "dgtRegimenAplica"
        Me.dgtRegimenAplica.ReadOnly = True
        Me.dgtRegimenAplica.Visible = False
        '
        'dgtValorCalculado
        '
        Me.dgtValorCalculado.HeaderText = "Valor calculado"
        Me.dgtValorCalculado.Name = "dgtValorCalculado"
        Me.dgtValorCalculado.ReadOnly = True
        Me.dgtValorCalculado.Width = 97
        '
        'tbTotImpTra
        '
        Me.tbTotImpTra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotImpTra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotImpTra.Location = New System.Drawing.Point(180, 137)
        Me.tbTotImpTra.Name = "tbTotImpTra"
        Me.tbTotImpTra.ReadOnly = True
        Me.tbTotImpTra.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbTotImpTra.TabIndex = 1
        Me.tbTotImpTra.TabStop = False
        '
        'tpRetenciones
        '
        Me.tpRetenciones.Controls.Add(Me.dgvImpuestosR)
        Me.tpRetenciones.Controls.Add(Me.tbTotImpRet)
        Me.tpRetenciones.Location = New System.Drawing.Point(4, 22)
        Me.tpRetenciones.Name = "tpRetenciones"
        Me.tpRetenciones.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRetenciones.Size = New System.Drawing.Size(277, 182)
        Me.tpRetenciones.TabIndex = 1
        Me.tpRetenciones.Text = "Retenciones"
        Me.tpRetenciones.UseVisualStyleBackColor = True
        '
        'dgvImpuestosR
        '
        Me.dgvImpuestosR.AllowUserToAddRows = False
        Me.dgvImpuestosR.AllowUserToDeleteRows = False
        Me.dgvImpuestosR.AllowUserToOrderColumns = True
        Me.dgvImpuestosR.AllowUserToResizeRows = False
        Me.dgvImpuestosR.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpuestosR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpuestosR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgrIncluir, Me.dgrImpuesto, Me.dgrPorcentaje, Me.dgrDescripcion, Me.dgrRangoOFijo, Me.dgrValorMinimo, Me.dgrValorMaximo, Me.dgrFactor, Me.dgrLOF, Me.dgrObjetoImp, Me.dgrRegimenAplica, Me.dgrValorCalculado})
        Me.dgvImpuestosR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpuestosR.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpuestosR.Location = New System.Drawing.Point(3, 3)
        Me.dgvImpuestosR.Name = "dgvImpuestosR"
        Me.dgvImpuestosR.Size = New System.Drawing.Size(271, 176)
        Me.dgvImpuestosR.TabIndex = 43
        '
        'dgrIncluir
        '
        Me.dgrIncluir.HeaderText = "Incluir"
        Me.dgrIncluir.Name = "dgrIncluir"
        Me.dgrIncluir.Width = 41
        '
        'dgrImpuesto
        '
        Me.dgrImpuesto.HeaderText = "Impuesto"
        Me.dgrImpuesto.Name = "dgrImpuesto"
        Me.dgrImpuesto.ReadOnly = True
        Me.dgrImpuesto.Visible = False
        Me.dgrImpuesto.Width = 75
        '
        'dgrPorcentaje
        '
        Me.dgrPorcentaje.HeaderText = "Porcentaje"
        Me.dgrPorcentaje.Name = "dgrPorcentaje"
        Me.dgrPorcentaje.ReadOnly = True
        Me.dgrPorcentaje.Visible = False
        Me.dgrPorcentaje.Width = 83
        '
        'dgrDescripcion
        '
        Me.dgrDescripcion.HeaderText = "Descripcion"
        Me.dgrDescripcion.Name = "dgrDescripcion"
        Me.dgrDescripcion.ReadOnly = True
        Me.dgrDescripcion.Width = 88
        '
        'dgrRangoOFijo
        '
        Me.dgrRangoOFijo.HeaderText = "RangoOFijo"
        Me.dgrRangoOFijo.Name = "dgrRangoOFijo"
        Me.dgrRangoOFijo.ReadOnly = True
        Me.dgrRangoOFijo.Visible = False
        Me.dgrRangoOFijo.Width = 88
        '
        'dgrValorMinimo
        '
        Me.dgrValorMinimo.HeaderText = "Valor Minimo"
        Me.dgrValorMinimo.Name = "dgrValorMinimo"
        Me.dgrValorMinimo.ReadOnly = True
        Me.dgrValorMinimo.Visible = False
        Me.dgrValorMinimo.Width = 92
        '
        'dgrValorMaximo
        '
        Me.dgrValorMaximo.HeaderText = "%"
        Me.dgrValorMaximo.Name = "dgrValorMaximo"
        Me.dgrValorMaximo.ReadOnly = True
        Me.dgrValorMaximo.Width = 40
        '
        'dgrFactor
        '
        Me.dgrFactor.HeaderText = "Factor"
        Me.dgrFactor.Name = "dgrFactor"
        Me.dgrFactor.ReadOnly = True
        Me.dgrFactor.Visible = False
        Me.dgrFactor.Width = 62
        '
        'dgrLOF
        '
        Me.dgrLOF.HeaderText = "LocalOFederal"
        Me.dgrLOF.Name = "dgrLOF"
        Me.dgrLOF.ReadOnly = True
        Me.dgrLOF.Visible = False
        Me.dgrLOF.Width = 101
        '
        'dgrObjetoImp
        '
        Me.dgrObjetoImp.HeaderText = "Objeto Imp."
        Me.dgrObjetoImp.Name = "dgrObjetoImp"
        Me.dgrObjetoImp.ReadOnly = True
        Me.dgrObjetoImp.Visible = False
        Me.dgrObjetoImp.Width = 86
        '
        'dgrRegimenAplica
        '
        Me.dgrRegimenAplica.HeaderText = "Regimen aplica"
        Me.dgrRegimenAplica.Name = "dgrRegimenAplica"
        Me.dgrRegimenAplica.ReadOnly = True
        Me.dgrRegimenAplica.Visible = False
        Me.dgrRegimenAplica.Width = 105
        '
        'dgrValorCalculado
        '
        Me.dgrValorCalculado.HeaderText = "Valor calculado"
        Me.dgrValorCalculado.Name = "dgrValorCalculado"
        Me.dgrValorCalculado.ReadOnly = True
        Me.dgrValorCalculado.Width = 97
        '
        'tbTotImpRet
        '
        Me.tbTotImpRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotImpRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotImpRet.Location = New System.Drawing.Point(180, 136)
        Me.tbTotImpRet.Name = "tbTotImpRet"
        Me.tbTotImpRet.ReadOnly = True
        Me.tbTotImpRet.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbTotImpRet.TabIndex = 73
        Me.tbTotImpRet.TabStop = False
        '
        'tpCalendarioDePagos
        '
        Me.tpCalendarioDePagos.Controls.Add(Me.dgvPagos)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbAPC)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbFDP)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbMDP)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label42)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbAPartirDe)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label43)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbAnticipoDelPago)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbAPagarCada)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label41)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label40)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbAbonos)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label39)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbCreditoPor)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label38)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbFormaDePago)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label37)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbMetodoDePago)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label36)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbTotalAPagar)
        Me.tpCalendarioDePagos.Location = New System.Drawing.Point(4, 22)
        Me.tpCalendarioDePagos.Name = "tpCalendarioDePagos"
        Me.tpCalendarioDePagos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCalendarioDePagos.Size = New System.Drawing.Size(913, 214)
        Me.tpCalendarioDePagos.TabIndex = 1
        Me.tpCalendarioDePagos.Text = "Calendario de pagos"
        Me.tpCalendarioDePagos.UseVisualStyleBackColor = True
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToOrderColumns = True
        Me.dgvPagos.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvPagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPagos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvNPago, Me.dgvFechaProgramada, Me.dgvImporteProgramado, Me.dgvImportePagado, Me.dgvConsultarIP})
        Me.dgvPagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPagos.Location = New System.Drawing.Point(2, 77)
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.Size = New System.Drawing.Size(836, 129)
        Me.dgvPagos.TabIndex = 102
        '
        'dgvNPago
        '
        Me.dgvNPago.HeaderText = "Núm. Pago"
        Me.dgvNPago.Name = "dgvNPago"
        Me.dgvNPago.ReadOnly = True
        Me.dgvNPago.Width = 85
        '
        'dgvFechaProgramada
        '
        Me.dgvFechaProgramada.HeaderText = "Fecha programada"
        Me.dgvFechaProgramada.Name = "dgvFechaProgramada"
        Me.dgvFechaProgramada.ReadOnly = True
        Me.dgvFechaProgramada.Width = 121
        '
        'dgvImporteProgramado
        '
        Me.dgvImporteProgramado.HeaderText = "Importe programado"
        Me.dgvImporteProgramado.Name = "dgvImporteProgramado"
        Me.dgvImporteProgramado.ReadOnly = True
        Me.dgvImporteProgramado.Width = 126
        '
        'dgvImportePagado
        '
        Me.dgvImportePagado.HeaderText = "Importe pagado"
        Me.dgvImportePagado.Name = "dgvImportePagado"
        Me.dgvImportePagado.ReadOnly = True
        Me.dgvImportePagado.Width = 106
        '
        'dgvConsultarIP
        '
        Me.dgvConsultarIP.HeaderText = "Consultar Informacion"
        Me.dgvConsultarIP.Name = "dgvConsultarIP"
        Me.dgvConsultarIP.Width = 115
        '
        'tbAPC
        '
        Me.tbAPC.BackColor = System.Drawing.Color.Yellow
        Me.tbAPC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAPC.Enabled = False
        Me.tbAPC.Location = New System.Drawing.Point(369, 51)
        Me.tbAPC.MaxLength = 7
        Me.tbAPC.Name = "tbAPC"
        Me.tbAPC.ReadOnly = True
        Me.tbAPC.Size = New System.Drawing.Size(gp_Modificar, gp_Borrar)
        Me.tbAPC.TabIndex = 101
        Me.tbAPC.Visible = False
        '
        'tbFDP
        '
        Me.tbFDP.BackColor = System.Drawing.Color.Yellow
        Me.tbFDP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbFDP.Enabled = False
        Me.tbFDP.Location = New System.Drawing.Point(226, 27)
        Me.tbFDP.MaxLength = 7
        Me.tbFDP.Name = "tbFDP"
        Me.tbFDP.ReadOnly = True
        Me.tbFDP.Size = New System.Drawing.Size(gp_Modificar, gp_Borrar)
        Me.tbFDP.TabIndex = 100
        Me.tbFDP.Visible = False
        '
        'tbMDP
        '
        Me.tbMDP.BackColor = System.Drawing.Color.Yellow
        Me.tbMDP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMDP.Enabled = False
        Me.tbMDP.Location = New System.Drawing.Point(226, 6)
        Me.tbMDP.MaxLength = 7
        Me.tbMDP.Name = "tbMDP"
        Me.tbMDP.ReadOnly = True
        Me.tbMDP.Size = New System.Drawing.Size(gp_Modificar, gp_Borrar)
        Me.tbMDP.TabIndex = 99
        Me.tbMDP.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(564, 54)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(58, gp_ImpuestoRMN)
        Me.Label42.TabIndex = 98
        Me.Label42.Text = "A partir de:"
        '
        'tbAPartirDe
        '
        Me.tbAPartirDe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAPartirDe.Location = New System.Drawing.Point(625, 51)
        Me.tbAPartirDe.Name = "tbAPartirDe"
        Me.tbAPartirDe.ReadOnly = True
        Me.tbAPartirDe.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbAPartirDe.TabIndex = 97
        Me.tbAPartirDe.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(564, 9)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(48, gp_ImpuestoRMN)
        Me.Label43.TabIndex = 96
        Me.Label43.Text = "Anticipo:"
        '
        'tbAnticipoDelPago
        '
        Me.tbAnticipoDelPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnticipoDelPago.Location = New System.Drawing.Point(625, 6)
        Me.tbAnticipoDelPago.Name = "tbAnticipoDelPago"
        Me.tbAnticipoDelPago.ReadOnly = True
        Me.tbAnticipoDelPago.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbAnticipoDelPago.TabIndex = 95
        Me.tbAnticipoDelPago.TabStop = False
        '
        'tbAPagarCada
        '
        Me.tbAPagarCada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAPagarCada.Location = New System.Drawing.Point(369, 51)
        Me.tbAPagarCada.Name = "tbAPagarCada"
        Me.tbAPagarCada.ReadOnly = True
        Me.tbAPagarCada.Size = New System.Drawing.Size(192, gp_Borrar)
        Me.tbAPagarCada.TabIndex = 94
        Me.tbAPagarCada.TabStop = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(290, 54)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(74, gp_ImpuestoRMN)
        Me.Label41.TabIndex = 93
        Me.Label41.Text = "A pagar cada:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(173, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(66, gp_ImpuestoRMN)
        Me.Label40.TabIndex = 92
        Me.Label40.Text = "No. Abonos:"
        '
        'tbAbonos
        '
        Me.tbAbonos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAbonos.Location = New System.Drawing.Point(242, 51)
        Me.tbAbonos.Name = "tbAbonos"
        Me.tbAbonos.ReadOnly = True
        Me.tbAbonos.Size = New System.Drawing.Size(42, gp_Borrar)
        Me.tbAbonos.TabIndex = 91
        Me.tbAbonos.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 54)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(61, gp_ImpuestoRMN)
        Me.Label39.TabIndex = 90
        Me.Label39.Text = "Crédito por:"
        '
        'tbCreditoPor
        '
        Me.tbCreditoPor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCreditoPor.Location = New System.Drawing.Point(80, 51)
        Me.tbCreditoPor.Name = "tbCreditoPor"
        Me.tbCreditoPor.ReadOnly = True
        Me.tbCreditoPor.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbCreditoPor.TabIndex = 89
        Me.tbCreditoPor.TabStop = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(174, 30)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(44, gp_ImpuestoRMN)
        Me.Label38.TabIndex = 87
        Me.Label38.Text = "F. de P."
        '
        'tbFormaDePago
        '
        Me.tbFormaDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFormaDePago.Location = New System.Drawing.Point(226, 27)
        Me.tbFormaDePago.Name = "tbFormaDePago"
        Me.tbFormaDePago.ReadOnly = True
        Me.tbFormaDePago.Size = New System.Drawing.Size(335, gp_Borrar)
        Me.tbFormaDePago.TabIndex = 86
        Me.tbFormaDePago.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(174, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(47, gp_ImpuestoRMN)
        Me.Label37.TabIndex = 85
        Me.Label37.Text = "M. de P."
        '
        'tbMetodoDePago
        '
        Me.tbMetodoDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMetodoDePago.Location = New System.Drawing.Point(226, 6)
        Me.tbMetodoDePago.Name = "tbMetodoDePago"
        Me.tbMetodoDePago.ReadOnly = True
        Me.tbMetodoDePago.Size = New System.Drawing.Size(335, gp_Borrar)
        Me.tbMetodoDePago.TabIndex = 84
        Me.tbMetodoDePago.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(6, 9)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(70, gp_ImpuestoRMN)
        Me.Label36.TabIndex = 83
        Me.Label36.Text = "Total a pagar"
        '
        'tbTotalAPagar
        '
        Me.tbTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagar.Location = New System.Drawing.Point(80, 6)
        Me.tbTotalAPagar.Name = "tbTotalAPagar"
        Me.tbTotalAPagar.ReadOnly = True
        Me.tbTotalAPagar.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalAPagar.TabIndex = 82
        Me.tbTotalAPagar.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(898, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, gp_ImpuestoTMN)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Fecha"
        '
        'dtpFecha
        '
        Me.dtpFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFecha.Enabled = False
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.Location = New System.Drawing.Point(888, 80)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(99, gp_Borrar)
        Me.dtpFecha.TabIndex = 88
        '
        'tbIdCompraEA
        '
        Me.tbIdCompraEA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdCompraEA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdCompraEA.Location = New System.Drawing.Point(919, 4)
        Me.tbIdCompraEA.MaxLength = 7
        Me.tbIdCompraEA.Name = "tbIdCompraEA"
        Me.tbIdCompraEA.ReadOnly = True
        Me.tbIdCompraEA.Size = New System.Drawing.Size(99, 23)
        Me.tbIdCompraEA.TabIndex = 83
        Me.tbIdCompraEA.TabStop = False
        '
        'lblCompraEA
        '
        Me.lblCompraEA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCompraEA.AutoSize = True
        Me.lblCompraEA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompraEA.Location = New System.Drawing.Point(833, 7)
        Me.lblCompraEA.Name = "lblCompraEA"
        Me.lblCompraEA.Size = New System.Drawing.Size(83, gp_TotalMN)
        Me.lblCompraEA.TabIndex = 82
        Me.lblCompraEA.Text = "CompraEA"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(97, 3)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(729, 26)
        Me.tbAlmacenNombre.TabIndex = 81
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, gp_Borrar)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "Almacen"
        '
        'dgvImpTra
        '
        Me.dgvImpTra.AllowUserToAddRows = False
        Me.dgvImpTra.AllowUserToDeleteRows = False
        Me.dgvImpTra.AllowUserToOrderColumns = True
        Me.dgvImpTra.AllowUserToResizeRows = False
        Me.dgvImpTra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvImpTra.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpTra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpTra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvITSecuencia, Me.dgvITBase, Me.dgvITImpuesto, Me.dgvITFactor, Me.dgvITTasaOCuota, Me.dgvITImporte, Me.dgvITClaveImpuesto, Me.dgvITPorcentaje})
        Me.dgvImpTra.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpTra.Location = New System.Drawing.Point(255, 449)
        Me.dgvImpTra.Name = "dgvImpTra"
        Me.dgvImpTra.Size = New System.Drawing.Size(60, 82)
        Me.dgvImpTra.TabIndex = 122
        Me.dgvImpTra.Visible = False
        '
        'dgvITSecuencia
        '
        Me.dgvITSecuencia.HeaderText = "Secuencia"
        Me.dgvITSecuencia.Name = "dgvITSecuencia"
        Me.dgvITSecuencia.ReadOnly = True
        Me.dgvITSecuencia.Width = 83
        '
        'dgvITBase
        '
        Me.dgvITBase.HeaderText = "Base"
        Me.dgvITBase.Name = "dgvITBase"
        Me.dgvITBase.ReadOnly = True
        Me.dgvITBase.Width = 56
        '
        'dgvITImpuesto
        '
        Me.dgvITImpuesto.HeaderText = "Impuesto"
        Me.dgvITImpuesto.Name = "dgvITImpuesto"
        Me.dgvITImpuesto.ReadOnly = True
        Me.dgvITImpuesto.Width = 75
        '
        'dgvITFactor
        '
        Me.dgvITFactor.HeaderText = "Factor"
        Me.dgvITFactor.Name = "dgvITFactor"
        Me.dgvITFactor.ReadOnly = True
        Me.dgvITFactor.Width = 62
        '
        'dgvITTasaOCuota
        '
        Me.dgvITTasaOCuota.HeaderText = "TasaOCuota"
        Me.dgvITTasaOCuota.Name = "dgvITTasaOCuota"
        Me.dgvITTasaOCuota.ReadOnly = True
        Me.dgvITTasaOCuota.Width = 92
        '
        'dgvITImporte
        '
        Me.dgvITImporte.HeaderText = "Importe"
        Me.dgvITImporte.Name = "dgvITImporte"
        Me.dgvITImporte.ReadOnly = True
        Me.dgvITImporte.Width = 67
        '
        'dgvITClaveImpuesto
        '
        Me.dgvITClaveImpuesto.HeaderText = "ClaveImpuesto"
        Me.dgvITClaveImpuesto.Name = "dgvITClaveImpuesto"
        Me.dgvITClaveImpuesto.ReadOnly = True
        Me.dgvITClaveImpuesto.Width = 102
        '
        'dgvITPorcentaje
        '
        Me.dgvITPorcentaje.HeaderText = "Porcentaje"
        Me.dgvITPorcentaje.Name = "dgvITPorcentaje"
        Me.dgvITPorcentaje.ReadOnly = True
        Me.dgvITPorcentaje.Width = 83
        '
        'pnlRemision
        '
        Me.pnlRemision.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlRemision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRemision.Controls.Add(Me.Label5)
        Me.pnlRemision.Controls.Add(Me.tbNotaORemision)
        Me.pnlRemision.Location = New System.Drawing.Point(300, 54)
        Me.pnlRemision.Name = "pnlRemision"
        Me.pnlRemision.Size = New System.Drawing.Size(175, 48)
        Me.pnlRemision.TabIndex = 91
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, gp_ImpuestoRMN)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Nota/Remisión"
        '
        'tbNotaORemision
        '
        Me.tbNotaORemision.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNotaORemision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNotaORemision.Location = New System.Drawing.Point(3, gp_ClaveSAT)
        Me.tbNotaORemision.MaxLength = gp_Borrar
        Me.tbNotaORemision.Name = "tbNotaORemision"
        Me.tbNotaORemision.ReadOnly = True
        Me.tbNotaORemision.Size = New System.Drawing.Size(156, gp_Columnas)
        Me.tbNotaORemision.TabIndex = 1
        Me.tbNotaORemision.TabStop = False
        '
        'pnlFactura
        '
        Me.pnlFactura.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFactura.Controls.Add(Me.Label8)
        Me.pnlFactura.Controls.Add(Me.Label7)
        Me.pnlFactura.Controls.Add(Me.tbSFactura)
        Me.pnlFactura.Controls.Add(Me.tbNFactura)
        Me.pnlFactura.Controls.Add(Me.Label6)
        Me.pnlFactura.Location = New System.Drawing.Point(478, 54)
        Me.pnlFactura.Name = "pnlFactura"
        Me.pnlFactura.Size = New System.Drawing.Size(250, 48)
        Me.pnlFactura.TabIndex = 90
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, gp_ImpuestoRMN)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Factura"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(149, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, gp_ImpuestoRMN)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Folio"
        '
        'tbSFactura
        '
        Me.tbSFactura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSFactura.Location = New System.Drawing.Point(55, gp_ClaveSAT)
        Me.tbSFactura.MaxLength = gp_Borrar
        Me.tbSFactura.Name = "tbSFactura"
        Me.tbSFactura.ReadOnly = True
        Me.tbSFactura.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbSFactura.TabIndex = 2
        Me.tbSFactura.TabStop = False
        '
        'tbNFactura
        '
        Me.tbNFactura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNFactura.Location = New System.Drawing.Point(149, gp_ClaveSAT)
        Me.tbNFactura.MaxLength = gp_Borrar
        Me.tbNFactura.Name = "tbNFactura"
        Me.tbNFactura.ReadOnly = True
        Me.tbNFactura.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbNFactura.TabIndex = 4
        Me.tbNFactura.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(55, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, gp_ImpuestoRMN)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Serie"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 34)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, gp_ImpuestoRMN)
        Me.Label28.TabIndex = 157
        Me.Label28.Text = "Proveedor"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Gold
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbProductoDescripcion)
        Me.Panel1.Controls.Add(Me.tbCantidad)
        Me.Panel1.Controls.Add(Me.tbCostoMN)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.tbProducto)
        Me.Panel1.Location = New System.Drawing.Point(97, 105)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(921, 51)
        Me.Panel1.TabIndex = 158
        '
        'tbProductoDescripcion
        '
        Me.tbProductoDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbProductoDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductoDescripcion.Location = New System.Drawing.Point(157, 26)
        Me.tbProductoDescripcion.MaxLength = gp_Borrar
        Me.tbProductoDescripcion.Name = "tbProductoDescripcion"
        Me.tbProductoDescripcion.ReadOnly = True
        Me.tbProductoDescripcion.Size = New System.Drawing.Size(601, gp_Columnas)
        Me.tbProductoDescripcion.TabIndex = gp_Descuento
        Me.tbProductoDescripcion.TabStop = False
        '
        'tbCantidad
        '
        Me.tbCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCantidad.Location = New System.Drawing.Point(62, 3)
        Me.tbCantidad.MaxLength = gp_Borrar
        Me.tbCantidad.Name = "tbCantidad"
        Me.tbCantidad.ReadOnly = True
        Me.tbCantidad.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbCantidad.TabIndex = gp_PrecioMN
        Me.tbCantidad.TabStop = False
        Me.tbCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbCostoMN
        '
        Me.tbCostoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCostoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCostoMN.Location = New System.Drawing.Point(825, 27)
        Me.tbCostoMN.MaxLength = gp_Borrar
        Me.tbCostoMN.Name = "tbCostoMN"
        Me.tbCostoMN.ReadOnly = True
        Me.tbCostoMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbCostoMN.TabIndex = 9
        Me.tbCostoMN.TabStop = False
        Me.tbCostoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(764, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, gp_ImpuestoRMN)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "CostoMN"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(56, gp_ImpuestoTMN)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Cantidad"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(3, 29)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(56, gp_ImpuestoTMN)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Producto"
        '
        'tbProducto
        '
        Me.tbProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProducto.Location = New System.Drawing.Point(62, 26)
        Me.tbProducto.MaxLength = gp_Borrar
        Me.tbProducto.Name = "tbProducto"
        Me.tbProducto.ReadOnly = True
        Me.tbProducto.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbProducto.TabIndex = 3
        Me.tbProducto.TabStop = False
        '
        'tbIdCompraEO
        '
        Me.tbIdCompraEO.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraEO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdCompraEO.Enabled = False
        Me.tbIdCompraEO.Location = New System.Drawing.Point(5, 57)
        Me.tbIdCompraEO.MaxLength = gp_PrecioMN
        Me.tbIdCompraEO.Name = "tbIdCompraEO"
        Me.tbIdCompraEO.ReadOnly = True
        Me.tbIdCompraEO.Size = New System.Drawing.Size(gp_Modificar, gp_Borrar)
        Me.tbIdCompraEO.TabIndex = 161
        Me.tbIdCompraEO.Visible = False
        '
        'tbIdCompraDO
        '
        Me.tbIdCompraDO.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraDO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdCompraDO.Enabled = False
        Me.tbIdCompraDO.Location = New System.Drawing.Point(27, 57)
        Me.tbIdCompraDO.MaxLength = gp_PrecioMN
        Me.tbIdCompraDO.Name = "tbIdCompraDO"
        Me.tbIdCompraDO.ReadOnly = True
        Me.tbIdCompraDO.Size = New System.Drawing.Size(gp_Modificar, gp_Borrar)
        Me.tbIdCompraDO.TabIndex = 162
        Me.tbIdCompraDO.Visible = False
        '
        'tbIdCompraER
        '
        Me.tbIdCompraER.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdCompraER.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdCompraER.Location = New System.Drawing.Point(919, 29)
        Me.tbIdCompraER.MaxLength = 7
        Me.tbIdCompraER.Name = "tbIdCompraER"
        Me.tbIdCompraER.ReadOnly = True
        Me.tbIdCompraER.Size = New System.Drawing.Size(99, 23)
        Me.tbIdCompraER.TabIndex = 164
        Me.tbIdCompraER.TabStop = False
        '
        'lblCompraER
        '
        Me.lblCompraER.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCompraER.AutoSize = True
        Me.lblCompraER.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompraER.Location = New System.Drawing.Point(833, 32)
        Me.lblCompraER.Name = "lblCompraER"
        Me.lblCompraER.Size = New System.Drawing.Size(84, gp_TotalMN)
        Me.lblCompraER.TabIndex = 163
        Me.lblCompraER.Text = "CompraER"
        '
        'ucSubDividirProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbIdCompraER)
        Me.Controls.Add(Me.lblCompraER)
        Me.Controls.Add(Me.tbIdCompraDO)
        Me.Controls.Add(Me.tbIdCompraEO)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlFactura)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbImpTraMN)
        Me.Controls.Add(Me.tbImpRetMN)
        Me.Controls.Add(Me.tbSubTotalMN)
        Me.Controls.Add(Me.pnlPedidoSurtido)
        Me.Controls.Add(Me.pnlDocumento)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvImpRet)
        Me.Controls.Add(Me.tbTotalMN)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.tbPiezasApartado)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.tbPiezasExistencia)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.tbPiezasRInventario)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.tbPiezasAInventario)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.tbPiezasDCliente)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.tbPiezasVendidas)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.tbPiezasDProveedor)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.tbPiezasSurtidas)
        Me.Controls.Add(Me.btnBorraTodo)
        Me.Controls.Add(Me.btnAgregarProducto)
        Me.Controls.Add(Me.tbProveedorNombre)
        Me.Controls.Add(Me.tbProveedor)
        Me.Controls.Add(Me.tcInformacion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.tbIdCompraEA)
        Me.Controls.Add(Me.lblCompraEA)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvImpTra)
        Me.Controls.Add(Me.pnlRemision)
        Me.Name = "ucSubDividirProducto"
        Me.Size = New System.Drawing.Size(1022, 534)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPedidoSurtido.ResumeLayout(False)
        Me.pnlPedidoSurtido.PerformLayout()
        Me.pnlDocumento.ResumeLayout(False)
        Me.pnlDocumento.PerformLayout()
        CType(Me.dgvImpRet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcInformacion.ResumeLayout(False)
        Me.tpDetalleDeProductos.ResumeLayout(False)
        Me.tpDetalleDeProductos.PerformLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcImpuestos.ResumeLayout(False)
        Me.tpTraslados.ResumeLayout(False)
        Me.tpTraslados.PerformLayout()
        CType(Me.dgvImpuestosT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRetenciones.ResumeLayout(False)
        Me.tpRetenciones.PerformLayout()
        CType(Me.dgvImpuestosR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCalendarioDePagos.ResumeLayout(False)
        Me.tpCalendarioDePagos.PerformLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvImpTra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRemision.ResumeLayout(False)
        Me.pnlRemision.PerformLayout()
        Me.pnlFactura.ResumeLayout(False)
        Me.pnlFactura.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
