Partial Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de componentes requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de componentes.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCompraIndividual))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.tbDescuentoMN = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbfleteMN = New System.Windows.Forms.TextBox()
        Me.tbTotalImpTraMN = New System.Windows.Forms.TextBox()
        Me.tbTotalImpRetMN = New System.Windows.Forms.TextBox()
        Me.tbSubTotalMN = New System.Windows.Forms.TextBox()
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tbTotalSurtidoMN = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tbTotalSurtido = New System.Windows.Forms.TextBox()
        Me.dtpFechaPedido = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtpFechaSurtido = New System.Windows.Forms.DateTimePicker()
        Me.tbTotalPedido = New System.Windows.Forms.TextBox()
        Me.pnlDocumento = New System.Windows.Forms.Panel()
        Me.cmbTipoDeDocumento = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnTipoDeMoneda = New System.Windows.Forms.Button()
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
        Me.tbSaldoMN = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tbSaldo = New System.Windows.Forms.TextBox()
        Me.tbTotalPagadoMN = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.tbTotalPagado = New System.Windows.Forms.TextBox()
        Me.tbACreditoMN = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tbACredito = New System.Windows.Forms.TextBox()
        Me.tbAnticipoMN = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbAnticipo = New System.Windows.Forms.TextBox()
        Me.tbTotalCompraMN = New System.Windows.Forms.TextBox()
        Me.lblTotalesMXN = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tbTotalCompra = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tbFlete = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tbTotalImpTra = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tbTotalImpRet = New System.Windows.Forms.TextBox()
        Me.tbDescuento = New System.Windows.Forms.TextBox()
        Me.tbPorcDescuento = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tbSubTotal = New System.Windows.Forms.TextBox()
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
        Me.tbNombreProveedor = New System.Windows.Forms.TextBox()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.tcInformacion = New System.Windows.Forms.TabControl()
        Me.tpDetalleDeProductos = New System.Windows.Forms.TabPage()
        Me.scProductosEImpuestos = New System.Windows.Forms.SplitContainer()
        Me.scGridsDeProductos = New System.Windows.Forms.SplitContainer()
        Me.lblTituloProductosOC = New System.Windows.Forms.Label()
        Me.dgvProductosOC = New System.Windows.Forms.DataGridView()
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
        Me.lblCargandoInformacion = New System.Windows.Forms.Label()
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
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.tbFormaDePago = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tbMetodoDePago = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tbTotalAPagar = New System.Windows.Forms.TextBox()
        Me.mtbUUID = New System.Windows.Forms.MaskedTextBox()
        Me.dtpFechaFactura = New System.Windows.Forms.DateTimePicker()
        Me.tbOrdenDeCompra = New System.Windows.Forms.TextBox()
        Me.lblFechaFactura = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnValidaDocumento = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.tbIdCompraE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblUUID = New System.Windows.Forms.Label()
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
        Me.btnLeerXL = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbRemision = New System.Windows.Forms.TextBox()
        Me.pnlFactura = New System.Windows.Forms.Panel()
        Me.btnLeerXML = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbSFactura = New System.Windows.Forms.TextBox()
        Me.tbNFactura = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlMetodoDeImpuestos = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.rbtnPrecioMasImpuestos = New System.Windows.Forms.RadioButton()
        Me.rbtnImpuestosIncluidos = New System.Windows.Forms.RadioButton()
        Me.dgvIdPedidoDOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidadOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProductoOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcionOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveUnidadOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioMNOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalMNOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveSATOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioVentaOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioVentaMNOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMoneda.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlDocumento.SuspendLayout()
        CType(Me.dgvImpRet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcInformacion.SuspendLayout()
        Me.tpDetalleDeProductos.SuspendLayout()
        CType(Me.scProductosEImpuestos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scProductosEImpuestos.Panel1.SuspendLayout()
        Me.scProductosEImpuestos.Panel2.SuspendLayout()
        Me.scProductosEImpuestos.SuspendLayout()
        CType(Me.scGridsDeProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scGridsDeProductos.Panel1.SuspendLayout()
        Me.scGridsDeProductos.Panel2.SuspendLayout()
        Me.scGridsDeProductos.SuspendLayout()
        CType(Me.dgvProductosOC, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlMetodoDeImpuestos.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(1141, 55)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 157
        Me.pbVideoTutorial.TabStop = False
        '
        'tbDescuentoMN
        '
        Me.tbDescuentoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbDescuentoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuentoMN.Location = New System.Drawing.Point(599, 446)
        Me.tbDescuentoMN.MaxLength = gp_Borrar
        Me.tbDescuentoMN.Name = "tbDescuentoMN"
        Me.tbDescuentoMN.ReadOnly = True
        Me.tbDescuentoMN.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbDescuentoMN.TabIndex = 136
        Me.tbDescuentoMN.TabStop = False
        Me.tbDescuentoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(626, 409)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, gp_ImpuestoRMN)
        Me.Label11.TabIndex = 134
        Me.Label11.Text = "M.N."
        '
        'tbfleteMN
        '
        Me.tbfleteMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbfleteMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbfleteMN.Location = New System.Drawing.Point(599, 510)
        Me.tbfleteMN.Name = "tbfleteMN"
        Me.tbfleteMN.ReadOnly = True
        Me.tbfleteMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbfleteMN.TabIndex = 139
        Me.tbfleteMN.TabStop = False
        Me.tbfleteMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalImpTraMN
        '
        Me.tbTotalImpTraMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTotalImpTraMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpTraMN.Location = New System.Drawing.Point(599, 489)
        Me.tbTotalImpTraMN.Name = "tbTotalImpTraMN"
        Me.tbTotalImpTraMN.ReadOnly = True
        Me.tbTotalImpTraMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalImpTraMN.TabIndex = 138
        Me.tbTotalImpTraMN.TabStop = False
        Me.tbTotalImpTraMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalImpRetMN
        '
        Me.tbTotalImpRetMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTotalImpRetMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpRetMN.Location = New System.Drawing.Point(599, 468)
        Me.tbTotalImpRetMN.Name = "tbTotalImpRetMN"
        Me.tbTotalImpRetMN.ReadOnly = True
        Me.tbTotalImpRetMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalImpRetMN.TabIndex = 137
        Me.tbTotalImpRetMN.TabStop = False
        Me.tbTotalImpRetMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSubTotalMN
        '
        Me.tbSubTotalMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbSubTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotalMN.Location = New System.Drawing.Point(599, 425)
        Me.tbSubTotalMN.Name = "tbSubTotalMN"
        Me.tbSubTotalMN.ReadOnly = True
        Me.tbSubTotalMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbSubTotalMN.TabIndex = 135
        Me.tbSubTotalMN.TabStop = False
        Me.tbSubTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlMoneda
        '
        Me.pnlMoneda.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.Label9)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Controls.Add(Me.tbTipoCambio)
        Me.pnlMoneda.Controls.Add(Me.Label10)
        Me.pnlMoneda.Location = New System.Drawing.Point(97, 108)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(483, 29)
        Me.pnlMoneda.TabIndex = 98
        '
        'chbMonedaNacional
        '
        Me.chbMonedaNacional.AutoSize = True
        Me.chbMonedaNacional.Location = New System.Drawing.Point(97, 6)
        Me.chbMonedaNacional.Name = "chbMonedaNacional"
        Me.chbMonedaNacional.Size = New System.Drawing.Size(gp_ImpuestoTMN, gp_ImpuestoT)
        Me.chbMonedaNacional.TabIndex = 1
        Me.chbMonedaNacional.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, gp_ImpuestoRMN)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Moneda Nacional"
        '
        'tbMonedaNacional
        '
        Me.tbMonedaNacional.Enabled = False
        Me.tbMonedaNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMonedaNacional.Location = New System.Drawing.Point(115, 3)
        Me.tbMonedaNacional.Name = "tbMonedaNacional"
        Me.tbMonedaNacional.ReadOnly = True
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, gp_Columnas)
        Me.tbMonedaNacional.TabIndex = 2
        Me.tbMonedaNacional.TabStop = False
        Me.tbMonedaNacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(115, 3)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(78, gp_Columnas)
        Me.cmbMoneda.TabIndex = 3
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(243, 3)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbTipoCambio.TabIndex = gp_Borrar
        Me.tbTipoCambio.TabStop = False
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(196, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, gp_ImpuestoRMN)
        Me.Label10.TabIndex = gp_Modificar
        Me.Label10.Text = "T.D.C."
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.tbTotalSurtidoMN)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.tbTotalSurtido)
        Me.Panel4.Controls.Add(Me.dtpFechaPedido)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.dtpFechaSurtido)
        Me.Panel4.Controls.Add(Me.tbTotalPedido)
        Me.Panel4.Location = New System.Drawing.Point(97, 140)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(858, 28)
        Me.Panel4.TabIndex = 101
        '
        'tbTotalSurtidoMN
        '
        Me.tbTotalSurtidoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalSurtidoMN.Location = New System.Drawing.Point(756, 3)
        Me.tbTotalSurtidoMN.MaxLength = gp_Borrar
        Me.tbTotalSurtidoMN.Name = "tbTotalSurtidoMN"
        Me.tbTotalSurtidoMN.ReadOnly = True
        Me.tbTotalSurtidoMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalSurtidoMN.TabIndex = 9
        Me.tbTotalSurtidoMN.TabStop = False
        Me.tbTotalSurtidoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(658, 7)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(95, gp_ImpuestoRMN)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "TotalSurtidoMN"
        '
        'tbTotalSurtido
        '
        Me.tbTotalSurtido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalSurtido.Location = New System.Drawing.Point(564, 3)
        Me.tbTotalSurtido.MaxLength = gp_Borrar
        Me.tbTotalSurtido.Name = "tbTotalSurtido"
        Me.tbTotalSurtido.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalSurtido.TabIndex = 7
        Me.tbTotalSurtido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpFechaPedido
        '
        Me.dtpFechaPedido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaPedido.Location = New System.Drawing.Point(53, 3)
        Me.dtpFechaPedido.Name = "dtpFechaPedido"
        Me.dtpFechaPedido.Size = New System.Drawing.Size(102, gp_Borrar)
        Me.dtpFechaPedido.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(485, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, gp_ImpuestoRMN)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "TotalSurtido"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, gp_ImpuestoTMN)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Pedido"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(330, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, gp_ImpuestoRMN)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Surtido"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(158, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, gp_ImpuestoTMN)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Total pedido"
        '
        'dtpFechaSurtido
        '
        Me.dtpFechaSurtido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaSurtido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaSurtido.Location = New System.Drawing.Point(380, 3)
        Me.dtpFechaSurtido.Name = "dtpFechaSurtido"
        Me.dtpFechaSurtido.Size = New System.Drawing.Size(102, gp_Borrar)
        Me.dtpFechaSurtido.TabIndex = 5
        '
        'tbTotalPedido
        '
        Me.tbTotalPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPedido.Location = New System.Drawing.Point(236, 3)
        Me.tbTotalPedido.MaxLength = gp_Borrar
        Me.tbTotalPedido.Name = "tbTotalPedido"
        Me.tbTotalPedido.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbTotalPedido.TabIndex = 3
        Me.tbTotalPedido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDocumento
        '
        Me.pnlDocumento.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlDocumento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDocumento.Controls.Add(Me.cmbTipoDeDocumento)
        Me.pnlDocumento.Controls.Add(Me.Label4)
        Me.pnlDocumento.Location = New System.Drawing.Point(97, 56)
        Me.pnlDocumento.Name = "pnlDocumento"
        Me.pnlDocumento.Size = New System.Drawing.Size(200, 49)
        Me.pnlDocumento.TabIndex = 89
        '
        'cmbTipoDeDocumento
        '
        Me.cmbTipoDeDocumento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeDocumento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeDocumento.FormattingEnabled = True
        Me.cmbTipoDeDocumento.Location = New System.Drawing.Point(4, gp_Modificar)
        Me.cmbTipoDeDocumento.Name = "cmbTipoDeDocumento"
        Me.cmbTipoDeDocumento.Size = New System.Drawing.Size(192, 23)
        Me.cmbTipoDeDocumento.TabIndex = 0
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
        'btnTipoDeMoneda
        '
        Me.btnTipoDeMoneda.BackColor = System.Drawing.Color.Orange
        Me.btnTipoDeMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTipoDeMoneda.Location = New System.Drawing.Point(5, 111)
        Me.btnTipoDeMoneda.Name = "btnTipoDeMoneda"
        Me.btnTipoDeMoneda.Size = New System.Drawing.Size(88, 23)
        Me.btnTipoDeMoneda.TabIndex = 97
        Me.btnTipoDeMoneda.Text = "Moneda"
        Me.btnTipoDeMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTipoDeMoneda.UseVisualStyleBackColor = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(1090, 458)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 73)
        Me.btnAceptar.TabIndex = 156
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
        Me.dgvImpRet.RowHeadersWidth = 51
        Me.dgvImpRet.Size = New System.Drawing.Size(58, 82)
        Me.dgvImpRet.TabIndex = 121
        Me.dgvImpRet.Visible = False
        '
        'dgvIRSecuencia
        '
        Me.dgvIRSecuencia.HeaderText = "Secuencia"
        Me.dgvIRSecuencia.MinimumWidth = 6
        Me.dgvIRSecuencia.Name = "dgvIRSecuencia"
        Me.dgvIRSecuencia.ReadOnly = True
        Me.dgvIRSecuencia.Width = 83
        '
        'dgvIRBase
        '
        Me.dgvIRBase.HeaderText = "Base"
        Me.dgvIRBase.MinimumWidth = 6
        Me.dgvIRBase.Name = "dgvIRBase"
        Me.dgvIRBase.ReadOnly = True
        Me.dgvIRBase.Width = 56
        '
        'dgvIRImpuesto
        '
        Me.dgvIRImpuesto.HeaderText = "Impuesto"
        Me.dgvIRImpuesto.MinimumWidth = 6
        Me.dgvIRImpuesto.Name = "dgvIRImpuesto"
        Me.dgvIRImpuesto.ReadOnly = True
        Me.dgvIRImpuesto.Width = 75
        '
        'dgvIRFactor
        '
        Me.dgvIRFactor.HeaderText = "Factor"
        Me.dgvIRFactor.MinimumWidth = 6
        Me.dgvIRFactor.Name = "dgvIRFactor"
        Me.dgvIRFactor.ReadOnly = True
        Me.dgvIRFactor.Width = 62
        '
        'dgvIRTasaOCuota
        '
        Me.dgvIRTasaOCuota.HeaderText = "TasaOCuota"
        Me.dgvIRTasaOCuota.MinimumWidth = 6
        Me.dgvIRTasaOCuota.Name = "dgvIRTasaOCuota"
        Me.dgvIRTasaOCuota.ReadOnly = True
        Me.dgvIRTasaOCuota.Width = 92
        '
        'dgvIRImporte
        '
        Me.dgvIRImporte.HeaderText = "Importe"
        Me.dgvIRImporte.MinimumWidth = 6
        Me.dgvIRImporte.Name = "dgvIRImporte"
        Me.dgvIRImporte.ReadOnly = True
        Me.dgvIRImporte.Width = 67
        '
        'dgvIRClaveImpuesto
        '
        Me.dgvIRClaveImpuesto.HeaderText = "ClaveImpuesto"
        Me.dgvIRClaveImpuesto.MinimumWidth = 6
        Me.dgvIRClaveImpuesto.Name = "dgvIRClaveImpuesto"
        Me.dgvIRClaveImpuesto.ReadOnly = True
        Me.dgvIRClaveImpuesto.Width = 102
        '
        'dgvPorcentaje
        '
        Me.dgvPorcentaje.HeaderText = "Porcentaje"
        Me.dgvPorcentaje.MinimumWidth = 6
        Me.dgvPorcentaje.Name = "dgvPorcentaje"
        Me.dgvPorcentaje.ReadOnly = True
        Me.dgvPorcentaje.Width = 83
        '
        'tbSaldoMN
        '
        Me.tbSaldoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSaldoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSaldoMN.Location = New System.Drawing.Point(997, 509)
        Me.tbSaldoMN.Name = "tbSaldoMN"
        Me.tbSaldoMN.ReadOnly = True
        Me.tbSaldoMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbSaldoMN.TabIndex = 155
        Me.tbSaldoMN.TabStop = False
        Me.tbSaldoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(817, 512)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(39, gp_ImpuestoRMN)
        Me.Label35.TabIndex = 153
        Me.Label35.Text = "Saldo"
        '
        'tbSaldo
        '
        Me.tbSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSaldo.Location = New System.Drawing.Point(903, 509)
        Me.tbSaldo.Name = "tbSaldo"
        Me.tbSaldo.ReadOnly = True
        Me.tbSaldo.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbSaldo.TabIndex = 154
        Me.tbSaldo.TabStop = False
        Me.tbSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalPagadoMN
        '
        Me.tbTotalPagadoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalPagadoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPagadoMN.Location = New System.Drawing.Point(997, 488)
        Me.tbTotalPagadoMN.Name = "tbTotalPagadoMN"
        Me.tbTotalPagadoMN.ReadOnly = True
        Me.tbTotalPagadoMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalPagadoMN.TabIndex = 152
        Me.tbTotalPagadoMN.TabStop = False
        Me.tbTotalPagadoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(817, 491)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(83, gp_ImpuestoRMN)
        Me.Label34.TabIndex = 150
        Me.Label34.Text = "Total Pagado"
        '
        'tbTotalPagado
        '
        Me.tbTotalPagado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalPagado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPagado.Location = New System.Drawing.Point(903, 488)
        Me.tbTotalPagado.Name = "tbTotalPagado"
        Me.tbTotalPagado.ReadOnly = True
        Me.tbTotalPagado.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalPagado.TabIndex = 151
        Me.tbTotalPagado.TabStop = False
        Me.tbTotalPagado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbACreditoMN
        '
        Me.tbACreditoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbACreditoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbACreditoMN.Location = New System.Drawing.Point(997, 467)
        Me.tbACreditoMN.Name = "tbACreditoMN"
        Me.tbACreditoMN.ReadOnly = True
        Me.tbACreditoMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbACreditoMN.TabIndex = 149
        Me.tbACreditoMN.TabStop = False
        Me.tbACreditoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(817, 470)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, gp_ImpuestoRMN)
        Me.Label33.TabIndex = 147
        Me.Label33.Text = "A Crédito"
        '
        'tbACredito
        '
        Me.tbACredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbACredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbACredito.Location = New System.Drawing.Point(903, 467)
        Me.tbACredito.Name = "tbACredito"
        Me.tbACredito.ReadOnly = True
        Me.tbACredito.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbACredito.TabIndex = 148
        Me.tbACredito.TabStop = False
        Me.tbACredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbAnticipoMN
        '
        Me.tbAnticipoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAnticipoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnticipoMN.Location = New System.Drawing.Point(997, 446)
        Me.tbAnticipoMN.Name = "tbAnticipoMN"
        Me.tbAnticipoMN.ReadOnly = True
        Me.tbAnticipoMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbAnticipoMN.TabIndex = 146
        Me.tbAnticipoMN.TabStop = False
        Me.tbAnticipoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(817, 449)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, gp_ImpuestoRMN)
        Me.Label32.TabIndex = 144
        Me.Label32.Text = "Anticipo"
        '
        'tbAnticipo
        '
        Me.tbAnticipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAnticipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnticipo.Location = New System.Drawing.Point(903, 446)
        Me.tbAnticipo.Name = "tbAnticipo"
        Me.tbAnticipo.ReadOnly = True
        Me.tbAnticipo.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbAnticipo.TabIndex = 145
        Me.tbAnticipo.TabStop = False
        Me.tbAnticipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalCompraMN
        '
        Me.tbTotalCompraMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalCompraMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalCompraMN.Location = New System.Drawing.Point(997, 425)
        Me.tbTotalCompraMN.Name = "tbTotalCompraMN"
        Me.tbTotalCompraMN.ReadOnly = True
        Me.tbTotalCompraMN.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalCompraMN.TabIndex = 143
        Me.tbTotalCompraMN.TabStop = False
        Me.tbTotalCompraMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalesMXN
        '
        Me.lblTotalesMXN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalesMXN.AutoSize = True
        Me.lblTotalesMXN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalesMXN.Location = New System.Drawing.Point(1025, 409)
        Me.lblTotalesMXN.Name = "lblTotalesMXN"
        Me.lblTotalesMXN.Size = New System.Drawing.Size(34, gp_ImpuestoRMN)
        Me.lblTotalesMXN.TabIndex = 142
        Me.lblTotalesMXN.Text = "M.N."
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(817, 428)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, gp_ImpuestoRMN)
        Me.Label29.TabIndex = 140
        Me.Label29.Text = "Total"
        '
        'tbTotalCompra
        '
        Me.tbTotalCompra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalCompra.Location = New System.Drawing.Point(903, 425)
        Me.tbTotalCompra.Name = "tbTotalCompra"
        Me.tbTotalCompra.ReadOnly = True
        Me.tbTotalCompra.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalCompra.TabIndex = 141
        Me.tbTotalCompra.TabStop = False
        Me.tbTotalCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(380, 513)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, gp_ImpuestoRMN)
        Me.Label28.TabIndex = 132
        Me.Label28.Text = "Flete"
        '
        'tbFlete
        '
        Me.tbFlete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbFlete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFlete.Location = New System.Drawing.Point(505, 510)
        Me.tbFlete.Name = "tbFlete"
        Me.tbFlete.ReadOnly = True
        Me.tbFlete.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbFlete.TabIndex = 133
        Me.tbFlete.TabStop = False
        Me.tbFlete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(380, 492)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, gp_ImpuestoRMN)
        Me.Label27.TabIndex = 130
        Me.Label27.Text = "Total Imp. Tra."
        '
        'tbTotalImpTra
        '
        Me.tbTotalImpTra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTotalImpTra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpTra.Location = New System.Drawing.Point(505, 489)
        Me.tbTotalImpTra.Name = "tbTotalImpTra"
        Me.tbTotalImpTra.ReadOnly = True
        Me.tbTotalImpTra.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalImpTra.TabIndex = 131
        Me.tbTotalImpTra.TabStop = False
        Me.tbTotalImpTra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(380, 471)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, gp_ImpuestoRMN)
        Me.Label26.TabIndex = 128
        Me.Label26.Text = "Total Imp. Ret."
        '
        'tbTotalImpRet
        '
        Me.tbTotalImpRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTotalImpRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpRet.Location = New System.Drawing.Point(505, 468)
        Me.tbTotalImpRet.Name = "tbTotalImpRet"
        Me.tbTotalImpRet.ReadOnly = True
        Me.tbTotalImpRet.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbTotalImpRet.TabIndex = 129
        Me.tbTotalImpRet.TabStop = False
        Me.tbTotalImpRet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDescuento
        '
        Me.tbDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuento.Location = New System.Drawing.Point(505, 446)
        Me.tbDescuento.MaxLength = gp_Borrar
        Me.tbDescuento.Name = "tbDescuento"
        Me.tbDescuento.ReadOnly = True
        Me.tbDescuento.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbDescuento.TabIndex = 127
        Me.tbDescuento.TabStop = False
        Me.tbDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPorcDescuento
        '
        Me.tbPorcDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPorcDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPorcDescuento.Location = New System.Drawing.Point(441, 446)
        Me.tbPorcDescuento.MaxLength = gp_Borrar
        Me.tbPorcDescuento.Name = "tbPorcDescuento"
        Me.tbPorcDescuento.Size = New System.Drawing.Size(58, gp_Columnas)
        Me.tbPorcDescuento.TabIndex = 126
        Me.tbPorcDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(380, 449)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, gp_ImpuestoRMN)
        Me.Label25.TabIndex = 125
        Me.Label25.Text = "Descuento"
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(380, 428)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, gp_ImpuestoRMN)
        Me.Label24.TabIndex = 123
        Me.Label24.Text = "Sub Total"
        '
        'tbSubTotal
        '
        Me.tbSubTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotal.Location = New System.Drawing.Point(505, 425)
        Me.tbSubTotal.Name = "tbSubTotal"
        Me.tbSubTotal.ReadOnly = True
        Me.tbSubTotal.Size = New System.Drawing.Size(91, gp_Borrar)
        Me.tbSubTotal.TabIndex = 124
        Me.tbSubTotal.TabStop = False
        Me.tbSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'tbNombreProveedor
        '
        Me.tbNombreProveedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbNombreProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNombreProveedor.Location = New System.Drawing.Point(150, 31)
        Me.tbNombreProveedor.Name = "tbNombreProveedor"
        Me.tbNombreProveedor.ReadOnly = True
        Me.tbNombreProveedor.Size = New System.Drawing.Size(844, gp_Columnas)
        Me.tbNombreProveedor.TabIndex = 86
        Me.tbNombreProveedor.TabStop = False
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(97, 31)
        Me.tbProveedor.MaxLength = 7
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(PageSize, gp_Columnas)
        Me.tbProveedor.TabIndex = 85
        '
        'tcInformacion
        '
        Me.tcInformacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcInformacion.Controls.Add(Me.tpDetalleDeProductos)
        Me.tcInformacion.Controls.Add(Me.tpCalendarioDePagos)
        Me.tcInformacion.Location = New System.Drawing.Point(97, 173)
        Me.tcInformacion.Name = "tcInformacion"
        Me.tcInformacion.SelectedIndex = 0
        Me.tcInformacion.Size = New System.Drawing.Size(1069, 229)
        Me.tcInformacion.TabIndex = 104
        '
        'tpDetalleDeProductos
        '
        Me.tpDetalleDeProductos.Controls.Add(Me.scProductosEImpuestos)
        Me.tpDetalleDeProductos.Controls.Add(Me.lblCargandoInformacion)
        Me.tpDetalleDeProductos.Location = New System.Drawing.Point(4, 22)
        Me.tpDetalleDeProductos.Name = "tpDetalleDeProductos"
        Me.tpDetalleDeProductos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDetalleDeProductos.Size = New System.Drawing.Size(1061, 203)
        Me.tpDetalleDeProductos.TabIndex = 0
        Me.tpDetalleDeProductos.Text = "Detalle de productos"
        Me.tpDetalleDeProductos.UseVisualStyleBackColor = True
        '
        'scProductosEImpuestos
        '
        Me.scProductosEImpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scProductosEImpuestos.Location = New System.Drawing.Point(3, 3)
        Me.scProductosEImpuestos.Name = "scProductosEImpuestos"
        '
        'scProductosEImpuestos.Panel1
        '
        Me.scProductosEImpuestos.Panel1.Controls.Add(Me.scGridsDeProductos)
        '
        'scProductosEImpuestos.Panel2
        '
        Me.scProductosEImpuestos.Panel2.Controls.Add(Me.tcImpuestos)
        Me.scProductosEImpuestos.Size = New System.Drawing.Size(1055, 197)
        Me.scProductosEImpuestos.SplitterDistance = 761
        Me.scProductosEImpuestos.SplitterWidth = 6
        Me.scProductosEImpuestos.TabIndex = 77
        '
        'scGridsDeProductos
        '
        Me.scGridsDeProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scGridsDeProductos.Location = New System.Drawing.Point(0, 0)
        Me.scGridsDeProductos.Name = "scGridsDeProductos"
        Me.scGridsDeProductos.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scGridsDeProductos.Panel1
        '
        Me.scGridsDeProductos.Panel1.Controls.Add(Me.lblTituloProductosOC)
        Me.scGridsDeProductos.Panel1.Controls.Add(Me.dgvProductosOC)
        '
        'scGridsDeProductos.Panel2
        '
        Me.scGridsDeProductos.Panel2.Controls.Add(Me.dgvProductos)
        Me.scGridsDeProductos.Size = New System.Drawing.Size(761, 197)
        Me.scGridsDeProductos.SplitterDistance = 89
        Me.scGridsDeProductos.SplitterWidth = 6
        Me.scGridsDeProductos.TabIndex = 76
        '
        'lblTituloProductosOC
        '
        Me.lblTituloProductosOC.BackColor = System.Drawing.Color.Yellow
        Me.lblTituloProductosOC.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTituloProductosOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloProductosOC.Location = New System.Drawing.Point(0, 0)
        Me.lblTituloProductosOC.Name = "lblTituloProductosOC"
        Me.lblTituloProductosOC.Size = New System.Drawing.Size(761, gp_ImpuestoRMN)
        Me.lblTituloProductosOC.TabIndex = 159
        Me.lblTituloProductosOC.Text = "PRODUCTOS CONTENIDOS EN LA ORDEN DE COMPRA"
        Me.lblTituloProductosOC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvProductosOC
        '
        Me.dgvProductosOC.AllowUserToAddRows = False
        Me.dgvProductosOC.AllowUserToDeleteRows = False
        Me.dgvProductosOC.AllowUserToOrderColumns = True
        Me.dgvProductosOC.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosOC.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvProductosOC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductosOC.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductosOC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductosOC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdPedidoDOC, Me.dgvCantidadOC, Me.dgvProductoOC, Me.dgvDescripcionOC, Me.dgvClaveUnidadOC, Me.dgvPrecioOC, Me.dgvPrecioMNOC, Me.dgvTotalOC, Me.dgvTotalMNOC, Me.dgvClaveSATOC, Me.dgvPrecioVentaOC, Me.dgvPrecioVentaMNOC})
        Me.dgvProductosOC.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosOC.Location = New System.Drawing.Point(0, 16)
        Me.dgvProductosOC.Name = "dgvProductosOC"
        Me.dgvProductosOC.RowHeadersWidth = 51
        Me.dgvProductosOC.Size = New System.Drawing.Size(761, 73)
        Me.dgvProductosOC.TabIndex = 75
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraD, Me.dgvSecuencia, Me.dgvCantidad, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPresentacion, Me.dgvContenido, Me.dgvCveUnidad, Me.dgvUnidad, Me.dgvPrecio, Me.dgvPrecioMN, Me.dgvDescuento, Me.dgvImpuestoR, Me.dgvImpuestoRMN, Me.dgvImpuestoT, Me.dgvImpuestoTMN, Me.dgvTotal, Me.dgvTotalMN, Me.dgvClaveProdServ, Me.dgvModificar, Me.dgvBorrar})
        Me.dgvProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(0, 0)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.RowHeadersWidth = 51
        Me.dgvProductos.Size = New System.Drawing.Size(761, 102)
        Me.dgvProductos.TabIndex = 0
        '
        'dgvIdCompraD
        '
        Me.dgvIdCompraD.HeaderText = "IdCompraD"
        Me.dgvIdCompraD.MinimumWidth = 6
        Me.dgvIdCompraD.Name = "dgvIdCompraD"
        Me.dgvIdCompraD.ReadOnly = True
        Me.dgvIdCompraD.Visible = False
        Me.dgvIdCompraD.Width = 85
        '
        'dgvSecuencia
        '
        Me.dgvSecuencia.HeaderText = "Secuencia"
        Me.dgvSecuencia.MinimumWidth = 6
        Me.dgvSecuencia.Name = "dgvSecuencia"
        Me.dgvSecuencia.ReadOnly = True
        Me.dgvSecuencia.Visible = False
        Me.dgvSecuencia.Width = 83
        '
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.MinimumWidth = 6
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Width = 74
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.MinimumWidth = 6
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 75
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvPresentacion
        '
        Me.dgvPresentacion.HeaderText = "Presentacion"
        Me.dgvPresentacion.MinimumWidth = 6
        Me.dgvPresentacion.Name = "dgvPresentacion"
        Me.dgvPresentacion.ReadOnly = True
        Me.dgvPresentacion.Visible = False
        Me.dgvPresentacion.Width = 94
        '
        'dgvContenido
        '
        Me.dgvContenido.HeaderText = "Contenido"
        Me.dgvContenido.MinimumWidth = 6
        Me.dgvContenido.Name = "dgvContenido"
        Me.dgvContenido.ReadOnly = True
        Me.dgvContenido.Visible = False
        Me.dgvContenido.Width = 80
        '
        'dgvCveUnidad
        '
        Me.dgvCveUnidad.HeaderText = "Cve. Unidad"
        Me.dgvCveUnidad.MinimumWidth = 6
        Me.dgvCveUnidad.Name = "dgvCveUnidad"
        Me.dgvCveUnidad.ReadOnly = True
        Me.dgvCveUnidad.Width = 91
        '
        'dgvUnidad
        '
        Me.dgvUnidad.HeaderText = "Unidad"
        Me.dgvUnidad.MinimumWidth = 6
        Me.dgvUnidad.Name = "dgvUnidad"
        Me.dgvUnidad.ReadOnly = True
        Me.dgvUnidad.Visible = False
        Me.dgvUnidad.Width = 66
        '
        'dgvPrecio
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.NullValue = "0"
        Me.dgvPrecio.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPrecio.HeaderText = "Precio"
        Me.dgvPrecio.MinimumWidth = 6
        Me.dgvPrecio.Name = "dgvPrecio"
        Me.dgvPrecio.ReadOnly = True
        Me.dgvPrecio.Width = 62
        '
        'dgvPrecioMN
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvPrecioMN.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPrecioMN.HeaderText = "PrecioMN"
        Me.dgvPrecioMN.MinimumWidth = 6
        Me.dgvPrecioMN.Name = "dgvPrecioMN"
        Me.dgvPrecioMN.ReadOnly = True
        Me.dgvPrecioMN.Width = 79
        '
        'dgvDescuento
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvDescuento.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDescuento.HeaderText = "Descuento"
        Me.dgvDescuento.MinimumWidth = 6
        Me.dgvDescuento.Name = "dgvDescuento"
        Me.dgvDescuento.ReadOnly = True
        Me.dgvDescuento.Width = 84
        '
        'dgvImpuestoR
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgvImpuestoR.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvImpuestoR.HeaderText = "Imp. Ret."
        Me.dgvImpuestoR.MinimumWidth = 6
        Me.dgvImpuestoR.Name = "dgvImpuestoR"
        Me.dgvImpuestoR.ReadOnly = True
        Me.dgvImpuestoR.Visible = False
        Me.dgvImpuestoR.Width = 75
        '
        'dgvImpuestoRMN
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.NullValue = "0"
        Me.dgvImpuestoRMN.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvImpuestoRMN.HeaderText = "Imp.Ret.MN"
        Me.dgvImpuestoRMN.MinimumWidth = 6
        Me.dgvImpuestoRMN.Name = "dgvImpuestoRMN"
        Me.dgvImpuestoRMN.ReadOnly = True
        Me.dgvImpuestoRMN.Visible = False
        Me.dgvImpuestoRMN.Width = 89
        '
        'dgvImpuestoT
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvImpuestoT.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvImpuestoT.HeaderText = "Imp. Tra."
        Me.dgvImpuestoT.MinimumWidth = 6
        Me.dgvImpuestoT.Name = "dgvImpuestoT"
        Me.dgvImpuestoT.ReadOnly = True
        Me.dgvImpuestoT.Visible = False
        Me.dgvImpuestoT.Width = 74
        '
        'dgvImpuestoTMN
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.NullValue = "0"
        Me.dgvImpuestoTMN.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvImpuestoTMN.HeaderText = "Imp.Tra.MN"
        Me.dgvImpuestoTMN.MinimumWidth = 6
        Me.dgvImpuestoTMN.Name = "dgvImpuestoTMN"
        Me.dgvImpuestoTMN.ReadOnly = True
        Me.dgvImpuestoTMN.Visible = False
        Me.dgvImpuestoTMN.Width = 88
        '
        'dgvTotal
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.NullValue = "0"
        Me.dgvTotal.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvTotal.HeaderText = "Total"
        Me.dgvTotal.MinimumWidth = 6
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.Width = 56
        '
        'dgvTotalMN
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvTotalMN.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvTotalMN.HeaderText = "TotalMN"
        Me.dgvTotalMN.MinimumWidth = 6
        Me.dgvTotalMN.Name = "dgvTotalMN"
        Me.dgvTotalMN.ReadOnly = True
        Me.dgvTotalMN.Width = 73
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "Clave SAT"
        Me.dgvClaveProdServ.MinimumWidth = 6
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Width = 83
        '
        'dgvModificar
        '
        Me.dgvModificar.HeaderText = "Modificar"
        Me.dgvModificar.MinimumWidth = 6
        Me.dgvModificar.Name = "dgvModificar"
        Me.dgvModificar.Width = 56
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.MinimumWidth = 6
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'tcImpuestos
        '
        Me.tcImpuestos.Controls.Add(Me.tpTraslados)
        Me.tcImpuestos.Controls.Add(Me.tpRetenciones)
        Me.tcImpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcImpuestos.Location = New System.Drawing.Point(0, 0)
        Me.tcImpuestos.Name = "tcImpuestos"
        Me.tcImpuestos.SelectedIndex = 0
        Me.tcImpuestos.Size = New System.Drawing.Size(288, 197)
        Me.tcImpuestos.TabIndex = 1
        '
        'tpTraslados
        '
        Me.tpTraslados.Controls.Add(Me.dgvImpuestosT)
        Me.tpTraslados.Controls.Add(Me.tbTotImpTra)
        Me.tpTraslados.Location = New System.Drawing.Point(4, 22)
        Me.tpTraslados.Name = "tpTraslados"
        Me.tpTraslados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTraslados.Size = New System.Drawing.Size(280, 171)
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
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvImpuestosT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvImpuestosT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpuestosT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpuestosT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgtIncluir, Me.dgtImpuesto, Me.dgtPorcentaje, Me.dgtDescripcion, Me.dgtRangoOFijo, Me.dgtValorMinimo, Me.dgtValorMaximo, Me.dgtFactor, Me.dgtLOF, Me.dgtObjetoImp, Me.dgtRegimenAplica, Me.dgtValorCalculado})
        Me.dgvImpuestosT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpuestosT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpuestosT.Location = New System.Drawing.Point(3, 3)
        Me.dgvImpuestosT.Name = "dgvImpuestosT"
        Me.dgvImpuestosT.RowHeadersWidth = 51
        Me.dgvImpuestosT.Size = New System.Drawing.Size(274, 165)
        Me.dgvImpuestosT.TabIndex = 0
        '
        'dgtIncluir
        '
        Me.dgtIncluir.HeaderText = "Incluir"
        Me.dgtIncluir.MinimumWidth = 6
        Me.dgtIncluir.Name = "dgtIncluir"
        Me.dgtIncluir.Width = 41
        '
        'dgtImpuesto
        '
        Me.dgtImpuesto.HeaderText = "Impuesto"
        Me.dgtImpuesto.MinimumWidth = 6
        Me.dgtImpuesto.Name = "dgtImpuesto"
        Me.dgtImpuesto.ReadOnly = True
        Me.dgtImpuesto.Visible = False
        Me.dgtImpuesto.Width = 125
        '
        'dgtPorcentaje
        '
        Me.dgtPorcentaje.HeaderText = "Porcentaje"
        Me.dgtPorcentaje.MinimumWidth = 6
        Me.dgtPorcentaje.Name = "dgtPorcentaje"
        Me.dgtPorcentaje.ReadOnly = True
        Me.dgtPorcentaje.Visible = False
        Me.dgtPorcentaje.Width = 125
        '
        'dgtDescripcion
        '
        Me.dgtDescripcion.HeaderText = "Descripcion"
        Me.dgtDescripcion.MinimumWidth = 6
        Me.dgtDescripcion.Name = "dgtDescripcion"
        Me.dgtDescripcion.ReadOnly = True
        Me.dgtDescripcion.Width = 88
        '
        'dgtRangoOFijo
        '
        Me.dgtRangoOFijo.HeaderText = "RangoOFijo"
        Me.dgtRangoOFijo.MinimumWidth = 6
        Me.dgtRangoOFijo.Name = "dgtRangoOFijo"
        Me.dgtRangoOFijo.ReadOnly = True
        Me.dgtRangoOFijo.Visible = False
        Me.dgtRangoOFijo.Width = 125
        '
        'dgtValorMinimo
        '
        Me.dgtValorMinimo.HeaderText = "Valor Minimo"
        Me.dgtValorMinimo.MinimumWidth = 6
        Me.dgtValorMinimo.Name = "dgtValorMinimo"
        Me.dgtValorMinimo.ReadOnly = True
        Me.dgtValorMinimo.Visible = False
        Me.dgtValorMinimo.Width = 125
        '
        'dgtValorMaximo
        '
        Me.dgtValorMaximo.HeaderText = "%"
        Me.dgtValorMaximo.MinimumWidth = 6
        Me.dgtValorMaximo.Name = "dgtValorMaximo"
        Me.dgtValorMaximo.ReadOnly = True
        Me.dgtValorMaximo.Width = 40
        '
        'dgtFactor
        '
        Me.dgtFactor.HeaderText = "Factor"
        Me.dgtFactor.MinimumWidth = 6
        Me.dgtFactor.Name = "dgtFactor"
        Me.dgtFactor.ReadOnly = True
        Me.dgtFactor.Visible = False
        Me.dgtFactor.Width = 125
        '
        'dgtLOF
        '
        Me.dgtLOF.HeaderText = "LocalOFederal"
        Me.dgtLOF.MinimumWidth = 6
        Me.dgtLOF.Name = "dgtLOF"
        Me.dgtLOF.ReadOnly = True
        Me.dgtLOF.Visible = False
        Me.dgtLOF.Width = 125
        '
        'dgtObjetoImp
        '
        Me.dgtObjetoImp.HeaderText = "Objeto Imp."
        Me.dgtObjetoImp.MinimumWidth = 6
        Me.dgtObjetoImp.Name = "dgtObjetoImp"
        Me.dgtObjetoImp.ReadOnly = True
        Me.dgtObjetoImp.Visible = False
        Me.dgtObjetoImp.Width = 125
        '
        'dgtRegimenAplica
        '
        Me.dgtRegimenAplica.HeaderText = "Regimen aplica"
        Me.dgtRegimenAplica.MinimumWidth = 6
        Me.dgtRegimenAplica.Name = "dgtRegimenAplica"
        Me.dgtRegimenAplica.ReadOnly = True
        Me.dgtRegimenAplica.Visible = False
        Me.dgtRegimenAplica.Width = 125
        '
        'dgtValorCalculado
        '
        Me.dgtValorCalculado.HeaderText = "Valor calculado"
        Me.dgtValorCalculado.MinimumWidth = 6
        Me.dgtValorCalculado.Name = "dgtValorCalculado"
        Me.dgtValorCalculado.ReadOnly = True
        Me.dgtValorCalculado.Width = 97
        '
        'tbTotImpTra
        '
        Me.tbTotImpTra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotImpTra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotImpTra.Location = New System.Drawing.Point(183, 125)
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
        Me.tpRetenciones.Size = New System.Drawing.Size(280, 171)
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
        Me.dgvImpuestosR.RowHeadersWidth = 51
        Me.dgvImpuestosR.Size = New System.Drawing.Size(274, 165)
        Me.dgvImpuestosR.TabIndex = 43
        '
        'dgrIncluir
        '
        Me.dgrIncluir.HeaderText = "Incluir"
        Me.dgrIncluir.MinimumWidth = 6
        Me.dgrIncluir.Name = "dgrIncluir"
        Me.dgrIncluir.Width = 41
        '
        'dgrImpuesto
        '
        Me.dgrImpuesto.HeaderText = "Impuesto"
        Me.dgrImpuesto.MinimumWidth = 6
        Me.dgrImpuesto.Name = "dgrImpuesto"
        Me.dgrImpuesto.ReadOnly = True
        Me.dgrImpuesto.Visible = False
        Me.dgrImpuesto.Width = 75
        '
        'dgrPorcentaje
        '
        Me.dgrPorcentaje.HeaderText = "Porcentaje"
        Me.dgrPorcentaje.MinimumWidth = 6
        Me.dgrPorcentaje.Name = "dgrPorcentaje"
        Me.dgrPorcentaje.ReadOnly = True
        Me.dgrPorcentaje.Visible = False
        Me.dgrPorcentaje.Width = 83
        '
        'dgrDescripcion
        '
        Me.dgrDescripcion.HeaderText = "Descripcion"
        Me.dgrDescripcion.MinimumWidth = 6
        Me.dgrDescripcion.Name = "dgrDescripcion"
        Me.dgrDescripcion.ReadOnly = True
        Me.dgrDescripcion.Width = 88
        '
        'dgrRangoOFijo
        '
        Me.dgrRangoOFijo.HeaderText = "RangoOFijo"
        Me.dgrRangoOFijo.MinimumWidth = 6
        Me.dgrRangoOFijo.Name = "dgrRangoOFijo"
        Me.dgrRangoOFijo.ReadOnly = True
        Me.dgrRangoOFijo.Visible = False
        Me.dgrRangoOFijo.Width = 88
        '
        'dgrValorMinimo
        '
        Me.dgrValorMinimo.HeaderText = "Valor Minimo"
        Me.dgrValorMinimo.MinimumWidth = 6
        Me.dgrValorMinimo.Name = "dgrValorMinimo"
        Me.dgrValorMinimo.ReadOnly = True
        Me.dgrValorMinimo.Visible = False
        Me.dgrValorMinimo.Width = 92
        '
        'dgrValorMaximo
        '
        Me.dgrValorMaximo.HeaderText = "%"
        Me.dgrValorMaximo.MinimumWidth = 6
        Me.dgrValorMaximo.Name = "dgrValorMaximo"
        Me.dgrValorMaximo.ReadOnly = True
        Me.dgrValorMaximo.Width = 40
        '
        'dgrFactor
        '
        Me.dgrFactor.HeaderText = "Factor"
        Me.dgrFactor.MinimumWidth = 6
        Me.dgrFactor.Name = "dgrFactor"
        Me.dgrFactor.ReadOnly = True
        Me.dgrFactor.Visible = False
        Me.dgrFactor.Width = 62
        '
        'dgrLOF
        '
        Me.dgrLOF.HeaderText = "LocalOFederal"
        Me.dgrLOF.MinimumWidth = 6
        Me.dgrLOF.Name = "dgrLOF"
        Me.dgrLOF.ReadOnly = True
        Me.dgrLOF.Visible = False
        Me.dgrLOF.Width = 101
        '
        'dgrObjetoImp
        '
        Me.dgrObjetoImp.HeaderText = "Objeto Imp."
        Me.dgrObjetoImp.MinimumWidth = 6
        Me.dgrObjetoImp.Name = "dgrObjetoImp"
        Me.dgrObjetoImp.ReadOnly = True
        Me.dgrObjetoImp.Visible = False
        Me.dgrObjetoImp.Width = 86
        '
        'dgrRegimenAplica
        '
        Me.dgrRegimenAplica.HeaderText = "Regimen aplica"
        Me.dgrRegimenAplica.MinimumWidth = 6
        Me.dgrRegimenAplica.Name = "dgrRegimenAplica"
        Me.dgrRegimenAplica.ReadOnly = True
        Me.dgrRegimenAplica.Visible = False
        Me.dgrRegimenAplica.Width = 105
        '
        'dgrValorCalculado
        '
        Me.dgrValorCalculado.HeaderText = "Valor calculado"
        Me.dgrValorCalculado.MinimumWidth = 6
        Me.dgrValorCalculado.Name = "dgrValorCalculado"
        Me.dgrValorCalculado.ReadOnly = True
        Me.dgrValorCalculado.Width = 97
        '
        'tbTotImpRet
        '
        Me.tbTotImpRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotImpRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotImpRet.Location = New System.Drawing.Point(183, 124)
        Me.tbTotImpRet.Name = "tbTotImpRet"
        Me.tbTotImpRet.ReadOnly = True
        Me.tbTotImpRet.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbTotImpRet.TabIndex = 73
        Me.tbTotImpRet.TabStop = False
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
        Me.tpCalendarioDePagos.Controls.Add(Me.btnEditar)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label38)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbFormaDePago)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label37)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbMetodoDePago)
        Me.tpCalendarioDePagos.Controls.Add(Me.Label36)
        Me.tpCalendarioDePagos.Controls.Add(Me.tbTotalAPagar)
        Me.tpCalendarioDePagos.Location = New System.Drawing.Point(4, 22)
        Me.tpCalendarioDePagos.Name = "tpCalendarioDePagos"
        Me.tpCalendarioDePagos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCalendarioDePagos.Size = New System.Drawing.Size(1061, 203)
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
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPagos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPagos.ColumnHeadersHeight = 29
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvNPago, Me.dgvFechaProgramada, Me.dgvImporteProgramado, Me.dgvImportePagado, Me.dgvConsultarIP})
        Me.dgvPagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPagos.Location = New System.Drawing.Point(2, 77)
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.RowHeadersWidth = 51
        Me.dgvPagos.Size = New System.Drawing.Size(836, 129)
        Me.dgvPagos.TabIndex = 102
        '
        'dgvNPago
        '
        Me.dgvNPago.HeaderText = "Núm. Pago"
        Me.dgvNPago.MinimumWidth = 6
        Me.dgvNPago.Name = "dgvNPago"
        Me.dgvNPago.ReadOnly = True
        Me.dgvNPago.Width = 85
        '
        'dgvFechaProgramada
        '
        Me.dgvFechaProgramada.HeaderText = "Fecha programada"
        Me.dgvFechaProgramada.MinimumWidth = 6
        Me.dgvFechaProgramada.Name = "dgvFechaProgramada"
        Me.dgvFechaProgramada.ReadOnly = True
        Me.dgvFechaProgramada.Width = 121
        '
        'dgvImporteProgramado
        '
        Me.dgvImporteProgramado.HeaderText = "Importe programado"
        Me.dgvImporteProgramado.MinimumWidth = 6
        Me.dgvImporteProgramado.Name = "dgvImporteProgramado"
        Me.dgvImporteProgramado.ReadOnly = True
        Me.dgvImporteProgramado.Width = 126
        '
        'dgvImportePagado
        '
        Me.dgvImportePagado.HeaderText = "Importe pagado"
        Me.dgvImportePagado.MinimumWidth = 6
        Me.dgvImportePagado.Name = "dgvImportePagado"
        Me.dgvImportePagado.ReadOnly = True
        Me.dgvImportePagado.Width = 106
        '
        'dgvConsultarIP
        '
        Me.dgvConsultarIP.HeaderText = "Consultar Informacion"
        Me.dgvConsultarIP.MinimumWidth = 6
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
        'btnEditar
        '
        Me.btnEditar.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnEditar.Image = CType(resources.GetObject("btnEditar.Image"), System.Drawing.Image)
        Me.btnEditar.Location = New System.Drawing.Point(747, 9)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(88, 49)
        Me.btnEditar.TabIndex = 88
        Me.btnEditar.Text = "Agrega"
        Me.btnEditar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEditar.UseVisualStyleBackColor = False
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
        'mtbUUID
        '
        Me.mtbUUID.Location = New System.Drawing.Point(662, 113)
        Me.mtbUUID.Name = "mtbUUID"
        Me.mtbUUID.Size = New System.Drawing.Size(293, gp_Borrar)
        Me.mtbUUID.TabIndex = 100
        '
        'dtpFechaFactura
        '
        Me.dtpFechaFactura.CustomFormat = "yyyy/MM/dd HH:mm:ss"
        Me.dtpFechaFactura.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaFactura.Location = New System.Drawing.Point(755, 85)
        Me.dtpFechaFactura.Name = "dtpFechaFactura"
        Me.dtpFechaFactura.Size = New System.Drawing.Size(141, gp_Borrar)
        Me.dtpFechaFactura.TabIndex = 96
        '
        'tbOrdenDeCompra
        '
        Me.tbOrdenDeCompra.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbOrdenDeCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOrdenDeCompra.Location = New System.Drawing.Point(661, 84)
        Me.tbOrdenDeCompra.MaxLength = gp_Borrar
        Me.tbOrdenDeCompra.Name = "tbOrdenDeCompra"
        Me.tbOrdenDeCompra.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbOrdenDeCompra.TabIndex = 94
        '
        'lblFechaFactura
        '
        Me.lblFechaFactura.AutoSize = True
        Me.lblFechaFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaFactura.Location = New System.Drawing.Point(755, 68)
        Me.lblFechaFactura.Name = "lblFechaFactura"
        Me.lblFechaFactura.Size = New System.Drawing.Size(87, gp_ImpuestoRMN)
        Me.lblFechaFactura.TabIndex = 95
        Me.lblFechaFactura.Text = "Fecha Factura"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(661, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, gp_ImpuestoRMN)
        Me.Label8.TabIndex = 93
        Me.Label8.Text = "Orden de compra"
        '
        'btnValidaDocumento
        '
        Me.btnValidaDocumento.BackColor = System.Drawing.Color.Orange
        Me.btnValidaDocumento.Location = New System.Drawing.Point(582, 55)
        Me.btnValidaDocumento.Name = "btnValidaDocumento"
        Me.btnValidaDocumento.Size = New System.Drawing.Size(73, 51)
        Me.btnValidaDocumento.TabIndex = 92
        Me.btnValidaDocumento.Text = "Valida Documento"
        Me.btnValidaDocumento.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnValidaDocumento.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1020, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, gp_ImpuestoTMN)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Fecha"
        '
        'dtpFecha
        '
        Me.dtpFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.Location = New System.Drawing.Point(1067, 32)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(99, gp_Borrar)
        Me.dtpFecha.TabIndex = 88
        '
        'tbIdCompraE
        '
        Me.tbIdCompraE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdCompraE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdCompraE.Location = New System.Drawing.Point(1067, 4)
        Me.tbIdCompraE.MaxLength = 7
        Me.tbIdCompraE.Name = "tbIdCompraE"
        Me.tbIdCompraE.ReadOnly = True
        Me.tbIdCompraE.Size = New System.Drawing.Size(99, 26)
        Me.tbIdCompraE.TabIndex = 83
        Me.tbIdCompraE.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(994, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, gp_Borrar)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Cuenta"
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(5, 30)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(88, 23)
        Me.btnBuscarProveedor.TabIndex = 84
        Me.btnBuscarProveedor.Text = "Proveedor"
        Me.btnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarProveedor.UseVisualStyleBackColor = False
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
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(897, 26)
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
        'lblUUID
        '
        Me.lblUUID.AutoSize = True
        Me.lblUUID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUUID.Location = New System.Drawing.Point(616, 117)
        Me.lblUUID.Name = "lblUUID"
        Me.lblUUID.Size = New System.Drawing.Size(38, gp_ImpuestoRMN)
        Me.lblUUID.TabIndex = 99
        Me.lblUUID.Text = "UUID"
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
        Me.dgvImpTra.RowHeadersWidth = 51
        Me.dgvImpTra.Size = New System.Drawing.Size(60, 82)
        Me.dgvImpTra.TabIndex = 122
        Me.dgvImpTra.Visible = False
        '
        'dgvITSecuencia
        '
        Me.dgvITSecuencia.HeaderText = "Secuencia"
        Me.dgvITSecuencia.MinimumWidth = 6
        Me.dgvITSecuencia.Name = "dgvITSecuencia"
        Me.dgvITSecuencia.ReadOnly = True
        Me.dgvITSecuencia.Width = 83
        '
        'dgvITBase
        '
        Me.dgvITBase.HeaderText = "Base"
        Me.dgvITBase.MinimumWidth = 6
        Me.dgvITBase.Name = "dgvITBase"
        Me.dgvITBase.ReadOnly = True
        Me.dgvITBase.Width = 56
        '
        'dgvITImpuesto
        '
        Me.dgvITImpuesto.HeaderText = "Impuesto"
        Me.dgvITImpuesto.MinimumWidth = 6
        Me.dgvITImpuesto.Name = "dgvITImpuesto"
        Me.dgvITImpuesto.ReadOnly = True
        Me.dgvITImpuesto.Width = 75
        '
        'dgvITFactor
        '
        Me.dgvITFactor.HeaderText = "Factor"
        Me.dgvITFactor.MinimumWidth = 6
        Me.dgvITFactor.Name = "dgvITFactor"
        Me.dgvITFactor.ReadOnly = True
        Me.dgvITFactor.Width = 62
        '
        'dgvITTasaOCuota
        '
        Me.dgvITTasaOCuota.HeaderText = "TasaOCuota"
        Me.dgvITTasaOCuota.MinimumWidth = 6
        Me.dgvITTasaOCuota.Name = "dgvITTasaOCuota"
        Me.dgvITTasaOCuota.ReadOnly = True
        Me.dgvITTasaOCuota.Width = 92
        '
        'dgvITImporte
        '
        Me.dgvITImporte.HeaderText = "Importe"
        Me.dgvITImporte.MinimumWidth = 6
        Me.dgvITImporte.Name = "dgvITImporte"
        Me.dgvITImporte.ReadOnly = True
        Me.dgvITImporte.Width = 67
        '
        'dgvITClaveImpuesto
        '
        Me.dgvITClaveImpuesto.HeaderText = "ClaveImpuesto"
        Me.dgvITClaveImpuesto.MinimumWidth = 6
        Me.dgvITClaveImpuesto.Name = "dgvITClaveImpuesto"
        Me.dgvITClaveImpuesto.ReadOnly = True
        Me.dgvITClaveImpuesto.Width = 102
        '
        'dgvITPorcentaje
        '
        Me.dgvITPorcentaje.HeaderText = "Porcentaje"
        Me.dgvITPorcentaje.MinimumWidth = 6
        Me.dgvITPorcentaje.Name = "dgvITPorcentaje"
        Me.dgvITPorcentaje.ReadOnly = True
        Me.dgvITPorcentaje.Width = 83
        '
        'pnlRemision
        '
        Me.pnlRemision.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlRemision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRemision.Controls.Add(Me.btnLeerXL)
        Me.pnlRemision.Controls.Add(Me.Label5)
        Me.pnlRemision.Controls.Add(Me.tbRemision)
        Me.pnlRemision.Location = New System.Drawing.Point(300, 56)
        Me.pnlRemision.Name = "pnlRemision"
        Me.pnlRemision.Size = New System.Drawing.Size(280, 49)
        Me.pnlRemision.TabIndex = 91
        '
        'btnLeerXL
        '
        Me.btnLeerXL.BackColor = System.Drawing.Color.Orange
        Me.btnLeerXL.Image = CType(resources.GetObject("btnLeerXL.Image"), System.Drawing.Image)
        Me.btnLeerXL.Location = New System.Drawing.Point(163, 3)
        Me.btnLeerXL.Name = "btnLeerXL"
        Me.btnLeerXL.Size = New System.Drawing.Size(87, 41)
        Me.btnLeerXL.TabIndex = 2
        Me.btnLeerXL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLeerXL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLeerXL.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, gp_ImpuestoRMN)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Número o Serie"
        '
        'tbRemision
        '
        Me.tbRemision.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRemision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRemision.Location = New System.Drawing.Point(5, gp_Columnas)
        Me.tbRemision.MaxLength = gp_Borrar
        Me.tbRemision.Name = "tbRemision"
        Me.tbRemision.Size = New System.Drawing.Size(156, gp_Columnas)
        Me.tbRemision.TabIndex = 1
        '
        'pnlFactura
        '
        Me.pnlFactura.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFactura.Controls.Add(Me.btnLeerXML)
        Me.pnlFactura.Controls.Add(Me.Label7)
        Me.pnlFactura.Controls.Add(Me.tbSFactura)
        Me.pnlFactura.Controls.Add(Me.tbNFactura)
        Me.pnlFactura.Controls.Add(Me.Label6)
        Me.pnlFactura.Location = New System.Drawing.Point(300, 56)
        Me.pnlFactura.Name = "pnlFactura"
        Me.pnlFactura.Size = New System.Drawing.Size(280, 49)
        Me.pnlFactura.TabIndex = 90
        '
        'btnLeerXML
        '
        Me.btnLeerXML.BackColor = System.Drawing.Color.Orange
        Me.btnLeerXML.Image = CType(resources.GetObject("btnLeerXML.Image"), System.Drawing.Image)
        Me.btnLeerXML.Location = New System.Drawing.Point(5, 6)
        Me.btnLeerXML.Name = "btnLeerXML"
        Me.btnLeerXML.Size = New System.Drawing.Size(81, 38)
        Me.btnLeerXML.TabIndex = 0
        Me.btnLeerXML.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLeerXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLeerXML.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(186, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, gp_ImpuestoRMN)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Folio"
        '
        'tbSFactura
        '
        Me.tbSFactura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSFactura.Location = New System.Drawing.Point(92, gp_Columnas)
        Me.tbSFactura.MaxLength = gp_Borrar
        Me.tbSFactura.Name = "tbSFactura"
        Me.tbSFactura.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbSFactura.TabIndex = 2
        '
        'tbNFactura
        '
        Me.tbNFactura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNFactura.Location = New System.Drawing.Point(186, gp_Columnas)
        Me.tbNFactura.MaxLength = gp_Borrar
        Me.tbNFactura.Name = "tbNFactura"
        Me.tbNFactura.Size = New System.Drawing.Size(91, gp_Columnas)
        Me.tbNFactura.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(92, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, gp_ImpuestoRMN)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Serie"
        '
        'pnlMetodoDeImpuestos
        '
        Me.pnlMetodoDeImpuestos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMetodoDeImpuestos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMetodoDeImpuestos.Controls.Add(Me.Label31)
        Me.pnlMetodoDeImpuestos.Controls.Add(Me.rbtnPrecioMasImpuestos)
        Me.pnlMetodoDeImpuestos.Controls.Add(Me.rbtnImpuestosIncluidos)
        Me.pnlMetodoDeImpuestos.Location = New System.Drawing.Point(1019, 97)
        Me.pnlMetodoDeImpuestos.Name = "pnlMetodoDeImpuestos"
        Me.pnlMetodoDeImpuestos.Size = New System.Drawing.Size(148, 71)
        Me.pnlMetodoDeImpuestos.TabIndex = 158
        '
        'Label31
        '
        Me.Label31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(2, 1)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(141, gp_Borrar)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "Manejo de impuestos"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbtnPrecioMasImpuestos
        '
        Me.rbtnPrecioMasImpuestos.AutoSize = True
        Me.rbtnPrecioMasImpuestos.Location = New System.Drawing.Point(6, 47)
        Me.rbtnPrecioMasImpuestos.Name = "rbtnPrecioMasImpuestos"
        Me.rbtnPrecioMasImpuestos.Size = New System.Drawing.Size(127, gp_TotalMN)
        Me.rbtnPrecioMasImpuestos.TabIndex = 1
        Me.rbtnPrecioMasImpuestos.TabStop = True
        Me.rbtnPrecioMasImpuestos.Text = "Precio mas impuestos"
        Me.rbtnPrecioMasImpuestos.UseVisualStyleBackColor = True
        '
        'rbtnImpuestosIncluidos
        '
        Me.rbtnImpuestosIncluidos.AutoSize = True
        Me.rbtnImpuestosIncluidos.Location = New System.Drawing.Point(6, 24)
        Me.rbtnImpuestosIncluidos.Name = "rbtnImpuestosIncluidos"
        Me.rbtnImpuestosIncluidos.Size = New System.Drawing.Size(117, gp_TotalMN)
        Me.rbtnImpuestosIncluidos.TabIndex = 0
        Me.rbtnImpuestosIncluidos.TabStop = True
        Me.rbtnImpuestosIncluidos.Text = "Impuestos incluidos"
        Me.rbtnImpuestosIncluidos.UseVisualStyleBackColor = True
        '
        'dgvIdPedidoDOC
        '
        Me.dgvIdPedidoDOC.HeaderText = "IdPedidoD"
        Me.dgvIdPedidoDOC.MinimumWidth = 6
        Me.dgvIdPedidoDOC.Name = "dgvIdPedidoDOC"
        Me.dgvIdPedidoDOC.ReadOnly = True
        Me.dgvIdPedidoDOC.Width = 82
        '
        'dgvCantidadOC
        '
        Me.dgvCantidadOC.HeaderText = "Cantidad"
        Me.dgvCantidadOC.MinimumWidth = 6
        Me.dgvCantidadOC.Name = "dgvCantidadOC"
        Me.dgvCantidadOC.ReadOnly = True
        Me.dgvCantidadOC.Width = 74
        '
        'dgvProductoOC
        '
        Me.dgvProductoOC.HeaderText = "Producto"
        Me.dgvProductoOC.MinimumWidth = 6
        Me.dgvProductoOC.Name = "dgvProductoOC"
        Me.dgvProductoOC.ReadOnly = True
        Me.dgvProductoOC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProductoOC.Width = 75
        '
        'dgvDescripcionOC
        '
        Me.dgvDescripcionOC.HeaderText = "Descripcion"
        Me.dgvDescripcionOC.MinimumWidth = 6
        Me.dgvDescripcionOC.Name = "dgvDescripcionOC"
        Me.dgvDescripcionOC.ReadOnly = True
        Me.dgvDescripcionOC.Width = 88
        '
        'dgvClaveUnidadOC
        '
        Me.dgvClaveUnidadOC.HeaderText = "Cve. Unidad"
        Me.dgvClaveUnidadOC.MinimumWidth = 6
        Me.dgvClaveUnidadOC.Name = "dgvClaveUnidadOC"
        Me.dgvClaveUnidadOC.ReadOnly = True
        Me.dgvClaveUnidadOC.Width = 91
        '
        'dgvPrecioOC
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.NullValue = "0"
        Me.dgvPrecioOC.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvPrecioOC.HeaderText = "Precio"
        Me.dgvPrecioOC.MinimumWidth = 6
        Me.dgvPrecioOC.Name = "dgvPrecioOC"
        Me.dgvPrecioOC.ReadOnly = True
        Me.dgvPrecioOC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPrecioOC.Width = 62
        '
        'dgvPrecioMNOC
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.NullValue = "0"
        Me.dgvPrecioMNOC.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvPrecioMNOC.HeaderText = "PrecioMN"
        Me.dgvPrecioMNOC.MinimumWidth = 6
        Me.dgvPrecioMNOC.Name = "dgvPrecioMNOC"
        Me.dgvPrecioMNOC.ReadOnly = True
        Me.dgvPrecioMNOC.Width = 79
        '
        'dgvTotalOC
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.NullValue = "0"
        Me.dgvTotalOC.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvTotalOC.HeaderText = "Total"
        Me.dgvTotalOC.MinimumWidth = 6
        Me.dgvTotalOC.Name = "dgvTotalOC"
        Me.dgvTotalOC.ReadOnly = True
        Me.dgvTotalOC.Width = 56
        '
        'dgvTotalMNOC
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.NullValue = "0"
        Me.dgvTotalMNOC.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvTotalMNOC.HeaderText = "TotalMN"
        Me.dgvTotalMNOC.MinimumWidth = 6
        Me.dgvTotalMNOC.Name = "dgvTotalMNOC"
        Me.dgvTotalMNOC.ReadOnly = True
        Me.dgvTotalMNOC.Width = 73
        '
        'dgvClaveSATOC
        '
        Me.dgvClaveSATOC.HeaderText = "Clave SAT"
        Me.dgvClaveSATOC.MinimumWidth = 6
        Me.dgvClaveSATOC.Name = "dgvClaveSATOC"
        Me.dgvClaveSATOC.ReadOnly = True
        Me.dgvClaveSATOC.Width = 83
        '
        'dgvPrecioVentaOC
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.NullValue = "0"
        Me.dgvPrecioVentaOC.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvPrecioVentaOC.HeaderText = "PrecioVenta"
        Me.dgvPrecioVentaOC.MinimumWidth = 6
        Me.dgvPrecioVentaOC.Name = "dgvPrecioVentaOC"
        Me.dgvPrecioVentaOC.ReadOnly = True
        Me.dgvPrecioVentaOC.Width = 90
        '
        'dgvPrecioVentaMNOC
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.NullValue = "0"
        Me.dgvPrecioVentaMNOC.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvPrecioVentaMNOC.HeaderText = "PrecioVentaMN"
        Me.dgvPrecioVentaMNOC.MinimumWidth = 6
        Me.dgvPrecioVentaMNOC.Name = "dgvPrecioVentaMNOC"
        Me.dgvPrecioVentaMNOC.ReadOnly = True
        Me.dgvPrecioVentaMNOC.Width = 107
        '
        'ucCompraIndividual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMetodoDeImpuestos)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbDescuentoMN)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbfleteMN)
        Me.Controls.Add(Me.tbTotalImpTraMN)
        Me.Controls.Add(Me.tbTotalImpRetMN)
        Me.Controls.Add(Me.tbSubTotalMN)
        Me.Controls.Add(Me.pnlMoneda)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.pnlDocumento)
        Me.Controls.Add(Me.btnTipoDeMoneda)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvImpRet)
        Me.Controls.Add(Me.tbSaldoMN)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.tbSaldo)
        Me.Controls.Add(Me.tbTotalPagadoMN)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.tbTotalPagado)
        Me.Controls.Add(Me.tbACreditoMN)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.tbACredito)
        Me.Controls.Add(Me.tbAnticipoMN)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.tbAnticipo)
        Me.Controls.Add(Me.tbTotalCompraMN)
        Me.Controls.Add(Me.lblTotalesMXN)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.tbTotalCompra)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.tbFlete)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.tbTotalImpTra)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.tbTotalImpRet)
        Me.Controls.Add(Me.tbDescuento)
        Me.Controls.Add(Me.tbPorcDescuento)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.tbSubTotal)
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
        Me.Controls.Add(Me.tbNombreProveedor)
        Me.Controls.Add(Me.tbProveedor)
        Me.Controls.Add(Me.tcInformacion)
        Me.Controls.Add(Me.mtbUUID)
        Me.Controls.Add(Me.dtpFechaFactura)
        Me.Controls.Add(Me.tbOrdenDeCompra)
        Me.Controls.Add(Me.lblFechaFactura)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnValidaDocumento)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.tbIdCompraE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnBuscarProveedor)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblUUID)
        Me.Controls.Add(Me.dgvImpTra)
        Me.Controls.Add(Me.pnlRemision)
        Me.Controls.Add(Me.pnlFactura)
        Me.Name = "ucCompraIndividual"
        Me.Size = New System.Drawing.Size(1170, 534)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlDocumento.ResumeLayout(False)
        Me.pnlDocumento.PerformLayout()
        CType(Me.dgvImpRet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcInformacion.ResumeLayout(False)
        Me.tpDetalleDeProductos.ResumeLayout(False)
        Me.tpDetalleDeProductos.PerformLayout()
        Me.scProductosEImpuestos.Panel1.ResumeLayout(False)
        Me.scProductosEImpuestos.Panel2.ResumeLayout(False)
        CType(Me.scProductosEImpuestos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scProductosEImpuestos.ResumeLayout(False)
        Me.scGridsDeProductos.Panel1.ResumeLayout(False)
        Me.scGridsDeProductos.Panel2.ResumeLayout(False)
        CType(Me.scGridsDeProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGridsDeProductos.ResumeLayout(False)
        CType(Me.dgvProductosOC, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.pnlMetodoDeImpuestos.ResumeLayout(False)
        Me.pnlMetodoDeImpuestos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
