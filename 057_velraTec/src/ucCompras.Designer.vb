Partial Class ucCompras
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCompras))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.chbPorFecha = New System.Windows.Forms.CheckBox()
        Me.cmbPagos = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbEstadoRoF = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBorrarDocumento = New System.Windows.Forms.Button()
        Me.cmbTipoDeDocumento = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.dgvCompras = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedorNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDDDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSituacion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvSFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvRemision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOrdenDeCompra = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvFechaSurtido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalSurtido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalSurtidoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPorcDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteDescuentoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestosIncluidos = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvImpTraTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpTraTotalMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCostoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteCompraMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorVentaL0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorVentaMNL0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTSurtidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMDP = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvFDP = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvAnticipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvACredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalPagadoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPlazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAPartirD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPeriodoDeTiempo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEquivalenciaEnDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFlete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFleteMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraEO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlFechas = New System.Windows.Forms.Panel()
        Me.rbtnFechaSurtido = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rbtnFechaCaptura = New System.Windows.Forms.RadioButton()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnIngresarCompra = New System.Windows.Forms.Button()
        Me.tbNombreProveedor = New System.Windows.Forms.TextBox()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.btnPago = New System.Windows.Forms.Button()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlFechas.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(50, 5)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaDesde.TabIndex = 1
        '
        'chbPorFecha
        '
        Me.chbPorFecha.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbPorFecha.AutoSize = True
        Me.chbPorFecha.BackColor = System.Drawing.Color.Orange
        Me.chbPorFecha.Location = New System.Drawing.Point(7, 112)
        Me.chbPorFecha.Name = "chbPorFecha"
        Me.chbPorFecha.Size = New System.Drawing.Size(63, 23)
        Me.chbPorFecha.TabIndex = 12
        Me.chbPorFecha.Text = "Por fecha"
        Me.chbPorFecha.UseVisualStyleBackColor = False
        '
        'cmbPagos
        '
        Me.cmbPagos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPagos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPagos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPagos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPagos.FormattingEnabled = True
        Me.cmbPagos.Items.AddRange(New Object() {"Todos", "No pagados", "Pago parcial", "Pagados"})
        Me.cmbPagos.Location = New System.Drawing.Point(89, 82)
        Me.cmbPagos.Name = "cmbPagos"
        Me.cmbPagos.Size = New System.Drawing.Size(149, 23)
        Me.cmbPagos.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Pagados"
        '
        'cmbEstadoRoF
        '
        Me.cmbEstadoRoF.AutoCompleteCustomSource.AddRange(New String() {"Todo", "Ingresado a existencia", "Por ingresar"})
        Me.cmbEstadoRoF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEstadoRoF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstadoRoF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstadoRoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstadoRoF.FormattingEnabled = True
        Me.cmbEstadoRoF.Items.AddRange(New Object() {"Todo", "Ingresado a existencia", "Por ingresar"})
        Me.cmbEstadoRoF.Location = New System.Drawing.Point(305, 82)
        Me.cmbEstadoRoF.Name = "cmbEstadoRoF"
        Me.cmbEstadoRoF.Size = New System.Drawing.Size(226, 23)
        Me.cmbEstadoRoF.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(241, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 15)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Situación"
        '
        'btnBorrarDocumento
        '
        Me.btnBorrarDocumento.BackgroundImage = CType(resources.GetObject("btnBorrarDocumento.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarDocumento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrarDocumento.Location = New System.Drawing.Point(499, 55)
        Me.btnBorrarDocumento.Name = "btnBorrarDocumento"
        Me.btnBorrarDocumento.Size = New System.Drawing.Size(32, 25)
        Me.btnBorrarDocumento.TabIndex = 7
        Me.btnBorrarDocumento.UseVisualStyleBackColor = True
        '
        'cmbTipoDeDocumento
        '
        Me.cmbTipoDeDocumento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeDocumento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeDocumento.FormattingEnabled = True
        Me.cmbTipoDeDocumento.Location = New System.Drawing.Point(89, 56)
        Me.cmbTipoDeDocumento.Name = "cmbTipoDeDocumento"
        Me.cmbTipoDeDocumento.Size = New System.Drawing.Size(404, 23)
        Me.cmbTipoDeDocumento.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Documento"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(89, 4)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(776, 26)
        Me.tbAlmacenNombre.TabIndex = 1
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Almacen"
        '
        'btnProcesar
        '
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(537, 32)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(71, 73)
        Me.btnProcesar.TabIndex = 14
        Me.btnProcesar.Text = "Buscar"
        Me.btnProcesar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackgroundImage = CType(resources.GetObject("btnEliminar.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminar.Location = New System.Drawing.Point(215, 394)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(69, 55)
        Me.btnEliminar.TabIndex = 20
        Me.btnEliminar.Text = "Borrar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(76, 394)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(69, 55)
        Me.btnModificar.TabIndex = 18
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnAgregar
        '
        Me.btnAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAgregar.BackgroundImage = CType(resources.GetObject("btnAgregar.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAgregar.Location = New System.Drawing.Point(1, 394)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(74, 55)
        Me.btnAgregar.TabIndex = 17
        Me.btnAgregar.Text = "Agregar documento"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'dgvCompras
        '
        Me.dgvCompras.AllowUserToAddRows = False
        Me.dgvCompras.AllowUserToDeleteRows = False
        Me.dgvCompras.AllowUserToOrderColumns = True
        Me.dgvCompras.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCompras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCompras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCompras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCompras.ColumnHeadersHeight = 29
        Me.dgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraE, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvFecha, Me.dgvTDDocumento, Me.dgvTDDDescripcion, Me.dgvSituacion, Me.dgvSFactura, Me.dgvNFactura, Me.dgvRemision, Me.dgvOrdenDeCompra, Me.dgvFechaSurtido, Me.dgvTotalSurtido, Me.dgvTotalSurtidoMN, Me.dgvPorcDescuento, Me.dgvImporteDescuento, Me.dgvImporteDescuentoMN, Me.dgvImpuestosIncluidos, Me.dgvImpTraTotal, Me.dgvImpTraTotalMN, Me.dgvValorTCosto, Me.dgvValorTCostoMN, Me.dgvImporteCompra, Me.dgvImporteCompraMN, Me.dgvValorVentaL0, Me.dgvValorVentaMNL0, Me.dgvPiezasTSurtidas, Me.dgvPiezasTExistencia, Me.dgvMDP, Me.dgvFDP, Me.dgvAnticipo, Me.dgvACredito, Me.dgvTotalPagado, Me.dgvTotalPagadoMN, Me.dgvPlazo, Me.dgvAPartirD, Me.dgvPeriodoDeTiempo, Me.dgvEquivalenciaEnDias, Me.dgvFlete, Me.dgvFleteMN, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvFechaIngreso, Me.dgvUsuarioIngreso, Me.dgvIdCompraEO})
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(1, 145)
        Me.dgvCompras.Name = "dgvCompras"
        Me.dgvCompras.RowHeadersWidth = 51
        Me.dgvCompras.Size = New System.Drawing.Size(891, 243)
        Me.dgvCompras.TabIndex = 16
        '
        'dgvIdCompraE
        '
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.MinimumWidth = 6
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdCompraE.Width = 84
        '
        'dgvProveedor
        '
        Me.dgvProveedor.HeaderText = "Proveedor"
        Me.dgvProveedor.MinimumWidth = 6
        Me.dgvProveedor.Name = "dgvProveedor"
        Me.dgvProveedor.ReadOnly = True
        Me.dgvProveedor.Width = 81
        '
        'dgvProveedorNombre
        '
        Me.dgvProveedorNombre.HeaderText = "Nombre"
        Me.dgvProveedorNombre.MinimumWidth = 6
        Me.dgvProveedorNombre.Name = "dgvProveedorNombre"
        Me.dgvProveedorNombre.ReadOnly = True
        Me.dgvProveedorNombre.Width = 69
        '
        'dgvFecha
        '
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.MinimumWidth = 6
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 62
        '
        'dgvTDDocumento
        '
        Me.dgvTDDocumento.HeaderText = "TDD"
        Me.dgvTDDocumento.MinimumWidth = 6
        Me.dgvTDDocumento.Name = "dgvTDDocumento"
        Me.dgvTDDocumento.ReadOnly = True
        Me.dgvTDDocumento.Width = 55
        '
        'dgvTDDDescripcion
        '
        Me.dgvTDDDescripcion.HeaderText = "Documento"
        Me.dgvTDDDescripcion.MinimumWidth = 6
        Me.dgvTDDDescripcion.Name = "dgvTDDDescripcion"
        Me.dgvTDDDescripcion.ReadOnly = True
        Me.dgvTDDDescripcion.Width = 87
        '
        'dgvSituacion
        '
        Me.dgvSituacion.HeaderText = "Situacion"
        Me.dgvSituacion.MinimumWidth = 6
        Me.dgvSituacion.Name = "dgvSituacion"
        Me.dgvSituacion.ReadOnly = True
        Me.dgvSituacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSituacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvSituacion.Width = 76
        '
        'dgvSFactura
        '
        Me.dgvSFactura.HeaderText = "DFactura"
        Me.dgvSFactura.MinimumWidth = 6
        Me.dgvSFactura.Name = "dgvSFactura"
        Me.dgvSFactura.ReadOnly = True
        Me.dgvSFactura.Width = 76
        '
        'dgvNFactura
        '
        Me.dgvNFactura.HeaderText = "NFactura"
        Me.dgvNFactura.MinimumWidth = 6
        Me.dgvNFactura.Name = "dgvNFactura"
        Me.dgvNFactura.ReadOnly = True
        Me.dgvNFactura.Width = 76
        '
        'dgvRemision
        '
        Me.dgvRemision.HeaderText = "Remision"
        Me.dgvRemision.MinimumWidth = 6
        Me.dgvRemision.Name = "dgvRemision"
        Me.dgvRemision.ReadOnly = True
        Me.dgvRemision.Width = 75
        '
        'dgvOrdenDeCompra
        '
        Me.dgvOrdenDeCompra.HeaderText = "O.D.C."
        Me.dgvOrdenDeCompra.MinimumWidth = 6
        Me.dgvOrdenDeCompra.Name = "dgvOrdenDeCompra"
        Me.dgvOrdenDeCompra.ReadOnly = True
        Me.dgvOrdenDeCompra.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOrdenDeCompra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvOrdenDeCompra.Width = 64
        '
        'dgvFechaSurtido
        '
        Me.dgvFechaSurtido.HeaderText = "FechaSurtido"
        Me.dgvFechaSurtido.MinimumWidth = 6
        Me.dgvFechaSurtido.Name = "dgvFechaSurtido"
        Me.dgvFechaSurtido.ReadOnly = True
        Me.dgvFechaSurtido.Width = 95
        '
        'dgvTotalSurtido
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvTotalSurtido.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTotalSurtido.HeaderText = "TotalSurtido"
        Me.dgvTotalSurtido.MinimumWidth = 6
        Me.dgvTotalSurtido.Name = "dgvTotalSurtido"
        Me.dgvTotalSurtido.ReadOnly = True
        Me.dgvTotalSurtido.Width = 89
        '
        'dgvTotalSurtidoMN
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvTotalSurtidoMN.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvTotalSurtidoMN.HeaderText = "TotalSurtidoMN"
        Me.dgvTotalSurtidoMN.MinimumWidth = 6
        Me.dgvTotalSurtidoMN.Name = "dgvTotalSurtidoMN"
        Me.dgvTotalSurtidoMN.ReadOnly = True
        Me.dgvTotalSurtidoMN.Width = 106
        '
        'dgvPorcDescuento
        '
        Me.dgvPorcDescuento.HeaderText = "% Dcto."
        Me.dgvPorcDescuento.MinimumWidth = 6
        Me.dgvPorcDescuento.Name = "dgvPorcDescuento"
        Me.dgvPorcDescuento.ReadOnly = True
        Me.dgvPorcDescuento.Width = 69
        '
        'dgvImporteDescuento
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvImporteDescuento.DefaultCellStyle = DataGridViewCellStyle28
        Me.dgvImporteDescuento.HeaderText = "ImporteDescuento"
        Me.dgvImporteDescuento.MinimumWidth = 6
        Me.dgvImporteDescuento.Name = "dgvImporteDescuento"
        Me.dgvImporteDescuento.ReadOnly = True
        Me.dgvImporteDescuento.Width = 119
        '
        'dgvImporteDescuentoMN
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvImporteDescuentoMN.DefaultCellStyle = DataGridViewCellStyle30
        Me.dgvImporteDescuentoMN.HeaderText = "ImporteDescuentoMN"
        Me.dgvImporteDescuentoMN.MinimumWidth = 6
        Me.dgvImporteDescuentoMN.Name = "dgvImporteDescuentoMN"
        Me.dgvImporteDescuentoMN.ReadOnly = True
        Me.dgvImporteDescuentoMN.Width = 136
        '
        'dgvImpuestosIncluidos
        '
        Me.dgvImpuestosIncluidos.HeaderText = "ImpuestosIncluidos"
        Me.dgvImpuestosIncluidos.MinimumWidth = 6
        Me.dgvImpuestosIncluidos.Name = "dgvImpuestosIncluidos"
        Me.dgvImpuestosIncluidos.ReadOnly = True
        Me.dgvImpuestosIncluidos.Width = 103
        '
        'dgvImpTraTotal
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvImpTraTotal.DefaultCellStyle = DataGridViewCellStyle29
        Me.dgvImpTraTotal.HeaderText = "Imp.Tra.Total"
        Me.dgvImpTraTotal.MinimumWidth = 6
        Me.dgvImpTraTotal.Name = "dgvImpTraTotal"
        Me.dgvImpTraTotal.ReadOnly = True
        Me.dgvImpTraTotal.Width = 95
        '
        'dgvImpTraTotalMN
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvImpTraTotalMN.DefaultCellStyle = DataGridViewCellStyle31
        Me.dgvImpTraTotalMN.HeaderText = "ImpTraTotalMN"
        Me.dgvImpTraTotalMN.MinimumWidth = 6
        Me.dgvImpTraTotalMN.Name = "dgvImpTraTotalMN"
        Me.dgvImpTraTotalMN.ReadOnly = True
        Me.dgvImpTraTotalMN.Width = 106
        '
        'dgvValorTCosto
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvValorTCosto.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvValorTCosto.HeaderText = "Valor Costo"
        Me.dgvValorTCosto.MinimumWidth = 6
        Me.dgvValorTCosto.Name = "dgvValorTCosto"
        Me.dgvValorTCosto.ReadOnly = True
        Me.dgvValorTCosto.Visible = False
        Me.dgvValorTCosto.Width = 86
        '
        'dgvValorTCostoMN
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.NullValue = "0"
        Me.dgvValorTCostoMN.DefaultCellStyle = DataGridViewCellStyle32
        Me.dgvValorTCostoMN.HeaderText = "Valor Costo MN"
        Me.dgvValorTCostoMN.MinimumWidth = 6
        Me.dgvValorTCostoMN.Name = "dgvValorTCostoMN"
        Me.dgvValorTCostoMN.ReadOnly = True
        Me.dgvValorTCostoMN.Visible = False
        Me.dgvValorTCostoMN.Width = 106
        '
        'dgvImporteCompra
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvImporteCompra.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvImporteCompra.HeaderText = "ImporteCompra"
        Me.dgvImporteCompra.MinimumWidth = 6
        Me.dgvImporteCompra.Name = "dgvImporteCompra"
        Me.dgvImporteCompra.ReadOnly = True
        Me.dgvImporteCompra.Width = 103
        '
        'dgvImporteCompraMN
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvImporteCompraMN.DefaultCellStyle = DataGridViewCellStyle33
        Me.dgvImporteCompraMN.HeaderText = "ImporteCompraMN"
        Me.dgvImporteCompraMN.MinimumWidth = 6
        Me.dgvImporteCompraMN.Name = "dgvImporteCompraMN"
        Me.dgvImporteCompraMN.ReadOnly = True
        Me.dgvImporteCompraMN.Width = 120
        '
        'dgvValorVentaL0
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvValorVentaL0.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvValorVentaL0.HeaderText = "ValorVentaL0"
        Me.dgvValorVentaL0.MinimumWidth = 6
        Me.dgvValorVentaL0.Name = "dgvValorVentaL0"
        Me.dgvValorVentaL0.ReadOnly = True
        Me.dgvValorVentaL0.Width = 96
        '
        'dgvValorVentaMNL0
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvValorVentaMNL0.DefaultCellStyle = DataGridViewCellStyle35
        Me.dgvValorVentaMNL0.HeaderText = "ValorVentaMNL0"
        Me.dgvValorVentaMNL0.MinimumWidth = 6
        Me.dgvValorVentaMNL0.Name = "dgvValorVentaMNL0"
        Me.dgvValorVentaMNL0.ReadOnly = True
        Me.dgvValorVentaMNL0.Width = 113
        '
        'dgvPiezasTSurtidas
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTSurtidas.DefaultCellStyle = DataGridViewCellStyle53
        Me.dgvPiezasTSurtidas.HeaderText = "Piezas Surtidas"
        Me.dgvPiezasTSurtidas.MinimumWidth = 6
        Me.dgvPiezasTSurtidas.Name = "dgvPiezasTSurtidas"
        Me.dgvPiezasTSurtidas.ReadOnly = True
        Me.dgvPiezasTSurtidas.Width = 104
        '
        'dgvPiezasTExistencia
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTExistencia.DefaultCellStyle = DataGridViewCellStyle36
        Me.dgvPiezasTExistencia.HeaderText = "Piezas Existencia"
        Me.dgvPiezasTExistencia.MinimumWidth = 6
        Me.dgvPiezasTExistencia.Name = "dgvPiezasTExistencia"
        Me.dgvPiezasTExistencia.ReadOnly = True
        Me.dgvPiezasTExistencia.Width = 114
        '
        'dgvMDP
        '
        Me.dgvMDP.HeaderText = "M.D.P."
        Me.dgvMDP.MinimumWidth = 6
        Me.dgvMDP.Name = "dgvMDP"
        Me.dgvMDP.ReadOnly = True
        Me.dgvMDP.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMDP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvMDP.Width = 65
        '
        'dgvFDP
        '
        Me.dgvFDP.HeaderText = "F.D.P."
        Me.dgvFDP.MinimumWidth = 6
        Me.dgvFDP.Name = "dgvFDP"
        Me.dgvFDP.ReadOnly = True
        Me.dgvFDP.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFDP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvFDP.Width = 62
        '
        'dgvAnticipo
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.NullValue = "0"
        Me.dgvAnticipo.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvAnticipo.HeaderText = "Anticipo"
        Me.dgvAnticipo.MinimumWidth = 6
        Me.dgvAnticipo.Name = "dgvAnticipo"
        Me.dgvAnticipo.ReadOnly = True
        Me.dgvAnticipo.Visible = False
        Me.dgvAnticipo.Width = 70
        '
        'dgvACredito
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.NullValue = "0"
        Me.dgvACredito.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvACredito.HeaderText = "A Crédito"
        Me.dgvACredito.MinimumWidth = 6
        Me.dgvACredito.Name = "dgvACredito"
        Me.dgvACredito.ReadOnly = True
        Me.dgvACredito.Width = 75
        '
        'dgvTotalPagado
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.NullValue = "0"
        Me.dgvTotalPagado.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvTotalPagado.HeaderText = "Total pagado"
        Me.dgvTotalPagado.MinimumWidth = 6
        Me.dgvTotalPagado.Name = "dgvTotalPagado"
        Me.dgvTotalPagado.ReadOnly = True
        Me.dgvTotalPagado.Width = 95
        '
        'dgvTotalPagadoMN
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvTotalPagadoMN.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvTotalPagadoMN.HeaderText = "TotalPagadoMN"
        Me.dgvTotalPagadoMN.MinimumWidth = 6
        Me.dgvTotalPagadoMN.Name = "dgvTotalPagadoMN"
        Me.dgvTotalPagadoMN.ReadOnly = True
        Me.dgvTotalPagadoMN.Width = 110
        '
        'dgvPlazo
        '
        Me.dgvPlazo.HeaderText = "Plazo"
        Me.dgvPlazo.MinimumWidth = 6
        Me.dgvPlazo.Name = "dgvPlazo"
        Me.dgvPlazo.ReadOnly = True
        Me.dgvPlazo.Width = 58
        '
        'dgvAPartirD
        '
        Me.dgvAPartirD.HeaderText = " A Partir De"
        Me.dgvAPartirD.MinimumWidth = 6
        Me.dgvAPartirD.Name = "dgvAPartirD"
        Me.dgvAPartirD.ReadOnly = True
        Me.dgvAPartirD.Width = 86
        '
        'dgvPeriodoDeTiempo
        '
        Me.dgvPeriodoDeTiempo.HeaderText = "Periodo de tiempo"
        Me.dgvPeriodoDeTiempo.MinimumWidth = 6
        Me.dgvPeriodoDeTiempo.Name = "dgvPeriodoDeTiempo"
        Me.dgvPeriodoDeTiempo.ReadOnly = True
        Me.dgvPeriodoDeTiempo.Width = 117
        '
        'dgvEquivalenciaEnDias
        '
        Me.dgvEquivalenciaEnDias.HeaderText = "Equivalencia en dias"
        Me.dgvEquivalenciaEnDias.MinimumWidth = 6
        Me.dgvEquivalenciaEnDias.Name = "dgvEquivalenciaEnDias"
        Me.dgvEquivalenciaEnDias.ReadOnly = True
        Me.dgvEquivalenciaEnDias.Width = 130
        '
        'dgvFlete
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvFlete.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvFlete.HeaderText = "Flete"
        Me.dgvFlete.MinimumWidth = 6
        Me.dgvFlete.Name = "dgvFlete"
        Me.dgvFlete.ReadOnly = True
        Me.dgvFlete.Width = 55
        '
        'dgvFleteMN
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvFleteMN.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvFleteMN.HeaderText = "FleteMN"
        Me.dgvFleteMN.MinimumWidth = 6
        Me.dgvFleteMN.Name = "dgvFleteMN"
        Me.dgvFleteMN.ReadOnly = True
        Me.dgvFleteMN.Width = 72
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.MinimumWidth = 6
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 71
        '
        'dgvTipoDeCambio
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.NullValue = "0"
        Me.dgvTipoDeCambio.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvTipoDeCambio.HeaderText = "T.D.C."
        Me.dgvTipoDeCambio.MinimumWidth = 6
        Me.dgvTipoDeCambio.Name = "dgvTipoDeCambio"
        Me.dgvTipoDeCambio.ReadOnly = True
        Me.dgvTipoDeCambio.Width = 63
        '
        'dgvFechaIngreso
        '
        Me.dgvFechaIngreso.HeaderText = "Fecha Ingreso"
        Me.dgvFechaIngreso.MinimumWidth = 6
        Me.dgvFechaIngreso.Name = "dgvFechaIngreso"
        Me.dgvFechaIngreso.ReadOnly = True
        '
        'dgvUsuarioIngreso
        '
        Me.dgvUsuarioIngreso.HeaderText = "Usuario Ingreso"
        Me.dgvUsuarioIngreso.MinimumWidth = 6
        Me.dgvUsuarioIngreso.Name = "dgvUsuarioIngreso"
        Me.dgvUsuarioIngreso.ReadOnly = True
        Me.dgvUsuarioIngreso.Width = 106
        '
        'dgvIdCompraEO
        '
        Me.dgvIdCompraEO.HeaderText = "IdCompraEO"
        Me.dgvIdCompraEO.MinimumWidth = 6
        Me.dgvIdCompraEO.Name = "dgvIdCompraEO"
        Me.dgvIdCompraEO.ReadOnly = True
        Me.dgvIdCompraEO.Width = 92
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbPaginas)
        Me.GroupBox1.Controls.Add(Me.tbPagina)
        Me.GroupBox1.Controls.Add(Me.btnFinal)
        Me.GroupBox1.Controls.Add(Me.btnAdelante)
        Me.GroupBox1.Controls.Add(Me.btnAtras)
        Me.GroupBox1.Controls.Add(Me.btnInicio)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(613, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 50)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(156, 12)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 29)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(73, 12)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 29)
        Me.tbPagina.TabIndex = 2
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(243, 9)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(33, 35)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(207, 9)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(33, 35)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(38, 9)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(33, 35)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(5, 9)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(33, 35)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(122, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFechas
        '
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.rbtnFechaSurtido)
        Me.pnlFechas.Controls.Add(Me.Label7)
        Me.pnlFechas.Controls.Add(Me.rbtnFechaCaptura)
        Me.pnlFechas.Controls.Add(Me.dtpFechaHasta)
        Me.pnlFechas.Controls.Add(Me.Label1)
        Me.pnlFechas.Controls.Add(Me.dtpFechaDesde)
        Me.pnlFechas.Location = New System.Drawing.Point(90, 108)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(518, 31)
        Me.pnlFechas.TabIndex = 13
        '
        'rbtnFechaSurtido
        '
        Me.rbtnFechaSurtido.AutoSize = True
        Me.rbtnFechaSurtido.Location = New System.Drawing.Point(422, 6)
        Me.rbtnFechaSurtido.Name = "rbtnFechaSurtido"
        Me.rbtnFechaSurtido.Size = New System.Drawing.Size(89, 17)
        Me.rbtnFechaSurtido.TabIndex = 5
        Me.rbtnFechaSurtido.TabStop = True
        Me.rbtnFechaSurtido.Text = "Fecha surtido"
        Me.rbtnFechaSurtido.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(155, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Hasta"
        '
        'rbtnFechaCaptura
        '
        Me.rbtnFechaCaptura.AutoSize = True
        Me.rbtnFechaCaptura.Location = New System.Drawing.Point(322, 6)
        Me.rbtnFechaCaptura.Name = "rbtnFechaCaptura"
        Me.rbtnFechaCaptura.Size = New System.Drawing.Size(94, 17)
        Me.rbtnFechaCaptura.TabIndex = 4
        Me.rbtnFechaCaptura.TabStop = True
        Me.rbtnFechaCaptura.Text = "Fecha captura"
        Me.rbtnFechaCaptura.UseVisualStyleBackColor = True
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(197, 5)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaHasta.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Desde"
        '
        'btnIngresarCompra
        '
        Me.btnIngresarCompra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnIngresarCompra.BackgroundImage = CType(resources.GetObject("btnIngresarCompra.BackgroundImage"), System.Drawing.Image)
        Me.btnIngresarCompra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIngresarCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIngresarCompra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnIngresarCompra.Location = New System.Drawing.Point(285, 394)
        Me.btnIngresarCompra.Name = "btnIngresarCompra"
        Me.btnIngresarCompra.Size = New System.Drawing.Size(69, 55)
        Me.btnIngresarCompra.TabIndex = 21
        Me.btnIngresarCompra.Text = "Ingresar"
        Me.btnIngresarCompra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIngresarCompra.UseVisualStyleBackColor = True
        '
        'tbNombreProveedor
        '
        Me.tbNombreProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNombreProveedor.Location = New System.Drawing.Point(142, 32)
        Me.tbNombreProveedor.Name = "tbNombreProveedor"
        Me.tbNombreProveedor.ReadOnly = True
        Me.tbNombreProveedor.Size = New System.Drawing.Size(389, 21)
        Me.tbNombreProveedor.TabIndex = 4
        Me.tbNombreProveedor.TabStop = False
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(89, 32)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(50, 21)
        Me.tbProveedor.TabIndex = 3
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(7, 32)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(75, 23)
        Me.btnBuscarProveedor.TabIndex = 2
        Me.btnBuscarProveedor.Text = "Proveedor"
        Me.btnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarProveedor.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 450)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(898, 22)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Gold
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(70, 17)
        Me.ToolStripStatusLabel1.Text = "Por Ingresar"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.LightGreen
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(64, 17)
        Me.ToolStripStatusLabel2.Text = "Ingresados"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Green
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.Gold
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(47, 17)
        Me.ToolStripStatusLabel3.Text = "Pagado"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(72, 17)
        Me.ToolStripStatusLabel4.Text = "Pago parcial"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BackColor = System.Drawing.Color.Orange
        Me.ToolStripStatusLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(49, 17)
        Me.ToolStripStatusLabel5.Text = "Vencido"
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(145, 394)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(69, 55)
        Me.btnConsultar.TabIndex = 19
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(869, 4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 80
        Me.pbVideoTutorial.TabStop = False
        '
        'btnPago
        '
        Me.btnPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPago.BackgroundImage = CType(resources.GetObject("btnPago.BackgroundImage"), System.Drawing.Image)
        Me.btnPago.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPago.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPago.Location = New System.Drawing.Point(357, 394)
        Me.btnPago.Name = "btnPago"
        Me.btnPago.Size = New System.Drawing.Size(69, 55)
        Me.btnPago.TabIndex = 81
        Me.btnPago.Text = "Pago"
        Me.btnPago.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPago.UseVisualStyleBackColor = True
        '
        'ucCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnPago)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnBuscarProveedor)
        Me.Controls.Add(Me.tbNombreProveedor)
        Me.Controls.Add(Me.tbProveedor)
        Me.Controls.Add(Me.btnIngresarCompra)
        Me.Controls.Add(Me.pnlFechas)
        Me.Controls.Add(Me.chbPorFecha)
        Me.Controls.Add(Me.cmbPagos)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbEstadoRoF)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnBorrarDocumento)
        Me.Controls.Add(Me.cmbTipoDeDocumento)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnProcesar)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnAgregar)
        Me.Controls.Add(Me.dgvCompras)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucCompras"
        Me.Size = New System.Drawing.Size(898, 472)
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
