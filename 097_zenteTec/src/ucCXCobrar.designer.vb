Partial Class ucCXCobrar
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCXCobrar))
        Me.gbTotales = New System.Windows.Forms.GroupBox()
        Me.tbTotalACobrarMN = New System.Windows.Forms.TextBox()
        Me.lblTotalACobrarMN = New System.Windows.Forms.Label()
        Me.tbSaldoMN = New System.Windows.Forms.TextBox()
        Me.lblSaldoMN = New System.Windows.Forms.Label()
        Me.tbTotalCobradoMN = New System.Windows.Forms.TextBox()
        Me.lblTotalCobradoMN = New System.Windows.Forms.Label()
        Me.tbCXCTotalACobrar = New System.Windows.Forms.TextBox()
        Me.txtCPTotalACobrar = New System.Windows.Forms.TextBox()
        Me.tbTotalACobrar = New System.Windows.Forms.TextBox()
        Me.tbIdVentaE = New System.Windows.Forms.TextBox()
        Me.lblTotalACobrar = New System.Windows.Forms.Label()
        Me.tbIdVentaD = New System.Windows.Forms.TextBox()
        Me.txtCSPSaldo = New System.Windows.Forms.TextBox()
        Me.txtCSPTotalCobrado = New System.Windows.Forms.TextBox()
        Me.txtCPSaldo = New System.Windows.Forms.TextBox()
        Me.txtCPTotalCobrado = New System.Windows.Forms.TextBox()
        Me.tbCXCSaldo = New System.Windows.Forms.TextBox()
        Me.tbCXCTotalCobrado = New System.Windows.Forms.TextBox()
        Me.tbSaldo = New System.Windows.Forms.TextBox()
        Me.lblSaldo = New System.Windows.Forms.Label()
        Me.tbTotalCobrado = New System.Windows.Forms.TextBox()
        Me.lblTotalCobrado = New System.Windows.Forms.Label()
        Me.txtCSPTotalACobrar = New System.Windows.Forms.TextBox()
        Me.dgvCreditosPorCobrar = New System.Windows.Forms.DataGridView()
        Me.CXCIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCAlmacenNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCClienteNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCCreditoCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCFechaDeVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCHoraDeVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCImporteVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCImporteVentaMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCCantidadDeAbonos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCMontoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCPagadoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCCambioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CXCPagar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvCreditosPagados = New System.Windows.Forms.DataGridView()
        Me.CPCancelada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CPClaveDeCancelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPMotivoDeCancelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPTipoDeCancelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPCCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPOrdenDeCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPOperacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPNumeroDeAbonos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPEquivalencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPAPartirDe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPTotalACobrar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPTotalCobrado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPRFCEmisor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPRFCReceptor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPSustituir = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.CPCancelar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvCreditosSobrePagados = New System.Windows.Forms.DataGridView()
        Me.CSPCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPCCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPOrdenDeCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPOperacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPNumeroDeAbonos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPEquivalencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPAPartirDe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPTotalACobrar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPTotalCobrado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSPNotaDeCredito = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.CSPSustituir = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.CSPCancelar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabCreditos = New System.Windows.Forms.TabControl()
        Me.tpCreditosPorPagar = New System.Windows.Forms.TabPage()
        Me.tpCreditosPagados = New System.Windows.Forms.TabPage()
        Me.tpCreditosSobrePagados = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbRegimen = New System.Windows.Forms.TextBox()
        Me.tbRFC = New System.Windows.Forms.TextBox()
        Me.tbPersonaFoM = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chbIncluirFechas = New System.Windows.Forms.CheckBox()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlPaginacion = New System.Windows.Forms.Panel()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbEmpresa = New System.Windows.Forms.TextBox()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbNombreDelCliente = New System.Windows.Forms.TextBox()
        Me.btnBuscarCliente = New System.Windows.Forms.Button()
        Me.tbCXCTotalACobrarMN = New System.Windows.Forms.TextBox()
        Me.txtCPTotalACobrarMN = New System.Windows.Forms.TextBox()
        Me.txtCSPSaldoMN = New System.Windows.Forms.TextBox()
        Me.txtCSPTotalCobradoMN = New System.Windows.Forms.TextBox()
        Me.txtCPSaldoMN = New System.Windows.Forms.TextBox()
        Me.txtCPTotalCobradoMN = New System.Windows.Forms.TextBox()
        Me.tbCXCSaldoMN = New System.Windows.Forms.TextBox()
        Me.tbCXCTotalCobradoMN = New System.Windows.Forms.TextBox()
        Me.txtCSPTotalACobrarMN = New System.Windows.Forms.TextBox()
        Me.gbTotales.SuspendLayout()
        CType(Me.dgvCreditosPorCobrar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCreditosPagados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCreditosSobrePagados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCreditos.SuspendLayout()
        Me.tpCreditosPorPagar.SuspendLayout()
        Me.tpCreditosPagados.SuspendLayout()
        Me.tpCreditosSobrePagados.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlMoneda.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlPaginacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbTotales
        '
        Me.gbTotales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTotales.Controls.Add(Me.tbCXCTotalACobrarMN)
        Me.gbTotales.Controls.Add(Me.txtCPTotalACobrarMN)
        Me.gbTotales.Controls.Add(Me.txtCSPSaldoMN)
        Me.gbTotales.Controls.Add(Me.txtCSPTotalCobradoMN)
        Me.gbTotales.Controls.Add(Me.txtCPSaldoMN)
        Me.gbTotales.Controls.Add(Me.txtCPTotalCobradoMN)
        Me.gbTotales.Controls.Add(Me.tbCXCSaldoMN)
        Me.gbTotales.Controls.Add(Me.tbCXCTotalCobradoMN)
        Me.gbTotales.Controls.Add(Me.txtCSPTotalACobrarMN)
        Me.gbTotales.Controls.Add(Me.tbTotalACobrarMN)
        Me.gbTotales.Controls.Add(Me.lblTotalACobrarMN)
        Me.gbTotales.Controls.Add(Me.tbSaldoMN)
        Me.gbTotales.Controls.Add(Me.lblSaldoMN)
        Me.gbTotales.Controls.Add(Me.tbTotalCobradoMN)
        Me.gbTotales.Controls.Add(Me.lblTotalCobradoMN)
        Me.gbTotales.Controls.Add(Me.tbCXCTotalACobrar)
        Me.gbTotales.Controls.Add(Me.txtCPTotalACobrar)
        Me.gbTotales.Controls.Add(Me.tbTotalACobrar)
        Me.gbTotales.Controls.Add(Me.tbIdVentaE)
        Me.gbTotales.Controls.Add(Me.lblTotalACobrar)
        Me.gbTotales.Controls.Add(Me.tbIdVentaD)
        Me.gbTotales.Controls.Add(Me.txtCSPSaldo)
        Me.gbTotales.Controls.Add(Me.txtCSPTotalCobrado)
        Me.gbTotales.Controls.Add(Me.txtCPSaldo)
        Me.gbTotales.Controls.Add(Me.txtCPTotalCobrado)
        Me.gbTotales.Controls.Add(Me.tbCXCSaldo)
        Me.gbTotales.Controls.Add(Me.tbCXCTotalCobrado)
        Me.gbTotales.Controls.Add(Me.tbSaldo)
        Me.gbTotales.Controls.Add(Me.lblSaldo)
        Me.gbTotales.Controls.Add(Me.tbTotalCobrado)
        Me.gbTotales.Controls.Add(Me.lblTotalCobrado)
        Me.gbTotales.Controls.Add(Me.txtCSPTotalACobrar)
        Me.gbTotales.Location = New System.Drawing.Point(3, 393)
        Me.gbTotales.Name = "gbTotales"
        Me.gbTotales.Size = New System.Drawing.Size(809, 54)
        Me.gbTotales.TabIndex = 2
        Me.gbTotales.TabStop = False
        '
        'tbTotalACobrarMN
        '
        Me.tbTotalACobrarMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalACobrarMN.Enabled = False
        Me.tbTotalACobrarMN.Location = New System.Drawing.Point(337, 30)
        Me.tbTotalACobrarMN.Name = "tbTotalACobrarMN"
        Me.tbTotalACobrarMN.ReadOnly = True
        Me.tbTotalACobrarMN.Size = New System.Drawing.Size(100, 20)
        Me.tbTotalACobrarMN.TabIndex = 27
        Me.tbTotalACobrarMN.Text = "0.00"
        Me.tbTotalACobrarMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalACobrarMN
        '
        Me.lblTotalACobrarMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalACobrarMN.AutoSize = True
        Me.lblTotalACobrarMN.Location = New System.Drawing.Point(240, 34)
        Me.lblTotalACobrarMN.Name = "lblTotalACobrarMN"
        Me.lblTotalACobrarMN.Size = New System.Drawing.Size(94, 13)
        Me.lblTotalACobrarMN.TabIndex = 26
        Me.lblTotalACobrarMN.Text = "Total a Cobrar MN"
        '
        'tbSaldoMN
        '
        Me.tbSaldoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSaldoMN.Enabled = False
        Me.tbSaldoMN.Location = New System.Drawing.Point(697, 30)
        Me.tbSaldoMN.Name = "tbSaldoMN"
        Me.tbSaldoMN.ReadOnly = True
        Me.tbSaldoMN.Size = New System.Drawing.Size(100, 20)
        Me.tbSaldoMN.TabIndex = 31
        Me.tbSaldoMN.Text = "0.00"
        Me.tbSaldoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaldoMN
        '
        Me.lblSaldoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldoMN.AutoSize = True
        Me.lblSaldoMN.Location = New System.Drawing.Point(640, 34)
        Me.lblSaldoMN.Name = "lblSaldoMN"
        Me.lblSaldoMN.Size = New System.Drawing.Size(54, 13)
        Me.lblSaldoMN.TabIndex = 30
        Me.lblSaldoMN.Text = "Saldo MN"
        '
        'tbTotalCobradoMN
        '
        Me.tbTotalCobradoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalCobradoMN.Enabled = False
        Me.tbTotalCobradoMN.Location = New System.Drawing.Point(537, 30)
        Me.tbTotalCobradoMN.Name = "tbTotalCobradoMN"
        Me.tbTotalCobradoMN.ReadOnly = True
        Me.tbTotalCobradoMN.Size = New System.Drawing.Size(100, 20)
        Me.tbTotalCobradoMN.TabIndex = 29
        Me.tbTotalCobradoMN.Text = "0.00"
        Me.tbTotalCobradoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalCobradoMN
        '
        Me.lblTotalCobradoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalCobradoMN.AutoSize = True
        Me.lblTotalCobradoMN.Location = New System.Drawing.Point(440, 34)
        Me.lblTotalCobradoMN.Name = "lblTotalCobradoMN"
        Me.lblTotalCobradoMN.Size = New System.Drawing.Size(94, 13)
        Me.lblTotalCobradoMN.TabIndex = 28
        Me.lblTotalCobradoMN.Text = "Total Cobrado MN"
        '
        'tbCXCTotalACobrar
        '
        Me.tbCXCTotalACobrar.BackColor = System.Drawing.Color.Yellow
        Me.tbCXCTotalACobrar.Location = New System.Drawing.Point(4, 8)
        Me.tbCXCTotalACobrar.Name = "tbCXCTotalACobrar"
        Me.tbCXCTotalACobrar.Size = New System.Drawing.Size(20, 20)
        Me.tbCXCTotalACobrar.TabIndex = 0
        Me.tbCXCTotalACobrar.Text = "0.00"
        Me.tbCXCTotalACobrar.Visible = False
        '
        'txtCPTotalACobrar
        '
        Me.txtCPTotalACobrar.BackColor = System.Drawing.Color.Yellow
        Me.txtCPTotalACobrar.Location = New System.Drawing.Point(71, 8)
        Me.txtCPTotalACobrar.Name = "txtCPTotalACobrar"
        Me.txtCPTotalACobrar.Size = New System.Drawing.Size(20, 20)
        Me.txtCPTotalACobrar.TabIndex = 3
        Me.txtCPTotalACobrar.Text = "0.00"
        Me.txtCPTotalACobrar.Visible = False
        '
        'tbTotalACobrar
        '
        Me.tbTotalACobrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalACobrar.Enabled = False
        Me.tbTotalACobrar.Location = New System.Drawing.Point(337, 9)
        Me.tbTotalACobrar.Name = "tbTotalACobrar"
        Me.tbTotalACobrar.ReadOnly = True
        Me.tbTotalACobrar.Size = New System.Drawing.Size(100, 20)
        Me.tbTotalACobrar.TabIndex = 21
        Me.tbTotalACobrar.Text = "0.00"
        Me.tbTotalACobrar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIdVentaE
        '
        Me.tbIdVentaE.BackColor = System.Drawing.Color.Yellow
        Me.tbIdVentaE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdVentaE.Enabled = False
        Me.tbIdVentaE.Location = New System.Drawing.Point(219, 8)
        Me.tbIdVentaE.Name = "tbIdVentaE"
        Me.tbIdVentaE.ReadOnly = True
        Me.tbIdVentaE.Size = New System.Drawing.Size(20, 20)
        Me.tbIdVentaE.TabIndex = 9
        Me.tbIdVentaE.TabStop = False
        Me.tbIdVentaE.Visible = False
        '
        'lblTotalACobrar
        '
        Me.lblTotalACobrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalACobrar.AutoSize = True
        Me.lblTotalACobrar.Location = New System.Drawing.Point(240, 12)
        Me.lblTotalACobrar.Name = "lblTotalACobrar"
        Me.lblTotalACobrar.Size = New System.Drawing.Size(74, 13)
        Me.lblTotalACobrar.TabIndex = 20
        Me.lblTotalACobrar.Text = "Total a Cobrar"
        '
        'tbIdVentaD
        '
        Me.tbIdVentaD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdVentaD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdVentaD.Enabled = False
        Me.tbIdVentaD.Location = New System.Drawing.Point(219, 30)
        Me.tbIdVentaD.Name = "tbIdVentaD"
        Me.tbIdVentaD.ReadOnly = True
        Me.tbIdVentaD.Size = New System.Drawing.Size(20, 20)
        Me.tbIdVentaD.TabIndex = 19
        Me.tbIdVentaD.TabStop = False
        Me.tbIdVentaD.Visible = False
        '
        'txtCSPSaldo
        '
        Me.txtCSPSaldo.BackColor = System.Drawing.Color.Yellow
        Me.txtCSPSaldo.Location = New System.Drawing.Point(182, 8)
        Me.txtCSPSaldo.Name = "txtCSPSaldo"
        Me.txtCSPSaldo.Size = New System.Drawing.Size(20, 20)
        Me.txtCSPSaldo.TabIndex = 8
        Me.txtCSPSaldo.Text = "0.00"
        Me.txtCSPSaldo.Visible = False
        '
        'txtCSPTotalCobrado
        '
        Me.txtCSPTotalCobrado.BackColor = System.Drawing.Color.Yellow
        Me.txtCSPTotalCobrado.Location = New System.Drawing.Point(161, 8)
        Me.txtCSPTotalCobrado.Name = "txtCSPTotalCobrado"
        Me.txtCSPTotalCobrado.Size = New System.Drawing.Size(20, 20)
        Me.txtCSPTotalCobrado.TabIndex = 7
        Me.txtCSPTotalCobrado.Text = "0.00"
        Me.txtCSPTotalCobrado.Visible = False
        '
        'txtCPSaldo
        '
        Me.txtCPSaldo.BackColor = System.Drawing.Color.Yellow
        Me.txtCPSaldo.Location = New System.Drawing.Point(113, 8)
        Me.txtCPSaldo.Name = "txtCPSaldo"
        Me.txtCPSaldo.Size = New System.Drawing.Size(20, 20)
        Me.txtCPSaldo.TabIndex = 5
        Me.txtCPSaldo.Text = "0.00"
        Me.txtCPSaldo.Visible = False
        '
        'txtCPTotalCobrado
        '
        Me.txtCPTotalCobrado.BackColor = System.Drawing.Color.Yellow
        Me.txtCPTotalCobrado.Location = New System.Drawing.Point(92, 8)
        Me.txtCPTotalCobrado.Name = "txtCPTotalCobrado"
        Me.txtCPTotalCobrado.Size = New System.Drawing.Size(20, 20)
        Me.txtCPTotalCobrado.TabIndex = 4
        Me.txtCPTotalCobrado.Text = "0.00"
        Me.txtCPTotalCobrado.Visible = False
        '
        'tbCXCSaldo
        '
        Me.tbCXCSaldo.BackColor = System.Drawing.Color.Yellow
        Me.tbCXCSaldo.Location = New System.Drawing.Point(46, 8)
        Me.tbCXCSaldo.Name = "tbCXCSaldo"
        Me.tbCXCSaldo.Size = New System.Drawing.Size(20, 20)
        Me.tbCXCSaldo.TabIndex = 2
        Me.tbCXCSaldo.Text = "0.00"
        Me.tbCXCSaldo.Visible = False
        '
        'tbCXCTotalCobrado
        '
        Me.tbCXCTotalCobrado.BackColor = System.Drawing.Color.Yellow
        Me.tbCXCTotalCobrado.Location = New System.Drawing.Point(25, 8)
        Me.tbCXCTotalCobrado.Name = "tbCXCTotalCobrado"
        Me.tbCXCTotalCobrado.Size = New System.Drawing.Size(20, 20)
        Me.tbCXCTotalCobrado.TabIndex = 1
        Me.tbCXCTotalCobrado.Text = "0.00"
        Me.tbCXCTotalCobrado.Visible = False
        '
        'tbSaldo
        '
        Me.tbSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSaldo.Enabled = False
        Me.tbSaldo.Location = New System.Drawing.Point(697, 9)
        Me.tbSaldo.Name = "tbSaldo"
        Me.tbSaldo.ReadOnly = True
        Me.tbSaldo.Size = New System.Drawing.Size(100, 20)
        Me.tbSaldo.TabIndex = 25
        Me.tbSaldo.Text = "0.00"
        Me.tbSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaldo
        '
        Me.lblSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldo.AutoSize = True
        Me.lblSaldo.Location = New System.Drawing.Point(640, 12)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(34, 13)
        Me.lblSaldo.TabIndex = 24
        Me.lblSaldo.Text = "Saldo"
        '
        'tbTotalCobrado
        '
        Me.tbTotalCobrado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalCobrado.Enabled = False
        Me.tbTotalCobrado.Location = New System.Drawing.Point(537, 9)
        Me.tbTotalCobrado.Name = "tbTotalCobrado"
        Me.tbTotalCobrado.ReadOnly = True
        Me.tbTotalCobrado.Size = New System.Drawing.Size(100, 20)
        Me.tbTotalCobrado.TabIndex = 23
        Me.tbTotalCobrado.Text = "0.00"
        Me.tbTotalCobrado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalCobrado
        '
        Me.lblTotalCobrado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalCobrado.AutoSize = True
        Me.lblTotalCobrado.Location = New System.Drawing.Point(440, 12)
        Me.lblTotalCobrado.Name = "lblTotalCobrado"
        Me.lblTotalCobrado.Size = New System.Drawing.Size(74, 13)
        Me.lblTotalCobrado.TabIndex = 22
        Me.lblTotalCobrado.Text = "Total Cobrado"
        '
        'txtCSPTotalACobrar
        '
        Me.txtCSPTotalACobrar.BackColor = System.Drawing.Color.Yellow
        Me.txtCSPTotalACobrar.Location = New System.Drawing.Point(140, 8)
        Me.txtCSPTotalACobrar.Name = "txtCSPTotalACobrar"
        Me.txtCSPTotalACobrar.Size = New System.Drawing.Size(20, 20)
        Me.txtCSPTotalACobrar.TabIndex = 6
        Me.txtCSPTotalACobrar.Text = "0.00"
        Me.txtCSPTotalACobrar.Visible = False
        '
        'dgvCreditosPorCobrar
        '
        Me.dgvCreditosPorCobrar.AllowUserToAddRows = False
        Me.dgvCreditosPorCobrar.AllowUserToDeleteRows = False
        Me.dgvCreditosPorCobrar.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCreditosPorCobrar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCreditosPorCobrar.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCreditosPorCobrar.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCreditosPorCobrar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCreditosPorCobrar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CXCIdVentaE, Me.CXCAlmacen, Me.CXCAlmacenNombre, Me.CXCCliente, Me.CXCClienteNombre, Me.CXCCreditoCliente, Me.CXCFechaDeVenta, Me.CXCHoraDeVenta, Me.CXCImporteVenta, Me.CXCImporteVentaMN, Me.CXCCantidadDeAbonos, Me.CXCMonto, Me.CXCMontoMN, Me.CXCPagado, Me.CXCPagadoMN, Me.CXCCambio, Me.CXCCambioMN, Me.CXCPagar})
        Me.dgvCreditosPorCobrar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCreditosPorCobrar.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCreditosPorCobrar.Location = New System.Drawing.Point(3, 3)
        Me.dgvCreditosPorCobrar.Name = "dgvCreditosPorCobrar"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCreditosPorCobrar.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCreditosPorCobrar.Size = New System.Drawing.Size(795, 299)
        Me.dgvCreditosPorCobrar.TabIndex = 0
        '
        'CXCIdVentaE
        '
        Me.CXCIdVentaE.HeaderText = "IdVentaE"
        Me.CXCIdVentaE.Name = "CXCIdVentaE"
        Me.CXCIdVentaE.ReadOnly = True
        Me.CXCIdVentaE.Width = 76
        '
        'CXCAlmacen
        '
        Me.CXCAlmacen.HeaderText = "Almacen"
        Me.CXCAlmacen.Name = "CXCAlmacen"
        Me.CXCAlmacen.ReadOnly = True
        Me.CXCAlmacen.Width = 73
        '
        'CXCAlmacenNombre
        '
        Me.CXCAlmacenNombre.HeaderText = "Almacen nombre"
        Me.CXCAlmacenNombre.Name = "CXCAlmacenNombre"
        Me.CXCAlmacenNombre.ReadOnly = True
        Me.CXCAlmacenNombre.Width = 102
        '
        'CXCCliente
        '
        Me.CXCCliente.HeaderText = "Cliente"
        Me.CXCCliente.Name = "CXCCliente"
        Me.CXCCliente.ReadOnly = True
        Me.CXCCliente.Width = 64
        '
        'CXCClienteNombre
        '
        Me.CXCClienteNombre.HeaderText = "Cliente nombre"
        Me.CXCClienteNombre.Name = "CXCClienteNombre"
        Me.CXCClienteNombre.ReadOnly = True
        Me.CXCClienteNombre.Width = 94
        '
        'CXCCreditoCliente
        '
        Me.CXCCreditoCliente.HeaderText = "Credito cliente"
        Me.CXCCreditoCliente.Name = "CXCCreditoCliente"
        Me.CXCCreditoCliente.ReadOnly = True
        Me.CXCCreditoCliente.Width = 91
        '
        'CXCFechaDeVenta
        '
        Me.CXCFechaDeVenta.HeaderText = "Fecha de venta"
        Me.CXCFechaDeVenta.Name = "CXCFechaDeVenta"
        Me.CXCFechaDeVenta.ReadOnly = True
        Me.CXCFechaDeVenta.Width = 74
        '
        'CXCHoraDeVenta
        '
        Me.CXCHoraDeVenta.HeaderText = "Hora de venta"
        Me.CXCHoraDeVenta.Name = "CXCHoraDeVenta"
        Me.CXCHoraDeVenta.ReadOnly = True
        Me.CXCHoraDeVenta.Width = 92
        '
        'CXCImporteVenta
        '
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.CXCImporteVenta.DefaultCellStyle = DataGridViewCellStyle4
        Me.CXCImporteVenta.HeaderText = "ImporteVenta"
        Me.CXCImporteVenta.Name = "CXCImporteVenta"
        Me.CXCImporteVenta.ReadOnly = True
        Me.CXCImporteVenta.Width = 95
        '
        'CXCImporteVentaMN
        '
        Me.CXCImporteVentaMN.HeaderText = "ImporteVentaMN"
        Me.CXCImporteVentaMN.Name = "CXCImporteVentaMN"
        Me.CXCImporteVentaMN.ReadOnly = True
        Me.CXCImporteVentaMN.Width = 112
        '
        'CXCCantidadDeAbonos
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = "0"
        Me.CXCCantidadDeAbonos.DefaultCellStyle = DataGridViewCellStyle5
        Me.CXCCantidadDeAbonos.HeaderText = "Abonos"
        Me.CXCCantidadDeAbonos.Name = "CXCCantidadDeAbonos"
        Me.CXCCantidadDeAbonos.ReadOnly = True
        Me.CXCCantidadDeAbonos.Width = 68
        '
        'CXCMonto
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.CXCMonto.DefaultCellStyle = DataGridViewCellStyle6
        Me.CXCMonto.HeaderText = "Monto"
        Me.CXCMonto.Name = "CXCMonto"
        Me.CXCMonto.ReadOnly = True
        Me.CXCMonto.Width = 62
        '
        'CXCMontoMN
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.CXCMontoMN.DefaultCellStyle = DataGridViewCellStyle7
        Me.CXCMontoMN.HeaderText = "MontoMN"
        Me.CXCMontoMN.Name = "CXCMontoMN"
        Me.CXCMontoMN.ReadOnly = True
        Me.CXCMontoMN.Width = 79
        '
        'CXCPagado
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.CXCPagado.DefaultCellStyle = DataGridViewCellStyle8
        Me.CXCPagado.HeaderText = "Pagado"
        Me.CXCPagado.Name = "CXCPagado"
        Me.CXCPagado.ReadOnly = True
        Me.CXCPagado.Width = 69
        '
        'CXCPagadoMN
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.CXCPagadoMN.DefaultCellStyle = DataGridViewCellStyle9
        Me.CXCPagadoMN.HeaderText = "PagadoMN"
        Me.CXCPagadoMN.Name = "CXCPagadoMN"
        Me.CXCPagadoMN.ReadOnly = True
        Me.CXCPagadoMN.Width = 86
        '
        'CXCCambio
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.CXCCambio.DefaultCellStyle = DataGridViewCellStyle10
        Me.CXCCambio.HeaderText = "Cambio"
        Me.CXCCambio.Name = "CXCCambio"
        Me.CXCCambio.ReadOnly = True
        Me.CXCCambio.Width = 67
        '
        'CXCCambioMN
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.CXCCambioMN.DefaultCellStyle = DataGridViewCellStyle11
        Me.CXCCambioMN.HeaderText = "CambioMN"
        Me.CXCCambioMN.Name = "CXCCambioMN"
        Me.CXCCambioMN.ReadOnly = True
        Me.CXCCambioMN.Width = 84
        '
        'CXCPagar
        '
        Me.CXCPagar.HeaderText = "Pagar"
        Me.CXCPagar.Name = "CXCPagar"
        Me.CXCPagar.Width = 41
        '
        'dgvCreditosPagados
        '
        Me.dgvCreditosPagados.AllowUserToAddRows = False
        Me.dgvCreditosPagados.AllowUserToDeleteRows = False
        Me.dgvCreditosPagados.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvCreditosPagados.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvCreditosPagados.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCreditosPagados.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvCreditosPagados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCreditosPagados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CPCancelada, Me.CPClaveDeCancelacion, Me.CPMotivoDeCancelacion, Me.CPTipoDeCancelacion, Me.CPCredito, Me.CPCCliente, Me.CPCliente, Me.CPNombre, Me.CPOrdenDeCompra, Me.CPAlmacen, Me.CPCaja, Me.CPOperacion, Me.CPSerie, Me.CPFolio, Me.CPNumeroDeAbonos, Me.CPEquivalencia, Me.CPPeriodo, Me.CPAPartirDe, Me.CPTotalACobrar, Me.CPTotalCobrado, Me.CPSaldo, Me.CPVersion, Me.CPRFCEmisor, Me.CPRFCReceptor, Me.CPUUID, Me.CPSustituir, Me.CPCancelar})
        Me.dgvCreditosPagados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCreditosPagados.Location = New System.Drawing.Point(3, 3)
        Me.dgvCreditosPagados.Name = "dgvCreditosPagados"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCreditosPagados.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvCreditosPagados.Size = New System.Drawing.Size(795, 299)
        Me.dgvCreditosPagados.TabIndex = 19
        '
        'CPCancelada
        '
        Me.CPCancelada.HeaderText = "Cancelada"
        Me.CPCancelada.Name = "CPCancelada"
        Me.CPCancelada.ReadOnly = True
        '
        'CPClaveDeCancelacion
        '
        Me.CPClaveDeCancelacion.HeaderText = "Clave de cancelación"
        Me.CPClaveDeCancelacion.Name = "CPClaveDeCancelacion"
        Me.CPClaveDeCancelacion.ReadOnly = True
        '
        'CPMotivoDeCancelacion
        '
        Me.CPMotivoDeCancelacion.HeaderText = "Motivo de cancelación"
        Me.CPMotivoDeCancelacion.Name = "CPMotivoDeCancelacion"
        Me.CPMotivoDeCancelacion.ReadOnly = True
        '
        'CPTipoDeCancelacion
        '
        Me.CPTipoDeCancelacion.HeaderText = "Tipo de Cancelación"
        Me.CPTipoDeCancelacion.Name = "CPTipoDeCancelacion"
        Me.CPTipoDeCancelacion.ReadOnly = True
        '
        'CPCredito
        '
        DataGridViewCellStyle15.NullValue = Nothing
        Me.CPCredito.DefaultCellStyle = DataGridViewCellStyle15
        Me.CPCredito.HeaderText = "Credito"
        Me.CPCredito.Name = "CPCredito"
        Me.CPCredito.ReadOnly = True
        Me.CPCredito.Width = 65
        '
        'CPCCliente
        '
        Me.CPCCliente.HeaderText = "C.Cliente"
        Me.CPCCliente.Name = "CPCCliente"
        Me.CPCCliente.ReadOnly = True
        '
        'CPCliente
        '
        Me.CPCliente.HeaderText = "Cliente"
        Me.CPCliente.Name = "CPCliente"
        Me.CPCliente.ReadOnly = True
        '
        'CPNombre
        '
        Me.CPNombre.HeaderText = "Nombre"
        Me.CPNombre.Name = "CPNombre"
        Me.CPNombre.ReadOnly = True
        '
        'CPOrdenDeCompra
        '
        Me.CPOrdenDeCompra.HeaderText = "O. de. C."
        Me.CPOrdenDeCompra.Name = "CPOrdenDeCompra"
        Me.CPOrdenDeCompra.ReadOnly = True
        Me.CPOrdenDeCompra.Width = 60
        '
        'CPAlmacen
        '
        Me.CPAlmacen.HeaderText = "Almacen"
        Me.CPAlmacen.Name = "CPAlmacen"
        Me.CPAlmacen.ReadOnly = True
        Me.CPAlmacen.Width = 73
        '
        'CPCaja
        '
        Me.CPCaja.HeaderText = "Caja"
        Me.CPCaja.Name = "CPCaja"
        Me.CPCaja.ReadOnly = True
        Me.CPCaja.Width = 53
        '
        'CPOperacion
        '
        Me.CPOperacion.HeaderText = "Operacion"
        Me.CPOperacion.Name = "CPOperacion"
        Me.CPOperacion.ReadOnly = True
        Me.CPOperacion.Width = 81
        '
        'CPSerie
        '
        Me.CPSerie.HeaderText = "Serie"
        Me.CPSerie.Name = "CPSerie"
        Me.CPSerie.ReadOnly = True
        '
        'CPFolio
        '
        Me.CPFolio.HeaderText = "Folio"
        Me.CPFolio.Name = "CPFolio"
        Me.CPFolio.ReadOnly = True
        '
        'CPNumeroDeAbonos
        '
        Me.CPNumeroDeAbonos.HeaderText = "No. Abonos"
        Me.CPNumeroDeAbonos.Name = "CPNumeroDeAbonos"
        Me.CPNumeroDeAbonos.ReadOnly = True
        Me.CPNumeroDeAbonos.Width = 81
        '
        'CPEquivalencia
        '
        Me.CPEquivalencia.HeaderText = "Equivalencia"
        Me.CPEquivalencia.Name = "CPEquivalencia"
        Me.CPEquivalencia.ReadOnly = True
        Me.CPEquivalencia.Width = 93
        '
        'CPPeriodo
        '
        Me.CPPeriodo.HeaderText = "Periodo"
        Me.CPPeriodo.Name = "CPPeriodo"
        Me.CPPeriodo.ReadOnly = True
        Me.CPPeriodo.Width = 68
        '
        'CPAPartirDe
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CPAPartirDe.DefaultCellStyle = DataGridViewCellStyle16
        Me.CPAPartirDe.HeaderText = "A Partir de:"
        Me.CPAPartirDe.Name = "CPAPartirDe"
        Me.CPAPartirDe.ReadOnly = True
        Me.CPAPartirDe.Width = 78
        '
        'CPTotalACobrar
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "C2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.CPTotalACobrar.DefaultCellStyle = DataGridViewCellStyle17
        Me.CPTotalACobrar.HeaderText = "Total a Cobrar"
        Me.CPTotalACobrar.Name = "CPTotalACobrar"
        Me.CPTotalACobrar.ReadOnly = True
        Me.CPTotalACobrar.Width = 91
        '
        'CPTotalCobrado
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "C2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.CPTotalCobrado.DefaultCellStyle = DataGridViewCellStyle18
        Me.CPTotalCobrado.HeaderText = "Total Cobrado"
        Me.CPTotalCobrado.Name = "CPTotalCobrado"
        Me.CPTotalCobrado.ReadOnly = True
        Me.CPTotalCobrado.Width = 91
        '
        'CPSaldo
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "C2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.CPSaldo.DefaultCellStyle = DataGridViewCellStyle19
        Me.CPSaldo.HeaderText = "Saldo"
        Me.CPSaldo.Name = "CPSaldo"
        Me.CPSaldo.ReadOnly = True
        Me.CPSaldo.Width = 59
        '
        'CPVersion
        '
        Me.CPVersion.HeaderText = "Version CFDI"
        Me.CPVersion.Name = "CPVersion"
        Me.CPVersion.ReadOnly = True
        '
        'CPRFCEmisor
        '
        Me.CPRFCEmisor.HeaderText = "RFC Emisor"
        Me.CPRFCEmisor.Name = "CPRFCEmisor"
        Me.CPRFCEmisor.ReadOnly = True
        '
        'CPRFCReceptor
        '
        Me.CPRFCReceptor.HeaderText = "RFC Receptor"
        Me.CPRFCReceptor.Name = "CPRFCReceptor"
        Me.CPRFCReceptor.ReadOnly = True
        '
        'CPUUID
        '
        Me.CPUUID.HeaderText = "UUID"
        Me.CPUUID.Name = "CPUUID"
        Me.CPUUID.ReadOnly = True
        '
        'CPSustituir
        '
        Me.CPSustituir.HeaderText = "Sustituir"
        Me.CPSustituir.Name = "CPSustituir"
        Me.CPSustituir.Visible = False
        '
        'CPCancelar
        '
        Me.CPCancelar.HeaderText = "Cancelar"
        Me.CPCancelar.Name = "CPCancelar"
        Me.CPCancelar.Visible = False
        '
        'dgvCreditosSobrePagados
        '
        Me.dgvCreditosSobrePagados.AllowUserToAddRows = False
        Me.dgvCreditosSobrePagados.AllowUserToDeleteRows = False
        Me.dgvCreditosSobrePagados.AllowUserToResizeRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvCreditosSobrePagados.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvCreditosSobrePagados.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCreditosSobrePagados.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvCreditosSobrePagados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCreditosSobrePagados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CSPCredito, Me.CSPCCliente, Me.CSPCliente, Me.CSPNombre, Me.CSPOrdenDeCompra, Me.CSPAlmacen, Me.CSPCaja, Me.CSPOperacion, Me.CSPNumeroDeAbonos, Me.CSPSerie, Me.CSPFolio, Me.CSPEquivalencia, Me.CSPPeriodo, Me.CSPAPartirDe, Me.CSPTotalACobrar, Me.CSPTotalCobrado, Me.CSPSaldo, Me.CSPVersion, Me.CSPNotaDeCredito, Me.CSPSustituir, Me.CSPCancelar})
        Me.dgvCreditosSobrePagados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCreditosSobrePagados.Location = New System.Drawing.Point(3, 3)
        Me.dgvCreditosSobrePagados.Name = "dgvCreditosSobrePagados"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCreditosSobrePagados.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvCreditosSobrePagados.Size = New System.Drawing.Size(795, 299)
        Me.dgvCreditosSobrePagados.TabIndex = 20
        '
        'CSPCredito
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.NullValue = Nothing
        Me.CSPCredito.DefaultCellStyle = DataGridViewCellStyle23
        Me.CSPCredito.HeaderText = "Credito"
        Me.CSPCredito.Name = "CSPCredito"
        Me.CSPCredito.ReadOnly = True
        Me.CSPCredito.Width = 65
        '
        'CSPCCliente
        '
        Me.CSPCCliente.HeaderText = "C.Cliente"
        Me.CSPCCliente.Name = "CSPCCliente"
        Me.CSPCCliente.ReadOnly = True
        '
        'CSPCliente
        '
        Me.CSPCliente.HeaderText = "Cliente"
        Me.CSPCliente.Name = "CSPCliente"
        Me.CSPCliente.ReadOnly = True
        '
        'CSPNombre
        '
        Me.CSPNombre.HeaderText = "Nombre"
        Me.CSPNombre.Name = "CSPNombre"
        Me.CSPNombre.ReadOnly = True
        '
        'CSPOrdenDeCompra
        '
        Me.CSPOrdenDeCompra.HeaderText = "O. de. C."
        Me.CSPOrdenDeCompra.Name = "CSPOrdenDeCompra"
        Me.CSPOrdenDeCompra.ReadOnly = True
        '
        'CSPAlmacen
        '
        Me.CSPAlmacen.HeaderText = "Almacen"
        Me.CSPAlmacen.Name = "CSPAlmacen"
        Me.CSPAlmacen.ReadOnly = True
        '
        'CSPCaja
        '
        Me.CSPCaja.HeaderText = "Caja"
        Me.CSPCaja.Name = "CSPCaja"
        Me.CSPCaja.ReadOnly = True
        '
        'CSPOperacion
        '
        Me.CSPOperacion.HeaderText = "Operacion"
        Me.CSPOperacion.Name = "CSPOperacion"
        Me.CSPOperacion.ReadOnly = True
        '
        'CSPNumeroDeAbonos
        '
        Me.CSPNumeroDeAbonos.HeaderText = "No. Abonos"
        Me.CSPNumeroDeAbonos.Name = "CSPNumeroDeAbonos"
        Me.CSPNumeroDeAbonos.ReadOnly = True
        Me.CSPNumeroDeAbonos.Width = 88
        '
        'CSPSerie
        '
        Me.CSPSerie.HeaderText = "Serie"
        Me.CSPSerie.Name = "CSPSerie"
        Me.CSPSerie.ReadOnly = True
        '
        'CSPFolio
        '
        Me.CSPFolio.HeaderText = "Folio"
        Me.CSPFolio.Name = "CSPFolio"
        Me.CSPFolio.ReadOnly = True
        '
        'CSPEquivalencia
        '
        Me.CSPEquivalencia.HeaderText = "Equivalencia"
        Me.CSPEquivalencia.Name = "CSPEquivalencia"
        Me.CSPEquivalencia.ReadOnly = True
        '
        'CSPPeriodo
        '
        Me.CSPPeriodo.HeaderText = "Periodo"
        Me.CSPPeriodo.Name = "CSPPeriodo"
        Me.CSPPeriodo.ReadOnly = True
        Me.CSPPeriodo.Width = 68
        '
        'CSPAPartirDe
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CSPAPartirDe.DefaultCellStyle = DataGridViewCellStyle24
        Me.CSPAPartirDe.HeaderText = "A Partir de:"
        Me.CSPAPartirDe.Name = "CSPAPartirDe"
        Me.CSPAPartirDe.ReadOnly = True
        Me.CSPAPartirDe.Width = 84
        '
        'CSPTotalACobrar
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "C2"
        DataGridViewCellStyle25.NullValue = "0"
        Me.CSPTotalACobrar.DefaultCellStyle = DataGridViewCellStyle25
        Me.CSPTotalACobrar.HeaderText = "Total a Cobrar"
        Me.CSPTotalACobrar.Name = "CSPTotalACobrar"
        Me.CSPTotalACobrar.ReadOnly = True
        Me.CSPTotalACobrar.Width = 99
        '
        'CSPTotalCobrado
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "C2"
        DataGridViewCellStyle26.NullValue = "0"
        Me.CSPTotalCobrado.DefaultCellStyle = DataGridViewCellStyle26
        Me.CSPTotalCobrado.HeaderText = "Total Cobrado"
        Me.CSPTotalCobrado.Name = "CSPTotalCobrado"
        Me.CSPTotalCobrado.ReadOnly = True
        Me.CSPTotalCobrado.Width = 99
        '
        'CSPSaldo
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "C2"
        DataGridViewCellStyle27.NullValue = "0"
        Me.CSPSaldo.DefaultCellStyle = DataGridViewCellStyle27
        Me.CSPSaldo.HeaderText = "Saldo"
        Me.CSPSaldo.Name = "CSPSaldo"
        Me.CSPSaldo.ReadOnly = True
        Me.CSPSaldo.Width = 59
        '
        'CSPVersion
        '
        Me.CSPVersion.HeaderText = "Version CFDI"
        Me.CSPVersion.Name = "CSPVersion"
        Me.CSPVersion.ReadOnly = True
        '
        'CSPNotaDeCredito
        '
        Me.CSPNotaDeCredito.HeaderText = "N. de C."
        Me.CSPNotaDeCredito.Name = "CSPNotaDeCredito"
        Me.CSPNotaDeCredito.ReadOnly = True
        Me.CSPNotaDeCredito.Width = 52
        '
        'CSPSustituir
        '
        Me.CSPSustituir.HeaderText = "Sustituir"
        Me.CSPSustituir.Name = "CSPSustituir"
        '
        'CSPCancelar
        '
        Me.CSPCancelar.HeaderText = "Cancelar"
        Me.CSPCancelar.Name = "CSPCancelar"
        '
        'TabCreditos
        '
        Me.TabCreditos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabCreditos.Controls.Add(Me.tpCreditosPorPagar)
        Me.TabCreditos.Controls.Add(Me.tpCreditosPagados)
        Me.TabCreditos.Controls.Add(Me.tpCreditosSobrePagados)
        Me.TabCreditos.Location = New System.Drawing.Point(3, 64)
        Me.TabCreditos.Name = "TabCreditos"
        Me.TabCreditos.SelectedIndex = 0
        Me.TabCreditos.Size = New System.Drawing.Size(809, 331)
        Me.TabCreditos.TabIndex = 1
        '
        'tpCreditosPorPagar
        '
        Me.tpCreditosPorPagar.Controls.Add(Me.dgvCreditosPorCobrar)
        Me.tpCreditosPorPagar.Location = New System.Drawing.Point(4, 22)
        Me.tpCreditosPorPagar.Name = "tpCreditosPorPagar"
        Me.tpCreditosPorPagar.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCreditosPorPagar.Size = New System.Drawing.Size(801, 305)
        Me.tpCreditosPorPagar.TabIndex = 0
        Me.tpCreditosPorPagar.Text = "Créditos por pagar"
        Me.tpCreditosPorPagar.UseVisualStyleBackColor = True
        '
        'tpCreditosPagados
        '
        Me.tpCreditosPagados.Controls.Add(Me.dgvCreditosPagados)
        Me.tpCreditosPagados.Location = New System.Drawing.Point(4, 22)
        Me.tpCreditosPagados.Name = "tpCreditosPagados"
        Me.tpCreditosPagados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCreditosPagados.Size = New System.Drawing.Size(801, 305)
        Me.tpCreditosPagados.TabIndex = 1
        Me.tpCreditosPagados.Text = "Créditos pagados"
        Me.tpCreditosPagados.UseVisualStyleBackColor = True
        '
        'tpCreditosSobrePagados
        '
        Me.tpCreditosSobrePagados.Controls.Add(Me.dgvCreditosSobrePagados)
        Me.tpCreditosSobrePagados.Location = New System.Drawing.Point(4, 22)
        Me.tpCreditosSobrePagados.Name = "tpCreditosSobrePagados"
        Me.tpCreditosSobrePagados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCreditosSobrePagados.Size = New System.Drawing.Size(801, 305)
        Me.tpCreditosSobrePagados.TabIndex = 2
        Me.tpCreditosSobrePagados.Text = "Créditos sobre pagados"
        Me.tpCreditosSobrePagados.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.pnlMoneda)
        Me.Panel1.Controls.Add(Me.tbRegimen)
        Me.Panel1.Controls.Add(Me.tbRFC)
        Me.Panel1.Controls.Add(Me.tbPersonaFoM)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.pnlPaginacion)
        Me.Panel1.Controls.Add(Me.btnBuscar)
        Me.Panel1.Controls.Add(Me.tbEmpresa)
        Me.Panel1.Controls.Add(Me.tbCliente)
        Me.Panel1.Controls.Add(Me.tbNombreDelCliente)
        Me.Panel1.Controls.Add(Me.btnBuscarCliente)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(797, 58)
        Me.Panel1.TabIndex = 0
        '
        'pnlMoneda
        '
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Controls.Add(Me.Label7)
        Me.pnlMoneda.Location = New System.Drawing.Point(632, 2)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(86, 52)
        Me.pnlMoneda.TabIndex = 9
        '
        'chbMonedaNacional
        '
        Me.chbMonedaNacional.AutoSize = True
        Me.chbMonedaNacional.Checked = True
        Me.chbMonedaNacional.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbMonedaNacional.Location = New System.Drawing.Point(61, 6)
        Me.chbMonedaNacional.Name = "chbMonedaNacional"
        Me.chbMonedaNacional.Size = New System.Drawing.Size(15, 14)
        Me.chbMonedaNacional.TabIndex = 1
        Me.chbMonedaNacional.UseVisualStyleBackColor = True
        '
        'tbMonedaNacional
        '
        Me.tbMonedaNacional.Enabled = False
        Me.tbMonedaNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMonedaNacional.Location = New System.Drawing.Point(3, 27)
        Me.tbMonedaNacional.Name = "tbMonedaNacional"
        Me.tbMonedaNacional.ReadOnly = True
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, 21)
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
        Me.cmbMoneda.Location = New System.Drawing.Point(3, 27)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(78, 21)
        Me.cmbMoneda.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 28)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Moneda Nacional"
        '
        'tbRegimen
        '
        Me.tbRegimen.BackColor = System.Drawing.Color.Yellow
        Me.tbRegimen.Location = New System.Drawing.Point(220, 2)
        Me.tbRegimen.Name = "tbRegimen"
        Me.tbRegimen.ReadOnly = True
        Me.tbRegimen.Size = New System.Drawing.Size(34, 20)
        Me.tbRegimen.TabIndex = 5
        Me.tbRegimen.TabStop = False
        Me.tbRegimen.Visible = False
        '
        'tbRFC
        '
        Me.tbRFC.BackColor = System.Drawing.Color.Yellow
        Me.tbRFC.Location = New System.Drawing.Point(183, 2)
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.ReadOnly = True
        Me.tbRFC.Size = New System.Drawing.Size(34, 20)
        Me.tbRFC.TabIndex = 4
        Me.tbRFC.TabStop = False
        Me.tbRFC.Visible = False
        '
        'tbPersonaFoM
        '
        Me.tbPersonaFoM.BackColor = System.Drawing.Color.Yellow
        Me.tbPersonaFoM.Location = New System.Drawing.Point(146, 2)
        Me.tbPersonaFoM.Name = "tbPersonaFoM"
        Me.tbPersonaFoM.ReadOnly = True
        Me.tbPersonaFoM.Size = New System.Drawing.Size(34, 20)
        Me.tbPersonaFoM.TabIndex = 3
        Me.tbPersonaFoM.TabStop = False
        Me.tbPersonaFoM.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Fechas"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.chbIncluirFechas)
        Me.Panel5.Controls.Add(Me.dtpFechaDesde)
        Me.Panel5.Controls.Add(Me.dtpFechaHasta)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Location = New System.Drawing.Point(59, 24)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(335, 30)
        Me.Panel5.TabIndex = 7
        '
        'chbIncluirFechas
        '
        Me.chbIncluirFechas.AutoSize = True
        Me.chbIncluirFechas.Location = New System.Drawing.Point(14, 7)
        Me.chbIncluirFechas.Name = "chbIncluirFechas"
        Me.chbIncluirFechas.Size = New System.Drawing.Size(15, 14)
        Me.chbIncluirFechas.TabIndex = 0
        Me.chbIncluirFechas.UseVisualStyleBackColor = True
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Enabled = False
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(71, 4)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaDesde.TabIndex = 2
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Enabled = False
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(214, 4)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaHasta.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(176, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Hasta"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Desde"
        '
        'pnlPaginacion
        '
        Me.pnlPaginacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPaginacion.Controls.Add(Me.tbPaginas)
        Me.pnlPaginacion.Controls.Add(Me.btnAtras)
        Me.pnlPaginacion.Controls.Add(Me.tbPagina)
        Me.pnlPaginacion.Controls.Add(Me.Label8)
        Me.pnlPaginacion.Controls.Add(Me.btnFinal)
        Me.pnlPaginacion.Controls.Add(Me.btnInicio)
        Me.pnlPaginacion.Controls.Add(Me.btnAdelante)
        Me.pnlPaginacion.Location = New System.Drawing.Point(399, 24)
        Me.pnlPaginacion.Name = "pnlPaginacion"
        Me.pnlPaginacion.Size = New System.Drawing.Size(227, 30)
        Me.pnlPaginacion.TabIndex = 8
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(122, 4)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 20)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(25, 1)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(23, 25)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(50, 4)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 20)
        Me.tbPagina.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(100, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "de"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(193, 1)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(23, 25)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(2, 1)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(23, 25)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(171, 1)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(23, 25)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(724, 1)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(67, 53)
        Me.btnBuscar.TabIndex = 10
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbEmpresa
        '
        Me.tbEmpresa.BackColor = System.Drawing.Color.Yellow
        Me.tbEmpresa.Location = New System.Drawing.Point(109, 2)
        Me.tbEmpresa.Name = "tbEmpresa"
        Me.tbEmpresa.ReadOnly = True
        Me.tbEmpresa.Size = New System.Drawing.Size(34, 20)
        Me.tbEmpresa.TabIndex = 2
        Me.tbEmpresa.TabStop = False
        Me.tbEmpresa.Visible = False
        '
        'tbCliente
        '
        Me.tbCliente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbCliente.Location = New System.Drawing.Point(59, 2)
        Me.tbCliente.MaxLength = 7
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(48, 20)
        Me.tbCliente.TabIndex = 1
        '
        'tbNombreDelCliente
        '
        Me.tbNombreDelCliente.BackColor = System.Drawing.SystemColors.Window
        Me.tbNombreDelCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreDelCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbNombreDelCliente.Location = New System.Drawing.Point(109, 2)
        Me.tbNombreDelCliente.MaxLength = 254
        Me.tbNombreDelCliente.Name = "tbNombreDelCliente"
        Me.tbNombreDelCliente.ReadOnly = True
        Me.tbNombreDelCliente.Size = New System.Drawing.Size(517, 20)
        Me.tbNombreDelCliente.TabIndex = 8
        Me.tbNombreDelCliente.TabStop = False
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscarCliente.Location = New System.Drawing.Point(3, 1)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(53, 22)
        Me.btnBuscarCliente.TabIndex = 0
        Me.btnBuscarCliente.Text = "Cliente"
        Me.btnBuscarCliente.UseVisualStyleBackColor = False
        '
        'tbCXCTotalACobrarMN
        '
        Me.tbCXCTotalACobrarMN.BackColor = System.Drawing.Color.Yellow
        Me.tbCXCTotalACobrarMN.Location = New System.Drawing.Point(4, 30)
        Me.tbCXCTotalACobrarMN.Name = "tbCXCTotalACobrarMN"
        Me.tbCXCTotalACobrarMN.Size = New System.Drawing.Size(20, 20)
        Me.tbCXCTotalACobrarMN.TabIndex = 10
        Me.tbCXCTotalACobrarMN.Text = "0.00"
        Me.tbCXCTotalACobrarMN.Visible = False
        '
        'txtCPTotalACobrarMN
        '
        Me.txtCPTotalACobrarMN.BackColor = System.Drawing.Color.Yellow
        Me.txtCPTotalACobrarMN.Location = New System.Drawing.Point(71, 30)
        Me.txtCPTotalACobrarMN.Name = "txtCPTotalACobrarMN"
        Me.txtCPTotalACobrarMN.Size = New System.Drawing.Size(20, 20)
        Me.txtCPTotalACobrarMN.TabIndex = 13
        Me.txtCPTotalACobrarMN.Text = "0.00"
        Me.txtCPTotalACobrarMN.Visible = False
        '
        'txtCSPSaldoMN
        '
        Me.txtCSPSaldoMN.BackColor = System.Drawing.Color.Yellow
        Me.txtCSPSaldoMN.Location = New System.Drawing.Point(182, 30)
        Me.txtCSPSaldoMN.Name = "txtCSPSaldoMN"
        Me.txtCSPSaldoMN.Size = New System.Drawing.Size(20, 20)
        Me.txtCSPSaldoMN.TabIndex = 18
        Me.txtCSPSaldoMN.Text = "0.00"
        Me.txtCSPSaldoMN.Visible = False
        '
        'txtCSPTotalCobradoMN
        '
        Me.txtCSPTotalCobradoMN.BackColor = System.Drawing.Color.Yellow
        Me.txtCSPTotalCobradoMN.Location = New System.Drawing.Point(161, 30)
        Me.txtCSPTotalCobradoMN.Name = "txtCSPTotalCobradoMN"
        Me.txtCSPTotalCobradoMN.Size = New System.Drawing.Size(20, 20)
        Me.txtCSPTotalCobradoMN.TabIndex = 17
        Me.txtCSPTotalCobradoMN.Text = "0.00"
        Me.txtCSPTotalCobradoMN.Visible = False
        '
        'txtCPSaldoMN
        '
        Me.txtCPSaldoMN.BackColor = System.Drawing.Color.Yellow
        Me.txtCPSaldoMN.Location = New System.Drawing.Point(113, 30)
        Me.txtCPSaldoMN.Name = "txtCPSaldoMN"
        Me.txtCPSaldoMN.Size = New System.Drawing.Size(20, 20)
        Me.txtCPSaldoMN.TabIndex = 15
        Me.txtCPSaldoMN.Text = "0.00"
        Me.txtCPSaldoMN.Visible = False
        '
        'txtCPTotalCobradoMN
        '
        Me.txtCPTotalCobradoMN.BackColor = System.Drawing.Color.Yellow
        Me.txtCPTotalCobradoMN.Location = New System.Drawing.Point(92, 30)
        Me.txtCPTotalCobradoMN.Name = "txtCPTotalCobradoMN"
        Me.txtCPTotalCobradoMN.Size = New System.Drawing.Size(20, 20)
        Me.txtCPTotalCobradoMN.TabIndex = 14
        Me.txtCPTotalCobradoMN.Text = "0.00"
        Me.txtCPTotalCobradoMN.Visible = False
        '
        'tbCXCSaldoMN
        '
        Me.tbCXCSaldoMN.BackColor = System.Drawing.Color.Yellow
        Me.tbCXCSaldoMN.Location = New System.Drawing.Point(46, 30)
        Me.tbCXCSaldoMN.Name = "tbCXCSaldoMN"
        Me.tbCXCSaldoMN.Size = New System.Drawing.Size(20, 20)
        Me.tbCXCSaldoMN.TabIndex = 12
        Me.tbCXCSaldoMN.Text = "0.00"
        Me.tbCXCSaldoMN.Visible = False
        '
        'tbCXCTotalCobradoMN
        '
        Me.tbCXCTotalCobradoMN.BackColor = System.Drawing.Color.Yellow
        Me.tbCXCTotalCobradoMN.Location = New System.Drawing.Point(25, 30)
        Me.tbCXCTotalCobradoMN.Name = "tbCXCTotalCobradoMN"
        Me.tbCXCTotalCobradoMN.Size = New System.Drawing.Size(20, 20)
        Me.tbCXCTotalCobradoMN.TabIndex = 11
        Me.tbCXCTotalCobradoMN.Text = "0.00"
        Me.tbCXCTotalCobradoMN.Visible = False
        '
        'txtCSPTotalACobrarMN
        '
        Me.txtCSPTotalACobrarMN.BackColor = System.Drawing.Color.Yellow
        Me.txtCSPTotalACobrarMN.Location = New System.Drawing.Point(140, 30)
        Me.txtCSPTotalACobrarMN.Name = "txtCSPTotalACobrarMN"
        Me.txtCSPTotalACobrarMN.Size = New System.Drawing.Size(20, 20)
        Me.txtCSPTotalACobrarMN.TabIndex = 16
        Me.txtCSPTotalACobrarMN.Text = "0.00"
        Me.txtCSPTotalACobrarMN.Visible = False
        '
        'ucCXCobrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabCreditos)
        Me.Controls.Add(Me.gbTotales)
        Me.Name = "ucCXCobrar"
        Me.Size = New System.Drawing.Size(815, 451)
        Me.gbTotales.ResumeLayout(False)
        Me.gbTotales.PerformLayout()
        CType(Me.dgvCreditosPorCobrar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCreditosPagados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCreditosSobrePagados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCreditos.ResumeLayout(False)
        Me.tpCreditosPorPagar.ResumeLayout(False)
        Me.tpCreditosPagados.ResumeLayout(False)
        Me.tpCreditosSobrePagados.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlPaginacion.ResumeLayout(False)
        Me.pnlPaginacion.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
