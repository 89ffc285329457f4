Partial Class ucReimprimirVenta
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ucReimprimirVenta))
        SplitContainer1 = New SplitContainer()
        dgvVentas = New DataGridView()
        dgvIdVentaE = New DataGridViewTextBoxColumn()
        dgvAlmacen = New DataGridViewTextBoxColumn()
        dgvCaja = New DataGridViewTextBoxColumn()
        dgvOperacion = New DataGridViewButtonColumn()
        dgvCredito = New DataGridViewTextBoxColumn()
        dgvCreditoCliente = New DataGridViewTextBoxColumn()
        dgvFecha = New DataGridViewTextBoxColumn()
        dgvHora = New DataGridViewTextBoxColumn()
        dgvMoneda = New DataGridViewTextBoxColumn()
        dgvTipoCambio = New DataGridViewTextBoxColumn()
        dgvMetodoDePago = New DataGridViewButtonColumn()
        dgvFormaDePago = New DataGridViewButtonColumn()
        dgvCliente = New DataGridViewButtonColumn()
        dgvNombre = New DataGridViewTextBoxColumn()
        dgvReceptorRFC = New DataGridViewTextBoxColumn()
        dgvImporteVenta = New DataGridViewTextBoxColumn()
        dgvImporteVentaMN = New DataGridViewTextBoxColumn()
        dgvSerieFactura = New DataGridViewButtonColumn()
        dgvNumeroFactura = New DataGridViewButtonColumn()
        dgvVersion = New DataGridViewTextBoxColumn()
        dgvCancelada = New DataGridViewTextBoxColumn()
        dgvVerArticulos = New DataGridViewButtonColumn()
        dgvTicket = New DataGridViewButtonColumn()
        dgvNota = New DataGridViewButtonColumn()
        dgvFactura = New DataGridViewButtonColumn()
        dgvVerPagos = New DataGridViewButtonColumn()
        SplitContainer2 = New SplitContainer()
        dgvArticulos = New DataGridView()
        dgvDIdVentaE = New DataGridViewTextBoxColumn()
        dgvDIdVentad = New DataGridViewTextBoxColumn()
        dgvDClaveProdServ = New DataGridViewTextBoxColumn()
        dgvDProducto = New DataGridViewButtonColumn()
        dgvDDescripcion = New DataGridViewTextBoxColumn()
        dgvDCantidad = New DataGridViewTextBoxColumn()
        dgvDCantidadDevuelta = New DataGridViewTextBoxColumn()
        dgvDMoneda = New DataGridViewTextBoxColumn()
        dgvDPrecioUnitario = New DataGridViewTextBoxColumn()
        dgvDPrecioUnitarioMN = New DataGridViewTextBoxColumn()
        dgvDImporteDeVenta = New DataGridViewTextBoxColumn()
        dgvDImporteVentaMN = New DataGridViewTextBoxColumn()
        dgvListaDePrecio = New DataGridViewTextBoxColumn()
        dgvIdCompraE = New DataGridViewTextBoxColumn()
        dgvIdCompraD = New DataGridViewTextBoxColumn()
        dgvPagos = New DataGridView()
        gdpIdVentaE = New DataGridViewTextBoxColumn()
        gdpIdAbonoE = New DataGridViewButtonColumn()
        gdpFechaDeCobro = New DataGridViewTextBoxColumn()
        gdpTotalACobrar = New DataGridViewTextBoxColumn()
        gdpTotalACobrarMN = New DataGridViewTextBoxColumn()
        gdpMonto = New DataGridViewTextBoxColumn()
        gdpMontoMN = New DataGridViewTextBoxColumn()
        gdpFechaPago = New DataGridViewTextBoxColumn()
        gdpPagado = New DataGridViewTextBoxColumn()
        gdpPagadoMN = New DataGridViewTextBoxColumn()
        gdpCambio = New DataGridViewTextBoxColumn()
        gdpCambioMN = New DataGridViewTextBoxColumn()
        btnBuscar = New Button()
        tbEmpresa = New TextBox()
        tbCliente = New TextBox()
        tbNombreDelCliente = New TextBox()
        btnBuscarCliente = New Button()
        Label5 = New Label()
        dtpFechaHasta = New DateTimePicker()
        Label4 = New Label()
        dtpFechaDesde = New DateTimePicker()
        Label3 = New Label()
        Panel1 = New Panel()
        tbMonedaVenta = New TextBox()
        pnlMoneda = New Panel()
        chbMonedaNacional = New CheckBox()
        tbMonedaNacional = New TextBox()
        cmbMoneda = New ComboBox()
        Label7 = New Label()
        tbRegimen = New TextBox()
        tbRFC = New TextBox()
        tbPersonaFoM = New TextBox()
        Label6 = New Label()
        Panel5 = New Panel()
        chbIncluirFechas = New CheckBox()
        Panel4 = New Panel()
        cmbFacturadas = New ComboBox()
        Label1 = New Label()
        pnlPaginacion = New Panel()
        tbPaginas = New TextBox()
        btnAtras = New Button()
        tbPagina = New TextBox()
        Label2 = New Label()
        btnFinal = New Button()
        btnInicio = New Button()
        btnAdelante = New Button()
        Panel3 = New Panel()
        cmbCajas = New ComboBox()
        chbSeleccionarCaja = New CheckBox()
        tbIdVentaD = New TextBox()
        tbIdVentaE = New TextBox()
        lblAlmacen = New Label()
        cmbAlmacenes = New ComboBox()
        Panel2 = New Panel()
        rbtnTodos = New RadioButton()
        rbtnOtro = New RadioButton()
        rbtnLocal = New RadioButton()
        CType(SplitContainer1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer1.Panel1.SuspendLayout()
        SplitContainer1.Panel2.SuspendLayout()
        SplitContainer1.SuspendLayout()
        CType(dgvVentas, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainer2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer2.Panel1.SuspendLayout()
        SplitContainer2.Panel2.SuspendLayout()
        SplitContainer2.SuspendLayout()
        CType(dgvArticulos, ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvPagos, ComponentModel.ISupportInitialize).BeginInit()
        Panel1.SuspendLayout()
        pnlMoneda.SuspendLayout()
        Panel5.SuspendLayout()
        Panel4.SuspendLayout()
        pnlPaginacion.SuspendLayout()
        Panel3.SuspendLayout()
        Panel2.SuspendLayout()
        SuspendLayout()
        ' 
        ' SplitContainer1
        ' 
        SplitContainer1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        SplitContainer1.Location = New Point(7, 148)
        SplitContainer1.Margin = New Padding(4, 4, 4, 4)
        SplitContainer1.Name = "SplitContainer1"
        SplitContainer1.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer1.Panel1
        ' 
        SplitContainer1.Panel1.Controls.Add(dgvVentas)
        ' 
        ' SplitContainer1.Panel2
        ' 
        SplitContainer1.Panel2.Controls.Add(SplitContainer2)
        SplitContainer1.Size = New Size(1079, 518)
        SplitContainer1.SplitterDistance = 257
        SplitContainer1.SplitterWidth = 5
        SplitContainer1.TabIndex = 7
        ' 
        ' dgvVentas
        ' 
        dgvVentas.AllowUserToAddRows = False
        dgvVentas.AllowUserToDeleteRows = False
        dgvVentas.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        dgvVentas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        dgvVentas.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        dgvVentas.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
        dgvVentas.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvVentas.Columns.AddRange(New DataGridViewColumn() {dgvIdVentaE, dgvAlmacen, dgvCaja, dgvOperacion, dgvCredito, dgvCreditoCliente, dgvFecha, dgvHora, dgvMoneda, dgvTipoCambio, dgvMetodoDePago, dgvFormaDePago, dgvCliente, dgvNombre, dgvReceptorRFC, dgvImporteVenta, dgvImporteVentaMN, dgvSerieFactura, dgvNumeroFactura, dgvVersion, dgvCancelada, dgvVerArticulos, dgvTicket, dgvNota, dgvFactura, dgvVerPagos})
        dgvVentas.Dock = DockStyle.Fill
        dgvVentas.EditMode = DataGridViewEditMode.EditProgrammatically
        dgvVentas.Location = New Point(0, 0)
        dgvVentas.Margin = New Padding(4, 4, 4, 4)
        dgvVentas.MultiSelect = False
        dgvVentas.Name = "dgvVentas"
        dgvVentas.RowHeadersWidth = 51
        dgvVentas.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgvVentas.Size = New Size(1079, 257)
        dgvVentas.TabIndex = 0
        ' 
        ' dgvIdVentaE
        ' 
        dgvIdVentaE.HeaderText = "IdVentaE"
        dgvIdVentaE.MinimumWidth = 6
        dgvIdVentaE.Name = "dgvIdVentaE"
        dgvIdVentaE.ReadOnly = True
        dgvIdVentaE.Resizable = DataGridViewTriState.True
        dgvIdVentaE.Visible = False
        dgvIdVentaE.Width = 125
        ' 
        ' dgvAlmacen
        ' 
        dgvAlmacen.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvAlmacen.HeaderText = "Almacen"
        dgvAlmacen.MinimumWidth = 6
        dgvAlmacen.Name = "dgvAlmacen"
        dgvAlmacen.ReadOnly = True
        dgvAlmacen.Width = 89
        ' 
        ' dgvCaja
        ' 
        dgvCaja.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvCaja.HeaderText = "Caja"
        dgvCaja.MinimumWidth = 6
        dgvCaja.Name = "dgvCaja"
        dgvCaja.ReadOnly = True
        dgvCaja.Width = 64
        ' 
        ' dgvOperacion
        ' 
        dgvOperacion.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvOperacion.HeaderText = "Operacion"
        dgvOperacion.MinimumWidth = 6
        dgvOperacion.Name = "dgvOperacion"
        dgvOperacion.ReadOnly = True
        dgvOperacion.Resizable = DataGridViewTriState.True
        dgvOperacion.SortMode = DataGridViewColumnSortMode.Automatic
        dgvOperacion.Width = 99
        ' 
        ' dgvCredito
        ' 
        dgvCredito.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvCredito.HeaderText = "Credito"
        dgvCredito.MinimumWidth = 6
        dgvCredito.Name = "dgvCredito"
        dgvCredito.ReadOnly = True
        dgvCredito.Visible = False
        dgvCredito.Width = 125
        ' 
        ' dgvCreditoCliente
        ' 
        dgvCreditoCliente.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvCreditoCliente.DefaultCellStyle = DataGridViewCellStyle2
        dgvCreditoCliente.HeaderText = "Credito Cliente"
        dgvCreditoCliente.MinimumWidth = 6
        dgvCreditoCliente.Name = "dgvCreditoCliente"
        dgvCreditoCliente.ReadOnly = True
        dgvCreditoCliente.Resizable = DataGridViewTriState.True
        dgvCreditoCliente.Width = 123
        ' 
        ' dgvFecha
        ' 
        dgvFecha.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvFecha.HeaderText = "Fecha"
        dgvFecha.MinimumWidth = 6
        dgvFecha.Name = "dgvFecha"
        dgvFecha.ToolTipText = "Fecha de venta"
        dgvFecha.Width = 74
        ' 
        ' dgvHora
        ' 
        dgvHora.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "T"
        DataGridViewCellStyle3.NullValue = Nothing
        dgvHora.DefaultCellStyle = DataGridViewCellStyle3
        dgvHora.HeaderText = "Hora"
        dgvHora.MaxInputLength = gv_SerieFactura
        dgvHora.MinimumWidth = 6
        dgvHora.Name = "dgvHora"
        dgvHora.ReadOnly = True
        dgvHora.ToolTipText = "Hora de venta"
        dgvHora.Width = 66
        ' 
        ' dgvMoneda
        ' 
        dgvMoneda.HeaderText = "Moneda"
        dgvMoneda.MinimumWidth = 6
        dgvMoneda.Name = "dgvMoneda"
        dgvMoneda.ReadOnly = True
        dgvMoneda.Width = 125
        ' 
        ' dgvTipoCambio
        ' 
        dgvTipoCambio.HeaderText = "TipoCambio"
        dgvTipoCambio.MinimumWidth = 6
        dgvTipoCambio.Name = "dgvTipoCambio"
        dgvTipoCambio.ReadOnly = True
        dgvTipoCambio.Width = 125
        ' 
        ' dgvMetodoDePago
        ' 
        dgvMetodoDePago.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvMetodoDePago.HeaderText = "M.D.P."
        dgvMetodoDePago.MinimumWidth = 6
        dgvMetodoDePago.Name = "dgvMetodoDePago"
        dgvMetodoDePago.ReadOnly = True
        dgvMetodoDePago.Resizable = DataGridViewTriState.True
        dgvMetodoDePago.SortMode = DataGridViewColumnSortMode.Automatic
        dgvMetodoDePago.Width = 75
        ' 
        ' dgvFormaDePago
        ' 
        dgvFormaDePago.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvFormaDePago.HeaderText = "F.D.P."
        dgvFormaDePago.MinimumWidth = 6
        dgvFormaDePago.Name = "dgvFormaDePago"
        dgvFormaDePago.ReadOnly = True
        dgvFormaDePago.Resizable = DataGridViewTriState.True
        dgvFormaDePago.Width = 49
        ' 
        ' dgvCliente
        ' 
        dgvCliente.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "N0"
        dgvCliente.DefaultCellStyle = DataGridViewCellStyle4
        dgvCliente.HeaderText = "Cliente"
        dgvCliente.MinimumWidth = 6
        dgvCliente.Name = "dgvCliente"
        dgvCliente.ReadOnly = True
        dgvCliente.Resizable = DataGridViewTriState.True
        dgvCliente.SortMode = DataGridViewColumnSortMode.Automatic
        dgvCliente.ToolTipText = "Numero de cliente"
        dgvCliente.Width = 77
        ' 
        ' dgvNombre
        ' 
        dgvNombre.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvNombre.DefaultCellStyle = DataGridViewCellStyle5
        dgvNombre.HeaderText = "Nombre"
        dgvNombre.MinimumWidth = 6
        dgvNombre.Name = "dgvNombre"
        dgvNombre.ReadOnly = True
        dgvNombre.ToolTipText = "Nombre del cliente"
        dgvNombre.Width = 85
        ' 
        ' dgvReceptorRFC
        ' 
        dgvReceptorRFC.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvReceptorRFC.HeaderText = "RFC"
        dgvReceptorRFC.MinimumWidth = 6
        dgvReceptorRFC.Name = "dgvReceptorRFC"
        dgvReceptorRFC.ReadOnly = True
        dgvReceptorRFC.Width = 63
        ' 
        ' dgvImporteVenta
        ' 
        dgvImporteVenta.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        dgvImporteVenta.DefaultCellStyle = DataGridViewCellStyle6
        dgvImporteVenta.HeaderText = "ImporteVenta"
        dgvImporteVenta.MaxInputLength = gv_SerieFactura
        dgvImporteVenta.MinimumWidth = 6
        dgvImporteVenta.Name = "dgvImporteVenta"
        dgvImporteVenta.ReadOnly = True
        dgvImporteVenta.Width = 116
        ' 
        ' dgvImporteVentaMN
        ' 
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        dgvImporteVentaMN.DefaultCellStyle = DataGridViewCellStyle7
        dgvImporteVentaMN.HeaderText = "ImporteVentaMN"
        dgvImporteVentaMN.MinimumWidth = 6
        dgvImporteVentaMN.Name = "dgvImporteVentaMN"
        dgvImporteVentaMN.ReadOnly = True
        dgvImporteVentaMN.Width = 125
        ' 
        ' dgvSerieFactura
        ' 
        dgvSerieFactura.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvSerieFactura.HeaderText = "Serie"
        dgvSerieFactura.MinimumWidth = 6
        dgvSerieFactura.Name = "dgvSerieFactura"
        dgvSerieFactura.ReadOnly = True
        dgvSerieFactura.Resizable = DataGridViewTriState.True
        dgvSerieFactura.SortMode = DataGridViewColumnSortMode.Automatic
        dgvSerieFactura.ToolTipText = "Serie"
        dgvSerieFactura.Width = 68
        ' 
        ' dgvNumeroFactura
        ' 
        dgvNumeroFactura.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "9999999"
        DataGridViewCellStyle8.NullValue = "0"
        dgvNumeroFactura.DefaultCellStyle = DataGridViewCellStyle8
        dgvNumeroFactura.HeaderText = "Factura"
        dgvNumeroFactura.MinimumWidth = 6
        dgvNumeroFactura.Name = "dgvNumeroFactura"
        dgvNumeroFactura.ReadOnly = True
        dgvNumeroFactura.Resizable = DataGridViewTriState.True
        dgvNumeroFactura.SortMode = DataGridViewColumnSortMode.Automatic
        dgvNumeroFactura.Width = 81
        ' 
        ' dgvVersion
        ' 
        dgvVersion.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvVersion.HeaderText = "Version"
        dgvVersion.MinimumWidth = 6
        dgvVersion.Name = "dgvVersion"
        dgvVersion.ReadOnly = True
        dgvVersion.Width = 82
        ' 
        ' dgvCancelada
        ' 
        dgvCancelada.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvCancelada.HeaderText = "Cancelada"
        dgvCancelada.MinimumWidth = 6
        dgvCancelada.Name = "dgvCancelada"
        dgvCancelada.ReadOnly = True
        dgvCancelada.Width = 102
        ' 
        ' dgvVerArticulos
        ' 
        dgvVerArticulos.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvVerArticulos.HeaderText = "Ver"
        dgvVerArticulos.MinimumWidth = 6
        dgvVerArticulos.Name = "dgvVerArticulos"
        dgvVerArticulos.Resizable = DataGridViewTriState.True
        dgvVerArticulos.SortMode = DataGridViewColumnSortMode.Automatic
        dgvVerArticulos.Width = 57
        ' 
        ' dgvTicket
        ' 
        dgvTicket.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvTicket.HeaderText = "Reimprimir"
        dgvTicket.MinimumWidth = 6
        dgvTicket.Name = "dgvTicket"
        dgvTicket.Width = 78
        ' 
        ' dgvNota
        ' 
        dgvNota.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvNota.HeaderText = "Reimprimir"
        dgvNota.MinimumWidth = 6
        dgvNota.Name = "dgvNota"
        dgvNota.Resizable = DataGridViewTriState.True
        dgvNota.SortMode = DataGridViewColumnSortMode.Automatic
        dgvNota.Width = 101
        ' 
        ' dgvFactura
        ' 
        dgvFactura.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvFactura.HeaderText = "Reimprimir"
        dgvFactura.MinimumWidth = 6
        dgvFactura.Name = "dgvFactura"
        dgvFactura.Width = 78
        ' 
        ' dgvVerPagos
        ' 
        dgvVerPagos.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvVerPagos.HeaderText = "Ver"
        dgvVerPagos.MinimumWidth = 6
        dgvVerPagos.Name = "dgvVerPagos"
        dgvVerPagos.Width = 34
        ' 
        ' SplitContainer2
        ' 
        SplitContainer2.Dock = DockStyle.Fill
        SplitContainer2.Location = New Point(0, 0)
        SplitContainer2.Margin = New Padding(4, 4, 4, 4)
        SplitContainer2.Name = "SplitContainer2"
        ' 
        ' SplitContainer2.Panel1
        ' 
        SplitContainer2.Panel1.Controls.Add(dgvArticulos)
        ' 
        ' SplitContainer2.Panel2
        ' 
        SplitContainer2.Panel2.Controls.Add(dgvPagos)
        SplitContainer2.Size = New Size(1079, 256)
        SplitContainer2.SplitterDistance = 538
        SplitContainer2.SplitterWidth = 5
        SplitContainer2.TabIndex = 6
        ' 
        ' dgvArticulos
        ' 
        dgvArticulos.AllowUserToAddRows = False
        dgvArticulos.AllowUserToDeleteRows = False
        dgvArticulos.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        dgvArticulos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        dgvArticulos.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        dgvArticulos.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
        dgvArticulos.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvArticulos.Columns.AddRange(New DataGridViewColumn() {dgvDIdVentaE, dgvDIdVentad, dgvDClaveProdServ, dgvDProducto, dgvDDescripcion, dgvDCantidad, dgvDCantidadDevuelta, dgvDMoneda, dgvDPrecioUnitario, dgvDPrecioUnitarioMN, dgvDImporteDeVenta, dgvDImporteVentaMN, dgvListaDePrecio, dgvIdCompraE, dgvIdCompraD})
        dgvArticulos.Dock = DockStyle.Fill
        dgvArticulos.EditMode = DataGridViewEditMode.EditProgrammatically
        dgvArticulos.Location = New Point(0, 0)
        dgvArticulos.Margin = New Padding(4, 4, 4, 4)
        dgvArticulos.Name = "dgvArticulos"
        dgvArticulos.ReadOnly = True
        dgvArticulos.RowHeadersWidth = 51
        dgvArticulos.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgvArticulos.Size = New Size(538, 256)
        dgvArticulos.TabIndex = 0
        ' 
        ' dgvDIdVentaE
        ' 
        dgvDIdVentaE.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvDIdVentaE.HeaderText = "IdVentaE"
        dgvDIdVentaE.MinimumWidth = 6
        dgvDIdVentaE.Name = "dgvDIdVentaE"
        dgvDIdVentaE.ReadOnly = True
        dgvDIdVentaE.Visible = False
        dgvDIdVentaE.Width = 125
        ' 
        ' dgvDIdVentad
        ' 
        dgvDIdVentad.HeaderText = "IdVentaD"
        dgvDIdVentad.MinimumWidth = 6
        dgvDIdVentad.Name = "dgvDIdVentad"
        dgvDIdVentad.ReadOnly = True
        dgvDIdVentad.Width = 125
        ' 
        ' dgvDClaveProdServ
        ' 
        dgvDClaveProdServ.HeaderText = "ClaveProdServ"
        dgvDClaveProdServ.MinimumWidth = 6
        dgvDClaveProdServ.Name = "dgvDClaveProdServ"
        dgvDClaveProdServ.ReadOnly = True
        dgvDClaveProdServ.Width = 125
        ' 
        ' dgvDProducto
        ' 
        dgvDProducto.HeaderText = "Producto"
        dgvDProducto.MinimumWidth = 6
        dgvDProducto.Name = "dgvDProducto"
        dgvDProducto.ReadOnly = True
        dgvDProducto.Width = 125
        ' 
        ' dgvDDescripcion
        ' 
        dgvDDescripcion.HeaderText = "Descripcion"
        dgvDDescripcion.MinimumWidth = 6
        dgvDDescripcion.Name = "dgvDDescripcion"
        dgvDDescripcion.ReadOnly = True
        dgvDDescripcion.Resizable = DataGridViewTriState.True
        dgvDDescripcion.SortMode = DataGridViewColumnSortMode.NotSortable
        dgvDDescripcion.Width = 125
        ' 
        ' dgvDCantidad
        ' 
        dgvDCantidad.HeaderText = "Cantidad"
        dgvDCantidad.MinimumWidth = 6
        dgvDCantidad.Name = "dgvDCantidad"
        dgvDCantidad.ReadOnly = True
        dgvDCantidad.Resizable = DataGridViewTriState.True
        dgvDCantidad.SortMode = DataGridViewColumnSortMode.NotSortable
        dgvDCantidad.Width = 125
        ' 
        ' dgvDCantidadDevuelta
        ' 
        dgvDCantidadDevuelta.HeaderText = "Cantidad devuelta"
        dgvDCantidadDevuelta.MinimumWidth = 6
        dgvDCantidadDevuelta.Name = "dgvDCantidadDevuelta"
        dgvDCantidadDevuelta.ReadOnly = True
        dgvDCantidadDevuelta.Width = 125
        ' 
        ' dgvDMoneda
        ' 
        dgvDMoneda.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgvDMoneda.HeaderText = "Moneda"
        dgvDMoneda.MinimumWidth = 6
        dgvDMoneda.Name = "dgvDMoneda"
        dgvDMoneda.ReadOnly = True
        dgvDMoneda.Visible = False
        dgvDMoneda.Width = 125
        ' 
        ' dgvDPrecioUnitario
        ' 
        dgvDPrecioUnitario.HeaderText = "Precio"
        dgvDPrecioUnitario.MinimumWidth = 6
        dgvDPrecioUnitario.Name = "dgvDPrecioUnitario"
        dgvDPrecioUnitario.ReadOnly = True
        dgvDPrecioUnitario.Width = 125
        ' 
        ' dgvDPrecioUnitarioMN
        ' 
        dgvDPrecioUnitarioMN.HeaderText = "PrecioMN"
        dgvDPrecioUnitarioMN.MinimumWidth = 6
        dgvDPrecioUnitarioMN.Name = "dgvDPrecioUnitarioMN"
        dgvDPrecioUnitarioMN.ReadOnly = True
        dgvDPrecioUnitarioMN.Width = 125
        ' 
        ' dgvDImporteDeVenta
        ' 
        dgvDImporteDeVenta.HeaderText = "ImporteVenta"
        dgvDImporteDeVenta.MinimumWidth = 6
        dgvDImporteDeVenta.Name = "dgvDImporteDeVenta"
        dgvDImporteDeVenta.ReadOnly = True
        dgvDImporteDeVenta.Width = 125
        ' 
        ' dgvDImporteVentaMN
        ' 
        dgvDImporteVentaMN.HeaderText = "ImporteVentaMN"
        dgvDImporteVentaMN.MinimumWidth = 6
        dgvDImporteVentaMN.Name = "dgvDImporteVentaMN"
        dgvDImporteVentaMN.ReadOnly = True
        dgvDImporteVentaMN.Width = 125
        ' 
        ' dgvListaDePrecio
        ' 
        dgvListaDePrecio.HeaderText = "L.D.P."
        dgvListaDePrecio.MinimumWidth = 6
        dgvListaDePrecio.Name = "dgvListaDePrecio"
        dgvListaDePrecio.ReadOnly = True
        dgvListaDePrecio.Width = 125
        ' 
        ' dgvIdCompraE
        ' 
        dgvIdCompraE.HeaderText = "IdCompraE"
        dgvIdCompraE.MinimumWidth = 6
        dgvIdCompraE.Name = "dgvIdCompraE"
        dgvIdCompraE.ReadOnly = True
        dgvIdCompraE.Visible = False
        dgvIdCompraE.Width = 125
        ' 
        ' dgvIdCompraD
        ' 
        dgvIdCompraD.HeaderText = "IdCompraD"
        dgvIdCompraD.MinimumWidth = 6
        dgvIdCompraD.Name = "dgvIdCompraD"
        dgvIdCompraD.ReadOnly = True
        dgvIdCompraD.Visible = False
        dgvIdCompraD.Width = 125
        ' 
        ' dgvPagos
        ' 
        dgvPagos.AllowUserToAddRows = False
        dgvPagos.AllowUserToDeleteRows = False
        dgvPagos.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        dgvPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        dgvPagos.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        dgvPagos.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
        dgvPagos.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvPagos.Columns.AddRange(New DataGridViewColumn() {gdpIdVentaE, gdpIdAbonoE, gdpFechaDeCobro, gdpTotalACobrar, gdpTotalACobrarMN, gdpMonto, gdpMontoMN, gdpFechaPago, gdpPagado, gdpPagadoMN, gdpCambio, gdpCambioMN})
        dgvPagos.Dock = DockStyle.Fill
        dgvPagos.EditMode = DataGridViewEditMode.EditProgrammatically
        dgvPagos.Location = New Point(0, 0)
        dgvPagos.Margin = New Padding(4, 4, 4, 4)
        dgvPagos.Name = "dgvPagos"
        dgvPagos.ReadOnly = True
        dgvPagos.RowHeadersWidth = 51
        dgvPagos.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgvPagos.Size = New Size(536, 256)
        dgvPagos.TabIndex = 0
        ' 
        ' gdpIdVentaE
        ' 
        gdpIdVentaE.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        gdpIdVentaE.HeaderText = "IdVentaE"
        gdpIdVentaE.MinimumWidth = 6
        gdpIdVentaE.Name = "gdpIdVentaE"
        gdpIdVentaE.ReadOnly = True
        gdpIdVentaE.Visible = False
        gdpIdVentaE.Width = 125
        ' 
        ' gdpIdAbonoE
        ' 
        gdpIdAbonoE.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle11.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = "0"
        gdpIdAbonoE.DefaultCellStyle = DataGridViewCellStyle11
        gdpIdAbonoE.HeaderText = "Abono"
        gdpIdAbonoE.MinimumWidth = 6
        gdpIdAbonoE.Name = "gdpIdAbonoE"
        gdpIdAbonoE.ReadOnly = True
        gdpIdAbonoE.Resizable = DataGridViewTriState.True
        gdpIdAbonoE.SortMode = DataGridViewColumnSortMode.Automatic
        gdpIdAbonoE.Width = 76
        ' 
        ' gdpFechaDeCobro
        ' 
        gdpFechaDeCobro.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle12.Format = "d"
        DataGridViewCellStyle12.NullValue = Nothing
        gdpFechaDeCobro.DefaultCellStyle = DataGridViewCellStyle12
        gdpFechaDeCobro.HeaderText = "Fecha de cobro"
        gdpFechaDeCobro.MinimumWidth = 6
        gdpFechaDeCobro.Name = "gdpFechaDeCobro"
        gdpFechaDeCobro.ReadOnly = True
        gdpFechaDeCobro.Width = 120
        ' 
        ' gdpTotalACobrar
        ' 
        gdpTotalACobrar.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle13.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        gdpTotalACobrar.DefaultCellStyle = DataGridViewCellStyle13
        gdpTotalACobrar.HeaderText = "TotalACobrar"
        gdpTotalACobrar.MinimumWidth = 6
        gdpTotalACobrar.Name = "gdpTotalACobrar"
        gdpTotalACobrar.ReadOnly = True
        gdpTotalACobrar.Width = 117
        ' 
        ' gdpTotalACobrarMN
        ' 
        DataGridViewCellStyle14.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        gdpTotalACobrarMN.DefaultCellStyle = DataGridViewCellStyle14
        gdpTotalACobrarMN.HeaderText = "TotalACobrarMN"
        gdpTotalACobrarMN.MinimumWidth = 6
        gdpTotalACobrarMN.Name = "gdpTotalACobrarMN"
        gdpTotalACobrarMN.ReadOnly = True
        gdpTotalACobrarMN.Width = 125
        ' 
        ' gdpMonto
        ' 
        DataGridViewCellStyle15.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "n2"
        DataGridViewCellStyle15.NullValue = "0"
        gdpMonto.DefaultCellStyle = DataGridViewCellStyle15
        gdpMonto.HeaderText = "Monto"
        gdpMonto.MinimumWidth = 6
        gdpMonto.Name = "gdpMonto"
        gdpMonto.ReadOnly = True
        gdpMonto.Width = 125
        ' 
        ' gdpMontoMN
        ' 
        DataGridViewCellStyle16.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        gdpMontoMN.DefaultCellStyle = DataGridViewCellStyle16
        gdpMontoMN.HeaderText = "MontoMN"
        gdpMontoMN.MinimumWidth = 6
        gdpMontoMN.Name = "gdpMontoMN"
        gdpMontoMN.ReadOnly = True
        gdpMontoMN.Width = 125
        ' 
        ' gdpFechaPago
        ' 
        DataGridViewCellStyle17.Format = "yyyy-MM-dd"
        DataGridViewCellStyle17.NullValue = Nothing
        gdpFechaPago.DefaultCellStyle = DataGridViewCellStyle17
        gdpFechaPago.HeaderText = "FechaPago"
        gdpFechaPago.MinimumWidth = 6
        gdpFechaPago.Name = "gdpFechaPago"
        gdpFechaPago.ReadOnly = True
        gdpFechaPago.Width = 125
        ' 
        ' gdpPagado
        ' 
        DataGridViewCellStyle18.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        gdpPagado.DefaultCellStyle = DataGridViewCellStyle18
        gdpPagado.HeaderText = "Pagado"
        gdpPagado.MinimumWidth = 6
        gdpPagado.Name = "gdpPagado"
        gdpPagado.ReadOnly = True
        gdpPagado.Width = 125
        ' 
        ' gdpPagadoMN
        ' 
        gdpPagadoMN.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle19.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0"
        gdpPagadoMN.DefaultCellStyle = DataGridViewCellStyle19
        gdpPagadoMN.HeaderText = "PagadoMN"
        gdpPagadoMN.MinimumWidth = 6
        gdpPagadoMN.Name = "gdpPagadoMN"
        gdpPagadoMN.ReadOnly = True
        gdpPagadoMN.Width = 106
        ' 
        ' gdpCambio
        ' 
        DataGridViewCellStyle20.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = "0"
        gdpCambio.DefaultCellStyle = DataGridViewCellStyle20
        gdpCambio.HeaderText = "Cambio"
        gdpCambio.MinimumWidth = 6
        gdpCambio.Name = "gdpCambio"
        gdpCambio.ReadOnly = True
        gdpCambio.Width = 125
        ' 
        ' gdpCambioMN
        ' 
        DataGridViewCellStyle21.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = "0"
        gdpCambioMN.DefaultCellStyle = DataGridViewCellStyle21
        gdpCambioMN.HeaderText = "CambioMN"
        gdpCambioMN.MinimumWidth = 6
        gdpCambioMN.Name = "gdpCambioMN"
        gdpCambioMN.ReadOnly = True
        gdpCambioMN.Width = 125
        ' 
        ' btnBuscar
        ' 
        btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), Image)
        btnBuscar.BackgroundImageLayout = ImageLayout.Zoom
        btnBuscar.Location = New Point(944, 69)
        btnBuscar.Margin = New Padding(4, 4, 4, 4)
        btnBuscar.Name = "btnBuscar"
        btnBuscar.Size = New Size(116, 62)
        btnBuscar.TabIndex = 0
        btnBuscar.Text = "&Buscar"
        btnBuscar.TextAlign = ContentAlignment.BottomCenter
        btnBuscar.UseVisualStyleBackColor = True
        ' 
        ' tbEmpresa
        ' 
        tbEmpresa.BackColor = Color.Yellow
        tbEmpresa.Location = New Point(156, 66)
        tbEmpresa.Margin = New Padding(4, 4, 4, 4)
        tbEmpresa.Name = "tbEmpresa"
        tbEmpresa.ReadOnly = True
        tbEmpresa.Size = New Size(44, gv_Ticket)
        tbEmpresa.TabIndex = 8
        tbEmpresa.TabStop = False
        tbEmpresa.Visible = False
        ' 
        ' tbCliente
        ' 
        tbCliente.Cursor = Cursors.IBeam
        tbCliente.Location = New Point(88, 66)
        tbCliente.Margin = New Padding(4, 4, 4, 4)
        tbCliente.MaxLength = 7
        tbCliente.Name = "tbCliente"
        tbCliente.Size = New Size(63, gv_Ticket)
        tbCliente.TabIndex = 7
        ' 
        ' tbNombreDelCliente
        ' 
        tbNombreDelCliente.BackColor = SystemColors.Window
        tbNombreDelCliente.CharacterCasing = CharacterCasing.Upper
        tbNombreDelCliente.Cursor = Cursors.Hand
        tbNombreDelCliente.Location = New Point(156, 66)
        tbNombreDelCliente.Margin = New Padding(4, 4, 4, 4)
        tbNombreDelCliente.MaxLength = 254
        tbNombreDelCliente.Name = "tbNombreDelCliente"
        tbNombreDelCliente.ReadOnly = True
        tbNombreDelCliente.Size = New Size(651, gv_Ticket)
        tbNombreDelCliente.TabIndex = 6
        tbNombreDelCliente.TabStop = False
        ' 
        ' btnBuscarCliente
        ' 
        btnBuscarCliente.BackColor = Color.Orange
        btnBuscarCliente.Cursor = Cursors.Hand
        btnBuscarCliente.Location = New Point(4, 65)
        btnBuscarCliente.Margin = New Padding(4, 4, 4, 4)
        btnBuscarCliente.Name = "btnBuscarCliente"
        btnBuscarCliente.Size = New Size(71, 27)
        btnBuscarCliente.TabIndex = 5
        btnBuscarCliente.Text = "Cliente"
        btnBuscarCliente.UseVisualStyleBackColor = False
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(7, 32)
        Label5.Margin = New Padding(4, 0, 4, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(35, 16)
        Label5.TabIndex = 1
        Label5.Text = "Caja"
        ' 
        ' dtpFechaHasta
        ' 
        dtpFechaHasta.Enabled = False
        dtpFechaHasta.Format = DateTimePickerFormat.Short
        dtpFechaHasta.Location = New Point(271, 5)
        dtpFechaHasta.Margin = New Padding(4, 4, 4, 4)
        dtpFechaHasta.Name = "dtpFechaHasta"
        dtpFechaHasta.Size = New Size(135, gv_Ticket)
        dtpFechaHasta.TabIndex = 4
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(220, 10)
        Label4.Margin = New Padding(4, 0, 4, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(43, 16)
        Label4.TabIndex = 3
        Label4.Text = "Hasta"
        ' 
        ' dtpFechaDesde
        ' 
        dtpFechaDesde.Enabled = False
        dtpFechaDesde.Format = DateTimePickerFormat.Short
        dtpFechaDesde.Location = New Point(80, 5)
        dtpFechaDesde.Margin = New Padding(4, 4, 4, 4)
        dtpFechaDesde.Name = "dtpFechaDesde"
        dtpFechaDesde.Size = New Size(135, gv_Ticket)
        dtpFechaDesde.TabIndex = 2
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(gv_VerAbonos, 10)
        Label3.Margin = New Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(48, 16)
        Label3.TabIndex = 1
        Label3.Text = "Desde"
        ' 
        ' Panel1
        ' 
        Panel1.BorderStyle = BorderStyle.FixedSingle
        Panel1.Controls.Add(tbMonedaVenta)
        Panel1.Controls.Add(pnlMoneda)
        Panel1.Controls.Add(tbRegimen)
        Panel1.Controls.Add(tbRFC)
        Panel1.Controls.Add(tbPersonaFoM)
        Panel1.Controls.Add(Label6)
        Panel1.Controls.Add(Panel5)
        Panel1.Controls.Add(Panel4)
        Panel1.Controls.Add(pnlPaginacion)
        Panel1.Controls.Add(Panel3)
        Panel1.Controls.Add(tbIdVentaD)
        Panel1.Controls.Add(tbIdVentaE)
        Panel1.Controls.Add(lblAlmacen)
        Panel1.Controls.Add(cmbAlmacenes)
        Panel1.Controls.Add(Panel2)
        Panel1.Controls.Add(btnBuscar)
        Panel1.Controls.Add(tbEmpresa)
        Panel1.Controls.Add(tbCliente)
        Panel1.Controls.Add(tbNombreDelCliente)
        Panel1.Controls.Add(btnBuscarCliente)
        Panel1.Location = New Point(7, 5)
        Panel1.Margin = New Padding(4, 4, 4, 4)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(1065, 135)
        Panel1.TabIndex = 1
        ' 
        ' tbMonedaVenta
        ' 
        tbMonedaVenta.BackColor = Color.Yellow
        tbMonedaVenta.CharacterCasing = CharacterCasing.Upper
        tbMonedaVenta.Enabled = False
        tbMonedaVenta.Location = New Point(544, 7)
        tbMonedaVenta.Margin = New Padding(4, 4, 4, 4)
        tbMonedaVenta.Name = "tbMonedaVenta"
        tbMonedaVenta.ReadOnly = True
        tbMonedaVenta.Size = New Size(gv_VerAbonos, gv_Ticket)
        tbMonedaVenta.TabIndex = gv_version
        tbMonedaVenta.TabStop = False
        tbMonedaVenta.Visible = False
        ' 
        ' pnlMoneda
        ' 
        pnlMoneda.BorderStyle = BorderStyle.FixedSingle
        pnlMoneda.Controls.Add(chbMonedaNacional)
        pnlMoneda.Controls.Add(tbMonedaNacional)
        pnlMoneda.Controls.Add(cmbMoneda)
        pnlMoneda.Controls.Add(Label7)
        pnlMoneda.Location = New Point(945, 4)
        pnlMoneda.Margin = New Padding(4, 4, 4, 4)
        pnlMoneda.Name = "pnlMoneda"
        pnlMoneda.Size = New Size(114, 64)
        pnlMoneda.TabIndex = gv_NumeroFactura
        ' 
        ' chbMonedaNacional
        ' 
        chbMonedaNacional.AutoSize = True
        chbMonedaNacional.Checked = True
        chbMonedaNacional.CheckState = CheckState.Checked
        chbMonedaNacional.Location = New Point(81, 7)
        chbMonedaNacional.Margin = New Padding(4, 4, 4, 4)
        chbMonedaNacional.Name = "chbMonedaNacional"
        chbMonedaNacional.Size = New Size(gv_NumeroFactura, gv_SerieFactura)
        chbMonedaNacional.TabIndex = 1
        chbMonedaNacional.UseVisualStyleBackColor = True
        ' 
        ' tbMonedaNacional
        ' 
        tbMonedaNacional.Enabled = False
        tbMonedaNacional.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, 0)
        tbMonedaNacional.Location = New Point(4, 33)
        tbMonedaNacional.Margin = New Padding(4, 4, 4, 4)
        tbMonedaNacional.Name = "tbMonedaNacional"
        tbMonedaNacional.ReadOnly = True
        tbMonedaNacional.Size = New Size(103, gv_Factura)
        tbMonedaNacional.TabIndex = 2
        tbMonedaNacional.TabStop = False
        tbMonedaNacional.TextAlign = HorizontalAlignment.Center
        ' 
        ' cmbMoneda
        ' 
        cmbMoneda.AutoCompleteMode = AutoCompleteMode.Suggest
        cmbMoneda.AutoCompleteSource = AutoCompleteSource.ListItems
        cmbMoneda.DropDownStyle = ComboBoxStyle.DropDownList
        cmbMoneda.FormattingEnabled = True
        cmbMoneda.Location = New Point(4, 33)
        cmbMoneda.Margin = New Padding(4, 4, 4, 4)
        cmbMoneda.Name = "cmbMoneda"
        cmbMoneda.Size = New Size(103, gv_Factura)
        cmbMoneda.TabIndex = 3
        ' 
        ' Label7
        ' 
        Label7.Location = New Point(4, 0)
        Label7.Margin = New Padding(4, 0, 4, 0)
        Label7.Name = "Label7"
        Label7.Size = New Size(69, 34)
        Label7.TabIndex = 0
        Label7.Text = "Moneda Nacional"
        ' 
        ' tbRegimen
        ' 
        tbRegimen.BackColor = Color.Yellow
        tbRegimen.Location = New Point(308, 66)
        tbRegimen.Margin = New Padding(4, 4, 4, 4)
        tbRegimen.Name = "tbRegimen"
        tbRegimen.ReadOnly = True
        tbRegimen.Size = New Size(44, gv_Ticket)
        tbRegimen.TabIndex = 11
        tbRegimen.TabStop = False
        tbRegimen.Visible = False
        ' 
        ' tbRFC
        ' 
        tbRFC.BackColor = Color.Yellow
        tbRFC.Location = New Point(259, 66)
        tbRFC.Margin = New Padding(4, 4, 4, 4)
        tbRFC.Name = "tbRFC"
        tbRFC.ReadOnly = True
        tbRFC.Size = New Size(44, gv_Ticket)
        tbRFC.TabIndex = 10
        tbRFC.TabStop = False
        tbRFC.Visible = False
        ' 
        ' tbPersonaFoM
        ' 
        tbPersonaFoM.BackColor = Color.Yellow
        tbPersonaFoM.Location = New Point(209, 66)
        tbPersonaFoM.Margin = New Padding(4, 4, 4, 4)
        tbPersonaFoM.Name = "tbPersonaFoM"
        tbPersonaFoM.ReadOnly = True
        tbPersonaFoM.Size = New Size(44, gv_Ticket)
        tbPersonaFoM.TabIndex = 9
        tbPersonaFoM.TabStop = False
        tbPersonaFoM.Visible = False
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(4, 105)
        Label6.Margin = New Padding(4, 0, 4, 0)
        Label6.Name = "Label6"
        Label6.Size = New Size(52, 16)
        Label6.TabIndex = 12
        Label6.Text = "Fechas"
        ' 
        ' Panel5
        ' 
        Panel5.BorderStyle = BorderStyle.FixedSingle
        Panel5.Controls.Add(chbIncluirFechas)
        Panel5.Controls.Add(dtpFechaDesde)
        Panel5.Controls.Add(dtpFechaHasta)
        Panel5.Controls.Add(Label4)
        Panel5.Controls.Add(Label3)
        Panel5.Location = New Point(89, 94)
        Panel5.Margin = New Padding(4, 4, 4, 4)
        Panel5.Name = "Panel5"
        Panel5.Size = New Size(411, 36)
        Panel5.TabIndex = 13
        ' 
        ' chbIncluirFechas
        ' 
        chbIncluirFechas.AutoSize = True
        chbIncluirFechas.Location = New Point(4, 9)
        chbIncluirFechas.Margin = New Padding(4, 4, 4, 4)
        chbIncluirFechas.Name = "chbIncluirFechas"
        chbIncluirFechas.Size = New Size(gv_NumeroFactura, gv_SerieFactura)
        chbIncluirFechas.TabIndex = 0
        chbIncluirFechas.UseVisualStyleBackColor = True
        ' 
        ' Panel4
        ' 
        Panel4.BorderStyle = BorderStyle.FixedSingle
        Panel4.Controls.Add(cmbFacturadas)
        Panel4.Controls.Add(Label1)
        Panel4.Location = New Point(812, 69)
        Panel4.Margin = New Padding(4, 4, 4, 4)
        Panel4.Name = "Panel4"
        Panel4.Size = New Size(129, 61)
        Panel4.TabIndex = gv_SerieFactura
        ' 
        ' cmbFacturadas
        ' 
        cmbFacturadas.AutoCompleteMode = AutoCompleteMode.Suggest
        cmbFacturadas.AutoCompleteSource = AutoCompleteSource.ListItems
        cmbFacturadas.DropDownStyle = ComboBoxStyle.DropDownList
        cmbFacturadas.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0)
        cmbFacturadas.FormattingEnabled = True
        cmbFacturadas.Items.AddRange(New Object() {"Todo", "Si", "No"})
        cmbFacturadas.Location = New Point(4, 27)
        cmbFacturadas.Margin = New Padding(4, 4, 4, 4)
        cmbFacturadas.Name = "cmbFacturadas"
        cmbFacturadas.Size = New Size(117, gv_Columnas)
        cmbFacturadas.TabIndex = 1
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(8, 5)
        Label1.Margin = New Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(75, 16)
        Label1.TabIndex = 0
        Label1.Text = "Facturadas"
        ' 
        ' pnlPaginacion
        ' 
        pnlPaginacion.BorderStyle = BorderStyle.FixedSingle
        pnlPaginacion.Controls.Add(tbPaginas)
        pnlPaginacion.Controls.Add(btnAtras)
        pnlPaginacion.Controls.Add(tbPagina)
        pnlPaginacion.Controls.Add(Label2)
        pnlPaginacion.Controls.Add(btnFinal)
        pnlPaginacion.Controls.Add(btnInicio)
        pnlPaginacion.Controls.Add(btnAdelante)
        pnlPaginacion.Location = New Point(505, 94)
        pnlPaginacion.Margin = New Padding(4, 4, 4, 4)
        pnlPaginacion.Name = "pnlPaginacion"
        pnlPaginacion.Size = New Size(302, 36)
        pnlPaginacion.TabIndex = 15
        ' 
        ' tbPaginas
        ' 
        tbPaginas.Enabled = False
        tbPaginas.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0)
        tbPaginas.Location = New Point(163, 5)
        tbPaginas.Margin = New Padding(4, 4, 4, 4)
        tbPaginas.Name = "tbPaginas"
        tbPaginas.ReadOnly = True
        tbPaginas.Size = New Size(61, gv_Nota)
        tbPaginas.TabIndex = 4
        tbPaginas.TabStop = False
        ' 
        ' btnAtras
        ' 
        btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), Image)
        btnAtras.BackgroundImageLayout = ImageLayout.Zoom
        btnAtras.ForeColor = Color.Transparent
        btnAtras.Location = New Point(33, 1)
        btnAtras.Margin = New Padding(4, 4, 4, 4)
        btnAtras.Name = "btnAtras"
        btnAtras.Size = New Size(31, 31)
        btnAtras.TabIndex = 1
        btnAtras.UseVisualStyleBackColor = True
        ' 
        ' tbPagina
        ' 
        tbPagina.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0)
        tbPagina.Location = New Point(67, 5)
        tbPagina.Margin = New Padding(4, 4, 4, 4)
        tbPagina.MaxLength = 7
        tbPagina.Name = "tbPagina"
        tbPagina.Size = New Size(61, gv_Nota)
        tbPagina.TabIndex = 2
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0)
        Label2.Location = New Point(133, 10)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(gv_Factura, gv_SerieFactura)
        Label2.TabIndex = 3
        Label2.Text = "de"
        Label2.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' btnFinal
        ' 
        btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), Image)
        btnFinal.BackgroundImageLayout = ImageLayout.Zoom
        btnFinal.ForeColor = Color.Transparent
        btnFinal.Location = New Point(257, 1)
        btnFinal.Margin = New Padding(4, 4, 4, 4)
        btnFinal.Name = "btnFinal"
        btnFinal.Size = New Size(31, 31)
        btnFinal.TabIndex = 6
        btnFinal.UseVisualStyleBackColor = True
        ' 
        ' btnInicio
        ' 
        btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), Image)
        btnInicio.BackgroundImageLayout = ImageLayout.Zoom
        btnInicio.ForeColor = Color.Transparent
        btnInicio.Location = New Point(3, 1)
        btnInicio.Margin = New Padding(4, 4, 4, 4)
        btnInicio.Name = "btnInicio"
        btnInicio.Size = New Size(31, 31)
        btnInicio.TabIndex = 0
        btnInicio.TextImageRelation = TextImageRelation.ImageBeforeText
        btnInicio.UseVisualStyleBackColor = True
        ' 
        ' btnAdelante
        ' 
        btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), Image)
        btnAdelante.BackgroundImageLayout = ImageLayout.Zoom
        btnAdelante.ForeColor = Color.Transparent
        btnAdelante.Location = New Point(228, 1)
        btnAdelante.Margin = New Padding(4, 4, 4, 4)
        btnAdelante.Name = "btnAdelante"
        btnAdelante.Size = New Size(31, 31)
        btnAdelante.TabIndex = 5
        btnAdelante.UseVisualStyleBackColor = True
        ' 
        ' Panel3
        ' 
        Panel3.BorderStyle = BorderStyle.FixedSingle
        Panel3.Controls.Add(cmbCajas)
        Panel3.Controls.Add(Label5)
        Panel3.Controls.Add(chbSeleccionarCaja)
        Panel3.Location = New Point(812, 4)
        Panel3.Margin = New Padding(4, 4, 4, 4)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(129, 60)
        Panel3.TabIndex = 16
        ' 
        ' cmbCajas
        ' 
        cmbCajas.AutoCompleteMode = AutoCompleteMode.Suggest
        cmbCajas.AutoCompleteSource = AutoCompleteSource.ListItems
        cmbCajas.DropDownStyle = ComboBoxStyle.DropDownList
        cmbCajas.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0)
        cmbCajas.FormattingEnabled = True
        cmbCajas.Location = New Point(48, gv_Columnas)
        cmbCajas.Margin = New Padding(4, 4, 4, 4)
        cmbCajas.Name = "cmbCajas"
        cmbCajas.Size = New Size(73, gv_Columnas)
        cmbCajas.TabIndex = 2
        ' 
        ' chbSeleccionarCaja
        ' 
        chbSeleccionarCaja.AutoSize = True
        chbSeleccionarCaja.Location = New Point(4, 4)
        chbSeleccionarCaja.Margin = New Padding(4, 4, 4, 4)
        chbSeleccionarCaja.Name = "chbSeleccionarCaja"
        chbSeleccionarCaja.Size = New Size(101, gv_Cancelada)
        chbSeleccionarCaja.TabIndex = 0
        chbSeleccionarCaja.Text = "Seleccionar"
        chbSeleccionarCaja.UseVisualStyleBackColor = True
        ' 
        ' tbIdVentaD
        ' 
        tbIdVentaD.BackColor = Color.Yellow
        tbIdVentaD.CharacterCasing = CharacterCasing.Upper
        tbIdVentaD.Enabled = False
        tbIdVentaD.Location = New Point(433, 6)
        tbIdVentaD.Margin = New Padding(4, 4, 4, 4)
        tbIdVentaD.Name = "tbIdVentaD"
        tbIdVentaD.ReadOnly = True
        tbIdVentaD.Size = New Size(gv_VerAbonos, gv_Ticket)
        tbIdVentaD.TabIndex = 3
        tbIdVentaD.TabStop = False
        tbIdVentaD.Visible = False
        ' 
        ' tbIdVentaE
        ' 
        tbIdVentaE.BackColor = Color.Yellow
        tbIdVentaE.CharacterCasing = CharacterCasing.Upper
        tbIdVentaE.Enabled = False
        tbIdVentaE.Location = New Point(403, 6)
        tbIdVentaE.Margin = New Padding(4, 4, 4, 4)
        tbIdVentaE.Name = "tbIdVentaE"
        tbIdVentaE.ReadOnly = True
        tbIdVentaE.Size = New Size(gv_VerAbonos, gv_Ticket)
        tbIdVentaE.TabIndex = 2
        tbIdVentaE.TabStop = False
        tbIdVentaE.Visible = False
        ' 
        ' lblAlmacen
        ' 
        lblAlmacen.BorderStyle = BorderStyle.FixedSingle
        lblAlmacen.Location = New Point(4, 4)
        lblAlmacen.Margin = New Padding(4, 0, 4, 0)
        lblAlmacen.Name = "lblAlmacen"
        lblAlmacen.Size = New Size(70, 28)
        lblAlmacen.TabIndex = 0
        lblAlmacen.Text = "Almacen"
        lblAlmacen.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' cmbAlmacenes
        ' 
        cmbAlmacenes.AutoCompleteMode = AutoCompleteMode.Suggest
        cmbAlmacenes.AutoCompleteSource = AutoCompleteSource.ListItems
        cmbAlmacenes.DropDownStyle = ComboBoxStyle.DropDownList
        cmbAlmacenes.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0)
        cmbAlmacenes.FormattingEnabled = True
        cmbAlmacenes.Location = New Point(88, 36)
        cmbAlmacenes.Margin = New Padding(4, 4, 4, 4)
        cmbAlmacenes.Name = "cmbAlmacenes"
        cmbAlmacenes.Size = New Size(719, gv_Columnas)
        cmbAlmacenes.TabIndex = 4
        ' 
        ' Panel2
        ' 
        Panel2.BorderStyle = BorderStyle.FixedSingle
        Panel2.Controls.Add(rbtnTodos)
        Panel2.Controls.Add(rbtnOtro)
        Panel2.Controls.Add(rbtnLocal)
        Panel2.Location = New Point(88, 4)
        Panel2.Margin = New Padding(4, 4, 4, 4)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(255, 28)
        Panel2.TabIndex = 1
        ' 
        ' rbtnTodos
        ' 
        rbtnTodos.AutoSize = True
        rbtnTodos.Location = New Point(176, 4)
        rbtnTodos.Margin = New Padding(4, 4, 4, 4)
        rbtnTodos.Name = "rbtnTodos"
        rbtnTodos.Size = New Size(68, gv_Cancelada)
        rbtnTodos.TabIndex = 2
        rbtnTodos.TabStop = True
        rbtnTodos.Text = "Todos"
        rbtnTodos.UseVisualStyleBackColor = True
        ' 
        ' rbtnOtro
        ' 
        rbtnOtro.AutoSize = True
        rbtnOtro.Location = New Point(96, 4)
        rbtnOtro.Margin = New Padding(4, 4, 4, 4)
        rbtnOtro.Name = "rbtnOtro"
        rbtnOtro.Size = New Size(53, gv_Cancelada)
        rbtnOtro.TabIndex = 1
        rbtnOtro.TabStop = True
        rbtnOtro.Text = "Otro"
        rbtnOtro.UseVisualStyleBackColor = True
        ' 
        ' rbtnLocal
        ' 
        rbtnLocal.AutoSize = True
        rbtnLocal.Location = New Point(4, 4)
        rbtnLocal.Margin = New Padding(4, 4, 4, 4)
        rbtnLocal.Name = "rbtnLocal"
        rbtnLocal.Size = New Size(61, gv_Cancelada)
        rbtnLocal.TabIndex = 0
        rbtnLocal.TabStop = True
        rbtnLocal.Text = "Local"
        rbtnLocal.UseVisualStyleBackColor = True
        ' 
        ' ucReimprimirVenta
        ' 
        AutoScaleDimensions = New SizeF(8F, 16F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(Panel1)
        Controls.Add(SplitContainer1)
        Margin = New Padding(4, 4, 4, 4)
        Name = "ucReimprimirVenta"
        Size = New Size(1092, 670)
        SplitContainer1.Panel1.ResumeLayout(False)
        SplitContainer1.Panel2.ResumeLayout(False)
        CType(SplitContainer1, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer1.ResumeLayout(False)
        CType(dgvVentas, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer2.Panel1.ResumeLayout(False)
        SplitContainer2.Panel2.ResumeLayout(False)
        CType(SplitContainer2, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer2.ResumeLayout(False)
        CType(dgvArticulos, ComponentModel.ISupportInitialize).EndInit()
        CType(dgvPagos, ComponentModel.ISupportInitialize).EndInit()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        pnlMoneda.ResumeLayout(False)
        pnlMoneda.PerformLayout()
        Panel5.ResumeLayout(False)
        Panel5.PerformLayout()
        Panel4.ResumeLayout(False)
        Panel4.PerformLayout()
        pnlPaginacion.ResumeLayout(False)
        pnlPaginacion.PerformLayout()
        Panel3.ResumeLayout(False)
        Panel3.PerformLayout()
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        ResumeLayout(False)
    End Sub

End Class
