<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAgregarDevolucionTP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAgregarDevolucionTP))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.tbNombreProveedor = New System.Windows.Forms.TextBox()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chbUsarFolios = New System.Windows.Forms.CheckBox()
        Me.chbUsarFechas = New System.Windows.Forms.CheckBox()
        Me.tbFolioHasta = New System.Windows.Forms.TextBox()
        Me.tbFolioDesde = New System.Windows.Forms.TextBox()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.gbPaginar = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnDevolucionP = New System.Windows.Forms.Button()
        Me.btnDevolucionT = New System.Windows.Forms.Button()
        Me.dgvCompras = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompra = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedorNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacenNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDDDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvRemision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOrdenDeCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaSurtido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalSurtido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAnticipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvACredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPorcDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPlazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPeriodoDeTiempo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTSurtidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTDProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTVendidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTDCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTAInventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTRInventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTMerma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTApartado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCostoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCostoME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAPartirD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEquivalenciaEnDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraEO = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvIdCompraDO = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.gbPaginar.SuspendLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(3, 31)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(75, 23)
        Me.btnBuscarProveedor.TabIndex = 34
        Me.btnBuscarProveedor.Text = "Proveedor"
        Me.btnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarProveedor.UseVisualStyleBackColor = False
        '
        'tbNombreProveedor
        '
        Me.tbNombreProveedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbNombreProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNombreProveedor.Location = New System.Drawing.Point(138, 32)
        Me.tbNombreProveedor.Name = "tbNombreProveedor"
        Me.tbNombreProveedor.Size = New System.Drawing.Size(539, 21)
        Me.tbNombreProveedor.TabIndex = 36
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(85, 32)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(50, 21)
        Me.tbProveedor.TabIndex = 35
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(333, 56)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(61, 63)
        Me.btnBuscar.TabIndex = 38
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chbUsarFolios)
        Me.GroupBox1.Controls.Add(Me.chbUsarFechas)
        Me.GroupBox1.Controls.Add(Me.tbFolioHasta)
        Me.GroupBox1.Controls.Add(Me.tbFolioDesde)
        Me.GroupBox1.Controls.Add(Me.dtpFechaDesde)
        Me.GroupBox1.Controls.Add(Me.dtpFechaHasta)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(326, 63)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selección"
        '
        'chbUsarFolios
        '
        Me.chbUsarFolios.AutoSize = True
        Me.chbUsarFolios.Location = New System.Drawing.Point(6, 38)
        Me.chbUsarFolios.Name = "chbUsarFolios"
        Me.chbUsarFolios.Size = New System.Drawing.Size(75, 17)
        Me.chbUsarFolios.TabIndex = 8
        Me.chbUsarFolios.Text = "Usar folios"
        Me.chbUsarFolios.UseVisualStyleBackColor = True
        '
        'chbUsarFechas
        '
        Me.chbUsarFechas.AutoSize = True
        Me.chbUsarFechas.Checked = True
        Me.chbUsarFechas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbUsarFechas.Location = New System.Drawing.Point(6, 15)
        Me.chbUsarFechas.Name = "chbUsarFechas"
        Me.chbUsarFechas.Size = New System.Drawing.Size(83, 17)
        Me.chbUsarFechas.TabIndex = 7
        Me.chbUsarFechas.Text = "Usar fechas"
        Me.chbUsarFechas.UseVisualStyleBackColor = True
        '
        'tbFolioHasta
        '
        Me.tbFolioHasta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbFolioHasta.Enabled = False
        Me.tbFolioHasta.Location = New System.Drawing.Point(224, 36)
        Me.tbFolioHasta.MaxLength = 6
        Me.tbFolioHasta.Name = "tbFolioHasta"
        Me.tbFolioHasta.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbFolioHasta.Size = New System.Drawing.Size(96, 20)
        Me.tbFolioHasta.TabIndex = 6
        Me.tbFolioHasta.Text = "0"
        '
        'tbFolioDesde
        '
        Me.tbFolioDesde.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbFolioDesde.Enabled = False
        Me.tbFolioDesde.Location = New System.Drawing.Point(124, 36)
        Me.tbFolioDesde.MaxLength = 6
        Me.tbFolioDesde.Name = "tbFolioDesde"
        Me.tbFolioDesde.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbFolioDesde.Size = New System.Drawing.Size(96, 20)
        Me.tbFolioDesde.TabIndex = 5
        Me.tbFolioDesde.Text = "0"
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(124, 13)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(96, 20)
        Me.dtpFechaDesde.TabIndex = 2
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(224, 13)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(96, 20)
        Me.dtpFechaHasta.TabIndex = 3
        '
        'gbPaginar
        '
        Me.gbPaginar.Controls.Add(Me.tbPaginas)
        Me.gbPaginar.Controls.Add(Me.tbPagina)
        Me.gbPaginar.Controls.Add(Me.btnFinal)
        Me.gbPaginar.Controls.Add(Me.btnAdelante)
        Me.gbPaginar.Controls.Add(Me.btnAtras)
        Me.gbPaginar.Controls.Add(Me.btnInicio)
        Me.gbPaginar.Controls.Add(Me.Label3)
        Me.gbPaginar.Location = New System.Drawing.Point(400, 73)
        Me.gbPaginar.Name = "gbPaginar"
        Me.gbPaginar.Size = New System.Drawing.Size(267, 46)
        Me.gbPaginar.TabIndex = 39
        Me.gbPaginar.TabStop = False
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(143, 15)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 20)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(73, 15)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 20)
        Me.tbPagina.TabIndex = 2
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(230, 9)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(33, 33)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(194, 8)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(33, 34)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(38, 8)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(33, 34)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(5, 8)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(33, 34)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(122, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "de"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDevolucionP
        '
        Me.btnDevolucionP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDevolucionP.BackgroundImage = CType(resources.GetObject("btnDevolucionP.BackgroundImage"), System.Drawing.Image)
        Me.btnDevolucionP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDevolucionP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDevolucionP.Location = New System.Drawing.Point(72, 474)
        Me.btnDevolucionP.Name = "btnDevolucionP"
        Me.btnDevolucionP.Size = New System.Drawing.Size(69, 55)
        Me.btnDevolucionP.TabIndex = 41
        Me.btnDevolucionP.Text = "Devolucion Parcial"
        Me.btnDevolucionP.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDevolucionP.UseVisualStyleBackColor = True
        '
        'btnDevolucionT
        '
        Me.btnDevolucionT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDevolucionT.BackgroundImage = CType(resources.GetObject("btnDevolucionT.BackgroundImage"), System.Drawing.Image)
        Me.btnDevolucionT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDevolucionT.Location = New System.Drawing.Point(3, 474)
        Me.btnDevolucionT.Name = "btnDevolucionT"
        Me.btnDevolucionT.Size = New System.Drawing.Size(69, 55)
        Me.btnDevolucionT.TabIndex = 40
        Me.btnDevolucionT.Text = "Devolucion Total"
        Me.btnDevolucionT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDevolucionT.UseVisualStyleBackColor = True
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
        Me.dgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompra, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvFecha, Me.dgvAlmacen, Me.dgvAlmacenNombre, Me.dgvTDDocumento, Me.dgvTDDDescripcion, Me.dgvSFactura, Me.dgvNFactura, Me.dgvRemision, Me.dgvOrdenDeCompra, Me.dgvFechaPedido, Me.dgvFechaSurtido, Me.dgvTotalPedido, Me.dgvTotalSurtido, Me.dgvAnticipo, Me.dgvACredito, Me.dgvTotalPagado, Me.dgvPorcDescuento, Me.dgvDescuento, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvPlazo, Me.dgvPeriodoDeTiempo, Me.dgvPiezasTSurtidas, Me.dgvPiezasTDProveedor, Me.dgvPiezasTVendidas, Me.dgvPiezasTDCliente, Me.dgvPiezasTAInventario, Me.dgvPiezasTRInventario, Me.dgvPiezasTMerma, Me.dgvPiezasTExistencia, Me.dgvPiezasTApartado, Me.dgvValorTCostoMN, Me.dgvValorTCostoME, Me.dgvSituacion, Me.dgvUsuarioIngreso, Me.dgvFechaIngreso, Me.dgvAPartirD, Me.dgvEquivalenciaEnDias, Me.dgvIdCompraEO, Me.dgvIdCompraDO})
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(3, 125)
        Me.dgvCompras.Name = "dgvCompras"
        Me.dgvCompras.Size = New System.Drawing.Size(674, 343)
        Me.dgvCompras.TabIndex = 42
        '
        'dgvIdCompra
        '
        Me.dgvIdCompra.HeaderText = "Id Compra"
        Me.dgvIdCompra.Name = "dgvIdCompra"
        Me.dgvIdCompra.ReadOnly = True
        Me.dgvIdCompra.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdCompra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdCompra.Width = 80
        '
        'dgvProveedor
        '
        Me.dgvProveedor.HeaderText = "Proveedor"
        Me.dgvProveedor.Name = "dgvProveedor"
        Me.dgvProveedor.ReadOnly = True
        Me.dgvProveedor.Width = 81
        '
        'dgvProveedorNombre
        '
        Me.dgvProveedorNombre.HeaderText = "Nombre"
        Me.dgvProveedorNombre.Name = "dgvProveedorNombre"
        Me.dgvProveedorNombre.ReadOnly = True
        Me.dgvProveedorNombre.Width = 69
        '
        'dgvFecha
        '
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 62
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 73
        '
        'dgvAlmacenNombre
        '
        Me.dgvAlmacenNombre.HeaderText = "Almacen nombre"
        Me.dgvAlmacenNombre.Name = "dgvAlmacenNombre"
        Me.dgvAlmacenNombre.ReadOnly = True
        Me.dgvAlmacenNombre.Width = 111
        '
        'dgvTDDocumento
        '
        Me.dgvTDDocumento.HeaderText = "TDD"
        Me.dgvTDDocumento.Name = "dgvTDDocumento"
        Me.dgvTDDocumento.ReadOnly = True
        Me.dgvTDDocumento.Width = 55
        '
        'dgvTDDDescripcion
        '
        Me.dgvTDDDescripcion.HeaderText = "Documento"
        Me.dgvTDDDescripcion.Name = "dgvTDDDescripcion"
        Me.dgvTDDDescripcion.ReadOnly = True
        Me.dgvTDDDescripcion.Width = 87
        '
        'dgvSFactura
        '
        Me.dgvSFactura.HeaderText = "Serie Factura"
        Me.dgvSFactura.Name = "dgvSFactura"
        Me.dgvSFactura.ReadOnly = True
        Me.dgvSFactura.Width = 95
        '
        'dgvNFactura
        '
        Me.dgvNFactura.HeaderText = "Numero Factura"
        Me.dgvNFactura.Name = "dgvNFactura"
        Me.dgvNFactura.ReadOnly = True
        Me.dgvNFactura.Width = 108
        '
        'dgvRemision
        '
        Me.dgvRemision.HeaderText = "Remision"
        Me.dgvRemision.Name = "dgvRemision"
        Me.dgvRemision.ReadOnly = True
        Me.dgvRemision.Width = 75
        '
        'dgvOrdenDeCompra
        '
        Me.dgvOrdenDeCompra.HeaderText = "O.D.C."
        Me.dgvOrdenDeCompra.Name = "dgvOrdenDeCompra"
        Me.dgvOrdenDeCompra.ReadOnly = True
        Me.dgvOrdenDeCompra.Width = 64
        '
        'dgvFechaPedido
        '
        Me.dgvFechaPedido.HeaderText = "Fecha Pedido"
        Me.dgvFechaPedido.Name = "dgvFechaPedido"
        Me.dgvFechaPedido.ReadOnly = True
        Me.dgvFechaPedido.Width = 98
        '
        'dgvFechaSurtido
        '
        Me.dgvFechaSurtido.HeaderText = "Fecha surtido"
        Me.dgvFechaSurtido.Name = "dgvFechaSurtido"
        Me.dgvFechaSurtido.ReadOnly = True
        Me.dgvFechaSurtido.Width = 96
        '
        'dgvTotalPedido
        '
        Me.dgvTotalPedido.HeaderText = "Total pedido"
        Me.dgvTotalPedido.Name = "dgvTotalPedido"
        Me.dgvTotalPedido.ReadOnly = True
        Me.dgvTotalPedido.Width = 91
        '
        'dgvTotalSurtido
        '
        Me.dgvTotalSurtido.HeaderText = "Total Surtido"
        Me.dgvTotalSurtido.Name = "dgvTotalSurtido"
        Me.dgvTotalSurtido.ReadOnly = True
        Me.dgvTotalSurtido.Width = 92
        '
        'dgvAnticipo
        '
        Me.dgvAnticipo.HeaderText = "Anticipo"
        Me.dgvAnticipo.Name = "dgvAnticipo"
        Me.dgvAnticipo.ReadOnly = True
        Me.dgvAnticipo.Width = 70
        '
        'dgvACredito
        '
        Me.dgvACredito.HeaderText = "A Crédito"
        Me.dgvACredito.Name = "dgvACredito"
        Me.dgvACredito.ReadOnly = True
        Me.dgvACredito.Width = 75
        '
        'dgvTotalPagado
        '
        Me.dgvTotalPagado.HeaderText = "Total pagado"
        Me.dgvTotalPagado.Name = "dgvTotalPagado"
        Me.dgvTotalPagado.ReadOnly = True
        Me.dgvTotalPagado.Width = 95
        '
        'dgvPorcDescuento
        '
        Me.dgvPorcDescuento.HeaderText = "% Dcto."
        Me.dgvPorcDescuento.Name = "dgvPorcDescuento"
        Me.dgvPorcDescuento.ReadOnly = True
        Me.dgvPorcDescuento.Width = 69
        '
        'dgvDescuento
        '
        Me.dgvDescuento.HeaderText = "$ Dcto."
        Me.dgvDescuento.Name = "dgvDescuento"
        Me.dgvDescuento.ReadOnly = True
        Me.dgvDescuento.Width = 67
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 71
        '
        'dgvTipoDeCambio
        '
        Me.dgvTipoDeCambio.HeaderText = "T.D.C."
        Me.dgvTipoDeCambio.Name = "dgvTipoDeCambio"
        Me.dgvTipoDeCambio.ReadOnly = True
        Me.dgvTipoDeCambio.Width = 63
        '
        'dgvPlazo
        '
        Me.dgvPlazo.HeaderText = "Plazo"
        Me.dgvPlazo.Name = "dgvPlazo"
        Me.dgvPlazo.ReadOnly = True
        Me.dgvPlazo.Width = 58
        '
        'dgvPeriodoDeTiempo
        '
        Me.dgvPeriodoDeTiempo.HeaderText = "Periodo de tiempo"
        Me.dgvPeriodoDeTiempo.Name = "dgvPeriodoDeTiempo"
        Me.dgvPeriodoDeTiempo.ReadOnly = True
        Me.dgvPeriodoDeTiempo.Width = 117
        '
        'dgvPiezasTSurtidas
        '
        Me.dgvPiezasTSurtidas.HeaderText = "Piezas Surtidas"
        Me.dgvPiezasTSurtidas.Name = "dgvPiezasTSurtidas"
        Me.dgvPiezasTSurtidas.ReadOnly = True
        Me.dgvPiezasTSurtidas.Width = 104
        '
        'dgvPiezasTDProveedor
        '
        Me.dgvPiezasTDProveedor.HeaderText = "Piezas Dev. Proveedor"
        Me.dgvPiezasTDProveedor.Name = "dgvPiezasTDProveedor"
        Me.dgvPiezasTDProveedor.ReadOnly = True
        Me.dgvPiezasTDProveedor.Width = 141
        '
        'dgvPiezasTVendidas
        '
        Me.dgvPiezasTVendidas.HeaderText = "Piezas Vendidas"
        Me.dgvPiezasTVendidas.Name = "dgvPiezasTVendidas"
        Me.dgvPiezasTVendidas.ReadOnly = True
        Me.dgvPiezasTVendidas.Width = 110
        '
        'dgvPiezasTDCliente
        '
        Me.dgvPiezasTDCliente.HeaderText = "Piezas Dev. Cliente"
        Me.dgvPiezasTDCliente.Name = "dgvPiezasTDCliente"
        Me.dgvPiezasTDCliente.ReadOnly = True
        Me.dgvPiezasTDCliente.Width = 124
        '
        'dgvPiezasTAInventario
        '
        Me.dgvPiezasTAInventario.HeaderText = "Piezas Agr. Inventario"
        Me.dgvPiezasTAInventario.Name = "dgvPiezasTAInventario"
        Me.dgvPiezasTAInventario.ReadOnly = True
        Me.dgvPiezasTAInventario.Width = 135
        '
        'dgvPiezasTRInventario
        '
        Me.dgvPiezasTRInventario.HeaderText = "Piezas Res. Inventario"
        Me.dgvPiezasTRInventario.Name = "dgvPiezasTRInventario"
        Me.dgvPiezasTRInventario.ReadOnly = True
        Me.dgvPiezasTRInventario.Width = 138
        '
        'dgvPiezasTMerma
        '
        Me.dgvPiezasTMerma.HeaderText = "Piezas Merma"
        Me.dgvPiezasTMerma.Name = "dgvPiezasTMerma"
        Me.dgvPiezasTMerma.ReadOnly = True
        Me.dgvPiezasTMerma.Width = 98
        '
        'dgvPiezasTExistencia
        '
        Me.dgvPiezasTExistencia.HeaderText = "Piezas Existencia"
        Me.dgvPiezasTExistencia.Name = "dgvPiezasTExistencia"
        Me.dgvPiezasTExistencia.ReadOnly = True
        Me.dgvPiezasTExistencia.Width = 114
        '
        'dgvPiezasTApartado
        '
        Me.dgvPiezasTApartado.HeaderText = "Piezas Apartado"
        Me.dgvPiezasTApartado.Name = "dgvPiezasTApartado"
        Me.dgvPiezasTApartado.ReadOnly = True
        Me.dgvPiezasTApartado.Width = 109
        '
        'dgvValorTCostoMN
        '
        Me.dgvValorTCostoMN.HeaderText = "Valor Costo MN"
        Me.dgvValorTCostoMN.Name = "dgvValorTCostoMN"
        Me.dgvValorTCostoMN.ReadOnly = True
        Me.dgvValorTCostoMN.Width = 106
        '
        'dgvValorTCostoME
        '
        Me.dgvValorTCostoME.HeaderText = "Valor Costo ME"
        Me.dgvValorTCostoME.Name = "dgvValorTCostoME"
        Me.dgvValorTCostoME.ReadOnly = True
        Me.dgvValorTCostoME.Width = 105
        '
        'dgvSituacion
        '
        Me.dgvSituacion.HeaderText = "Situacion"
        Me.dgvSituacion.Name = "dgvSituacion"
        Me.dgvSituacion.ReadOnly = True
        Me.dgvSituacion.Width = 76
        '
        'dgvUsuarioIngreso
        '
        Me.dgvUsuarioIngreso.HeaderText = "Usuario Ingreso"
        Me.dgvUsuarioIngreso.Name = "dgvUsuarioIngreso"
        Me.dgvUsuarioIngreso.ReadOnly = True
        Me.dgvUsuarioIngreso.Width = 106
        '
        'dgvFechaIngreso
        '
        Me.dgvFechaIngreso.HeaderText = "Fecha Ingreso"
        Me.dgvFechaIngreso.Name = "dgvFechaIngreso"
        Me.dgvFechaIngreso.ReadOnly = True
        '
        'dgvAPartirD
        '
        Me.dgvAPartirD.HeaderText = " A Partir De"
        Me.dgvAPartirD.Name = "dgvAPartirD"
        Me.dgvAPartirD.ReadOnly = True
        Me.dgvAPartirD.Width = 86
        '
        'dgvEquivalenciaEnDias
        '
        Me.dgvEquivalenciaEnDias.HeaderText = "Equivalencia en dias"
        Me.dgvEquivalenciaEnDias.Name = "dgvEquivalenciaEnDias"
        Me.dgvEquivalenciaEnDias.ReadOnly = True
        Me.dgvEquivalenciaEnDias.Width = 130
        '
        'dgvIdCompraEO
        '
        Me.dgvIdCompraEO.HeaderText = "IdCompraEO"
        Me.dgvIdCompraEO.Name = "dgvIdCompraEO"
        Me.dgvIdCompraEO.ReadOnly = True
        Me.dgvIdCompraEO.Width = 73
        '
        'dgvIdCompraDO
        '
        Me.dgvIdCompraDO.HeaderText = "IdCompraDO"
        Me.dgvIdCompraDO.Name = "dgvIdCompraDO"
        Me.dgvIdCompraDO.ReadOnly = True
        Me.dgvIdCompraDO.Width = 74
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(85, 3)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(592, 26)
        Me.tbAlmacenNombre.TabIndex = 44
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 20)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Almacen"
        '
        'ucAgregarDevolucionTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvCompras)
        Me.Controls.Add(Me.btnDevolucionP)
        Me.Controls.Add(Me.btnDevolucionT)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbPaginar)
        Me.Controls.Add(Me.btnBuscarProveedor)
        Me.Controls.Add(Me.tbNombreProveedor)
        Me.Controls.Add(Me.tbProveedor)
        Me.Name = "ucAgregarDevolucionTP"
        Me.Size = New System.Drawing.Size(680, 533)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbPaginar.ResumeLayout(False)
        Me.gbPaginar.PerformLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBuscarProveedor As System.Windows.Forms.Button
    Friend WithEvents tbNombreProveedor As System.Windows.Forms.TextBox
    Friend WithEvents tbProveedor As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chbUsarFolios As System.Windows.Forms.CheckBox
    Friend WithEvents chbUsarFechas As System.Windows.Forms.CheckBox
    Friend WithEvents tbFolioHasta As System.Windows.Forms.TextBox
    Friend WithEvents tbFolioDesde As System.Windows.Forms.TextBox
    Friend WithEvents dtpFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents gbPaginar As System.Windows.Forms.GroupBox
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDevolucionP As System.Windows.Forms.Button
    Friend WithEvents btnDevolucionT As System.Windows.Forms.Button
    Friend WithEvents dgvCompras As System.Windows.Forms.DataGridView
    Friend WithEvents dgvIdCompra As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedorNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacenNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTDDocumento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTDDDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvRemision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOrdenDeCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaPedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaSurtido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalPedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalSurtido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAnticipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvACredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalPagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPorcDescuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPlazo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPeriodoDeTiempo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTSurtidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTDProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTVendidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTDCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTAInventario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTRInventario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTMerma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTExistencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTApartado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCostoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCostoME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSituacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAPartirD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEquivalenciaEnDias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraEO As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvIdCompraDO As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
