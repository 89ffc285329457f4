Partial Class ucOrdenDeCompra
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucOrdenDeCompra))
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
        Me.btnBuscarCliente = New System.Windows.Forms.Button()
        Me.tbClienteNombre = New System.Windows.Forms.TextBox()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgvArticulosD = New System.Windows.Forms.DataGridView()
        Me.dgvDIdVentaE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvDIdVentaD = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvDClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDPrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDPrecioUnitarioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDImporteDeVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDImporteVentaMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDListaDePrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDClienteN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDNombreCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDIdCompraE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDSeleccionado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvDBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblArticulos = New System.Windows.Forms.Label()
        Me.dgvArticulosA = New System.Windows.Forms.DataGridView()
        Me.dgvAProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvADescripcion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvARegistros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvACantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAPrecioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvASeleccionado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvABorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblPagos = New System.Windows.Forms.Label()
        Me.dgvArticulosS = New System.Windows.Forms.DataGridView()
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdVentaD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedor = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProveedorNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitarioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteDescontado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteDescontadoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioFinalMN = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvTotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalAPagarMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvListaSeleccionada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCostoAsignado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClienteNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblVentas = New System.Windows.Forms.Label()
        Me.chbMismoProveedor = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlFechas = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.chbPorFecha = New System.Windows.Forms.CheckBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.ttODC = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.lblTipoCambio = New System.Windows.Forms.Label()
        Me.lblMoneda = New System.Windows.Forms.Label()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnTipoDeCambio = New System.Windows.Forms.ToolStripButton()
        Me.cmbTiposDeCambio = New System.Windows.Forms.ToolStripComboBox()
        Me.pnlTotales = New System.Windows.Forms.Panel()
        Me.lblNCantidad = New System.Windows.Forms.Label()
        Me.lblCantidad = New System.Windows.Forms.Label()
        Me.lblMN = New System.Windows.Forms.Label()
        Me.lblME = New System.Windows.Forms.Label()
        Me.lblNTotalAPagarMN = New System.Windows.Forms.Label()
        Me.lblNTotalAPagar = New System.Windows.Forms.Label()
        Me.lblTTotalAPagar = New System.Windows.Forms.Label()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvArticulosD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvArticulosA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvArticulosS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFechas.SuspendLayout()
        Me.pnlMoneda.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlTotales.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarCliente.Location = New System.Drawing.Point(6, 3)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(75, gp_IdCompraD)
        Me.btnBuscarCliente.TabIndex = 0
        Me.btnBuscarCliente.Text = "Cliente"
        Me.btnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarCliente.UseVisualStyleBackColor = False
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbClienteNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbClienteNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClienteNombre.Location = New System.Drawing.Point(141, 3)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.ReadOnly = True
        Me.tbClienteNombre.Size = New System.Drawing.Size(699, gp_ListaSeleccionada)
        Me.tbClienteNombre.TabIndex = 2
        Me.tbClienteNombre.TabStop = False
        '
        'tbCliente
        '
        Me.tbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCliente.Location = New System.Drawing.Point(88, 3)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(50, gp_ListaSeleccionada)
        Me.tbCliente.TabIndex = 1
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(907, 3)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(gp_Cliente, gp_Cliente)
        Me.pbVideoTutorial.TabIndex = 105
        Me.pbVideoTutorial.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 56)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvArticulosS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblVentas)
        Me.SplitContainer1.Size = New System.Drawing.Size(926, 402)
        Me.SplitContainer1.SplitterDistance = 201
        Me.SplitContainer1.TabIndex = 107
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvArticulosD)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblArticulos)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvArticulosA)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblPagos)
        Me.SplitContainer2.Size = New System.Drawing.Size(926, 201)
        Me.SplitContainer2.SplitterDistance = 473
        Me.SplitContainer2.TabIndex = 0
        '
        'dgvArticulosD
        '
        Me.dgvArticulosD.AllowUserToAddRows = False
        Me.dgvArticulosD.AllowUserToDeleteRows = False
        Me.dgvArticulosD.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvArticulosD.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvArticulosD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArticulosD.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvArticulosD.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvArticulosD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulosD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvDIdVentaE, Me.dgvDIdVentaD, Me.dgvDClaveProdServ, Me.dgvDProducto, Me.dgvDDescripcion, Me.dgvDCantidad, Me.dgvDPrecioUnitario, Me.dgvDPrecioUnitarioMN, Me.dgvDImporteDeVenta, Me.dgvDImporteVentaMN, Me.dgvDListaDePrecio, Me.dgvDClienteN, Me.dgvDNombreCliente, Me.dgvDIdCompraE, Me.dgvDIdCompraD, Me.dgvDSeleccionado, Me.dgvDBorrar})
        Me.dgvArticulosD.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvArticulosD.Location = New System.Drawing.Point(3, gp_ClienteNombre)
        Me.dgvArticulosD.Name = "dgvArticulosD"
        Me.dgvArticulosD.ReadOnly = True
        Me.dgvArticulosD.RowHeadersWidth = 51
        Me.dgvArticulosD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArticulosD.Size = New System.Drawing.Size(467, 172)
        Me.dgvArticulosD.TabIndex = 1
        '
        'dgvDIdVentaE
        '
        Me.dgvDIdVentaE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvDIdVentaE.DataPropertyName = "IdVentaE"
        Me.dgvDIdVentaE.HeaderText = "IdVentaE"
        Me.dgvDIdVentaE.MinimumWidth = 6
        Me.dgvDIdVentaE.Name = "dgvDIdVentaE"
        Me.dgvDIdVentaE.ReadOnly = True
        Me.dgvDIdVentaE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDIdVentaE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvDIdVentaE.Width = 76
        '
        'dgvDIdVentaD
        '
        Me.dgvDIdVentaD.DataPropertyName = "IdVentaD"
        Me.dgvDIdVentaD.HeaderText = "Seleccionar"
        Me.dgvDIdVentaD.Name = "dgvDIdVentaD"
        Me.dgvDIdVentaD.ReadOnly = True
        '
        'dgvDClaveProdServ
        '
        Me.dgvDClaveProdServ.DataPropertyName = "ClaveProdServ"
        Me.dgvDClaveProdServ.HeaderText = "ClaveProdServ"
        Me.dgvDClaveProdServ.MinimumWidth = 6
        Me.dgvDClaveProdServ.Name = "dgvDClaveProdServ"
        Me.dgvDClaveProdServ.ReadOnly = True
        Me.dgvDClaveProdServ.Width = 125
        '
        'dgvDProducto
        '
        Me.dgvDProducto.DataPropertyName = "Producto"
        Me.dgvDProducto.HeaderText = "Producto"
        Me.dgvDProducto.MinimumWidth = 6
        Me.dgvDProducto.Name = "dgvDProducto"
        Me.dgvDProducto.ReadOnly = True
        Me.dgvDProducto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDProducto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvDProducto.Width = 125
        '
        'dgvDDescripcion
        '
        Me.dgvDDescripcion.DataPropertyName = "Descripcion"
        Me.dgvDDescripcion.HeaderText = "Descripcion"
        Me.dgvDDescripcion.MinimumWidth = 6
        Me.dgvDDescripcion.Name = "dgvDDescripcion"
        Me.dgvDDescripcion.ReadOnly = True
        Me.dgvDDescripcion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDDescripcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvDDescripcion.Width = 125
        '
        'dgvDCantidad
        '
        Me.dgvDCantidad.DataPropertyName = "Cantidad"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N3"
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvDCantidad.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDCantidad.HeaderText = "Cantidad"
        Me.dgvDCantidad.MinimumWidth = 6
        Me.dgvDCantidad.Name = "dgvDCantidad"
        Me.dgvDCantidad.ReadOnly = True
        Me.dgvDCantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDCantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvDCantidad.Width = 125
        '
        'dgvDPrecioUnitario
        '
        Me.dgvDPrecioUnitario.DataPropertyName = "PrecioFinalD"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgvDPrecioUnitario.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDPrecioUnitario.HeaderText = "Precio"
        Me.dgvDPrecioUnitario.MinimumWidth = 6
        Me.dgvDPrecioUnitario.Name = "dgvDPrecioUnitario"
        Me.dgvDPrecioUnitario.ReadOnly = True
        Me.dgvDPrecioUnitario.Width = 125
        '
        'dgvDPrecioUnitarioMN
        '
        Me.dgvDPrecioUnitarioMN.DataPropertyName = "PrecioFinalDMN"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.dgvDPrecioUnitarioMN.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDPrecioUnitarioMN.HeaderText = "PrecioMN"
        Me.dgvDPrecioUnitarioMN.MinimumWidth = 6
        Me.dgvDPrecioUnitarioMN.Name = "dgvDPrecioUnitarioMN"
        Me.dgvDPrecioUnitarioMN.ReadOnly = True
        Me.dgvDPrecioUnitarioMN.Width = 125
        '
        'dgvDImporteDeVenta
        '
        Me.dgvDImporteDeVenta.DataPropertyName = "ImporteVentaD"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvDImporteDeVenta.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDImporteDeVenta.HeaderText = "ImporteVenta"
        Me.dgvDImporteDeVenta.MinimumWidth = 6
        Me.dgvDImporteDeVenta.Name = "dgvDImporteDeVenta"
        Me.dgvDImporteDeVenta.ReadOnly = True
        Me.dgvDImporteDeVenta.Width = 125
        '
        'dgvDImporteVentaMN
        '
        Me.dgvDImporteVentaMN.DataPropertyName = "ImporteVentaDMN"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvDImporteVentaMN.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDImporteVentaMN.HeaderText = "ImporteVentaMN"
        Me.dgvDImporteVentaMN.MinimumWidth = 6
        Me.dgvDImporteVentaMN.Name = "dgvDImporteVentaMN"
        Me.dgvDImporteVentaMN.ReadOnly = True
        Me.dgvDImporteVentaMN.Width = 125
        '
        'dgvDListaDePrecio
        '
        Me.dgvDListaDePrecio.DataPropertyName = "Lista de precios"
        Me.dgvDListaDePrecio.HeaderText = "L.D.P."
        Me.dgvDListaDePrecio.MinimumWidth = 6
        Me.dgvDListaDePrecio.Name = "dgvDListaDePrecio"
        Me.dgvDListaDePrecio.ReadOnly = True
        Me.dgvDListaDePrecio.Width = 125
        '
        'dgvDClienteN
        '
        Me.dgvDClienteN.DataPropertyName = "Cliente"
        Me.dgvDClienteN.HeaderText = "Cliente"
        Me.dgvDClienteN.Name = "dgvDClienteN"
        Me.dgvDClienteN.ReadOnly = True
        '
        'dgvDNombreCliente
        '
        Me.dgvDNombreCliente.DataPropertyName = "ClienteNombre"
        Me.dgvDNombreCliente.HeaderText = "Nombre"
        Me.dgvDNombreCliente.Name = "dgvDNombreCliente"
        Me.dgvDNombreCliente.ReadOnly = True
        '
        'dgvDIdCompraE
        '
        Me.dgvDIdCompraE.DataPropertyName = "IdCompraE"
        Me.dgvDIdCompraE.HeaderText = "IdCompraE"
        Me.dgvDIdCompraE.MinimumWidth = 6
        Me.dgvDIdCompraE.Name = "dgvDIdCompraE"
        Me.dgvDIdCompraE.ReadOnly = True
        Me.dgvDIdCompraE.Visible = False
        Me.dgvDIdCompraE.Width = 125
        '
        'dgvDIdCompraD
        '
        Me.dgvDIdCompraD.DataPropertyName = "IdCompraD"
        Me.dgvDIdCompraD.HeaderText = "IdCompraD"
        Me.dgvDIdCompraD.MinimumWidth = 6
        Me.dgvDIdCompraD.Name = "dgvDIdCompraD"
        Me.dgvDIdCompraD.ReadOnly = True
        Me.dgvDIdCompraD.Visible = False
        Me.dgvDIdCompraD.Width = 125
        '
        'dgvDSeleccionado
        '
        Me.dgvDSeleccionado.HeaderText = "Seleccionado"
        Me.dgvDSeleccionado.Name = "dgvDSeleccionado"
        Me.dgvDSeleccionado.ReadOnly = True
        '
        'dgvDBorrar
        '
        Me.dgvDBorrar.HeaderText = "Borrar"
        Me.dgvDBorrar.Name = "dgvDBorrar"
        Me.dgvDBorrar.ReadOnly = True
        '
        'lblArticulos
        '
        Me.lblArticulos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArticulos.BackColor = System.Drawing.Color.Gold
        Me.lblArticulos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticulos.Location = New System.Drawing.Point(3, 0)
        Me.lblArticulos.Name = "lblArticulos"
        Me.lblArticulos.Size = New System.Drawing.Size(467, gp_IdCompraD)
        Me.lblArticulos.TabIndex = 0
        Me.lblArticulos.Text = "ARTICULOS DETALLE"
        Me.lblArticulos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvArticulosA
        '
        Me.dgvArticulosA.AllowUserToAddRows = False
        Me.dgvArticulosA.AllowUserToDeleteRows = False
        Me.dgvArticulosA.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvArticulosA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvArticulosA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArticulosA.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvArticulosA.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvArticulosA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulosA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAProducto, Me.dgvADescripcion, Me.dgvARegistros, Me.dgvACantidad, Me.dgvAPrecio, Me.dgvAPrecioMN, Me.dgvASeleccionado, Me.dgvABorrar})
        Me.dgvArticulosA.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvArticulosA.Location = New System.Drawing.Point(3, gp_ClienteNombre)
        Me.dgvArticulosA.Name = "dgvArticulosA"
        Me.dgvArticulosA.ReadOnly = True
        Me.dgvArticulosA.RowHeadersWidth = 51
        Me.dgvArticulosA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArticulosA.Size = New System.Drawing.Size(443, 172)
        Me.dgvArticulosA.TabIndex = 1
        '
        'dgvAProducto
        '
        Me.dgvAProducto.DataPropertyName = "Producto"
        Me.dgvAProducto.HeaderText = "Producto"
        Me.dgvAProducto.Name = "dgvAProducto"
        Me.dgvAProducto.ReadOnly = True
        Me.dgvAProducto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAProducto.Visible = False
        '
        'dgvADescripcion
        '
        Me.dgvADescripcion.DataPropertyName = "Descripcion"
        Me.dgvADescripcion.HeaderText = "Selecionar"
        Me.dgvADescripcion.Name = "dgvADescripcion"
        Me.dgvADescripcion.ReadOnly = True
        Me.dgvADescripcion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvADescripcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgvARegistros
        '
        Me.dgvARegistros.DataPropertyName = "Registros"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgvARegistros.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvARegistros.HeaderText = "Registros"
        Me.dgvARegistros.Name = "dgvARegistros"
        Me.dgvARegistros.ReadOnly = True
        '
        'dgvACantidad
        '
        Me.dgvACantidad.DataPropertyName = "CantidadTotal"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N3"
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvACantidad.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvACantidad.HeaderText = "CantidadAcumulada"
        Me.dgvACantidad.Name = "dgvACantidad"
        Me.dgvACantidad.ReadOnly = True
        Me.dgvACantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgvAPrecio
        '
        Me.dgvAPrecio.DataPropertyName = "PrecioTotal"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgvAPrecio.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvAPrecio.HeaderText = "PrecioAcumulado"
        Me.dgvAPrecio.Name = "dgvAPrecio"
        Me.dgvAPrecio.ReadOnly = True
        '
        'dgvAPrecioMN
        '
        Me.dgvAPrecioMN.DataPropertyName = "PrecioTotalMN"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.dgvAPrecioMN.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvAPrecioMN.HeaderText = "PrecioAcumuladoMN"
        Me.dgvAPrecioMN.Name = "dgvAPrecioMN"
        Me.dgvAPrecioMN.ReadOnly = True
        '
        'dgvASeleccionado
        '
        Me.dgvASeleccionado.HeaderText = "Seleccionado"
        Me.dgvASeleccionado.Name = "dgvASeleccionado"
        Me.dgvASeleccionado.ReadOnly = True
        '
        'dgvABorrar
        '
        Me.dgvABorrar.HeaderText = "Borrar"
        Me.dgvABorrar.Name = "dgvABorrar"
        Me.dgvABorrar.ReadOnly = True
        '
        'lblPagos
        '
        Me.lblPagos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPagos.BackColor = System.Drawing.Color.Gold
        Me.lblPagos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPagos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagos.Location = New System.Drawing.Point(3, 0)
        Me.lblPagos.Name = "lblPagos"
        Me.lblPagos.Size = New System.Drawing.Size(443, gp_IdCompraD)
        Me.lblPagos.TabIndex = 0
        Me.lblPagos.Text = "ARTICULOS ACUMULADO"
        Me.lblPagos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvArticulosS
        '
        Me.dgvArticulosS.AllowUserToAddRows = False
        Me.dgvArticulosS.AllowUserToDeleteRows = False
        Me.dgvArticulosS.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvArticulosS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvArticulosS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArticulosS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvArticulosS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulosS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdVentaE, Me.dgvIdVentaD, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvClaveProdServ, Me.dgvProducto, Me.dgvDescripcion, Me.dgvCantidad, Me.dgvClaveUnidad, Me.dgvMoneda, Me.dgvTipoCambio, Me.dgvPrecioUnitario, Me.dgvPrecioUnitarioMN, Me.dgvDescuento, Me.dgvImporteDescontado, Me.dgvImporteDescontadoMN, Me.dgvPrecioFinal, Me.dgvPrecioFinalMN, Me.dgvTotalAPagar, Me.dgvTotalAPagarMN, Me.dgvSerie, Me.dgvListaSeleccionada, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.dgvCostoAsignado, Me.dgvCliente, Me.dgvClienteNombre, Me.dgvBorrar})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvArticulosS.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvArticulosS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvArticulosS.Location = New System.Drawing.Point(3, gp_ClienteNombre)
        Me.dgvArticulosS.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvArticulosS.Name = "dgvArticulosS"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArticulosS.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvArticulosS.RowHeadersWidth = 51
        Me.dgvArticulosS.RowTemplate.Height = gp_CostoAsignado
        Me.dgvArticulosS.Size = New System.Drawing.Size(920, 168)
        Me.dgvArticulosS.TabIndex = 65
        '
        'dgvIdVentaE
        '
        DataGridViewCellStyle16.NullValue = "0"
        Me.dgvIdVentaE.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.MinimumWidth = 6
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        Me.dgvIdVentaE.Width = 125
        '
        'dgvIdVentaD
        '
        DataGridViewCellStyle17.NullValue = "0"
        Me.dgvIdVentaD.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvIdVentaD.HeaderText = "IdVentaD"
        Me.dgvIdVentaD.MinimumWidth = 6
        Me.dgvIdVentaD.Name = "dgvIdVentaD"
        Me.dgvIdVentaD.ReadOnly = True
        Me.dgvIdVentaD.Width = 125
        '
        'dgvProveedor
        '
        Me.dgvProveedor.HeaderText = "Proveedor"
        Me.dgvProveedor.MinimumWidth = 6
        Me.dgvProveedor.Name = "dgvProveedor"
        Me.dgvProveedor.Width = 125
        '
        'dgvProveedorNombre
        '
        Me.dgvProveedorNombre.HeaderText = "Nombre"
        Me.dgvProveedorNombre.MinimumWidth = 6
        Me.dgvProveedorNombre.Name = "dgvProveedorNombre"
        Me.dgvProveedorNombre.ReadOnly = True
        Me.dgvProveedorNombre.Width = 125
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "ClaveSAT"
        Me.dgvClaveProdServ.MinimumWidth = 6
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Visible = False
        Me.dgvClaveProdServ.Width = 125
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.MinimumWidth = 6
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 125
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 125
        '
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.MinimumWidth = 6
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvCantidad.Width = 125
        '
        'dgvClaveUnidad
        '
        Me.dgvClaveUnidad.HeaderText = "ClaveUnidad"
        Me.dgvClaveUnidad.MinimumWidth = 6
        Me.dgvClaveUnidad.Name = "dgvClaveUnidad"
        Me.dgvClaveUnidad.ReadOnly = True
        Me.dgvClaveUnidad.Width = 125
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        '
        'dgvTipoCambio
        '
        Me.dgvTipoCambio.HeaderText = "TipoCambio"
        Me.dgvTipoCambio.Name = "dgvTipoCambio"
        Me.dgvTipoCambio.ReadOnly = True
        '
        'dgvPrecioUnitario
        '
        Me.dgvPrecioUnitario.HeaderText = "PrecioUnitario"
        Me.dgvPrecioUnitario.MinimumWidth = 6
        Me.dgvPrecioUnitario.Name = "dgvPrecioUnitario"
        Me.dgvPrecioUnitario.ReadOnly = True
        Me.dgvPrecioUnitario.Visible = False
        Me.dgvPrecioUnitario.Width = 125
        '
        'dgvPrecioUnitarioMN
        '
        Me.dgvPrecioUnitarioMN.HeaderText = "PrecioUnitarioMN"
        Me.dgvPrecioUnitarioMN.MinimumWidth = 6
        Me.dgvPrecioUnitarioMN.Name = "dgvPrecioUnitarioMN"
        Me.dgvPrecioUnitarioMN.ReadOnly = True
        Me.dgvPrecioUnitarioMN.Visible = False
        Me.dgvPrecioUnitarioMN.Width = 125
        '
        'dgvDescuento
        '
        Me.dgvDescuento.HeaderText = "Descuento"
        Me.dgvDescuento.MinimumWidth = 6
        Me.dgvDescuento.Name = "dgvDescuento"
        Me.dgvDescuento.ReadOnly = True
        Me.dgvDescuento.Visible = False
        Me.dgvDescuento.Width = 125
        '
        'dgvImporteDescontado
        '
        Me.dgvImporteDescontado.HeaderText = "ImporteDescontado"
        Me.dgvImporteDescontado.MinimumWidth = 6
        Me.dgvImporteDescontado.Name = "dgvImporteDescontado"
        Me.dgvImporteDescontado.ReadOnly = True
        Me.dgvImporteDescontado.Visible = False
        Me.dgvImporteDescontado.Width = 125
        '
        'dgvImporteDescontadoMN
        '
        Me.dgvImporteDescontadoMN.HeaderText = "ImporteDescontadoMN"
        Me.dgvImporteDescontadoMN.MinimumWidth = 6
        Me.dgvImporteDescontadoMN.Name = "dgvImporteDescontadoMN"
        Me.dgvImporteDescontadoMN.ReadOnly = True
        Me.dgvImporteDescontadoMN.Visible = False
        Me.dgvImporteDescontadoMN.Width = 125
        '
        'dgvPrecioFinal
        '
        Me.dgvPrecioFinal.HeaderText = "PrecioFinal"
        Me.dgvPrecioFinal.MinimumWidth = 6
        Me.dgvPrecioFinal.Name = "dgvPrecioFinal"
        Me.dgvPrecioFinal.ReadOnly = True
        Me.dgvPrecioFinal.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPrecioFinal.Visible = False
        Me.dgvPrecioFinal.Width = 125
        '
        'dgvPrecioFinalMN
        '
        Me.dgvPrecioFinalMN.HeaderText = "PrecioFinalMN"
        Me.dgvPrecioFinalMN.MinimumWidth = 6
        Me.dgvPrecioFinalMN.Name = "dgvPrecioFinalMN"
        Me.dgvPrecioFinalMN.ReadOnly = True
        Me.dgvPrecioFinalMN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPrecioFinalMN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvPrecioFinalMN.Width = 125
        '
        'dgvTotalAPagar
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.dgvTotalAPagar.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvTotalAPagar.HeaderText = "TotalAPagar"
        Me.dgvTotalAPagar.MinimumWidth = 6
        Me.dgvTotalAPagar.Name = "dgvTotalAPagar"
        Me.dgvTotalAPagar.ReadOnly = True
        Me.dgvTotalAPagar.Visible = False
        Me.dgvTotalAPagar.Width = 125
        '
        'dgvTotalAPagarMN
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.dgvTotalAPagarMN.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvTotalAPagarMN.HeaderText = "TotalAPagarMN"
        Me.dgvTotalAPagarMN.MinimumWidth = 6
        Me.dgvTotalAPagarMN.Name = "dgvTotalAPagarMN"
        Me.dgvTotalAPagarMN.ReadOnly = True
        Me.dgvTotalAPagarMN.Width = 125
        '
        'dgvSerie
        '
        Me.dgvSerie.HeaderText = "Serie"
        Me.dgvSerie.MinimumWidth = 6
        Me.dgvSerie.Name = "dgvSerie"
        Me.dgvSerie.ReadOnly = True
        Me.dgvSerie.Visible = False
        Me.dgvSerie.Width = 125
        '
        'dgvListaSeleccionada
        '
        Me.dgvListaSeleccionada.HeaderText = "ListaSeleccionada"
        Me.dgvListaSeleccionada.MinimumWidth = 6
        Me.dgvListaSeleccionada.Name = "dgvListaSeleccionada"
        Me.dgvListaSeleccionada.ReadOnly = True
        Me.dgvListaSeleccionada.Visible = False
        Me.dgvListaSeleccionada.Width = 125
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "IdCompraE"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 125
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "IdCompraD"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 125
        '
        'dgvCostoAsignado
        '
        Me.dgvCostoAsignado.HeaderText = "CostoAsignado"
        Me.dgvCostoAsignado.MinimumWidth = 6
        Me.dgvCostoAsignado.Name = "dgvCostoAsignado"
        Me.dgvCostoAsignado.ReadOnly = True
        Me.dgvCostoAsignado.Width = 125
        '
        'dgvCliente
        '
        Me.dgvCliente.HeaderText = "Cliente"
        Me.dgvCliente.Name = "dgvCliente"
        Me.dgvCliente.ReadOnly = True
        '
        'dgvClienteNombre
        '
        Me.dgvClienteNombre.HeaderText = "ClienteNombre"
        Me.dgvClienteNombre.Name = "dgvClienteNombre"
        Me.dgvClienteNombre.ReadOnly = True
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        '
        'lblVentas
        '
        Me.lblVentas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVentas.BackColor = System.Drawing.Color.LightSeaGreen
        Me.lblVentas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentas.Location = New System.Drawing.Point(3, 0)
        Me.lblVentas.Name = "lblVentas"
        Me.lblVentas.Size = New System.Drawing.Size(920, gp_IdCompraD)
        Me.lblVentas.TabIndex = 0
        Me.lblVentas.Text = "ARTICULOS SOLICITADOS"
        Me.lblVentas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbMismoProveedor
        '
        Me.chbMismoProveedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbMismoProveedor.AutoSize = True
        Me.chbMismoProveedor.Location = New System.Drawing.Point(245, 463)
        Me.chbMismoProveedor.Margin = New System.Windows.Forms.Padding(2)
        Me.chbMismoProveedor.Name = "chbMismoProveedor"
        Me.chbMismoProveedor.Size = New System.Drawing.Size(40, 17)
        Me.chbMismoProveedor.TabIndex = 7
        Me.chbMismoProveedor.Text = "No"
        Me.chbMismoProveedor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 464)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Asignar el mismo proveedor a todos los registros"
        '
        'pnlFechas
        '
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.Label7)
        Me.pnlFechas.Controls.Add(Me.dtpFechaHasta)
        Me.pnlFechas.Controls.Add(Me.Label2)
        Me.pnlFechas.Controls.Add(Me.dtpFechaDesde)
        Me.pnlFechas.Enabled = False
        Me.pnlFechas.Location = New System.Drawing.Point(88, gp_Borrar)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(310, gp_Borrar)
        Me.pnlFechas.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(155, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Hasta"
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(197, 2)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(102, gp_Serie)
        Me.dtpFechaHasta.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Desde"
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(50, 2)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(102, gp_Serie)
        Me.dtpFechaDesde.TabIndex = 1
        '
        'chbPorFecha
        '
        Me.chbPorFecha.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbPorFecha.AutoSize = True
        Me.chbPorFecha.BackColor = System.Drawing.SystemColors.Control
        Me.chbPorFecha.Location = New System.Drawing.Point(6, 31)
        Me.chbPorFecha.Name = "chbPorFecha"
        Me.chbPorFecha.Size = New System.Drawing.Size(63, gp_IdCompraD)
        Me.chbPorFecha.TabIndex = 3
        Me.chbPorFecha.Text = "Por fecha"
        Me.chbPorFecha.UseVisualStyleBackColor = False
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(846, 3)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(55, 51)
        Me.btnBuscar.TabIndex = 5
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Location = New System.Drawing.Point(861, 460)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(71, 66)
        Me.btnRegistrar.TabIndex = 108
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'pnlMoneda
        '
        Me.pnlMoneda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.tbTipoCambio)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.lblTipoCambio)
        Me.pnlMoneda.Controls.Add(Me.lblMoneda)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Location = New System.Drawing.Point(401, gp_Borrar)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(439, gp_Borrar)
        Me.pnlMoneda.TabIndex = 109
        '
        'chbMonedaNacional
        '
        Me.chbMonedaNacional.AutoSize = True
        Me.chbMonedaNacional.Checked = True
        Me.chbMonedaNacional.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbMonedaNacional.Location = New System.Drawing.Point(116, 6)
        Me.chbMonedaNacional.Name = "chbMonedaNacional"
        Me.chbMonedaNacional.Size = New System.Drawing.Size(15, 14)
        Me.chbMonedaNacional.TabIndex = 6
        Me.chbMonedaNacional.UseVisualStyleBackColor = True
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Enabled = False
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(302, 2)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(78, gp_ListaSeleccionada)
        Me.tbTipoCambio.TabIndex = 5
        Me.tbTipoCambio.TabStop = False
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbMonedaNacional
        '
        Me.tbMonedaNacional.Enabled = False
        Me.tbMonedaNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMonedaNacional.Location = New System.Drawing.Point(139, 2)
        Me.tbMonedaNacional.Name = "tbMonedaNacional"
        Me.tbMonedaNacional.ReadOnly = True
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, gp_ListaSeleccionada)
        Me.tbMonedaNacional.TabIndex = 3
        Me.tbMonedaNacional.TabStop = False
        Me.tbMonedaNacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTipoCambio
        '
        Me.lblTipoCambio.AutoSize = True
        Me.lblTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoCambio.Location = New System.Drawing.Point(222, 5)
        Me.lblTipoCambio.Name = "lblTipoCambio"
        Me.lblTipoCambio.Size = New System.Drawing.Size(74, 15)
        Me.lblTipoCambio.TabIndex = 2
        Me.lblTipoCambio.Text = "TipoCambio"
        '
        'lblMoneda
        '
        Me.lblMoneda.AutoSize = True
        Me.lblMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoneda.Location = New System.Drawing.Point(4, 5)
        Me.lblMoneda.Name = "lblMoneda"
        Me.lblMoneda.Size = New System.Drawing.Size(105, 15)
        Me.lblMoneda.TabIndex = 0
        Me.lblMoneda.Text = "Moneda Nacional"
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(139, 2)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(78, gp_ListaSeleccionada)
        Me.cmbMoneda.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(gp_Serie, gp_Serie)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTipoDeCambio, Me.cmbTiposDeCambio})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 529)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(935, gp_Cliente)
        Me.ToolStrip1.TabIndex = 110
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnTipoDeCambio
        '
        Me.tsbtnTipoDeCambio.BackColor = System.Drawing.Color.Orange
        Me.tsbtnTipoDeCambio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnTipoDeCambio.Image = CType(resources.GetObject("tsbtnTipoDeCambio.Image"), System.Drawing.Image)
        Me.tsbtnTipoDeCambio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTipoDeCambio.Name = "tsbtnTipoDeCambio"
        Me.tsbtnTipoDeCambio.Size = New System.Drawing.Size(120, gp_IdCompraE)
        Me.tsbtnTipoDeCambio.Text = "Tipo de cambio hoy:"
        '
        'cmbTiposDeCambio
        '
        Me.cmbTiposDeCambio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTiposDeCambio.DropDownWidth = 250
        Me.cmbTiposDeCambio.Name = "cmbTiposDeCambio"
        Me.cmbTiposDeCambio.Size = New System.Drawing.Size(250, gp_Cliente)
        '
        'pnlTotales
        '
        Me.pnlTotales.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTotales.Controls.Add(Me.lblNCantidad)
        Me.pnlTotales.Controls.Add(Me.lblCantidad)
        Me.pnlTotales.Controls.Add(Me.lblMN)
        Me.pnlTotales.Controls.Add(Me.lblME)
        Me.pnlTotales.Controls.Add(Me.lblNTotalAPagarMN)
        Me.pnlTotales.Controls.Add(Me.lblNTotalAPagar)
        Me.pnlTotales.Controls.Add(Me.lblTTotalAPagar)
        Me.pnlTotales.Location = New System.Drawing.Point(323, 460)
        Me.pnlTotales.Name = "pnlTotales"
        Me.pnlTotales.Size = New System.Drawing.Size(517, 48)
        Me.pnlTotales.TabIndex = 116
        '
        'lblNCantidad
        '
        Me.lblNCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCantidad.Location = New System.Drawing.Point(62, gp_IdCompraD)
        Me.lblNCantidad.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNCantidad.Name = "lblNCantidad"
        Me.lblNCantidad.Size = New System.Drawing.Size(90, gp_Serie)
        Me.lblNCantidad.TabIndex = 122
        Me.lblNCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCantidad
        '
        Me.lblCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCantidad.AutoSize = True
        Me.lblCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCantidad.Location = New System.Drawing.Point(3, gp_ClienteNombre)
        Me.lblCantidad.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCantidad.Name = "lblCantidad"
        Me.lblCantidad.Size = New System.Drawing.Size(56, 15)
        Me.lblCantidad.TabIndex = 121
        Me.lblCantidad.Text = "Cantidad"
        '
        'lblMN
        '
        Me.lblMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMN.AutoSize = True
        Me.lblMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMN.Location = New System.Drawing.Point(402, 5)
        Me.lblMN.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMN.Name = "lblMN"
        Me.lblMN.Size = New System.Drawing.Size(33, 15)
        Me.lblMN.TabIndex = 120
        Me.lblMN.Text = "M.N."
        '
        'lblME
        '
        Me.lblME.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblME.AutoSize = True
        Me.lblME.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblME.Location = New System.Drawing.Point(293, 5)
        Me.lblME.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblME.Name = "lblME"
        Me.lblME.Size = New System.Drawing.Size(32, 15)
        Me.lblME.TabIndex = 119
        Me.lblME.Text = "M.E."
        '
        'lblNTotalAPagarMN
        '
        Me.lblNTotalAPagarMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNTotalAPagarMN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNTotalAPagarMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNTotalAPagarMN.Location = New System.Drawing.Point(367, gp_IdCompraD)
        Me.lblNTotalAPagarMN.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNTotalAPagarMN.Name = "lblNTotalAPagarMN"
        Me.lblNTotalAPagarMN.Size = New System.Drawing.Size(104, gp_Serie)
        Me.lblNTotalAPagarMN.TabIndex = 118
        Me.lblNTotalAPagarMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNTotalAPagar
        '
        Me.lblNTotalAPagar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNTotalAPagar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNTotalAPagar.Location = New System.Drawing.Point(259, gp_IdCompraD)
        Me.lblNTotalAPagar.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNTotalAPagar.Name = "lblNTotalAPagar"
        Me.lblNTotalAPagar.Size = New System.Drawing.Size(104, gp_Serie)
        Me.lblNTotalAPagar.TabIndex = 117
        Me.lblNTotalAPagar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTTotalAPagar
        '
        Me.lblTTotalAPagar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTTotalAPagar.AutoSize = True
        Me.lblTTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTotalAPagar.Location = New System.Drawing.Point(174, gp_ClienteNombre)
        Me.lblTTotalAPagar.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTTotalAPagar.Name = "lblTTotalAPagar"
        Me.lblTTotalAPagar.Size = New System.Drawing.Size(79, 15)
        Me.lblTTotalAPagar.TabIndex = 116
        Me.lblTTotalAPagar.Text = "Total a pagar"
        '
        'ucOrdenDeCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlTotales)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.pnlMoneda)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.pnlFechas)
        Me.Controls.Add(Me.chbPorFecha)
        Me.Controls.Add(Me.chbMismoProveedor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.btnBuscarCliente)
        Me.Controls.Add(Me.tbClienteNombre)
        Me.Controls.Add(Me.tbCliente)
        Me.Name = "ucOrdenDeCompra"
        Me.Size = New System.Drawing.Size(935, 554)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvArticulosD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvArticulosA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvArticulosS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlTotales.ResumeLayout(False)
        Me.pnlTotales.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
