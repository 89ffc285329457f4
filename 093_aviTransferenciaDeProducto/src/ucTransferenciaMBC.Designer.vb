<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTransferenciaMBC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTransferenciaMBC))
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle93 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle94 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbImporteSeleccionado = New System.Windows.Forms.TextBox()
        Me.tbCantidad = New System.Windows.Forms.TextBox()
        Me.lblCantidad = New System.Windows.Forms.Label()
        Me.tbArticulos = New System.Windows.Forms.TextBox()
        Me.lblArticulos = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvCompras = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedorNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacenReceptor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.dgvPiezasTExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTApartado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCostoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCostoME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAPartirD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEquivalenciaEnDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraEO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.lblProductosParaEnvio = New System.Windows.Forms.Label()
        Me.dgvProductosPE = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSecuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPresentacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvContenido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblProductosSeleccionados = New System.Windows.Forms.Label()
        Me.dgvProductosSEL = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompraES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSecuenciaS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidadS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProductoS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcionS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPresentacionS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvContenidoS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveUnidadS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUnidadS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitarioS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescuentoS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpRetS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpTraS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrarS = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblIdTraspaso = New System.Windows.Forms.Label()
        Me.tbIdTraspasoE = New System.Windows.Forms.TextBox()
        Me.lblTipoDeDocumento = New System.Windows.Forms.Label()
        Me.lblImporteSeleccionado = New System.Windows.Forms.Label()
        Me.tbTipoDeDocumentoDescripcion = New System.Windows.Forms.TextBox()
        Me.tbTipoDeDocumento = New System.Windows.Forms.TextBox()
        Me.tbFecha = New System.Windows.Forms.TextBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvProductosPE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProductosSEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbImporteSeleccionado
        '
        Me.tbImporteSeleccionado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbImporteSeleccionado.Location = New System.Drawing.Point(521, 486)
        Me.tbImporteSeleccionado.Name = "tbImporteSeleccionado"
        Me.tbImporteSeleccionado.ReadOnly = True
        Me.tbImporteSeleccionado.Size = New System.Drawing.Size(88, 20)
        Me.tbImporteSeleccionado.TabIndex = 14
        Me.tbImporteSeleccionado.TabStop = False
        Me.tbImporteSeleccionado.Text = "0.00"
        Me.tbImporteSeleccionado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbCantidad
        '
        Me.tbCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCantidad.Location = New System.Drawing.Point(551, 465)
        Me.tbCantidad.Name = "tbCantidad"
        Me.tbCantidad.ReadOnly = True
        Me.tbCantidad.Size = New System.Drawing.Size(58, 20)
        Me.tbCantidad.TabIndex = 12
        Me.tbCantidad.TabStop = False
        Me.tbCantidad.Text = "0.000"
        Me.tbCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCantidad
        '
        Me.lblCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCantidad.AutoSize = True
        Me.lblCantidad.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCantidad.Location = New System.Drawing.Point(411, 469)
        Me.lblCantidad.Name = "lblCantidad"
        Me.lblCantidad.Size = New System.Drawing.Size(49, 13)
        Me.lblCantidad.TabIndex = 11
        Me.lblCantidad.Text = "Cantidad"
        Me.lblCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbArticulos
        '
        Me.tbArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbArticulos.Location = New System.Drawing.Point(551, 444)
        Me.tbArticulos.Name = "tbArticulos"
        Me.tbArticulos.ReadOnly = True
        Me.tbArticulos.Size = New System.Drawing.Size(58, 20)
        Me.tbArticulos.TabIndex = 10
        Me.tbArticulos.TabStop = False
        Me.tbArticulos.Text = "0"
        Me.tbArticulos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblArticulos
        '
        Me.lblArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArticulos.AutoSize = True
        Me.lblArticulos.ForeColor = System.Drawing.Color.DarkRed
        Me.lblArticulos.Location = New System.Drawing.Point(411, 448)
        Me.lblArticulos.Name = "lblArticulos"
        Me.lblArticulos.Size = New System.Drawing.Size(47, 13)
        Me.lblArticulos.TabIndex = 9
        Me.lblArticulos.Text = "Articulos"
        Me.lblArticulos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.Color.Transparent
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(724, 443)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 64)
        Me.btnAceptar.TabIndex = 15
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 53)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvCompras)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(793, 385)
        Me.SplitContainer1.SplitterDistance = 190
        Me.SplitContainer1.TabIndex = 103
        '
        'dgvCompras
        '
        Me.dgvCompras.AllowUserToAddRows = False
        Me.dgvCompras.AllowUserToDeleteRows = False
        Me.dgvCompras.AllowUserToOrderColumns = True
        Me.dgvCompras.AllowUserToResizeRows = False
        DataGridViewCellStyle64.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCompras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle64
        Me.dgvCompras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCompras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompra, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvAlmacen, Me.dgvAlmacenReceptor, Me.dgvFecha, Me.dgvTDDocumento, Me.dgvTDDDescripcion, Me.dgvSFactura, Me.dgvNFactura, Me.dgvRemision, Me.dgvOrdenDeCompra, Me.dgvFechaPedido, Me.dgvFechaSurtido, Me.dgvTotalPedido, Me.dgvTotalSurtido, Me.dgvAnticipo, Me.dgvACredito, Me.dgvTotalPagado, Me.dgvPorcDescuento, Me.dgvDescuento, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvPlazo, Me.dgvPeriodoDeTiempo, Me.dgvPiezasTSurtidas, Me.dgvPiezasTDProveedor, Me.dgvPiezasTVendidas, Me.dgvPiezasTDCliente, Me.dgvPiezasTAInventario, Me.dgvPiezasTRInventario, Me.dgvPiezasTExistencia, Me.dgvPiezasTApartado, Me.dgvValorTCostoMN, Me.dgvValorTCostoME, Me.dgvSituacion, Me.dgvFechaIngreso, Me.dgvUsuarioIngreso, Me.dgvAPartirD, Me.dgvEquivalenciaEnDias, Me.dgvIdCompraEO})
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(0, 0)
        Me.dgvCompras.Name = "dgvCompras"
        Me.dgvCompras.Size = New System.Drawing.Size(793, 190)
        Me.dgvCompras.TabIndex = 0
        '
        'dgvIdCompra
        '
        Me.dgvIdCompra.HeaderText = "Id Compra"
        Me.dgvIdCompra.Name = "dgvIdCompra"
        Me.dgvIdCompra.ReadOnly = True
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
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 73
        '
        'dgvAlmacenReceptor
        '
        Me.dgvAlmacenReceptor.HeaderText = "Almacen receptor"
        Me.dgvAlmacenReceptor.Name = "dgvAlmacenReceptor"
        Me.dgvAlmacenReceptor.ReadOnly = True
        Me.dgvAlmacenReceptor.Width = 115
        '
        'dgvFecha
        '
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 62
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
        Me.dgvSFactura.HeaderText = "DFactura"
        Me.dgvSFactura.Name = "dgvSFactura"
        Me.dgvSFactura.ReadOnly = True
        Me.dgvSFactura.Width = 76
        '
        'dgvNFactura
        '
        Me.dgvNFactura.HeaderText = "NFactura"
        Me.dgvNFactura.Name = "dgvNFactura"
        Me.dgvNFactura.ReadOnly = True
        Me.dgvNFactura.Width = 76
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
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Format = "n2"
        DataGridViewCellStyle65.NullValue = "0"
        Me.dgvTotalPedido.DefaultCellStyle = DataGridViewCellStyle65
        Me.dgvTotalPedido.HeaderText = "Total pedido"
        Me.dgvTotalPedido.Name = "dgvTotalPedido"
        Me.dgvTotalPedido.ReadOnly = True
        Me.dgvTotalPedido.Width = 91
        '
        'dgvTotalSurtido
        '
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle66.Format = "n2"
        DataGridViewCellStyle66.NullValue = "0"
        Me.dgvTotalSurtido.DefaultCellStyle = DataGridViewCellStyle66
        Me.dgvTotalSurtido.HeaderText = "Total Surtido"
        Me.dgvTotalSurtido.Name = "dgvTotalSurtido"
        Me.dgvTotalSurtido.ReadOnly = True
        Me.dgvTotalSurtido.Width = 92
        '
        'dgvAnticipo
        '
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle67.Format = "n2"
        DataGridViewCellStyle67.NullValue = "0"
        Me.dgvAnticipo.DefaultCellStyle = DataGridViewCellStyle67
        Me.dgvAnticipo.HeaderText = "Anticipo"
        Me.dgvAnticipo.Name = "dgvAnticipo"
        Me.dgvAnticipo.ReadOnly = True
        Me.dgvAnticipo.Width = 70
        '
        'dgvACredito
        '
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle68.Format = "n2"
        DataGridViewCellStyle68.NullValue = "0"
        Me.dgvACredito.DefaultCellStyle = DataGridViewCellStyle68
        Me.dgvACredito.HeaderText = "A Crédito"
        Me.dgvACredito.Name = "dgvACredito"
        Me.dgvACredito.ReadOnly = True
        Me.dgvACredito.Width = 75
        '
        'dgvTotalPagado
        '
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle69.Format = "n2"
        DataGridViewCellStyle69.NullValue = "0"
        Me.dgvTotalPagado.DefaultCellStyle = DataGridViewCellStyle69
        Me.dgvTotalPagado.HeaderText = "Total pagado"
        Me.dgvTotalPagado.Name = "dgvTotalPagado"
        Me.dgvTotalPagado.ReadOnly = True
        Me.dgvTotalPagado.Width = 95
        '
        'dgvPorcDescuento
        '
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle70.Format = "n3"
        DataGridViewCellStyle70.NullValue = "0"
        Me.dgvPorcDescuento.DefaultCellStyle = DataGridViewCellStyle70
        Me.dgvPorcDescuento.HeaderText = "% Dcto."
        Me.dgvPorcDescuento.Name = "dgvPorcDescuento"
        Me.dgvPorcDescuento.ReadOnly = True
        Me.dgvPorcDescuento.Width = 69
        '
        'dgvDescuento
        '
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle71.Format = "n2"
        DataGridViewCellStyle71.NullValue = "0"
        Me.dgvDescuento.DefaultCellStyle = DataGridViewCellStyle71
        Me.dgvDescuento.HeaderText = "Descuento"
        Me.dgvDescuento.Name = "dgvDescuento"
        Me.dgvDescuento.ReadOnly = True
        Me.dgvDescuento.Width = 84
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
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle72.Format = "n2"
        DataGridViewCellStyle72.NullValue = "0"
        Me.dgvTipoDeCambio.DefaultCellStyle = DataGridViewCellStyle72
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
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle73.Format = "n3"
        DataGridViewCellStyle73.NullValue = "0"
        Me.dgvPiezasTSurtidas.DefaultCellStyle = DataGridViewCellStyle73
        Me.dgvPiezasTSurtidas.HeaderText = "Piezas Surtidas"
        Me.dgvPiezasTSurtidas.Name = "dgvPiezasTSurtidas"
        Me.dgvPiezasTSurtidas.ReadOnly = True
        Me.dgvPiezasTSurtidas.Width = 104
        '
        'dgvPiezasTDProveedor
        '
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle74.Format = "n3"
        DataGridViewCellStyle74.NullValue = "0"
        Me.dgvPiezasTDProveedor.DefaultCellStyle = DataGridViewCellStyle74
        Me.dgvPiezasTDProveedor.HeaderText = "Piezas Dev. Proveedor"
        Me.dgvPiezasTDProveedor.Name = "dgvPiezasTDProveedor"
        Me.dgvPiezasTDProveedor.ReadOnly = True
        Me.dgvPiezasTDProveedor.Width = 141
        '
        'dgvPiezasTVendidas
        '
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle75.Format = "n3"
        DataGridViewCellStyle75.NullValue = "0"
        Me.dgvPiezasTVendidas.DefaultCellStyle = DataGridViewCellStyle75
        Me.dgvPiezasTVendidas.HeaderText = "Piezas Vendidas"
        Me.dgvPiezasTVendidas.Name = "dgvPiezasTVendidas"
        Me.dgvPiezasTVendidas.ReadOnly = True
        Me.dgvPiezasTVendidas.Width = 110
        '
        'dgvPiezasTDCliente
        '
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle76.Format = "n3"
        DataGridViewCellStyle76.NullValue = "0"
        Me.dgvPiezasTDCliente.DefaultCellStyle = DataGridViewCellStyle76
        Me.dgvPiezasTDCliente.HeaderText = "Piezas Dev. Cliente"
        Me.dgvPiezasTDCliente.Name = "dgvPiezasTDCliente"
        Me.dgvPiezasTDCliente.ReadOnly = True
        Me.dgvPiezasTDCliente.Width = 124
        '
        'dgvPiezasTAInventario
        '
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle77.Format = "n3"
        DataGridViewCellStyle77.NullValue = "0"
        Me.dgvPiezasTAInventario.DefaultCellStyle = DataGridViewCellStyle77
        Me.dgvPiezasTAInventario.HeaderText = "Piezas Agr. Inventario"
        Me.dgvPiezasTAInventario.Name = "dgvPiezasTAInventario"
        Me.dgvPiezasTAInventario.ReadOnly = True
        Me.dgvPiezasTAInventario.Width = 135
        '
        'dgvPiezasTRInventario
        '
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle78.Format = "n3"
        DataGridViewCellStyle78.NullValue = "0"
        Me.dgvPiezasTRInventario.DefaultCellStyle = DataGridViewCellStyle78
        Me.dgvPiezasTRInventario.HeaderText = "Piezas Res. Inventario"
        Me.dgvPiezasTRInventario.Name = "dgvPiezasTRInventario"
        Me.dgvPiezasTRInventario.ReadOnly = True
        Me.dgvPiezasTRInventario.Width = 138
        '
        'dgvPiezasTExistencia
        '
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle79.Format = "n3"
        DataGridViewCellStyle79.NullValue = "0"
        Me.dgvPiezasTExistencia.DefaultCellStyle = DataGridViewCellStyle79
        Me.dgvPiezasTExistencia.HeaderText = "Piezas Existencia"
        Me.dgvPiezasTExistencia.Name = "dgvPiezasTExistencia"
        Me.dgvPiezasTExistencia.ReadOnly = True
        Me.dgvPiezasTExistencia.Width = 114
        '
        'dgvPiezasTApartado
        '
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle80.Format = "n3"
        DataGridViewCellStyle80.NullValue = "0"
        Me.dgvPiezasTApartado.DefaultCellStyle = DataGridViewCellStyle80
        Me.dgvPiezasTApartado.HeaderText = "Piezas Apartado"
        Me.dgvPiezasTApartado.Name = "dgvPiezasTApartado"
        Me.dgvPiezasTApartado.ReadOnly = True
        Me.dgvPiezasTApartado.Width = 109
        '
        'dgvValorTCostoMN
        '
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle81.Format = "n2"
        DataGridViewCellStyle81.NullValue = "0"
        Me.dgvValorTCostoMN.DefaultCellStyle = DataGridViewCellStyle81
        Me.dgvValorTCostoMN.HeaderText = "Valor Costo MN"
        Me.dgvValorTCostoMN.Name = "dgvValorTCostoMN"
        Me.dgvValorTCostoMN.ReadOnly = True
        Me.dgvValorTCostoMN.Width = 106
        '
        'dgvValorTCostoME
        '
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle82.Format = "n2"
        DataGridViewCellStyle82.NullValue = "0"
        Me.dgvValorTCostoME.DefaultCellStyle = DataGridViewCellStyle82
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
        'dgvFechaIngreso
        '
        Me.dgvFechaIngreso.HeaderText = "Fecha Ingreso"
        Me.dgvFechaIngreso.Name = "dgvFechaIngreso"
        Me.dgvFechaIngreso.ReadOnly = True
        '
        'dgvUsuarioIngreso
        '
        Me.dgvUsuarioIngreso.HeaderText = "Usuario Ingreso"
        Me.dgvUsuarioIngreso.Name = "dgvUsuarioIngreso"
        Me.dgvUsuarioIngreso.ReadOnly = True
        Me.dgvUsuarioIngreso.Width = 106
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
        Me.dgvIdCompraEO.Width = 92
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblProductosParaEnvio)
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvProductosPE)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblProductosSeleccionados)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvProductosSEL)
        Me.SplitContainer2.Size = New System.Drawing.Size(793, 191)
        Me.SplitContainer2.SplitterDistance = 389
        Me.SplitContainer2.TabIndex = 0
        '
        'lblProductosParaEnvio
        '
        Me.lblProductosParaEnvio.BackColor = System.Drawing.Color.LimeGreen
        Me.lblProductosParaEnvio.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblProductosParaEnvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductosParaEnvio.Location = New System.Drawing.Point(0, 0)
        Me.lblProductosParaEnvio.Name = "lblProductosParaEnvio"
        Me.lblProductosParaEnvio.Size = New System.Drawing.Size(389, 13)
        Me.lblProductosParaEnvio.TabIndex = 0
        Me.lblProductosParaEnvio.Text = "PRODUCTOS PARA ENVIO"
        Me.lblProductosParaEnvio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvProductosPE
        '
        Me.dgvProductosPE.AllowUserToAddRows = False
        Me.dgvProductosPE.AllowUserToDeleteRows = False
        Me.dgvProductosPE.AllowUserToOrderColumns = True
        Me.dgvProductosPE.AllowUserToResizeRows = False
        DataGridViewCellStyle83.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosPE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle83
        Me.dgvProductosPE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductosPE.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductosPE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductosPE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraE, Me.dgvIdCompraD, Me.dgvSecuencia, Me.dgvCantidad, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPresentacion, Me.dgvContenido, Me.dgvCveUnidad, Me.dgvUnidad, Me.dgvPrecioUnitario, Me.DataGridViewTextBoxColumn1, Me.dgvImpuestoR, Me.dgvImpuestoT, Me.dgvTotal, Me.dgvClaveProdServ})
        Me.dgvProductosPE.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosPE.Location = New System.Drawing.Point(3, 16)
        Me.dgvProductosPE.Name = "dgvProductosPE"
        Me.dgvProductosPE.Size = New System.Drawing.Size(383, 172)
        Me.dgvProductosPE.TabIndex = 1
        '
        'dgvIdCompraE
        '
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Visible = False
        Me.dgvIdCompraE.Width = 84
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
        Me.dgvCantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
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
        'dgvPrecioUnitario
        '
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle84.Format = "n2"
        DataGridViewCellStyle84.NullValue = "0"
        Me.dgvPrecioUnitario.DefaultCellStyle = DataGridViewCellStyle84
        Me.dgvPrecioUnitario.HeaderText = "Precio Unitario"
        Me.dgvPrecioUnitario.Name = "dgvPrecioUnitario"
        Me.dgvPrecioUnitario.ReadOnly = True
        Me.dgvPrecioUnitario.Width = 101
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle85.Format = "n2"
        DataGridViewCellStyle85.NullValue = "0"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle85
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descuento"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 84
        '
        'dgvImpuestoR
        '
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle86.Format = "n2"
        DataGridViewCellStyle86.NullValue = "0"
        Me.dgvImpuestoR.DefaultCellStyle = DataGridViewCellStyle86
        Me.dgvImpuestoR.HeaderText = "Imp. Ret."
        Me.dgvImpuestoR.Name = "dgvImpuestoR"
        Me.dgvImpuestoR.ReadOnly = True
        Me.dgvImpuestoR.Visible = False
        Me.dgvImpuestoR.Width = 75
        '
        'dgvImpuestoT
        '
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle87.Format = "n2"
        DataGridViewCellStyle87.NullValue = "0"
        Me.dgvImpuestoT.DefaultCellStyle = DataGridViewCellStyle87
        Me.dgvImpuestoT.HeaderText = "Imp. Tra."
        Me.dgvImpuestoT.Name = "dgvImpuestoT"
        Me.dgvImpuestoT.ReadOnly = True
        Me.dgvImpuestoT.Visible = False
        Me.dgvImpuestoT.Width = 74
        '
        'dgvTotal
        '
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle88.Format = "n2"
        DataGridViewCellStyle88.NullValue = "0"
        Me.dgvTotal.DefaultCellStyle = DataGridViewCellStyle88
        Me.dgvTotal.HeaderText = "Total"
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.Width = 56
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "Clave SAT"
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Width = 83
        '
        'lblProductosSeleccionados
        '
        Me.lblProductosSeleccionados.BackColor = System.Drawing.Color.CadetBlue
        Me.lblProductosSeleccionados.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblProductosSeleccionados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductosSeleccionados.Location = New System.Drawing.Point(0, 0)
        Me.lblProductosSeleccionados.Name = "lblProductosSeleccionados"
        Me.lblProductosSeleccionados.Size = New System.Drawing.Size(400, 13)
        Me.lblProductosSeleccionados.TabIndex = 0
        Me.lblProductosSeleccionados.Text = "PRODUCTOS SELECCIONADOS"
        Me.lblProductosSeleccionados.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvProductosSEL
        '
        Me.dgvProductosSEL.AllowUserToAddRows = False
        Me.dgvProductosSEL.AllowUserToDeleteRows = False
        Me.dgvProductosSEL.AllowUserToOrderColumns = True
        Me.dgvProductosSEL.AllowUserToResizeRows = False
        DataGridViewCellStyle89.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosSEL.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle89
        Me.dgvProductosSEL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductosSEL.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductosSEL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductosSEL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraES, Me.dgvIdCompraDS, Me.dgvSecuenciaS, Me.dgvCantidadS, Me.dgvProductoS, Me.dgvDescripcionS, Me.dgvPresentacionS, Me.dgvContenidoS, Me.dgvClaveUnidadS, Me.dgvUnidadS, Me.dgvPrecioUnitarioS, Me.dgvDescuentoS, Me.dgvImpRetS, Me.dgvImpTraS, Me.dgvTotalS, Me.dgvClaveProdServS, Me.dgvBorrarS})
        Me.dgvProductosSEL.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosSEL.Location = New System.Drawing.Point(3, 16)
        Me.dgvProductosSEL.Name = "dgvProductosSEL"
        Me.dgvProductosSEL.Size = New System.Drawing.Size(397, 172)
        Me.dgvProductosSEL.TabIndex = 1
        '
        'dgvIdCompraES
        '
        Me.dgvIdCompraES.HeaderText = "IdCompraE"
        Me.dgvIdCompraES.Name = "dgvIdCompraES"
        Me.dgvIdCompraES.ReadOnly = True
        Me.dgvIdCompraES.Visible = False
        Me.dgvIdCompraES.Width = 84
        '
        'dgvIdCompraDS
        '
        Me.dgvIdCompraDS.HeaderText = "IdCompraD"
        Me.dgvIdCompraDS.Name = "dgvIdCompraDS"
        Me.dgvIdCompraDS.ReadOnly = True
        Me.dgvIdCompraDS.Visible = False
        Me.dgvIdCompraDS.Width = 85
        '
        'dgvSecuenciaS
        '
        Me.dgvSecuenciaS.HeaderText = "Secuencia"
        Me.dgvSecuenciaS.Name = "dgvSecuenciaS"
        Me.dgvSecuenciaS.ReadOnly = True
        Me.dgvSecuenciaS.Visible = False
        Me.dgvSecuenciaS.Width = 83
        '
        'dgvCantidadS
        '
        Me.dgvCantidadS.HeaderText = "Cantidad"
        Me.dgvCantidadS.Name = "dgvCantidadS"
        Me.dgvCantidadS.ReadOnly = True
        Me.dgvCantidadS.Width = 74
        '
        'dgvProductoS
        '
        Me.dgvProductoS.HeaderText = "Producto"
        Me.dgvProductoS.Name = "dgvProductoS"
        Me.dgvProductoS.ReadOnly = True
        Me.dgvProductoS.Width = 75
        '
        'dgvDescripcionS
        '
        Me.dgvDescripcionS.HeaderText = "Descripcion"
        Me.dgvDescripcionS.Name = "dgvDescripcionS"
        Me.dgvDescripcionS.ReadOnly = True
        Me.dgvDescripcionS.Width = 88
        '
        'dgvPresentacionS
        '
        Me.dgvPresentacionS.HeaderText = "Presentacion"
        Me.dgvPresentacionS.Name = "dgvPresentacionS"
        Me.dgvPresentacionS.ReadOnly = True
        Me.dgvPresentacionS.Visible = False
        Me.dgvPresentacionS.Width = 94
        '
        'dgvContenidoS
        '
        Me.dgvContenidoS.HeaderText = "Contenido"
        Me.dgvContenidoS.Name = "dgvContenidoS"
        Me.dgvContenidoS.ReadOnly = True
        Me.dgvContenidoS.Visible = False
        Me.dgvContenidoS.Width = 80
        '
        'dgvClaveUnidadS
        '
        Me.dgvClaveUnidadS.HeaderText = "Cve. Unidad"
        Me.dgvClaveUnidadS.Name = "dgvClaveUnidadS"
        Me.dgvClaveUnidadS.ReadOnly = True
        Me.dgvClaveUnidadS.Visible = False
        Me.dgvClaveUnidadS.Width = 91
        '
        'dgvUnidadS
        '
        Me.dgvUnidadS.HeaderText = "Unidad"
        Me.dgvUnidadS.Name = "dgvUnidadS"
        Me.dgvUnidadS.ReadOnly = True
        Me.dgvUnidadS.Width = 66
        '
        'dgvPrecioUnitarioS
        '
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle90.Format = "n2"
        DataGridViewCellStyle90.NullValue = "0"
        Me.dgvPrecioUnitarioS.DefaultCellStyle = DataGridViewCellStyle90
        Me.dgvPrecioUnitarioS.HeaderText = "Precio Unitario"
        Me.dgvPrecioUnitarioS.Name = "dgvPrecioUnitarioS"
        Me.dgvPrecioUnitarioS.ReadOnly = True
        Me.dgvPrecioUnitarioS.Width = 101
        '
        'dgvDescuentoS
        '
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle91.Format = "n2"
        DataGridViewCellStyle91.NullValue = "0"
        Me.dgvDescuentoS.DefaultCellStyle = DataGridViewCellStyle91
        Me.dgvDescuentoS.HeaderText = "Descuento"
        Me.dgvDescuentoS.Name = "dgvDescuentoS"
        Me.dgvDescuentoS.ReadOnly = True
        Me.dgvDescuentoS.Width = 84
        '
        'dgvImpRetS
        '
        DataGridViewCellStyle92.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle92.Format = "n2"
        DataGridViewCellStyle92.NullValue = "0"
        Me.dgvImpRetS.DefaultCellStyle = DataGridViewCellStyle92
        Me.dgvImpRetS.HeaderText = "Imp. Ret."
        Me.dgvImpRetS.Name = "dgvImpRetS"
        Me.dgvImpRetS.ReadOnly = True
        Me.dgvImpRetS.Visible = False
        Me.dgvImpRetS.Width = 75
        '
        'dgvImpTraS
        '
        DataGridViewCellStyle93.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle93.Format = "n2"
        DataGridViewCellStyle93.NullValue = "0"
        Me.dgvImpTraS.DefaultCellStyle = DataGridViewCellStyle93
        Me.dgvImpTraS.HeaderText = "Imp. Tra."
        Me.dgvImpTraS.Name = "dgvImpTraS"
        Me.dgvImpTraS.ReadOnly = True
        Me.dgvImpTraS.Visible = False
        Me.dgvImpTraS.Width = 74
        '
        'dgvTotalS
        '
        DataGridViewCellStyle94.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle94.Format = "n2"
        DataGridViewCellStyle94.NullValue = "0"
        Me.dgvTotalS.DefaultCellStyle = DataGridViewCellStyle94
        Me.dgvTotalS.HeaderText = "Total"
        Me.dgvTotalS.Name = "dgvTotalS"
        Me.dgvTotalS.ReadOnly = True
        Me.dgvTotalS.Width = 56
        '
        'dgvClaveProdServS
        '
        Me.dgvClaveProdServS.HeaderText = "Clave SAT"
        Me.dgvClaveProdServS.Name = "dgvClaveProdServS"
        Me.dgvClaveProdServS.ReadOnly = True
        Me.dgvClaveProdServS.Width = 83
        '
        'dgvBorrarS
        '
        Me.dgvBorrarS.HeaderText = "Borrar"
        Me.dgvBorrarS.Name = "dgvBorrarS"
        Me.dgvBorrarS.Width = 41
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.Location = New System.Drawing.Point(5, 7)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(55, 15)
        Me.lblAlmacen.TabIndex = 0
        Me.lblAlmacen.Text = "Almacen"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(147, 3)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(560, 21)
        Me.tbAlmacenNombre.TabIndex = 2
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacen.Location = New System.Drawing.Point(94, 3)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(50, 21)
        Me.tbAlmacen.TabIndex = 1
        Me.tbAlmacen.TabStop = False
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(556, 28)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(46, 15)
        Me.lblFecha.TabIndex = 7
        Me.lblFecha.Text = "Fecha"
        '
        'lblIdTraspaso
        '
        Me.lblIdTraspaso.AutoSize = True
        Me.lblIdTraspaso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdTraspaso.Location = New System.Drawing.Point(5, 28)
        Me.lblIdTraspaso.Name = "lblIdTraspaso"
        Me.lblIdTraspaso.Size = New System.Drawing.Size(86, 15)
        Me.lblIdTraspaso.TabIndex = 3
        Me.lblIdTraspaso.Text = "Id. Traspaso"
        '
        'tbIdTraspasoE
        '
        Me.tbIdTraspasoE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdTraspasoE.Location = New System.Drawing.Point(94, 25)
        Me.tbIdTraspasoE.Name = "tbIdTraspasoE"
        Me.tbIdTraspasoE.ReadOnly = True
        Me.tbIdTraspasoE.Size = New System.Drawing.Size(50, 21)
        Me.tbIdTraspasoE.TabIndex = 4
        Me.tbIdTraspasoE.TabStop = False
        '
        'lblTipoDeDocumento
        '
        Me.lblTipoDeDocumento.AutoSize = True
        Me.lblTipoDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoDeDocumento.Location = New System.Drawing.Point(147, 28)
        Me.lblTipoDeDocumento.Name = "lblTipoDeDocumento"
        Me.lblTipoDeDocumento.Size = New System.Drawing.Size(130, 15)
        Me.lblTipoDeDocumento.TabIndex = 5
        Me.lblTipoDeDocumento.Text = "Tipo de documento"
        '
        'lblImporteSeleccionado
        '
        Me.lblImporteSeleccionado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblImporteSeleccionado.AutoSize = True
        Me.lblImporteSeleccionado.ForeColor = System.Drawing.Color.DarkRed
        Me.lblImporteSeleccionado.Location = New System.Drawing.Point(411, 490)
        Me.lblImporteSeleccionado.Name = "lblImporteSeleccionado"
        Me.lblImporteSeleccionado.Size = New System.Drawing.Size(108, 13)
        Me.lblImporteSeleccionado.TabIndex = 104
        Me.lblImporteSeleccionado.Text = "Importe seleccionado"
        Me.lblImporteSeleccionado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbTipoDeDocumentoDescripcion
        '
        Me.tbTipoDeDocumentoDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTipoDeDocumentoDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoDeDocumentoDescripcion.Location = New System.Drawing.Point(310, 25)
        Me.tbTipoDeDocumentoDescripcion.MaxLength = 254
        Me.tbTipoDeDocumentoDescripcion.Name = "tbTipoDeDocumentoDescripcion"
        Me.tbTipoDeDocumentoDescripcion.ReadOnly = True
        Me.tbTipoDeDocumentoDescripcion.Size = New System.Drawing.Size(243, 21)
        Me.tbTipoDeDocumentoDescripcion.TabIndex = 105
        Me.tbTipoDeDocumentoDescripcion.TabStop = False
        '
        'tbTipoDeDocumento
        '
        Me.tbTipoDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoDeDocumento.Location = New System.Drawing.Point(280, 25)
        Me.tbTipoDeDocumento.Name = "tbTipoDeDocumento"
        Me.tbTipoDeDocumento.ReadOnly = True
        Me.tbTipoDeDocumento.Size = New System.Drawing.Size(28, 21)
        Me.tbTipoDeDocumento.TabIndex = 135
        Me.tbTipoDeDocumento.TabStop = False
        '
        'tbFecha
        '
        Me.tbFecha.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFecha.Location = New System.Drawing.Point(605, 25)
        Me.tbFecha.MaxLength = 254
        Me.tbFecha.Name = "tbFecha"
        Me.tbFecha.ReadOnly = True
        Me.tbFecha.Size = New System.Drawing.Size(102, 21)
        Me.tbFecha.TabIndex = 136
        Me.tbFecha.TabStop = False
        '
        'ucTransferenciaMBC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbFecha)
        Me.Controls.Add(Me.tbTipoDeDocumento)
        Me.Controls.Add(Me.tbTipoDeDocumentoDescripcion)
        Me.Controls.Add(Me.lblImporteSeleccionado)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.lblIdTraspaso)
        Me.Controls.Add(Me.tbIdTraspasoE)
        Me.Controls.Add(Me.lblTipoDeDocumento)
        Me.Controls.Add(Me.tbImporteSeleccionado)
        Me.Controls.Add(Me.tbCantidad)
        Me.Controls.Add(Me.lblCantidad)
        Me.Controls.Add(Me.tbArticulos)
        Me.Controls.Add(Me.lblArticulos)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lblAlmacen)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Name = "ucTransferenciaMBC"
        Me.Size = New System.Drawing.Size(805, 510)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvProductosPE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProductosSEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbImporteSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents tbCantidad As System.Windows.Forms.TextBox
    Friend WithEvents lblCantidad As System.Windows.Forms.Label
    Friend WithEvents tbArticulos As System.Windows.Forms.TextBox
    Friend WithEvents lblArticulos As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvCompras As System.Windows.Forms.DataGridView
    Friend WithEvents dgvIdCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedorNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacenReceptor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents dgvPiezasTExistencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTApartado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCostoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCostoME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSituacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAPartirD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEquivalenciaEnDias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraEO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblProductosParaEnvio As System.Windows.Forms.Label
    Friend WithEvents dgvProductosPE As System.Windows.Forms.DataGridView
    Friend WithEvents dgvIdCompraE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSecuencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidad As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPresentacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvContenido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCveUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImpuestoR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImpuestoT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblProductosSeleccionados As System.Windows.Forms.Label
    Friend WithEvents dgvProductosSEL As System.Windows.Forms.DataGridView
    Friend WithEvents dgvIdCompraES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSecuenciaS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidadS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProductoS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcionS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPresentacionS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvContenidoS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveUnidadS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUnidadS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitarioS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescuentoS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImpRetS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImpTraS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBorrarS As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents lblAlmacen As System.Windows.Forms.Label
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents lblIdTraspaso As System.Windows.Forms.Label
    Friend WithEvents tbIdTraspasoE As System.Windows.Forms.TextBox
    Friend WithEvents lblTipoDeDocumento As System.Windows.Forms.Label
    Friend WithEvents lblImporteSeleccionado As System.Windows.Forms.Label
    Friend WithEvents tbTipoDeDocumentoDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents tbTipoDeDocumento As System.Windows.Forms.TextBox
    Friend WithEvents tbFecha As System.Windows.Forms.TextBox

End Class
