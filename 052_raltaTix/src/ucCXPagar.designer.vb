Partial Class ucCXPagar
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCXPagar))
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
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbTotales = New System.Windows.Forms.GroupBox()
        Me.lblSaldo = New System.Windows.Forms.Label()
        Me.lblPagado = New System.Windows.Forms.Label()
        Me.lblAPagar = New System.Windows.Forms.Label()
        Me.tbFPPAnticipo = New System.Windows.Forms.TextBox()
        Me.tbFPAnticipo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbFSPSaldo = New System.Windows.Forms.TextBox()
        Me.tbFSPPagado = New System.Windows.Forms.TextBox()
        Me.tbFSPAPagar = New System.Windows.Forms.TextBox()
        Me.tbFPSaldo = New System.Windows.Forms.TextBox()
        Me.tbFPPagado = New System.Windows.Forms.TextBox()
        Me.tbFPAPagar = New System.Windows.Forms.TextBox()
        Me.tbFPPSaldo = New System.Windows.Forms.TextBox()
        Me.tbFPPPagado = New System.Windows.Forms.TextBox()
        Me.tbFPPAPagar = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbFSPAnticipo = New System.Windows.Forms.TextBox()
        Me.tbFCSaldo = New System.Windows.Forms.TextBox()
        Me.tbFCPagado = New System.Windows.Forms.TextBox()
        Me.tbFCAPagar = New System.Windows.Forms.TextBox()
        Me.tbFCAnticipo = New System.Windows.Forms.TextBox()
        Me.gbBotones = New System.Windows.Forms.GroupBox()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabFacturas = New System.Windows.Forms.TabControl()
        Me.tpNotasFacturasPorPagar = New System.Windows.Forms.TabPage()
        Me.dgvCuentasPorPagar = New System.Windows.Forms.DataGridView()
        Me.tpNotasFacturasPagadas = New System.Windows.Forms.TabPage()
        Me.dgvCuentasPagadas = New System.Windows.Forms.DataGridView()
        Me.FPIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FPProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPFechaF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPTotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPAnticipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPTotalPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPCalendario = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FPCancelar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tpNotasFacturasSobrePagadas = New System.Windows.Forms.TabPage()
        Me.dgvCuentasSobrePagadas = New System.Windows.Forms.DataGridView()
        Me.FSPIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FSPProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPFechaF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPTotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPAnticipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPTotalPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSPCalendario = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FSPCancelar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tpNotasFacturasCanceladas = New System.Windows.Forms.TabPage()
        Me.dgvCuentasCanceladas = New System.Windows.Forms.DataGridView()
        Me.FCIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FCProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCFechaFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCTotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCAnticipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCTotalPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCCalendario = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FCBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tpEstadoDeCuenta = New System.Windows.Forms.TabPage()
        Me.dgvEstadoDeCuenta = New System.Windows.Forms.DataGridView()
        Me.edcId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edcCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edcPagos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edcPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edcAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edcUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edcColorOriginal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edcProductos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvPagosCXP = New System.Windows.Forms.DataGridView()
        Me.dgvdNumeroPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvdFechaProgramada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvdFDP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvdDescripcionFDP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvdTotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvdFechaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvdImporteDelPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvdPagar = New System.Windows.Forms.DataGridViewButtonColumn()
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
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.tbNombreDelProveedor = New System.Windows.Forms.TextBox()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.FPPIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FPPProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPFechaF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPMonedaCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPTipoCambioCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPTotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPTotalPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPPAbonos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FPPCancelar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.gbTotales.SuspendLayout()
        Me.gbBotones.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabFacturas.SuspendLayout()
        Me.tpNotasFacturasPorPagar.SuspendLayout()
        CType(Me.dgvCuentasPorPagar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNotasFacturasPagadas.SuspendLayout()
        CType(Me.dgvCuentasPagadas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNotasFacturasSobrePagadas.SuspendLayout()
        CType(Me.dgvCuentasSobrePagadas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNotasFacturasCanceladas.SuspendLayout()
        CType(Me.dgvCuentasCanceladas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpEstadoDeCuenta.SuspendLayout()
        CType(Me.dgvEstadoDeCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPagosCXP, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.gbTotales.Controls.Add(Me.lblSaldo)
        Me.gbTotales.Controls.Add(Me.lblPagado)
        Me.gbTotales.Controls.Add(Me.lblAPagar)
        Me.gbTotales.Controls.Add(Me.tbFPPAnticipo)
        Me.gbTotales.Controls.Add(Me.tbFPAnticipo)
        Me.gbTotales.Controls.Add(Me.Label2)
        Me.gbTotales.Controls.Add(Me.tbFSPSaldo)
        Me.gbTotales.Controls.Add(Me.tbFSPPagado)
        Me.gbTotales.Controls.Add(Me.tbFSPAPagar)
        Me.gbTotales.Controls.Add(Me.tbFPSaldo)
        Me.gbTotales.Controls.Add(Me.tbFPPagado)
        Me.gbTotales.Controls.Add(Me.tbFPAPagar)
        Me.gbTotales.Controls.Add(Me.tbFPPSaldo)
        Me.gbTotales.Controls.Add(Me.tbFPPPagado)
        Me.gbTotales.Controls.Add(Me.tbFPPAPagar)
        Me.gbTotales.Controls.Add(Me.Label4)
        Me.gbTotales.Controls.Add(Me.Label3)
        Me.gbTotales.Controls.Add(Me.tbFSPAnticipo)
        Me.gbTotales.Controls.Add(Me.tbFCSaldo)
        Me.gbTotales.Controls.Add(Me.tbFCPagado)
        Me.gbTotales.Controls.Add(Me.tbFCAPagar)
        Me.gbTotales.Controls.Add(Me.tbFCAnticipo)
        Me.gbTotales.Location = New System.Drawing.Point(3, 427)
        Me.gbTotales.Name = "gbTotales"
        Me.gbTotales.Size = New System.Drawing.Size(796, 54)
        Me.gbTotales.TabIndex = 1
        Me.gbTotales.TabStop = False
        '
        'lblSaldo
        '
        Me.lblSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldo.Location = New System.Drawing.Point(688, 19)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(100, 20)
        Me.lblSaldo.TabIndex = 21
        Me.lblSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPagado
        '
        Me.lblPagado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPagado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPagado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagado.Location = New System.Drawing.Point(522, 19)
        Me.lblPagado.Name = "lblPagado"
        Me.lblPagado.Size = New System.Drawing.Size(100, 20)
        Me.lblPagado.TabIndex = 19
        Me.lblPagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPagar
        '
        Me.lblAPagar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAPagar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPagar.Location = New System.Drawing.Point(349, 19)
        Me.lblAPagar.Name = "lblAPagar"
        Me.lblAPagar.Size = New System.Drawing.Size(100, 20)
        Me.lblAPagar.TabIndex = 17
        Me.lblAPagar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbFPPAnticipo
        '
        Me.tbFPPAnticipo.BackColor = System.Drawing.Color.Yellow
        Me.tbFPPAnticipo.Location = New System.Drawing.Point(32, 8)
        Me.tbFPPAnticipo.Name = "tbFPPAnticipo"
        Me.tbFPPAnticipo.Size = New System.Drawing.Size(20, 20)
        Me.tbFPPAnticipo.TabIndex = 1
        Me.tbFPPAnticipo.Visible = False
        '
        'tbFPAnticipo
        '
        Me.tbFPAnticipo.BackColor = System.Drawing.Color.Yellow
        Me.tbFPAnticipo.Location = New System.Drawing.Point(32, 30)
        Me.tbFPAnticipo.Name = "tbFPAnticipo"
        Me.tbFPAnticipo.Size = New System.Drawing.Size(20, 20)
        Me.tbFPAnticipo.TabIndex = 9
        Me.tbFPAnticipo.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(294, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "A pagar"
        '
        'tbFSPSaldo
        '
        Me.tbFSPSaldo.BackColor = System.Drawing.Color.Yellow
        Me.tbFSPSaldo.Location = New System.Drawing.Point(200, 8)
        Me.tbFSPSaldo.Name = "tbFSPSaldo"
        Me.tbFSPSaldo.Size = New System.Drawing.Size(20, 20)
        Me.tbFSPSaldo.TabIndex = 7
        Me.tbFSPSaldo.Visible = False
        '
        'tbFSPPagado
        '
        Me.tbFSPPagado.BackColor = System.Drawing.Color.Yellow
        Me.tbFSPPagado.Location = New System.Drawing.Point(174, 8)
        Me.tbFSPPagado.Name = "tbFSPPagado"
        Me.tbFSPPagado.Size = New System.Drawing.Size(20, 20)
        Me.tbFSPPagado.TabIndex = 6
        Me.tbFSPPagado.Visible = False
        '
        'tbFSPAPagar
        '
        Me.tbFSPAPagar.BackColor = System.Drawing.Color.Yellow
        Me.tbFSPAPagar.Location = New System.Drawing.Point(122, 8)
        Me.tbFSPAPagar.Name = "tbFSPAPagar"
        Me.tbFSPAPagar.Size = New System.Drawing.Size(20, 20)
        Me.tbFSPAPagar.TabIndex = 4
        Me.tbFSPAPagar.Visible = False
        '
        'tbFPSaldo
        '
        Me.tbFPSaldo.BackColor = System.Drawing.Color.Yellow
        Me.tbFPSaldo.Location = New System.Drawing.Point(84, 30)
        Me.tbFPSaldo.Name = "tbFPSaldo"
        Me.tbFPSaldo.Size = New System.Drawing.Size(20, 20)
        Me.tbFPSaldo.TabIndex = 11
        Me.tbFPSaldo.Visible = False
        '
        'tbFPPagado
        '
        Me.tbFPPagado.BackColor = System.Drawing.Color.Yellow
        Me.tbFPPagado.Location = New System.Drawing.Point(58, 30)
        Me.tbFPPagado.Name = "tbFPPagado"
        Me.tbFPPagado.Size = New System.Drawing.Size(20, 20)
        Me.tbFPPagado.TabIndex = 10
        Me.tbFPPagado.Visible = False
        '
        'tbFPAPagar
        '
        Me.tbFPAPagar.BackColor = System.Drawing.Color.Yellow
        Me.tbFPAPagar.Location = New System.Drawing.Point(6, 30)
        Me.tbFPAPagar.Name = "tbFPAPagar"
        Me.tbFPAPagar.Size = New System.Drawing.Size(20, 20)
        Me.tbFPAPagar.TabIndex = 8
        Me.tbFPAPagar.Visible = False
        '
        'tbFPPSaldo
        '
        Me.tbFPPSaldo.BackColor = System.Drawing.Color.Yellow
        Me.tbFPPSaldo.Location = New System.Drawing.Point(84, 8)
        Me.tbFPPSaldo.Name = "tbFPPSaldo"
        Me.tbFPPSaldo.Size = New System.Drawing.Size(20, 20)
        Me.tbFPPSaldo.TabIndex = 3
        Me.tbFPPSaldo.Visible = False
        '
        'tbFPPPagado
        '
        Me.tbFPPPagado.BackColor = System.Drawing.Color.Yellow
        Me.tbFPPPagado.Location = New System.Drawing.Point(58, 8)
        Me.tbFPPPagado.Name = "tbFPPPagado"
        Me.tbFPPPagado.Size = New System.Drawing.Size(20, 20)
        Me.tbFPPPagado.TabIndex = 2
        Me.tbFPPPagado.Visible = False
        '
        'tbFPPAPagar
        '
        Me.tbFPPAPagar.BackColor = System.Drawing.Color.Yellow
        Me.tbFPPAPagar.Location = New System.Drawing.Point(6, 8)
        Me.tbFPPAPagar.Name = "tbFPPAPagar"
        Me.tbFPPAPagar.Size = New System.Drawing.Size(20, 20)
        Me.tbFPPAPagar.TabIndex = 0
        Me.tbFPPAPagar.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(644, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Saldo"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(469, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Pagado"
        '
        'tbFSPAnticipo
        '
        Me.tbFSPAnticipo.BackColor = System.Drawing.Color.Yellow
        Me.tbFSPAnticipo.Location = New System.Drawing.Point(148, 8)
        Me.tbFSPAnticipo.Name = "tbFSPAnticipo"
        Me.tbFSPAnticipo.Size = New System.Drawing.Size(20, 20)
        Me.tbFSPAnticipo.TabIndex = 5
        Me.tbFSPAnticipo.Visible = False
        '
        'tbFCSaldo
        '
        Me.tbFCSaldo.BackColor = System.Drawing.Color.Yellow
        Me.tbFCSaldo.Location = New System.Drawing.Point(200, 30)
        Me.tbFCSaldo.Name = "tbFCSaldo"
        Me.tbFCSaldo.Size = New System.Drawing.Size(20, 20)
        Me.tbFCSaldo.TabIndex = 15
        Me.tbFCSaldo.Visible = False
        '
        'tbFCPagado
        '
        Me.tbFCPagado.BackColor = System.Drawing.Color.Yellow
        Me.tbFCPagado.Location = New System.Drawing.Point(174, 30)
        Me.tbFCPagado.Name = "tbFCPagado"
        Me.tbFCPagado.Size = New System.Drawing.Size(20, 20)
        Me.tbFCPagado.TabIndex = 14
        Me.tbFCPagado.Visible = False
        '
        'tbFCAPagar
        '
        Me.tbFCAPagar.BackColor = System.Drawing.Color.Yellow
        Me.tbFCAPagar.Location = New System.Drawing.Point(122, 30)
        Me.tbFCAPagar.Name = "tbFCAPagar"
        Me.tbFCAPagar.Size = New System.Drawing.Size(20, 20)
        Me.tbFCAPagar.TabIndex = 12
        Me.tbFCAPagar.Visible = False
        '
        'tbFCAnticipo
        '
        Me.tbFCAnticipo.BackColor = System.Drawing.Color.Yellow
        Me.tbFCAnticipo.Location = New System.Drawing.Point(148, 30)
        Me.tbFCAnticipo.Name = "tbFCAnticipo"
        Me.tbFCAnticipo.Size = New System.Drawing.Size(20, 20)
        Me.tbFCAnticipo.TabIndex = 13
        Me.tbFCAnticipo.Visible = False
        '
        'gbBotones
        '
        Me.gbBotones.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBotones.Controls.Add(Me.btnImprimir)
        Me.gbBotones.Location = New System.Drawing.Point(3, 480)
        Me.gbBotones.Name = "gbBotones"
        Me.gbBotones.Size = New System.Drawing.Size(796, 66)
        Me.gbBotones.TabIndex = 2
        Me.gbBotones.TabStop = False
        '
        'btnImprimir
        '
        Me.btnImprimir.BackgroundImage = CType(resources.GetObject("btnImprimir.BackgroundImage"), System.Drawing.Image)
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImprimir.Enabled = False
        Me.btnImprimir.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnImprimir.Location = New System.Drawing.Point(4, 7)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(69, 55)
        Me.btnImprimir.TabIndex = 1
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 67)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabFacturas)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvPagosCXP)
        Me.SplitContainer1.Size = New System.Drawing.Size(796, 360)
        Me.SplitContainer1.SplitterDistance = 189
        Me.SplitContainer1.TabIndex = 10
        '
        'TabFacturas
        '
        Me.TabFacturas.Controls.Add(Me.tpNotasFacturasPorPagar)
        Me.TabFacturas.Controls.Add(Me.tpNotasFacturasPagadas)
        Me.TabFacturas.Controls.Add(Me.tpNotasFacturasSobrePagadas)
        Me.TabFacturas.Controls.Add(Me.tpNotasFacturasCanceladas)
        Me.TabFacturas.Controls.Add(Me.tpEstadoDeCuenta)
        Me.TabFacturas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabFacturas.Location = New System.Drawing.Point(0, 0)
        Me.TabFacturas.Name = "TabFacturas"
        Me.TabFacturas.SelectedIndex = 0
        Me.TabFacturas.Size = New System.Drawing.Size(796, 189)
        Me.TabFacturas.TabIndex = 0
        '
        'tpNotasFacturasPorPagar
        '
        Me.tpNotasFacturasPorPagar.Controls.Add(Me.dgvCuentasPorPagar)
        Me.tpNotasFacturasPorPagar.Location = New System.Drawing.Point(4, 22)
        Me.tpNotasFacturasPorPagar.Name = "tpNotasFacturasPorPagar"
        Me.tpNotasFacturasPorPagar.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNotasFacturasPorPagar.Size = New System.Drawing.Size(788, 163)
        Me.tpNotasFacturasPorPagar.TabIndex = 0
        Me.tpNotasFacturasPorPagar.Text = "Notas/Facturas por pagar"
        Me.tpNotasFacturasPorPagar.UseVisualStyleBackColor = True
        '
        'dgvCuentasPorPagar
        '
        Me.dgvCuentasPorPagar.AllowUserToAddRows = False
        Me.dgvCuentasPorPagar.AllowUserToDeleteRows = False
        Me.dgvCuentasPorPagar.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvCuentasPorPagar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasPorPagar.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCuentasPorPagar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCuentasPorPagar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FPPIdCompraE, Me.FPPProveedor, Me.FPPNombre, Me.FPPFecha, Me.Nota, Me.FPPSerie, Me.FPPFactura, Me.FPPFechaF, Me.FPPMonedaCompra, Me.FPPTipoCambioCompra, Me.FPPTotalAPagar, Me.FPPTotalPagado, Me.FPPSaldo, Me.FPPAbonos, Me.FPPCancelar})
        Me.dgvCuentasPorPagar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCuentasPorPagar.Location = New System.Drawing.Point(3, 3)
        Me.dgvCuentasPorPagar.Name = "dgvCuentasPorPagar"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasPorPagar.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCuentasPorPagar.Size = New System.Drawing.Size(782, 157)
        Me.dgvCuentasPorPagar.TabIndex = 0
        '
        'tpNotasFacturasPagadas
        '
        Me.tpNotasFacturasPagadas.Controls.Add(Me.dgvCuentasPagadas)
        Me.tpNotasFacturasPagadas.Location = New System.Drawing.Point(4, 22)
        Me.tpNotasFacturasPagadas.Name = "tpNotasFacturasPagadas"
        Me.tpNotasFacturasPagadas.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNotasFacturasPagadas.Size = New System.Drawing.Size(788, 163)
        Me.tpNotasFacturasPagadas.TabIndex = 1
        Me.tpNotasFacturasPagadas.Text = "Notas/Facturas pagadas"
        Me.tpNotasFacturasPagadas.UseVisualStyleBackColor = True
        '
        'dgvCuentasPagadas
        '
        Me.dgvCuentasPagadas.AllowUserToAddRows = False
        Me.dgvCuentasPagadas.AllowUserToDeleteRows = False
        Me.dgvCuentasPagadas.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvCuentasPagadas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasPagadas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCuentasPagadas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCuentasPagadas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FPIdCompraE, Me.FPProveedor, Me.FPNombre, Me.FPFecha, Me.FPNota, Me.FPSerie, Me.FPFactura, Me.FPFechaF, Me.FPTotalAPagar, Me.FPAnticipo, Me.FPTotalPagado, Me.FPSaldo, Me.FPCalendario, Me.FPCancelar})
        Me.dgvCuentasPagadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCuentasPagadas.Location = New System.Drawing.Point(3, 3)
        Me.dgvCuentasPagadas.Name = "dgvCuentasPagadas"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasPagadas.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvCuentasPagadas.Size = New System.Drawing.Size(782, 157)
        Me.dgvCuentasPagadas.TabIndex = 3
        '
        'FPIdCompraE
        '
        Me.FPIdCompraE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.FPIdCompraE.HeaderText = "IdCompraE"
        Me.FPIdCompraE.Name = "FPIdCompraE"
        Me.FPIdCompraE.ReadOnly = True
        Me.FPIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FPIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.FPIdCompraE.Width = 84
        '
        'FPProveedor
        '
        Me.FPProveedor.HeaderText = "Proveedor"
        Me.FPProveedor.Name = "FPProveedor"
        Me.FPProveedor.ReadOnly = True
        '
        'FPNombre
        '
        Me.FPNombre.HeaderText = "Nombre"
        Me.FPNombre.Name = "FPNombre"
        Me.FPNombre.ReadOnly = True
        '
        'FPFecha
        '
        Me.FPFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "d"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.FPFecha.DefaultCellStyle = DataGridViewCellStyle7
        Me.FPFecha.HeaderText = "Fecha"
        Me.FPFecha.Name = "FPFecha"
        Me.FPFecha.ReadOnly = True
        Me.FPFecha.Width = 62
        '
        'FPNota
        '
        Me.FPNota.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FPNota.DefaultCellStyle = DataGridViewCellStyle8
        Me.FPNota.HeaderText = "Nota"
        Me.FPNota.Name = "FPNota"
        Me.FPNota.ReadOnly = True
        Me.FPNota.Width = 55
        '
        'FPSerie
        '
        Me.FPSerie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FPSerie.DefaultCellStyle = DataGridViewCellStyle9
        Me.FPSerie.HeaderText = "Serie"
        Me.FPSerie.Name = "FPSerie"
        Me.FPSerie.ReadOnly = True
        Me.FPSerie.Width = 56
        '
        'FPFactura
        '
        Me.FPFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FPFactura.DefaultCellStyle = DataGridViewCellStyle10
        Me.FPFactura.HeaderText = "Factura"
        Me.FPFactura.Name = "FPFactura"
        Me.FPFactura.ReadOnly = True
        Me.FPFactura.Width = 68
        '
        'FPFechaF
        '
        Me.FPFechaF.HeaderText = "Fecha Factura"
        Me.FPFechaF.Name = "FPFechaF"
        Me.FPFechaF.ReadOnly = True
        '
        'FPTotalAPagar
        '
        Me.FPTotalAPagar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "C2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.FPTotalAPagar.DefaultCellStyle = DataGridViewCellStyle11
        Me.FPTotalAPagar.HeaderText = "Total a Pagar"
        Me.FPTotalAPagar.Name = "FPTotalAPagar"
        Me.FPTotalAPagar.ReadOnly = True
        Me.FPTotalAPagar.Width = 96
        '
        'FPAnticipo
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "C2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.FPAnticipo.DefaultCellStyle = DataGridViewCellStyle12
        Me.FPAnticipo.HeaderText = "Anticipo"
        Me.FPAnticipo.Name = "FPAnticipo"
        Me.FPAnticipo.ReadOnly = True
        '
        'FPTotalPagado
        '
        Me.FPTotalPagado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "C2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.FPTotalPagado.DefaultCellStyle = DataGridViewCellStyle13
        Me.FPTotalPagado.HeaderText = "Total Pagado"
        Me.FPTotalPagado.Name = "FPTotalPagado"
        Me.FPTotalPagado.ReadOnly = True
        Me.FPTotalPagado.Width = 96
        '
        'FPSaldo
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "C2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.FPSaldo.DefaultCellStyle = DataGridViewCellStyle14
        Me.FPSaldo.HeaderText = "Saldo"
        Me.FPSaldo.Name = "FPSaldo"
        Me.FPSaldo.ReadOnly = True
        '
        'FPCalendario
        '
        Me.FPCalendario.HeaderText = "Calendario"
        Me.FPCalendario.Name = "FPCalendario"
        Me.FPCalendario.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FPCalendario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'FPCancelar
        '
        Me.FPCancelar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.FPCancelar.HeaderText = "Cancelar"
        Me.FPCancelar.Name = "FPCancelar"
        Me.FPCancelar.ReadOnly = True
        Me.FPCancelar.Width = 55
        '
        'tpNotasFacturasSobrePagadas
        '
        Me.tpNotasFacturasSobrePagadas.Controls.Add(Me.dgvCuentasSobrePagadas)
        Me.tpNotasFacturasSobrePagadas.Location = New System.Drawing.Point(4, 22)
        Me.tpNotasFacturasSobrePagadas.Name = "tpNotasFacturasSobrePagadas"
        Me.tpNotasFacturasSobrePagadas.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNotasFacturasSobrePagadas.Size = New System.Drawing.Size(788, 163)
        Me.tpNotasFacturasSobrePagadas.TabIndex = 2
        Me.tpNotasFacturasSobrePagadas.Text = "Notas/Facturas sobre pagadas"
        Me.tpNotasFacturasSobrePagadas.UseVisualStyleBackColor = True
        '
        'dgvCuentasSobrePagadas
        '
        Me.dgvCuentasSobrePagadas.AllowUserToAddRows = False
        Me.dgvCuentasSobrePagadas.AllowUserToDeleteRows = False
        Me.dgvCuentasSobrePagadas.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvCuentasSobrePagadas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasSobrePagadas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvCuentasSobrePagadas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCuentasSobrePagadas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FSPIdCompraE, Me.FSPProveedor, Me.FSPNombre, Me.FSPFecha, Me.FSPNota, Me.FSPSerie, Me.FSPFactura, Me.FSPFechaF, Me.FSPTotalAPagar, Me.FSPAnticipo, Me.FSPTotalPagado, Me.FSPSaldo, Me.FSPCalendario, Me.FSPCancelar})
        Me.dgvCuentasSobrePagadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCuentasSobrePagadas.Location = New System.Drawing.Point(3, 3)
        Me.dgvCuentasSobrePagadas.Name = "dgvCuentasSobrePagadas"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasSobrePagadas.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvCuentasSobrePagadas.Size = New System.Drawing.Size(782, 157)
        Me.dgvCuentasSobrePagadas.TabIndex = 4
        '
        'FSPIdCompraE
        '
        Me.FSPIdCompraE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.FSPIdCompraE.HeaderText = "IdCompraE"
        Me.FSPIdCompraE.Name = "FSPIdCompraE"
        Me.FSPIdCompraE.ReadOnly = True
        Me.FSPIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FSPIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.FSPIdCompraE.Width = 84
        '
        'FSPProveedor
        '
        Me.FSPProveedor.HeaderText = "Proveedor"
        Me.FSPProveedor.Name = "FSPProveedor"
        Me.FSPProveedor.ReadOnly = True
        '
        'FSPNombre
        '
        Me.FSPNombre.HeaderText = "Nombre"
        Me.FSPNombre.Name = "FSPNombre"
        Me.FSPNombre.ReadOnly = True
        '
        'FSPFecha
        '
        Me.FSPFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "d"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.FSPFecha.DefaultCellStyle = DataGridViewCellStyle18
        Me.FSPFecha.HeaderText = "Fecha"
        Me.FSPFecha.Name = "FSPFecha"
        Me.FSPFecha.ReadOnly = True
        Me.FSPFecha.Width = 62
        '
        'FSPNota
        '
        Me.FSPNota.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FSPNota.DefaultCellStyle = DataGridViewCellStyle19
        Me.FSPNota.HeaderText = "Nota"
        Me.FSPNota.Name = "FSPNota"
        Me.FSPNota.ReadOnly = True
        Me.FSPNota.Width = 55
        '
        'FSPSerie
        '
        Me.FSPSerie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FSPSerie.DefaultCellStyle = DataGridViewCellStyle20
        Me.FSPSerie.HeaderText = "Serie"
        Me.FSPSerie.Name = "FSPSerie"
        Me.FSPSerie.ReadOnly = True
        Me.FSPSerie.Width = 56
        '
        'FSPFactura
        '
        Me.FSPFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FSPFactura.DefaultCellStyle = DataGridViewCellStyle21
        Me.FSPFactura.HeaderText = "Factura"
        Me.FSPFactura.Name = "FSPFactura"
        Me.FSPFactura.ReadOnly = True
        Me.FSPFactura.Width = 68
        '
        'FSPFechaF
        '
        Me.FSPFechaF.HeaderText = "Fecha Factura"
        Me.FSPFechaF.Name = "FSPFechaF"
        Me.FSPFechaF.ReadOnly = True
        '
        'FSPTotalAPagar
        '
        Me.FSPTotalAPagar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "C2"
        DataGridViewCellStyle22.NullValue = "0"
        Me.FSPTotalAPagar.DefaultCellStyle = DataGridViewCellStyle22
        Me.FSPTotalAPagar.HeaderText = "Total a Pagar"
        Me.FSPTotalAPagar.Name = "FSPTotalAPagar"
        Me.FSPTotalAPagar.ReadOnly = True
        Me.FSPTotalAPagar.Width = 96
        '
        'FSPAnticipo
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "C2"
        DataGridViewCellStyle23.NullValue = "0"
        Me.FSPAnticipo.DefaultCellStyle = DataGridViewCellStyle23
        Me.FSPAnticipo.HeaderText = "Anticipo"
        Me.FSPAnticipo.Name = "FSPAnticipo"
        Me.FSPAnticipo.ReadOnly = True
        '
        'FSPTotalPagado
        '
        Me.FSPTotalPagado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "C2"
        DataGridViewCellStyle24.NullValue = "0"
        Me.FSPTotalPagado.DefaultCellStyle = DataGridViewCellStyle24
        Me.FSPTotalPagado.HeaderText = "Total Pagado"
        Me.FSPTotalPagado.Name = "FSPTotalPagado"
        Me.FSPTotalPagado.ReadOnly = True
        Me.FSPTotalPagado.Width = 96
        '
        'FSPSaldo
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "C2"
        DataGridViewCellStyle25.NullValue = "0"
        Me.FSPSaldo.DefaultCellStyle = DataGridViewCellStyle25
        Me.FSPSaldo.HeaderText = "Saldo"
        Me.FSPSaldo.Name = "FSPSaldo"
        Me.FSPSaldo.ReadOnly = True
        '
        'FSPCalendario
        '
        Me.FSPCalendario.HeaderText = "Calendario"
        Me.FSPCalendario.Name = "FSPCalendario"
        '
        'FSPCancelar
        '
        Me.FSPCancelar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.FSPCancelar.HeaderText = "Cancelar"
        Me.FSPCancelar.Name = "FSPCancelar"
        Me.FSPCancelar.ReadOnly = True
        Me.FSPCancelar.Width = 55
        '
        'tpNotasFacturasCanceladas
        '
        Me.tpNotasFacturasCanceladas.Controls.Add(Me.dgvCuentasCanceladas)
        Me.tpNotasFacturasCanceladas.Location = New System.Drawing.Point(4, 22)
        Me.tpNotasFacturasCanceladas.Name = "tpNotasFacturasCanceladas"
        Me.tpNotasFacturasCanceladas.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNotasFacturasCanceladas.Size = New System.Drawing.Size(788, 163)
        Me.tpNotasFacturasCanceladas.TabIndex = 3
        Me.tpNotasFacturasCanceladas.Text = "Notas/Facturas canceladas"
        Me.tpNotasFacturasCanceladas.UseVisualStyleBackColor = True
        '
        'dgvCuentasCanceladas
        '
        Me.dgvCuentasCanceladas.AllowUserToAddRows = False
        Me.dgvCuentasCanceladas.AllowUserToDeleteRows = False
        Me.dgvCuentasCanceladas.AllowUserToResizeRows = False
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvCuentasCanceladas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle26
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasCanceladas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.dgvCuentasCanceladas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCuentasCanceladas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FCIdCompraE, Me.FCProveedor, Me.FCNombre, Me.FCFecha, Me.FCNota, Me.FCSerie, Me.FCFactura, Me.FCFechaFactura, Me.FCTotalAPagar, Me.FCAnticipo, Me.FCTotalPagado, Me.FCSaldo, Me.FCCalendario, Me.FCBorrar})
        Me.dgvCuentasCanceladas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCuentasCanceladas.Location = New System.Drawing.Point(3, 3)
        Me.dgvCuentasCanceladas.Name = "dgvCuentasCanceladas"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasCanceladas.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.dgvCuentasCanceladas.Size = New System.Drawing.Size(782, 157)
        Me.dgvCuentasCanceladas.TabIndex = 3
        '
        'FCIdCompraE
        '
        Me.FCIdCompraE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FCIdCompraE.DefaultCellStyle = DataGridViewCellStyle29
        Me.FCIdCompraE.HeaderText = "IdCompraE"
        Me.FCIdCompraE.Name = "FCIdCompraE"
        Me.FCIdCompraE.ReadOnly = True
        Me.FCIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FCIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.FCIdCompraE.Width = 84
        '
        'FCProveedor
        '
        Me.FCProveedor.HeaderText = "Proveedor"
        Me.FCProveedor.Name = "FCProveedor"
        Me.FCProveedor.ReadOnly = True
        '
        'FCNombre
        '
        Me.FCNombre.HeaderText = "Nombre"
        Me.FCNombre.Name = "FCNombre"
        Me.FCNombre.ReadOnly = True
        '
        'FCFecha
        '
        Me.FCFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.Format = "d"
        DataGridViewCellStyle30.NullValue = Nothing
        Me.FCFecha.DefaultCellStyle = DataGridViewCellStyle30
        Me.FCFecha.HeaderText = "Fecha"
        Me.FCFecha.Name = "FCFecha"
        Me.FCFecha.ReadOnly = True
        Me.FCFecha.Width = 62
        '
        'FCNota
        '
        Me.FCNota.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FCNota.DefaultCellStyle = DataGridViewCellStyle31
        Me.FCNota.HeaderText = "Nota"
        Me.FCNota.Name = "FCNota"
        Me.FCNota.ReadOnly = True
        Me.FCNota.Width = 55
        '
        'FCSerie
        '
        Me.FCSerie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FCSerie.DefaultCellStyle = DataGridViewCellStyle32
        Me.FCSerie.HeaderText = "Serie"
        Me.FCSerie.Name = "FCSerie"
        Me.FCSerie.ReadOnly = True
        Me.FCSerie.Width = 56
        '
        'FCFactura
        '
        Me.FCFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FCFactura.DefaultCellStyle = DataGridViewCellStyle33
        Me.FCFactura.HeaderText = "Factura"
        Me.FCFactura.Name = "FCFactura"
        Me.FCFactura.ReadOnly = True
        Me.FCFactura.Width = 68
        '
        'FCFechaFactura
        '
        Me.FCFechaFactura.HeaderText = "Fecha Factura"
        Me.FCFechaFactura.Name = "FCFechaFactura"
        Me.FCFechaFactura.ReadOnly = True
        '
        'FCTotalAPagar
        '
        Me.FCTotalAPagar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "C2"
        DataGridViewCellStyle34.NullValue = "0"
        Me.FCTotalAPagar.DefaultCellStyle = DataGridViewCellStyle34
        Me.FCTotalAPagar.HeaderText = "Total a Pagar"
        Me.FCTotalAPagar.Name = "FCTotalAPagar"
        Me.FCTotalAPagar.ReadOnly = True
        Me.FCTotalAPagar.Width = 96
        '
        'FCAnticipo
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "C2"
        DataGridViewCellStyle35.NullValue = "0"
        Me.FCAnticipo.DefaultCellStyle = DataGridViewCellStyle35
        Me.FCAnticipo.HeaderText = "Anticipo"
        Me.FCAnticipo.Name = "FCAnticipo"
        Me.FCAnticipo.ReadOnly = True
        '
        'FCTotalPagado
        '
        Me.FCTotalPagado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "C2"
        DataGridViewCellStyle36.NullValue = "0"
        Me.FCTotalPagado.DefaultCellStyle = DataGridViewCellStyle36
        Me.FCTotalPagado.HeaderText = "Total Pagado"
        Me.FCTotalPagado.Name = "FCTotalPagado"
        Me.FCTotalPagado.ReadOnly = True
        Me.FCTotalPagado.Width = 96
        '
        'FCSaldo
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "C2"
        DataGridViewCellStyle37.NullValue = "0"
        Me.FCSaldo.DefaultCellStyle = DataGridViewCellStyle37
        Me.FCSaldo.HeaderText = "Saldo"
        Me.FCSaldo.Name = "FCSaldo"
        Me.FCSaldo.ReadOnly = True
        '
        'FCCalendario
        '
        Me.FCCalendario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.FCCalendario.HeaderText = "Calendario"
        Me.FCCalendario.Name = "FCCalendario"
        Me.FCCalendario.ReadOnly = True
        Me.FCCalendario.Width = 63
        '
        'FCBorrar
        '
        Me.FCBorrar.HeaderText = "Borrar"
        Me.FCBorrar.Name = "FCBorrar"
        Me.FCBorrar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FCBorrar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'tpEstadoDeCuenta
        '
        Me.tpEstadoDeCuenta.Controls.Add(Me.dgvEstadoDeCuenta)
        Me.tpEstadoDeCuenta.Location = New System.Drawing.Point(4, 22)
        Me.tpEstadoDeCuenta.Name = "tpEstadoDeCuenta"
        Me.tpEstadoDeCuenta.Padding = New System.Windows.Forms.Padding(3)
        Me.tpEstadoDeCuenta.Size = New System.Drawing.Size(788, 163)
        Me.tpEstadoDeCuenta.TabIndex = 4
        Me.tpEstadoDeCuenta.Text = "Estado de cuenta"
        Me.tpEstadoDeCuenta.UseVisualStyleBackColor = True
        '
        'dgvEstadoDeCuenta
        '
        Me.dgvEstadoDeCuenta.AllowUserToAddRows = False
        Me.dgvEstadoDeCuenta.AllowUserToDeleteRows = False
        Me.dgvEstadoDeCuenta.AllowUserToResizeRows = False
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.White
        Me.dgvEstadoDeCuenta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle38
        Me.dgvEstadoDeCuenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEstadoDeCuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.edcId, Me.edcCuenta, Me.edcPagos, Me.edcPago, Me.edcAbono, Me.edcFecha, Me.edcUsuario, Me.edcColorOriginal, Me.edcProductos})
        Me.dgvEstadoDeCuenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvEstadoDeCuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEstadoDeCuenta.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvEstadoDeCuenta.Location = New System.Drawing.Point(3, 3)
        Me.dgvEstadoDeCuenta.Name = "dgvEstadoDeCuenta"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.Turquoise
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEstadoDeCuenta.RowHeadersDefaultCellStyle = DataGridViewCellStyle39
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.LightBlue
        Me.dgvEstadoDeCuenta.RowsDefaultCellStyle = DataGridViewCellStyle40
        Me.dgvEstadoDeCuenta.Size = New System.Drawing.Size(782, 157)
        Me.dgvEstadoDeCuenta.TabIndex = 6
        '
        'edcId
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.NullValue = Nothing
        Me.edcId.DefaultCellStyle = DataGridViewCellStyle41
        Me.edcId.HeaderText = "Id"
        Me.edcId.Name = "edcId"
        Me.edcId.ReadOnly = True
        '
        'edcCuenta
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.Format = "N2"
        DataGridViewCellStyle42.NullValue = "0"
        Me.edcCuenta.DefaultCellStyle = DataGridViewCellStyle42
        Me.edcCuenta.HeaderText = "Cuenta"
        Me.edcCuenta.Name = "edcCuenta"
        Me.edcCuenta.ReadOnly = True
        '
        'edcPagos
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.edcPagos.DefaultCellStyle = DataGridViewCellStyle43
        Me.edcPagos.HeaderText = "Pagos"
        Me.edcPagos.Name = "edcPagos"
        Me.edcPagos.ReadOnly = True
        '
        'edcPago
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "N2"
        DataGridViewCellStyle44.NullValue = "0"
        Me.edcPago.DefaultCellStyle = DataGridViewCellStyle44
        Me.edcPago.HeaderText = "Pago"
        Me.edcPago.Name = "edcPago"
        Me.edcPago.ReadOnly = True
        '
        'edcAbono
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N2"
        DataGridViewCellStyle45.NullValue = "0"
        Me.edcAbono.DefaultCellStyle = DataGridViewCellStyle45
        Me.edcAbono.HeaderText = "Abono"
        Me.edcAbono.Name = "edcAbono"
        Me.edcAbono.ReadOnly = True
        '
        'edcFecha
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle46.Format = "d"
        DataGridViewCellStyle46.NullValue = Nothing
        Me.edcFecha.DefaultCellStyle = DataGridViewCellStyle46
        Me.edcFecha.HeaderText = "Fecha"
        Me.edcFecha.Name = "edcFecha"
        Me.edcFecha.ReadOnly = True
        '
        'edcUsuario
        '
        Me.edcUsuario.HeaderText = "Usuario"
        Me.edcUsuario.Name = "edcUsuario"
        Me.edcUsuario.ReadOnly = True
        '
        'edcColorOriginal
        '
        Me.edcColorOriginal.HeaderText = "ColorOriginal"
        Me.edcColorOriginal.Name = "edcColorOriginal"
        Me.edcColorOriginal.ReadOnly = True
        Me.edcColorOriginal.Visible = False
        '
        'edcProductos
        '
        Me.edcProductos.HeaderText = "Productos"
        Me.edcProductos.Name = "edcProductos"
        '
        'dgvPagosCXP
        '
        Me.dgvPagosCXP.AllowUserToAddRows = False
        Me.dgvPagosCXP.AllowUserToDeleteRows = False
        Me.dgvPagosCXP.AllowUserToResizeRows = False
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPagosCXP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle47
        Me.dgvPagosCXP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPagosCXP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.dgvPagosCXP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPagosCXP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvdNumeroPago, Me.dgvdFechaProgramada, Me.dgvdFDP, Me.dgvdDescripcionFDP, Me.dgvdTotalAPagar, Me.dgvdFechaDePago, Me.dgvdImporteDelPago, Me.dgvdPagar})
        Me.dgvPagosCXP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPagosCXP.Location = New System.Drawing.Point(0, 0)
        Me.dgvPagosCXP.Name = "dgvPagosCXP"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle49.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPagosCXP.RowHeadersDefaultCellStyle = DataGridViewCellStyle49
        Me.dgvPagosCXP.Size = New System.Drawing.Size(796, 167)
        Me.dgvPagosCXP.TabIndex = 0
        '
        'dgvdNumeroPago
        '
        Me.dgvdNumeroPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvdNumeroPago.DefaultCellStyle = DataGridViewCellStyle50
        Me.dgvdNumeroPago.HeaderText = "Núm. Pago"
        Me.dgvdNumeroPago.Name = "dgvdNumeroPago"
        Me.dgvdNumeroPago.ReadOnly = True
        Me.dgvdNumeroPago.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvdNumeroPago.Width = 85
        '
        'dgvdFechaProgramada
        '
        Me.dgvdFechaProgramada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle51.Format = "d"
        DataGridViewCellStyle51.NullValue = Nothing
        Me.dgvdFechaProgramada.DefaultCellStyle = DataGridViewCellStyle51
        Me.dgvdFechaProgramada.HeaderText = "Fecha programada"
        Me.dgvdFechaProgramada.Name = "dgvdFechaProgramada"
        Me.dgvdFechaProgramada.ReadOnly = True
        Me.dgvdFechaProgramada.Width = 121
        '
        'dgvdFDP
        '
        Me.dgvdFDP.HeaderText = "FDP"
        Me.dgvdFDP.Name = "dgvdFDP"
        Me.dgvdFDP.ReadOnly = True
        Me.dgvdFDP.Width = 53
        '
        'dgvdDescripcionFDP
        '
        Me.dgvdDescripcionFDP.HeaderText = "FDP Descripcion"
        Me.dgvdDescripcionFDP.Name = "dgvdDescripcionFDP"
        Me.dgvdDescripcionFDP.ReadOnly = True
        Me.dgvdDescripcionFDP.Width = 112
        '
        'dgvdTotalAPagar
        '
        Me.dgvdTotalAPagar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle52.Format = "N2"
        DataGridViewCellStyle52.NullValue = "0"
        Me.dgvdTotalAPagar.DefaultCellStyle = DataGridViewCellStyle52
        Me.dgvdTotalAPagar.HeaderText = "Total a Pagar"
        Me.dgvdTotalAPagar.Name = "dgvdTotalAPagar"
        Me.dgvdTotalAPagar.ReadOnly = True
        Me.dgvdTotalAPagar.Width = 96
        '
        'dgvdFechaDePago
        '
        Me.dgvdFechaDePago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle53.Format = "d"
        DataGridViewCellStyle53.NullValue = Nothing
        Me.dgvdFechaDePago.DefaultCellStyle = DataGridViewCellStyle53
        Me.dgvdFechaDePago.HeaderText = "Fecha de pago"
        Me.dgvdFechaDePago.Name = "dgvdFechaDePago"
        Me.dgvdFechaDePago.ReadOnly = True
        Me.dgvdFechaDePago.Width = 104
        '
        'dgvdImporteDelPago
        '
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle54.Format = "N2"
        DataGridViewCellStyle54.NullValue = "0"
        Me.dgvdImporteDelPago.DefaultCellStyle = DataGridViewCellStyle54
        Me.dgvdImporteDelPago.HeaderText = "Importe del pago"
        Me.dgvdImporteDelPago.Name = "dgvdImporteDelPago"
        Me.dgvdImporteDelPago.ReadOnly = True
        Me.dgvdImporteDelPago.Width = 111
        '
        'dgvdPagar
        '
        Me.dgvdPagar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvdPagar.HeaderText = "Pagar"
        Me.dgvdPagar.Name = "dgvdPagar"
        Me.dgvdPagar.ReadOnly = True
        Me.dgvdPagar.Width = 41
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
        Me.Panel1.Controls.Add(Me.tbProveedor)
        Me.Panel1.Controls.Add(Me.tbNombreDelProveedor)
        Me.Panel1.Controls.Add(Me.btnBuscarProveedor)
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
        Me.pnlMoneda.TabIndex = 10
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
        Me.tbRegimen.Location = New System.Drawing.Point(242, 2)
        Me.tbRegimen.Name = "tbRegimen"
        Me.tbRegimen.ReadOnly = True
        Me.tbRegimen.Size = New System.Drawing.Size(34, 20)
        Me.tbRegimen.TabIndex = 6
        Me.tbRegimen.TabStop = False
        Me.tbRegimen.Visible = False
        '
        'tbRFC
        '
        Me.tbRFC.BackColor = System.Drawing.Color.Yellow
        Me.tbRFC.Location = New System.Drawing.Point(205, 2)
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.ReadOnly = True
        Me.tbRFC.Size = New System.Drawing.Size(34, 20)
        Me.tbRFC.TabIndex = 5
        Me.tbRFC.TabStop = False
        Me.tbRFC.Visible = False
        '
        'tbPersonaFoM
        '
        Me.tbPersonaFoM.BackColor = System.Drawing.Color.Yellow
        Me.tbPersonaFoM.Location = New System.Drawing.Point(168, 2)
        Me.tbPersonaFoM.Name = "tbPersonaFoM"
        Me.tbPersonaFoM.ReadOnly = True
        Me.tbPersonaFoM.Size = New System.Drawing.Size(34, 20)
        Me.tbPersonaFoM.TabIndex = 4
        Me.tbPersonaFoM.TabStop = False
        Me.tbPersonaFoM.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 7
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
        Me.Panel5.Location = New System.Drawing.Point(70, 24)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(324, 30)
        Me.Panel5.TabIndex = 8
        '
        'chbIncluirFechas
        '
        Me.chbIncluirFechas.AutoSize = True
        Me.chbIncluirFechas.Location = New System.Drawing.Point(5, 7)
        Me.chbIncluirFechas.Name = "chbIncluirFechas"
        Me.chbIncluirFechas.Size = New System.Drawing.Size(15, 14)
        Me.chbIncluirFechas.TabIndex = 0
        Me.chbIncluirFechas.UseVisualStyleBackColor = True
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Enabled = False
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(62, 4)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaDesde.TabIndex = 2
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Enabled = False
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(205, 4)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaHasta.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(167, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Hasta"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 8)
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
        Me.pnlPaginacion.TabIndex = 9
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
        Me.btnBuscar.TabIndex = 11
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbEmpresa
        '
        Me.tbEmpresa.BackColor = System.Drawing.Color.Yellow
        Me.tbEmpresa.Location = New System.Drawing.Point(131, 2)
        Me.tbEmpresa.Name = "tbEmpresa"
        Me.tbEmpresa.ReadOnly = True
        Me.tbEmpresa.Size = New System.Drawing.Size(34, 20)
        Me.tbEmpresa.TabIndex = 3
        Me.tbEmpresa.TabStop = False
        Me.tbEmpresa.Visible = False
        '
        'tbProveedor
        '
        Me.tbProveedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbProveedor.Location = New System.Drawing.Point(70, 2)
        Me.tbProveedor.MaxLength = 7
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(48, 20)
        Me.tbProveedor.TabIndex = 1
        '
        'tbNombreDelProveedor
        '
        Me.tbNombreDelProveedor.BackColor = System.Drawing.SystemColors.Window
        Me.tbNombreDelProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreDelProveedor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbNombreDelProveedor.Location = New System.Drawing.Point(121, 2)
        Me.tbNombreDelProveedor.MaxLength = 254
        Me.tbNombreDelProveedor.Name = "tbNombreDelProveedor"
        Me.tbNombreDelProveedor.ReadOnly = True
        Me.tbNombreDelProveedor.Size = New System.Drawing.Size(505, 20)
        Me.tbNombreDelProveedor.TabIndex = 2
        Me.tbNombreDelProveedor.TabStop = False
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProveedor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(3, 1)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(65, 22)
        Me.btnBuscarProveedor.TabIndex = 0
        Me.btnBuscarProveedor.Text = "Proveedor"
        Me.btnBuscarProveedor.UseVisualStyleBackColor = False
        '
        'FPPIdCompraE
        '
        Me.FPPIdCompraE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FPPIdCompraE.DefaultCellStyle = DataGridViewCellStyle55
        Me.FPPIdCompraE.HeaderText = "IdCompraE"
        Me.FPPIdCompraE.Name = "FPPIdCompraE"
        Me.FPPIdCompraE.ReadOnly = True
        Me.FPPIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FPPIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.FPPIdCompraE.Width = 84
        '
        'FPPProveedor
        '
        Me.FPPProveedor.HeaderText = "Proveedor"
        Me.FPPProveedor.Name = "FPPProveedor"
        Me.FPPProveedor.ReadOnly = True
        '
        'FPPNombre
        '
        Me.FPPNombre.HeaderText = "Nombre"
        Me.FPPNombre.Name = "FPPNombre"
        Me.FPPNombre.ReadOnly = True
        '
        'FPPFecha
        '
        Me.FPPFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle56.Format = "d"
        DataGridViewCellStyle56.NullValue = Nothing
        Me.FPPFecha.DefaultCellStyle = DataGridViewCellStyle56
        Me.FPPFecha.HeaderText = "Fecha"
        Me.FPPFecha.Name = "FPPFecha"
        Me.FPPFecha.ReadOnly = True
        Me.FPPFecha.Width = 62
        '
        'Nota
        '
        Me.Nota.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Nota.DefaultCellStyle = DataGridViewCellStyle57
        Me.Nota.HeaderText = "Nota"
        Me.Nota.Name = "Nota"
        Me.Nota.ReadOnly = True
        Me.Nota.Width = 55
        '
        'FPPSerie
        '
        Me.FPPSerie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FPPSerie.DefaultCellStyle = DataGridViewCellStyle58
        Me.FPPSerie.HeaderText = "Serie"
        Me.FPPSerie.Name = "FPPSerie"
        Me.FPPSerie.ReadOnly = True
        Me.FPPSerie.Width = 56
        '
        'FPPFactura
        '
        Me.FPPFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FPPFactura.DefaultCellStyle = DataGridViewCellStyle59
        Me.FPPFactura.HeaderText = "Factura"
        Me.FPPFactura.Name = "FPPFactura"
        Me.FPPFactura.ReadOnly = True
        Me.FPPFactura.Width = 68
        '
        'FPPFechaF
        '
        Me.FPPFechaF.HeaderText = "Fecha Factura"
        Me.FPPFechaF.Name = "FPPFechaF"
        Me.FPPFechaF.ReadOnly = True
        '
        'FPPMonedaCompra
        '
        Me.FPPMonedaCompra.HeaderText = "MonedaCompra"
        Me.FPPMonedaCompra.Name = "FPPMonedaCompra"
        Me.FPPMonedaCompra.ReadOnly = True
        Me.FPPMonedaCompra.Visible = False
        '
        'FPPTipoCambioCompra
        '
        Me.FPPTipoCambioCompra.HeaderText = "TipoCambioCompra"
        Me.FPPTipoCambioCompra.Name = "FPPTipoCambioCompra"
        Me.FPPTipoCambioCompra.ReadOnly = True
        Me.FPPTipoCambioCompra.Visible = False
        '
        'FPPTotalAPagar
        '
        Me.FPPTotalAPagar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.NullValue = "0"
        Me.FPPTotalAPagar.DefaultCellStyle = DataGridViewCellStyle60
        Me.FPPTotalAPagar.HeaderText = "Total a Pagar"
        Me.FPPTotalAPagar.Name = "FPPTotalAPagar"
        Me.FPPTotalAPagar.ReadOnly = True
        Me.FPPTotalAPagar.Width = 96
        '
        'FPPTotalPagado
        '
        Me.FPPTotalPagado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle61.NullValue = "0"
        Me.FPPTotalPagado.DefaultCellStyle = DataGridViewCellStyle61
        Me.FPPTotalPagado.HeaderText = "Total Pagado"
        Me.FPPTotalPagado.Name = "FPPTotalPagado"
        Me.FPPTotalPagado.ReadOnly = True
        Me.FPPTotalPagado.Width = 96
        '
        'FPPSaldo
        '
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.NullValue = "0"
        Me.FPPSaldo.DefaultCellStyle = DataGridViewCellStyle62
        Me.FPPSaldo.HeaderText = "Saldo"
        Me.FPPSaldo.Name = "FPPSaldo"
        Me.FPPSaldo.ReadOnly = True
        '
        'FPPAbonos
        '
        Me.FPPAbonos.HeaderText = "Abonos"
        Me.FPPAbonos.Name = "FPPAbonos"
        '
        'FPPCancelar
        '
        Me.FPPCancelar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.FPPCancelar.HeaderText = "Cancelar"
        Me.FPPCancelar.Name = "FPPCancelar"
        Me.FPPCancelar.ReadOnly = True
        Me.FPPCancelar.Width = 55
        '
        'ucCXPagar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.gbTotales)
        Me.Controls.Add(Me.gbBotones)
        Me.Name = "ucCXPagar"
        Me.Size = New System.Drawing.Size(802, 547)
        Me.gbTotales.ResumeLayout(False)
        Me.gbTotales.PerformLayout()
        Me.gbBotones.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabFacturas.ResumeLayout(False)
        Me.tpNotasFacturasPorPagar.ResumeLayout(False)
        CType(Me.dgvCuentasPorPagar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNotasFacturasPagadas.ResumeLayout(False)
        CType(Me.dgvCuentasPagadas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNotasFacturasSobrePagadas.ResumeLayout(False)
        CType(Me.dgvCuentasSobrePagadas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNotasFacturasCanceladas.ResumeLayout(False)
        CType(Me.dgvCuentasCanceladas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpEstadoDeCuenta.ResumeLayout(False)
        CType(Me.dgvEstadoDeCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPagosCXP, System.ComponentModel.ISupportInitialize).EndInit()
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
