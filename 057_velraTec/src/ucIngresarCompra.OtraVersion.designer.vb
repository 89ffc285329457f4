Partial Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucIngresarCompra))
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.tbSaldo = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tbSaldoMN = New System.Windows.Forms.TextBox()
        Me.tbTotalPagado = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.tbTotalPagadoMN = New System.Windows.Forms.TextBox()
        Me.tbACredito = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tbACreditoMN = New System.Windows.Forms.TextBox()
        Me.tbAnticipo = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbAnticipoMN = New System.Windows.Forms.TextBox()
        Me.tbTotalCompra = New System.Windows.Forms.TextBox()
        Me.lblTotalesMXN = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tbTotalCompraMN = New System.Windows.Forms.TextBox()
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
        Me.btnComplementaInformacion = New System.Windows.Forms.Button()
        Me.tbNombreProveedor = New System.Windows.Forms.TextBox()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.tcInformacion = New System.Windows.Forms.TabControl()
        Me.tpDetalleDeProductos = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblCargandoInformacion = New System.Windows.Forms.Label()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSecuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPresentacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvContenido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMarca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFamilia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitarioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoRMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoTMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioVentaMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalVentaEstimado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalVentaEstimadoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPorcUti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPorcUtiMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProcesado = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.tbTotalSurtidoMN = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tbFechaSurtido = New System.Windows.Forms.TextBox()
        Me.tbFechaPedido = New System.Windows.Forms.TextBox()
        Me.tbTotalSurtido = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbTotalPedido = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbUUID = New System.Windows.Forms.MaskedTextBox()
        Me.tbOrdenDeCompra = New System.Windows.Forms.TextBox()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblFechaFactura = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbIdCompraE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbRemision = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbNFactura = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbSFactura = New System.Windows.Forms.TextBox()
        Me.tbFecha = New System.Windows.Forms.TextBox()
        Me.tbDocumento = New System.Windows.Forms.TextBox()
        Me.tbFechaFactura = New System.Windows.Forms.TextBox()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbDOC = New System.Windows.Forms.TextBox()
        Me.tbMON = New System.Windows.Forms.TextBox()
        Me.btnValidarInformacion = New System.Windows.Forms.Button()
        Me.tbfleteMN = New System.Windows.Forms.TextBox()
        Me.tbTotalImpTraMN = New System.Windows.Forms.TextBox()
        Me.tbTotalImpRetMN = New System.Windows.Forms.TextBox()
        Me.tbDescuentoMN = New System.Windows.Forms.TextBox()
        Me.tbSubTotalMN = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.pnlFactura = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.dgvImpRet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcInformacion.SuspendLayout()
        Me.tpDetalleDeProductos.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcImpuestos.SuspendLayout()
        Me.tpTraslados.SuspendLayout()
        CType(Me.dgvImpuestosT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRetenciones.SuspendLayout()
        CType(Me.dgvImpuestosR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCalendarioDePagos.SuspendLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvImpTra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFactura.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(941, 469)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 73)
        Me.btnAceptar.TabIndex = 74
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
        Me.dgvImpRet.Location = New System.Drawing.Point(196, 460)
        Me.dgvImpRet.Name = "dgvImpRet"
        Me.dgvImpRet.Size = New System.Drawing.Size(70, 82)
        Me.dgvImpRet.TabIndex = 43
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
        'tbSaldo
        '
        Me.tbSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSaldo.Location = New System.Drawing.Point(745, 520)
        Me.tbSaldo.Name = "tbSaldo"
        Me.tbSaldo.ReadOnly = True
        Me.tbSaldo.Size = New System.Drawing.Size(91, 20)
        Me.tbSaldo.TabIndex = 72
        Me.tbSaldo.TabStop = False
        Me.tbSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(659, 523)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(39, 13)
        Me.Label35.TabIndex = 70
        Me.Label35.Text = "Saldo"
        '
        'tbSaldoMN
        '
        Me.tbSaldoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSaldoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSaldoMN.Location = New System.Drawing.Point(839, 520)
        Me.tbSaldoMN.Name = "tbSaldoMN"
        Me.tbSaldoMN.ReadOnly = True
        Me.tbSaldoMN.Size = New System.Drawing.Size(91, 20)
        Me.tbSaldoMN.TabIndex = 71
        Me.tbSaldoMN.TabStop = False
        Me.tbSaldoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalPagado
        '
        Me.tbTotalPagado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalPagado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPagado.Location = New System.Drawing.Point(745, 499)
        Me.tbTotalPagado.Name = "tbTotalPagado"
        Me.tbTotalPagado.ReadOnly = True
        Me.tbTotalPagado.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalPagado.TabIndex = 69
        Me.tbTotalPagado.TabStop = False
        Me.tbTotalPagado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(659, 502)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(83, 13)
        Me.Label34.TabIndex = 67
        Me.Label34.Text = "Total Pagado"
        '
        'tbTotalPagadoMN
        '
        Me.tbTotalPagadoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalPagadoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPagadoMN.Location = New System.Drawing.Point(839, 499)
        Me.tbTotalPagadoMN.Name = "tbTotalPagadoMN"
        Me.tbTotalPagadoMN.ReadOnly = True
        Me.tbTotalPagadoMN.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalPagadoMN.TabIndex = 68
        Me.tbTotalPagadoMN.TabStop = False
        Me.tbTotalPagadoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbACredito
        '
        Me.tbACredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbACredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbACredito.Location = New System.Drawing.Point(745, 478)
        Me.tbACredito.Name = "tbACredito"
        Me.tbACredito.ReadOnly = True
        Me.tbACredito.Size = New System.Drawing.Size(91, 20)
        Me.tbACredito.TabIndex = 66
        Me.tbACredito.TabStop = False
        Me.tbACredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(659, 481)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, 13)
        Me.Label33.TabIndex = 64
        Me.Label33.Text = "A Crédito"
        '
        'tbACreditoMN
        '
        Me.tbACreditoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbACreditoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbACreditoMN.Location = New System.Drawing.Point(839, 478)
        Me.tbACreditoMN.Name = "tbACreditoMN"
        Me.tbACreditoMN.ReadOnly = True
        Me.tbACreditoMN.Size = New System.Drawing.Size(91, 20)
        Me.tbACreditoMN.TabIndex = 65
        Me.tbACreditoMN.TabStop = False
        Me.tbACreditoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbAnticipo
        '
        Me.tbAnticipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAnticipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnticipo.Location = New System.Drawing.Point(745, 457)
        Me.tbAnticipo.Name = "tbAnticipo"
        Me.tbAnticipo.ReadOnly = True
        Me.tbAnticipo.Size = New System.Drawing.Size(91, 20)
        Me.tbAnticipo.TabIndex = 63
        Me.tbAnticipo.TabStop = False
        Me.tbAnticipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(659, 460)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 13)
        Me.Label32.TabIndex = 61
        Me.Label32.Text = "Anticipo"
        '
        'tbAnticipoMN
        '
        Me.tbAnticipoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAnticipoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnticipoMN.Location = New System.Drawing.Point(839, 457)
        Me.tbAnticipoMN.Name = "tbAnticipoMN"
        Me.tbAnticipoMN.ReadOnly = True
        Me.tbAnticipoMN.Size = New System.Drawing.Size(91, 20)
        Me.tbAnticipoMN.TabIndex = 62
        Me.tbAnticipoMN.TabStop = False
        Me.tbAnticipoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalCompra
        '
        Me.tbTotalCompra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalCompra.Location = New System.Drawing.Point(745, 436)
        Me.tbTotalCompra.Name = "tbTotalCompra"
        Me.tbTotalCompra.ReadOnly = True
        Me.tbTotalCompra.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalCompra.TabIndex = 60
        Me.tbTotalCompra.TabStop = False
        Me.tbTotalCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalesMXN
        '
        Me.lblTotalesMXN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalesMXN.AutoSize = True
        Me.lblTotalesMXN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalesMXN.Location = New System.Drawing.Point(871, 418)
        Me.lblTotalesMXN.Name = "lblTotalesMXN"
        Me.lblTotalesMXN.Size = New System.Drawing.Size(34, 13)
        Me.lblTotalesMXN.TabIndex = 57
        Me.lblTotalesMXN.Text = "M.N."
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(659, 439)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, 13)
        Me.Label29.TabIndex = 56
        Me.Label29.Text = "Total"
        '
        'tbTotalCompraMN
        '
        Me.tbTotalCompraMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalCompraMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalCompraMN.Location = New System.Drawing.Point(839, 436)
        Me.tbTotalCompraMN.Name = "tbTotalCompraMN"
        Me.tbTotalCompraMN.ReadOnly = True
        Me.tbTotalCompraMN.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalCompraMN.TabIndex = 58
        Me.tbTotalCompraMN.TabStop = False
        Me.tbTotalCompraMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(380, 524)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 13)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "Flete"
        '
        'tbFlete
        '
        Me.tbFlete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbFlete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFlete.Location = New System.Drawing.Point(470, 521)
        Me.tbFlete.Name = "tbFlete"
        Me.tbFlete.ReadOnly = True
        Me.tbFlete.Size = New System.Drawing.Size(91, 20)
        Me.tbFlete.TabIndex = 55
        Me.tbFlete.TabStop = False
        Me.tbFlete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(380, 503)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, 13)
        Me.Label27.TabIndex = 52
        Me.Label27.Text = "Total Imp. Tra."
        '
        'tbTotalImpTra
        '
        Me.tbTotalImpTra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalImpTra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpTra.Location = New System.Drawing.Point(470, 500)
        Me.tbTotalImpTra.Name = "tbTotalImpTra"
        Me.tbTotalImpTra.ReadOnly = True
        Me.tbTotalImpTra.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalImpTra.TabIndex = 53
        Me.tbTotalImpTra.TabStop = False
        Me.tbTotalImpTra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(380, 482)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 13)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Total Imp. Ret."
        '
        'tbTotalImpRet
        '
        Me.tbTotalImpRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalImpRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpRet.Location = New System.Drawing.Point(470, 479)
        Me.tbTotalImpRet.Name = "tbTotalImpRet"
        Me.tbTotalImpRet.ReadOnly = True
        Me.tbTotalImpRet.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalImpRet.TabIndex = 51
        Me.tbTotalImpRet.TabStop = False
        Me.tbTotalImpRet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDescuento
        '
        Me.tbDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuento.Location = New System.Drawing.Point(470, 457)
        Me.tbDescuento.MaxLength = 20
        Me.tbDescuento.Name = "tbDescuento"
        Me.tbDescuento.ReadOnly = True
        Me.tbDescuento.Size = New System.Drawing.Size(91, 21)
        Me.tbDescuento.TabIndex = 49
        Me.tbDescuento.TabStop = False
        Me.tbDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPorcDescuento
        '
        Me.tbPorcDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbPorcDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPorcDescuento.Location = New System.Drawing.Point(441, 457)
        Me.tbPorcDescuento.MaxLength = 20
        Me.tbPorcDescuento.Name = "tbPorcDescuento"
        Me.tbPorcDescuento.ReadOnly = True
        Me.tbPorcDescuento.Size = New System.Drawing.Size(23, 21)
        Me.tbPorcDescuento.TabIndex = 48
        Me.tbPorcDescuento.TabStop = False
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(380, 460)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 13)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "Descuento"
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(380, 439)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 13)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Sub Total"
        '
        'tbSubTotal
        '
        Me.tbSubTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotal.Location = New System.Drawing.Point(470, 436)
        Me.tbSubTotal.Name = "tbSubTotal"
        Me.tbSubTotal.ReadOnly = True
        Me.tbSubTotal.Size = New System.Drawing.Size(91, 20)
        Me.tbSubTotal.TabIndex = 46
        Me.tbSubTotal.TabStop = False
        Me.tbSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(193, 439)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(99, 13)
        Me.Label22.TabIndex = 41
        Me.Label22.Text = "Piezas Apartado"
        '
        'tbPiezasApartado
        '
        Me.tbPiezasApartado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasApartado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasApartado.Location = New System.Drawing.Point(301, 436)
        Me.tbPiezasApartado.Name = "tbPiezasApartado"
        Me.tbPiezasApartado.ReadOnly = True
        Me.tbPiezasApartado.Size = New System.Drawing.Size(76, 20)
        Me.tbPiezasApartado.TabIndex = 42
        Me.tbPiezasApartado.TabStop = False
        Me.tbPiezasApartado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(193, 418)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(106, 13)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Piezas Existencia"
        '
        'tbPiezasExistencia
        '
        Me.tbPiezasExistencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasExistencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasExistencia.Location = New System.Drawing.Point(301, 415)
        Me.tbPiezasExistencia.Name = "tbPiezasExistencia"
        Me.tbPiezasExistencia.ReadOnly = True
        Me.tbPiezasExistencia.Size = New System.Drawing.Size(76, 20)
        Me.tbPiezasExistencia.TabIndex = 40
        Me.tbPiezasExistencia.TabStop = False
        Me.tbPiezasExistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 523)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(102, 13)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "Piezas R. Inventario"
        '
        'tbPiezasRInventario
        '
        Me.tbPiezasRInventario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasRInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasRInventario.Location = New System.Drawing.Point(114, 520)
        Me.tbPiezasRInventario.Name = "tbPiezasRInventario"
        Me.tbPiezasRInventario.ReadOnly = True
        Me.tbPiezasRInventario.Size = New System.Drawing.Size(76, 20)
        Me.tbPiezasRInventario.TabIndex = 38
        Me.tbPiezasRInventario.TabStop = False
        Me.tbPiezasRInventario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 502)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 13)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Piezas A. Inventario"
        '
        'tbPiezasAInventario
        '
        Me.tbPiezasAInventario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasAInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasAInventario.Location = New System.Drawing.Point(114, 499)
        Me.tbPiezasAInventario.Name = "tbPiezasAInventario"
        Me.tbPiezasAInventario.ReadOnly = True
        Me.tbPiezasAInventario.Size = New System.Drawing.Size(76, 20)
        Me.tbPiezasAInventario.TabIndex = 36
        Me.tbPiezasAInventario.TabStop = False
        Me.tbPiezasAInventario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 481)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(87, 13)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Piezas D. Cliente"
        '
        'tbPiezasDCliente
        '
        Me.tbPiezasDCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasDCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasDCliente.Location = New System.Drawing.Point(114, 478)
        Me.tbPiezasDCliente.Name = "tbPiezasDCliente"
        Me.tbPiezasDCliente.ReadOnly = True
        Me.tbPiezasDCliente.Size = New System.Drawing.Size(76, 20)
        Me.tbPiezasDCliente.TabIndex = 34
        Me.tbPiezasDCliente.TabStop = False
        Me.tbPiezasDCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 460)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Piezas Vendidas"
        '
        'tbPiezasVendidas
        '
        Me.tbPiezasVendidas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasVendidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasVendidas.Location = New System.Drawing.Point(114, 457)
        Me.tbPiezasVendidas.Name = "tbPiezasVendidas"
        Me.tbPiezasVendidas.ReadOnly = True
        Me.tbPiezasVendidas.Size = New System.Drawing.Size(76, 20)
        Me.tbPiezasVendidas.TabIndex = 32
        Me.tbPiezasVendidas.TabStop = False
        Me.tbPiezasVendidas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 439)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Piezas D. Proveedor"
        '
        'tbPiezasDProveedor
        '
        Me.tbPiezasDProveedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasDProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasDProveedor.Location = New System.Drawing.Point(114, 436)
        Me.tbPiezasDProveedor.Name = "tbPiezasDProveedor"
        Me.tbPiezasDProveedor.ReadOnly = True
        Me.tbPiezasDProveedor.Size = New System.Drawing.Size(76, 20)
        Me.tbPiezasDProveedor.TabIndex = 30
        Me.tbPiezasDProveedor.TabStop = False
        Me.tbPiezasDProveedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 418)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Piezas Surtidas"
        '
        'tbPiezasSurtidas
        '
        Me.tbPiezasSurtidas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasSurtidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasSurtidas.Location = New System.Drawing.Point(114, 415)
        Me.tbPiezasSurtidas.Name = "tbPiezasSurtidas"
        Me.tbPiezasSurtidas.ReadOnly = True
        Me.tbPiezasSurtidas.Size = New System.Drawing.Size(76, 20)
        Me.tbPiezasSurtidas.TabIndex = 28
        Me.tbPiezasSurtidas.TabStop = False
        Me.tbPiezasSurtidas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnComplementaInformacion
        '
        Me.btnComplementaInformacion.BackColor = System.Drawing.Color.Orange
        Me.btnComplementaInformacion.Location = New System.Drawing.Point(5, 201)
        Me.btnComplementaInformacion.Name = "btnComplementaInformacion"
        Me.btnComplementaInformacion.Size = New System.Drawing.Size(88, 69)
        Me.btnComplementaInformacion.TabIndex = 25
        Me.btnComplementaInformacion.Text = "Completar información en todos los productos"
        Me.btnComplementaInformacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnComplementaInformacion.UseVisualStyleBackColor = False
        '
        'tbNombreProveedor
        '
        Me.tbNombreProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNombreProveedor.Location = New System.Drawing.Point(151, 32)
        Me.tbNombreProveedor.Name = "tbNombreProveedor"
        Me.tbNombreProveedor.ReadOnly = True
        Me.tbNombreProveedor.Size = New System.Drawing.Size(685, 21)
        Me.tbNombreProveedor.TabIndex = 6
        Me.tbNombreProveedor.TabStop = False
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(98, 32)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.ReadOnly = True
        Me.tbProveedor.Size = New System.Drawing.Size(50, 21)
        Me.tbProveedor.TabIndex = 5
        Me.tbProveedor.TabStop = False
        '
        'tcInformacion
        '
        Me.tcInformacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcInformacion.Controls.Add(Me.tpDetalleDeProductos)
        Me.tcInformacion.Controls.Add(Me.tpCalendarioDePagos)
        Me.tcInformacion.Location = New System.Drawing.Point(98, 163)
        Me.tcInformacion.Name = "tcInformacion"
        Me.tcInformacion.SelectedIndex = 0
        Me.tcInformacion.Size = New System.Drawing.Size(921, 246)
        Me.tcInformacion.TabIndex = 26
        '
        'tpDetalleDeProductos
        '
        Me.tpDetalleDeProductos.Controls.Add(Me.SplitContainer1)
        Me.tpDetalleDeProductos.Location = New System.Drawing.Point(4, 22)
        Me.tpDetalleDeProductos.Name = "tpDetalleDeProductos"
        Me.tpDetalleDeProductos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDetalleDeProductos.Size = New System.Drawing.Size(913, 220)
        Me.tpDetalleDeProductos.TabIndex = 0
        Me.tpDetalleDeProductos.Text = "Detalle de productos"
        Me.tpDetalleDeProductos.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblCargandoInformacion)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvProductos)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tcImpuestos)
        Me.SplitContainer1.Size = New System.Drawing.Size(907, 214)
        Me.SplitContainer1.SplitterDistance = 608
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 76
        '
        'lblCargandoInformacion
        '
        Me.lblCargandoInformacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCargandoInformacion.AutoSize = True
        Me.lblCargandoInformacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargandoInformacion.Location = New System.Drawing.Point(172, 86)
        Me.lblCargandoInformacion.Name = "lblCargandoInformacion"
        Me.lblCargandoInformacion.Size = New System.Drawing.Size(282, 22)
        Me.lblCargandoInformacion.TabIndex = 75
        Me.lblCargandoInformacion.Text = "CARGANDO INFORMACIÓN..."
        Me.lblCargandoInformacion.Visible = False
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraD, Me.dgvSecuencia, Me.dgvCantidad, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPresentacion, Me.dgvContenido, Me.dgvCveUnidad, Me.dgvUnidad, Me.dgvMarca, Me.dgvDepartamento, Me.dgvFamilia, Me.dgvPrecioUnitario, Me.dgvPrecioUnitarioMN, Me.dgvDescuento, Me.dgvImpuestoR, Me.dgvImpuestoRMN, Me.dgvImpuestoT, Me.dgvImpuestoTMN, Me.dgvTotal, Me.dgvTotalMN, Me.dgvPrecioVenta, Me.dgvPrecioVentaMN, Me.dgvTotalVentaEstimado, Me.dgvTotalVentaEstimadoMN, Me.dgvPorcUti, Me.dgvPorcUtiMN, Me.dgvClaveProdServ, Me.dgvExistencia, Me.dgvProcesado})
        Me.dgvProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(0, 0)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(608, 214)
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
        Me.dgvProducto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProducto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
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
        Me.dgvCveUnidad.Visible = False
        Me.dgvCveUnidad.Width = 91
        '
        'dgvUnidad
        '
        Me.dgvUnidad.HeaderText = "Unidad"
        Me.dgvUnidad.Name = "dgvUnidad"
        Me.dgvUnidad.ReadOnly = True
        Me.dgvUnidad.Width = 66
        '
        'dgvMarca
        '
        Me.dgvMarca.HeaderText = "Marca"
        Me.dgvMarca.Name = "dgvMarca"
        Me.dgvMarca.ReadOnly = True
        Me.dgvMarca.Visible = False
        Me.dgvMarca.Width = 62
        '
        'dgvDepartamento
        '
        Me.dgvDepartamento.HeaderText = "Departamento"
        Me.dgvDepartamento.Name = "dgvDepartamento"
        Me.dgvDepartamento.ReadOnly = True
        Me.dgvDepartamento.Visible = False
        Me.dgvDepartamento.Width = 99
        '
        'dgvFamilia
        '
        Me.dgvFamilia.HeaderText = "Familia"
        Me.dgvFamilia.Name = "dgvFamilia"
        Me.dgvFamilia.ReadOnly = True
        Me.dgvFamilia.Visible = False
        Me.dgvFamilia.Width = 64
        '
        'dgvPrecioUnitario
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvPrecioUnitario.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPrecioUnitario.HeaderText = "Precio"
        Me.dgvPrecioUnitario.Name = "dgvPrecioUnitario"
        Me.dgvPrecioUnitario.ReadOnly = True
        Me.dgvPrecioUnitario.Width = 62
        '
        'dgvPrecioUnitarioMN
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgvPrecioUnitarioMN.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPrecioUnitarioMN.HeaderText = "PrecioMN"
        Me.dgvPrecioUnitarioMN.Name = "dgvPrecioUnitarioMN"
        Me.dgvPrecioUnitarioMN.ReadOnly = True
        Me.dgvPrecioUnitarioMN.Width = 79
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
        Me.dgvImpuestoR.HeaderText = "Imp. Ret."
        Me.dgvImpuestoR.Name = "dgvImpuestoR"
        Me.dgvImpuestoR.ReadOnly = True
        Me.dgvImpuestoR.Visible = False
        Me.dgvImpuestoR.Width = 75
        '
        'dgvImpuestoRMN
        '
        Me.dgvImpuestoRMN.HeaderText = "Imp. Ret.MN"
        Me.dgvImpuestoRMN.Name = "dgvImpuestoRMN"
        Me.dgvImpuestoRMN.ReadOnly = True
        Me.dgvImpuestoRMN.Width = 92
        '
        'dgvImpuestoT
        '
        Me.dgvImpuestoT.HeaderText = "Imp. Tra."
        Me.dgvImpuestoT.Name = "dgvImpuestoT"
        Me.dgvImpuestoT.ReadOnly = True
        Me.dgvImpuestoT.Visible = False
        Me.dgvImpuestoT.Width = 74
        '
        'dgvImpuestoTMN
        '
        Me.dgvImpuestoTMN.HeaderText = "Imp. Tra.MN"
        Me.dgvImpuestoTMN.Name = "dgvImpuestoTMN"
        Me.dgvImpuestoTMN.ReadOnly = True
        Me.dgvImpuestoTMN.Width = 91
        '
        'dgvTotal
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvTotal.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTotal.HeaderText = "Total"
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.Width = 56
        '
        'dgvTotalMN
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvTotalMN.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTotalMN.HeaderText = "TotalMN"
        Me.dgvTotalMN.Name = "dgvTotalMN"
        Me.dgvTotalMN.ReadOnly = True
        Me.dgvTotalMN.Width = 73
        '
        'dgvPrecioVenta
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgvPrecioVenta.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPrecioVenta.HeaderText = "PrecioVenta"
        Me.dgvPrecioVenta.Name = "dgvPrecioVenta"
        Me.dgvPrecioVenta.ReadOnly = True
        Me.dgvPrecioVenta.Width = 90
        '
        'dgvPrecioVentaMN
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgvPrecioVentaMN.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPrecioVentaMN.HeaderText = "PrecioVentaMN"
        Me.dgvPrecioVentaMN.Name = "dgvPrecioVentaMN"
        Me.dgvPrecioVentaMN.ReadOnly = True
        Me.dgvPrecioVentaMN.Width = 107
        '
        'dgvTotalVentaEstimado
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvTotalVentaEstimado.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvTotalVentaEstimado.HeaderText = "TotalVentaEstimado"
        Me.dgvTotalVentaEstimado.Name = "dgvTotalVentaEstimado"
        Me.dgvTotalVentaEstimado.ReadOnly = True
        Me.dgvTotalVentaEstimado.Width = 127
        '
        'dgvTotalVentaEstimadoMN
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgvTotalVentaEstimadoMN.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvTotalVentaEstimadoMN.HeaderText = "TotalVentaEstimadoMN"
        Me.dgvTotalVentaEstimadoMN.Name = "dgvTotalVentaEstimadoMN"
        Me.dgvTotalVentaEstimadoMN.ReadOnly = True
        Me.dgvTotalVentaEstimadoMN.Width = 144
        '
        'dgvPorcUti
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.NullValue = "0"
        Me.dgvPorcUti.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPorcUti.HeaderText = "% Utilidad"
        Me.dgvPorcUti.Name = "dgvPorcUti"
        Me.dgvPorcUti.ReadOnly = True
        Me.dgvPorcUti.Width = 78
        '
        'dgvPorcUtiMN
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.NullValue = "0"
        Me.dgvPorcUtiMN.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvPorcUtiMN.HeaderText = "% UtilidadMN"
        Me.dgvPorcUtiMN.Name = "dgvPorcUtiMN"
        Me.dgvPorcUtiMN.ReadOnly = True
        Me.dgvPorcUtiMN.Width = 95
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "Clave SAT"
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Width = 83
        '
        'dgvExistencia
        '
        Me.dgvExistencia.HeaderText = "Existencia"
        Me.dgvExistencia.Name = "dgvExistencia"
        Me.dgvExistencia.ReadOnly = True
        Me.dgvExistencia.Width = 80
        '
        'dgvProcesado
        '
        Me.dgvProcesado.HeaderText = "Procesado"
        Me.dgvProcesado.Name = "dgvProcesado"
        Me.dgvProcesado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProcesado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvProcesado.Width = 64
        '
        'tcImpuestos
        '
        Me.tcImpuestos.Controls.Add(Me.tpTraslados)
        Me.tcImpuestos.Controls.Add(Me.tpRetenciones)
        Me.tcImpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcImpuestos.Location = New System.Drawing.Point(0, 0)
        Me.tcImpuestos.Name = "tcImpuestos"
        Me.tcImpuestos.SelectedIndex = 0
        Me.tcImpuestos.Size = New System.Drawing.Size(293, 214)
        Me.tcImpuestos.TabIndex = 1
        '
        'tpTraslados
        '
        Me.tpTraslados.Controls.Add(Me.dgvImpuestosT)
        Me.tpTraslados.Controls.Add(Me.tbTotImpTra)
        Me.tpTraslados.Location = New System.Drawing.Point(4, 22)
        Me.tpTraslados.Name = "tpTraslados"
        Me.tpTraslados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTraslados.Size = New System.Drawing.Size(285, 188)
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
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvImpuestosT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvImpuestosT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpuestosT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpuestosT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgtIncluir, Me.dgtImpuesto, Me.dgtPorcentaje, Me.dgtDescripcion, Me.dgtRangoOFijo, Me.dgtValorMinimo, Me.dgtValorMaximo, Me.dgtFactor, Me.dgtLOF, Me.dgtObjetoImp, Me.dgtRegimenAplica, Me.dgtValorCalculado})
        Me.dgvImpuestosT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpuestosT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpuestosT.Location = New System.Drawing.Point(3, 3)
        Me.dgvImpuestosT.Name = "dgvImpuestosT"
        Me.dgvImpuestosT.Size = New System.Drawing.Size(279, 182)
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
        Me.tbTotImpTra.Location = New System.Drawing.Point(188, 143)
        Me.tbTotImpTra.Name = "tbTotImpTra"
        Me.tbTotImpTra.ReadOnly = True
        Me.tbTotImpTra.Size = New System.Drawing.Size(91, 21)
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
        Me.tpRetenciones.Size = New System.Drawing.Size(285, 188)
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
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgvImpuestosR.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvImpuestosR.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpuestosR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpuestosR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgrIncluir, Me.dgrImpuesto, Me.dgrPorcentaje, Me.dgrDescripcion, Me.dgrRangoOFijo, Me.dgrValorMinimo, Me.dgrValorMaximo, Me.dgrFactor, Me.dgrLOF, Me.dgrObjetoImp, Me.dgrRegimenAplica, Me.dgrValorCalculado})
        Me.dgvImpuestosR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpuestosR.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpuestosR.Location = New System.Drawing.Point(3, 3)
        Me.dgvImpuestosR.Name = "dgvImpuestosR"
        Me.dgvImpuestosR.Size = New System.Drawing.Size(279, 182)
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
        Me.tbTotImpRet.Location = New System.Drawing.Point(188, 142)
        Me.tbTotImpRet.Name = "tbTotImpRet"
        Me.tbTotImpRet.ReadOnly = True
        Me.tbTotImpRet.Size = New System.Drawing.Size(91, 21)
        Me.tbTotImpRet.TabIndex = 73
        Me.tbTotImpRet.TabStop = False
        '
        'tpCalendarioDePagos
        '
        Me.tpCalendarioDePagos.BackColor = System.Drawing.SystemColors.ActiveCaption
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
        Me.tpCalendarioDePagos.Size = New System.Drawing.Size(913, 220)
        Me.tpCalendarioDePagos.TabIndex = 1
        Me.tpCalendarioDePagos.Text = "Calendario de pagos"
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToOrderColumns = True
        Me.dgvPagos.AllowUserToResizeRows = False
        Me.dgvPagos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvPagos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvNPago, Me.dgvFechaProgramada, Me.dgvImporteProgramado, Me.dgvImportePagado, Me.dgvConsultarIP})
        Me.dgvPagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPagos.Location = New System.Drawing.Point(2, 77)
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.Size = New System.Drawing.Size(714, 140)
        Me.dgvPagos.TabIndex = 18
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
        Me.tbAPC.Size = New System.Drawing.Size(19, 20)
        Me.tbAPC.TabIndex = 15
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
        Me.tbFDP.Size = New System.Drawing.Size(19, 20)
        Me.tbFDP.TabIndex = 6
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
        Me.tbMDP.Size = New System.Drawing.Size(19, 20)
        Me.tbMDP.TabIndex = 3
        Me.tbMDP.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(564, 54)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(58, 13)
        Me.Label42.TabIndex = 16
        Me.Label42.Text = "A partir de:"
        '
        'tbAPartirDe
        '
        Me.tbAPartirDe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAPartirDe.Location = New System.Drawing.Point(625, 51)
        Me.tbAPartirDe.Name = "tbAPartirDe"
        Me.tbAPartirDe.ReadOnly = True
        Me.tbAPartirDe.Size = New System.Drawing.Size(91, 20)
        Me.tbAPartirDe.TabIndex = 17
        Me.tbAPartirDe.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(564, 9)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(48, 13)
        Me.Label43.TabIndex = 8
        Me.Label43.Text = "Anticipo:"
        '
        'tbAnticipoDelPago
        '
        Me.tbAnticipoDelPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnticipoDelPago.Location = New System.Drawing.Point(625, 6)
        Me.tbAnticipoDelPago.Name = "tbAnticipoDelPago"
        Me.tbAnticipoDelPago.ReadOnly = True
        Me.tbAnticipoDelPago.Size = New System.Drawing.Size(91, 20)
        Me.tbAnticipoDelPago.TabIndex = 9
        Me.tbAnticipoDelPago.TabStop = False
        '
        'tbAPagarCada
        '
        Me.tbAPagarCada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAPagarCada.Location = New System.Drawing.Point(369, 51)
        Me.tbAPagarCada.Name = "tbAPagarCada"
        Me.tbAPagarCada.ReadOnly = True
        Me.tbAPagarCada.Size = New System.Drawing.Size(192, 20)
        Me.tbAPagarCada.TabIndex = 94
        Me.tbAPagarCada.TabStop = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(290, 54)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(74, 13)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "A pagar cada:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(173, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(66, 13)
        Me.Label40.TabIndex = 12
        Me.Label40.Text = "No. Abonos:"
        '
        'tbAbonos
        '
        Me.tbAbonos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAbonos.Location = New System.Drawing.Point(242, 51)
        Me.tbAbonos.Name = "tbAbonos"
        Me.tbAbonos.ReadOnly = True
        Me.tbAbonos.Size = New System.Drawing.Size(42, 20)
        Me.tbAbonos.TabIndex = 13
        Me.tbAbonos.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 54)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(61, 13)
        Me.Label39.TabIndex = 10
        Me.Label39.Text = "Crédito por:"
        '
        'tbCreditoPor
        '
        Me.tbCreditoPor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCreditoPor.Location = New System.Drawing.Point(80, 51)
        Me.tbCreditoPor.Name = "tbCreditoPor"
        Me.tbCreditoPor.ReadOnly = True
        Me.tbCreditoPor.Size = New System.Drawing.Size(91, 20)
        Me.tbCreditoPor.TabIndex = 11
        Me.tbCreditoPor.TabStop = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(174, 30)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(44, 13)
        Me.Label38.TabIndex = 5
        Me.Label38.Text = "F. de P."
        '
        'tbFormaDePago
        '
        Me.tbFormaDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFormaDePago.Location = New System.Drawing.Point(226, 27)
        Me.tbFormaDePago.Name = "tbFormaDePago"
        Me.tbFormaDePago.ReadOnly = True
        Me.tbFormaDePago.Size = New System.Drawing.Size(335, 20)
        Me.tbFormaDePago.TabIndex = 7
        Me.tbFormaDePago.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(174, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(47, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "M. de P."
        '
        'tbMetodoDePago
        '
        Me.tbMetodoDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMetodoDePago.Location = New System.Drawing.Point(226, 6)
        Me.tbMetodoDePago.Name = "tbMetodoDePago"
        Me.tbMetodoDePago.ReadOnly = True
        Me.tbMetodoDePago.Size = New System.Drawing.Size(335, 20)
        Me.tbMetodoDePago.TabIndex = 4
        Me.tbMetodoDePago.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(6, 9)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(70, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Total a pagar"
        '
        'tbTotalAPagar
        '
        Me.tbTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagar.Location = New System.Drawing.Point(80, 6)
        Me.tbTotalAPagar.Name = "tbTotalAPagar"
        Me.tbTotalAPagar.ReadOnly = True
        Me.tbTotalAPagar.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalAPagar.TabIndex = 1
        Me.tbTotalAPagar.TabStop = False
        '
        'tbTotalSurtidoMN
        '
        Me.tbTotalSurtidoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalSurtidoMN.Location = New System.Drawing.Point(735, 3)
        Me.tbTotalSurtidoMN.MaxLength = 20
        Me.tbTotalSurtidoMN.Name = "tbTotalSurtidoMN"
        Me.tbTotalSurtidoMN.ReadOnly = True
        Me.tbTotalSurtidoMN.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalSurtidoMN.TabIndex = 11
        Me.tbTotalSurtidoMN.TabStop = False
        Me.tbTotalSurtidoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(637, 7)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(95, 13)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "TotalSurtidoMN"
        '
        'tbFechaSurtido
        '
        Me.tbFechaSurtido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFechaSurtido.Location = New System.Drawing.Point(368, 3)
        Me.tbFechaSurtido.MaxLength = 20
        Me.tbFechaSurtido.Name = "tbFechaSurtido"
        Me.tbFechaSurtido.ReadOnly = True
        Me.tbFechaSurtido.Size = New System.Drawing.Size(91, 20)
        Me.tbFechaSurtido.TabIndex = 5
        Me.tbFechaSurtido.TabStop = False
        '
        'tbFechaPedido
        '
        Me.tbFechaPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFechaPedido.Location = New System.Drawing.Point(52, 3)
        Me.tbFechaPedido.MaxLength = 20
        Me.tbFechaPedido.Name = "tbFechaPedido"
        Me.tbFechaPedido.ReadOnly = True
        Me.tbFechaPedido.Size = New System.Drawing.Size(91, 21)
        Me.tbFechaPedido.TabIndex = 1
        Me.tbFechaPedido.TabStop = False
        '
        'tbTotalSurtido
        '
        Me.tbTotalSurtido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalSurtido.Location = New System.Drawing.Point(543, 3)
        Me.tbTotalSurtido.MaxLength = 20
        Me.tbTotalSurtido.Name = "tbTotalSurtido"
        Me.tbTotalSurtido.ReadOnly = True
        Me.tbTotalSurtido.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalSurtido.TabIndex = 7
        Me.tbTotalSurtido.TabStop = False
        Me.tbTotalSurtido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(462, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Total surtido"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(318, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Surtido"
        '
        'tbTotalPedido
        '
        Me.tbTotalPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPedido.Location = New System.Drawing.Point(224, 3)
        Me.tbTotalPedido.MaxLength = 20
        Me.tbTotalPedido.Name = "tbTotalPedido"
        Me.tbTotalPedido.ReadOnly = True
        Me.tbTotalPedido.Size = New System.Drawing.Size(91, 21)
        Me.tbTotalPedido.TabIndex = 3
        Me.tbTotalPedido.TabStop = False
        Me.tbTotalPedido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(146, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 15)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Total pedido"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 15)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Pedido"
        '
        'tbUUID
        '
        Me.tbUUID.Location = New System.Drawing.Point(686, 105)
        Me.tbUUID.Name = "tbUUID"
        Me.tbUUID.ReadOnly = True
        Me.tbUUID.Size = New System.Drawing.Size(261, 20)
        Me.tbUUID.TabIndex = 23
        Me.tbUUID.TabStop = False
        '
        'tbOrdenDeCompra
        '
        Me.tbOrdenDeCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOrdenDeCompra.Location = New System.Drawing.Point(595, 81)
        Me.tbOrdenDeCompra.Name = "tbOrdenDeCompra"
        Me.tbOrdenDeCompra.ReadOnly = True
        Me.tbOrdenDeCompra.Size = New System.Drawing.Size(88, 21)
        Me.tbOrdenDeCompra.TabIndex = 14
        Me.tbOrdenDeCompra.TabStop = False
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(493, 105)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(91, 21)
        Me.tbTipoCambio.TabIndex = 21
        Me.tbTipoCambio.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(446, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "T.D.C."
        '
        'lblFechaFactura
        '
        Me.lblFechaFactura.AutoSize = True
        Me.lblFechaFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaFactura.Location = New System.Drawing.Point(689, 65)
        Me.lblFechaFactura.Name = "lblFechaFactura"
        Me.lblFechaFactura.Size = New System.Drawing.Size(74, 13)
        Me.lblFechaFactura.TabIndex = 15
        Me.lblFechaFactura.Text = "Fecha Factura"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(595, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Orden de compra"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(871, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Fecha"
        '
        'tbIdCompraE
        '
        Me.tbIdCompraE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdCompraE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdCompraE.Location = New System.Drawing.Point(918, 5)
        Me.tbIdCompraE.MaxLength = 7
        Me.tbIdCompraE.Name = "tbIdCompraE"
        Me.tbIdCompraE.ReadOnly = True
        Me.tbIdCompraE.Size = New System.Drawing.Size(99, 26)
        Me.tbIdCompraE.TabIndex = 3
        Me.tbIdCompraE.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(842, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cuenta"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Documento"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(98, 4)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(738, 26)
        Me.tbAlmacenNombre.TabIndex = 1
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Almacen"
        '
        'lblUUID
        '
        Me.lblUUID.AutoSize = True
        Me.lblUUID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUUID.Location = New System.Drawing.Point(649, 109)
        Me.lblUUID.Name = "lblUUID"
        Me.lblUUID.Size = New System.Drawing.Size(34, 13)
        Me.lblUUID.TabIndex = 22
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
        Me.dgvImpTra.Location = New System.Drawing.Point(269, 460)
        Me.dgvImpTra.Name = "dgvImpTra"
        Me.dgvImpTra.Size = New System.Drawing.Size(69, 82)
        Me.dgvImpTra.TabIndex = 44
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Documento"
        '
        'tbRemision
        '
        Me.tbRemision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRemision.Location = New System.Drawing.Point(3, 19)
        Me.tbRemision.Name = "tbRemision"
        Me.tbRemision.ReadOnly = True
        Me.tbRemision.Size = New System.Drawing.Size(91, 21)
        Me.tbRemision.TabIndex = 1
        Me.tbRemision.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(191, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Folio"
        '
        'tbNFactura
        '
        Me.tbNFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNFactura.Location = New System.Drawing.Point(191, 19)
        Me.tbNFactura.MaxLength = 20
        Me.tbNFactura.Name = "tbNFactura"
        Me.tbNFactura.ReadOnly = True
        Me.tbNFactura.Size = New System.Drawing.Size(91, 21)
        Me.tbNFactura.TabIndex = 5
        Me.tbNFactura.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(97, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Serie"
        '
        'tbSFactura
        '
        Me.tbSFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSFactura.Location = New System.Drawing.Point(97, 19)
        Me.tbSFactura.MaxLength = 20
        Me.tbSFactura.Name = "tbSFactura"
        Me.tbSFactura.ReadOnly = True
        Me.tbSFactura.Size = New System.Drawing.Size(91, 21)
        Me.tbSFactura.TabIndex = 3
        Me.tbSFactura.TabStop = False
        '
        'tbFecha
        '
        Me.tbFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFecha.Location = New System.Drawing.Point(918, 34)
        Me.tbFecha.Name = "tbFecha"
        Me.tbFecha.ReadOnly = True
        Me.tbFecha.Size = New System.Drawing.Size(99, 21)
        Me.tbFecha.TabIndex = 8
        Me.tbFecha.TabStop = False
        '
        'tbDocumento
        '
        Me.tbDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDocumento.Location = New System.Drawing.Point(98, 81)
        Me.tbDocumento.Name = "tbDocumento"
        Me.tbDocumento.ReadOnly = True
        Me.tbDocumento.Size = New System.Drawing.Size(197, 21)
        Me.tbDocumento.TabIndex = 11
        Me.tbDocumento.TabStop = False
        '
        'tbFechaFactura
        '
        Me.tbFechaFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFechaFactura.Location = New System.Drawing.Point(686, 81)
        Me.tbFechaFactura.Name = "tbFechaFactura"
        Me.tbFechaFactura.ReadOnly = True
        Me.tbFechaFactura.Size = New System.Drawing.Size(261, 21)
        Me.tbFechaFactura.TabIndex = 16
        Me.tbFechaFactura.TabStop = False
        '
        'tbMoneda
        '
        Me.tbMoneda.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMoneda.Location = New System.Drawing.Point(98, 105)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(342, 21)
        Me.tbMoneda.TabIndex = 19
        Me.tbMoneda.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 15)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Moneda"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Proveedor"
        '
        'tbDOC
        '
        Me.tbDOC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDOC.BackColor = System.Drawing.Color.Yellow
        Me.tbDOC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDOC.Enabled = False
        Me.tbDOC.Location = New System.Drawing.Point(98, 81)
        Me.tbDOC.MaxLength = 7
        Me.tbDOC.Name = "tbDOC"
        Me.tbDOC.ReadOnly = True
        Me.tbDOC.Size = New System.Drawing.Size(19, 20)
        Me.tbDOC.TabIndex = 10
        Me.tbDOC.Visible = False
        '
        'tbMON
        '
        Me.tbMON.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbMON.BackColor = System.Drawing.Color.Yellow
        Me.tbMON.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMON.Enabled = False
        Me.tbMON.Location = New System.Drawing.Point(98, 105)
        Me.tbMON.MaxLength = 7
        Me.tbMON.Name = "tbMON"
        Me.tbMON.ReadOnly = True
        Me.tbMON.Size = New System.Drawing.Size(19, 20)
        Me.tbMON.TabIndex = 18
        Me.tbMON.Visible = False
        '
        'btnValidarInformacion
        '
        Me.btnValidarInformacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnValidarInformacion.BackColor = System.Drawing.Color.Orange
        Me.btnValidarInformacion.Location = New System.Drawing.Point(941, 417)
        Me.btnValidarInformacion.Name = "btnValidarInformacion"
        Me.btnValidarInformacion.Size = New System.Drawing.Size(78, 52)
        Me.btnValidarInformacion.TabIndex = 73
        Me.btnValidarInformacion.Text = "Validar información"
        Me.btnValidarInformacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValidarInformacion.UseVisualStyleBackColor = False
        '
        'tbfleteMN
        '
        Me.tbfleteMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbfleteMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbfleteMN.Location = New System.Drawing.Point(564, 521)
        Me.tbfleteMN.Name = "tbfleteMN"
        Me.tbfleteMN.ReadOnly = True
        Me.tbfleteMN.Size = New System.Drawing.Size(91, 20)
        Me.tbfleteMN.TabIndex = 79
        Me.tbfleteMN.TabStop = False
        Me.tbfleteMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalImpTraMN
        '
        Me.tbTotalImpTraMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalImpTraMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpTraMN.Location = New System.Drawing.Point(564, 500)
        Me.tbTotalImpTraMN.Name = "tbTotalImpTraMN"
        Me.tbTotalImpTraMN.ReadOnly = True
        Me.tbTotalImpTraMN.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalImpTraMN.TabIndex = 78
        Me.tbTotalImpTraMN.TabStop = False
        Me.tbTotalImpTraMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalImpRetMN
        '
        Me.tbTotalImpRetMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalImpRetMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpRetMN.Location = New System.Drawing.Point(564, 479)
        Me.tbTotalImpRetMN.Name = "tbTotalImpRetMN"
        Me.tbTotalImpRetMN.ReadOnly = True
        Me.tbTotalImpRetMN.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalImpRetMN.TabIndex = 77
        Me.tbTotalImpRetMN.TabStop = False
        Me.tbTotalImpRetMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDescuentoMN
        '
        Me.tbDescuentoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescuentoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuentoMN.Location = New System.Drawing.Point(564, 457)
        Me.tbDescuentoMN.MaxLength = 20
        Me.tbDescuentoMN.Name = "tbDescuentoMN"
        Me.tbDescuentoMN.ReadOnly = True
        Me.tbDescuentoMN.Size = New System.Drawing.Size(91, 21)
        Me.tbDescuentoMN.TabIndex = 76
        Me.tbDescuentoMN.TabStop = False
        Me.tbDescuentoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSubTotalMN
        '
        Me.tbSubTotalMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSubTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotalMN.Location = New System.Drawing.Point(564, 436)
        Me.tbSubTotalMN.Name = "tbSubTotalMN"
        Me.tbSubTotalMN.ReadOnly = True
        Me.tbSubTotalMN.Size = New System.Drawing.Size(91, 20)
        Me.tbSubTotalMN.TabIndex = 75
        Me.tbSubTotalMN.TabStop = False
        Me.tbSubTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(595, 418)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(34, 13)
        Me.Label31.TabIndex = 80
        Me.Label31.Text = "M.N."
        '
        'pnlFactura
        '
        Me.pnlFactura.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFactura.Controls.Add(Me.Label5)
        Me.pnlFactura.Controls.Add(Me.tbRemision)
        Me.pnlFactura.Controls.Add(Me.Label7)
        Me.pnlFactura.Controls.Add(Me.tbSFactura)
        Me.pnlFactura.Controls.Add(Me.tbNFactura)
        Me.pnlFactura.Controls.Add(Me.Label6)
        Me.pnlFactura.Location = New System.Drawing.Point(301, 56)
        Me.pnlFactura.Name = "pnlFactura"
        Me.pnlFactura.Size = New System.Drawing.Size(290, 46)
        Me.pnlFactura.TabIndex = 81
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbTotalSurtidoMN)
        Me.Panel1.Controls.Add(Me.tbTotalPedido)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.tbFechaSurtido)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.tbFechaPedido)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.tbTotalSurtido)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Location = New System.Drawing.Point(98, 129)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(849, 28)
        Me.Panel1.TabIndex = 82
        '
        'ucIngresarCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlFactura)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.tbfleteMN)
        Me.Controls.Add(Me.tbTotalImpTraMN)
        Me.Controls.Add(Me.tbTotalImpRetMN)
        Me.Controls.Add(Me.tbDescuentoMN)
        Me.Controls.Add(Me.tbSubTotalMN)
        Me.Controls.Add(Me.btnValidarInformacion)
        Me.Controls.Add(Me.tbMON)
        Me.Controls.Add(Me.tbDOC)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbMoneda)
        Me.Controls.Add(Me.tbFechaFactura)
        Me.Controls.Add(Me.tbDocumento)
        Me.Controls.Add(Me.tbFecha)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvImpRet)
        Me.Controls.Add(Me.tbSaldo)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.tbSaldoMN)
        Me.Controls.Add(Me.tbTotalPagado)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.tbTotalPagadoMN)
        Me.Controls.Add(Me.tbACredito)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.tbACreditoMN)
        Me.Controls.Add(Me.tbAnticipo)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.tbAnticipoMN)
        Me.Controls.Add(Me.tbTotalCompra)
        Me.Controls.Add(Me.lblTotalesMXN)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.tbTotalCompraMN)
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
        Me.Controls.Add(Me.btnComplementaInformacion)
        Me.Controls.Add(Me.tbNombreProveedor)
        Me.Controls.Add(Me.tbProveedor)
        Me.Controls.Add(Me.tcInformacion)
        Me.Controls.Add(Me.tbUUID)
        Me.Controls.Add(Me.tbOrdenDeCompra)
        Me.Controls.Add(Me.tbTipoCambio)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblFechaFactura)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbIdCompraE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblUUID)
        Me.Controls.Add(Me.dgvImpTra)
        Me.Name = "ucIngresarCompra"
        Me.Size = New System.Drawing.Size(1022, 546)
        CType(Me.dgvImpRet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcInformacion.ResumeLayout(False)
        Me.tpDetalleDeProductos.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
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
        Me.pnlFactura.ResumeLayout(False)
        Me.pnlFactura.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
