<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMermaMBC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMermaMBC))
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
        Me.cmbTipoDeMerma = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbImporteSeleccionado = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbCantidad = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbArticulos = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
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
        Me.dgvPiezasTMerma = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvProductosSEL = New System.Windows.Forms.DataGridView()
        Me.IdMermaD = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.tbMotivo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbIdMermaE = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.dgvProductosPE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProductosSEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbTipoDeMerma
        '
        Me.cmbTipoDeMerma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoDeMerma.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeMerma.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeMerma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeMerma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeMerma.FormattingEnabled = True
        Me.cmbTipoDeMerma.Location = New System.Drawing.Point(213, 25)
        Me.cmbTipoDeMerma.Name = "cmbTipoDeMerma"
        Me.cmbTipoDeMerma.Size = New System.Drawing.Size(276, 23)
        Me.cmbTipoDeMerma.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(133, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Tipo de merma"
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Location = New System.Drawing.Point(83, 50)
        Me.tbDescripcion.MaxLength = 254
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(616, 20)
        Me.tbDescripcion.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Descripción"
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
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.DarkRed
        Me.Label9.Location = New System.Drawing.Point(411, 490)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Importe seleccionado"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.DarkRed
        Me.Label8.Location = New System.Drawing.Point(411, 469)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Cantidad"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.DarkRed
        Me.Label7.Location = New System.Drawing.Point(411, 448)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Articulos"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 75)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(793, 363)
        Me.SplitContainer1.SplitterDistance = 120
        Me.SplitContainer1.TabIndex = 124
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
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompra, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvAlmacen, Me.dgvAlmacenReceptor, Me.dgvFecha, Me.dgvTDDocumento, Me.dgvTDDDescripcion, Me.dgvSFactura, Me.dgvNFactura, Me.dgvRemision, Me.dgvOrdenDeCompra, Me.dgvFechaPedido, Me.dgvFechaSurtido, Me.dgvTotalPedido, Me.dgvTotalSurtido, Me.dgvAnticipo, Me.dgvACredito, Me.dgvTotalPagado, Me.dgvPorcDescuento, Me.dgvDescuento, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvPlazo, Me.dgvPeriodoDeTiempo, Me.dgvPiezasTSurtidas, Me.dgvPiezasTDProveedor, Me.dgvPiezasTVendidas, Me.dgvPiezasTDCliente, Me.dgvPiezasTAInventario, Me.dgvPiezasTRInventario, Me.dgvPiezasTMerma, Me.dgvPiezasTExistencia, Me.dgvPiezasTApartado, Me.dgvValorTCostoMN, Me.dgvValorTCostoME, Me.dgvSituacion, Me.dgvFechaIngreso, Me.dgvUsuarioIngreso, Me.dgvAPartirD, Me.dgvEquivalenciaEnDias, Me.dgvIdCompraEO})
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(0, 0)
        Me.dgvCompras.Name = "dgvCompras"
        Me.dgvCompras.Size = New System.Drawing.Size(793, 120)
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvTotalPedido.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTotalPedido.HeaderText = "Total pedido"
        Me.dgvTotalPedido.Name = "dgvTotalPedido"
        Me.dgvTotalPedido.ReadOnly = True
        Me.dgvTotalPedido.Width = 91
        '
        'dgvTotalSurtido
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgvTotalSurtido.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvTotalSurtido.HeaderText = "Total Surtido"
        Me.dgvTotalSurtido.Name = "dgvTotalSurtido"
        Me.dgvTotalSurtido.ReadOnly = True
        Me.dgvTotalSurtido.Width = 92
        '
        'dgvAnticipo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.dgvAnticipo.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvAnticipo.HeaderText = "Anticipo"
        Me.dgvAnticipo.Name = "dgvAnticipo"
        Me.dgvAnticipo.ReadOnly = True
        Me.dgvAnticipo.Width = 70
        '
        'dgvACredito
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvACredito.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvACredito.HeaderText = "A Crédito"
        Me.dgvACredito.Name = "dgvACredito"
        Me.dgvACredito.ReadOnly = True
        Me.dgvACredito.Width = 75
        '
        'dgvTotalPagado
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvTotalPagado.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTotalPagado.HeaderText = "Total pagado"
        Me.dgvTotalPagado.Name = "dgvTotalPagado"
        Me.dgvTotalPagado.ReadOnly = True
        Me.dgvTotalPagado.Width = 95
        '
        'dgvPorcDescuento
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n3"
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgvPorcDescuento.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPorcDescuento.HeaderText = "% Dcto."
        Me.dgvPorcDescuento.Name = "dgvPorcDescuento"
        Me.dgvPorcDescuento.ReadOnly = True
        Me.dgvPorcDescuento.Width = 69
        '
        'dgvDescuento
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "n2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgvDescuento.DefaultCellStyle = DataGridViewCellStyle8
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvTipoDeCambio.DefaultCellStyle = DataGridViewCellStyle9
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
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n3"
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgvPiezasTSurtidas.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvPiezasTSurtidas.HeaderText = "Piezas Surtidas"
        Me.dgvPiezasTSurtidas.Name = "dgvPiezasTSurtidas"
        Me.dgvPiezasTSurtidas.ReadOnly = True
        Me.dgvPiezasTSurtidas.Width = 104
        '
        'dgvPiezasTDProveedor
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "n3"
        DataGridViewCellStyle11.NullValue = "0"
        Me.dgvPiezasTDProveedor.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPiezasTDProveedor.HeaderText = "Piezas Dev. Proveedor"
        Me.dgvPiezasTDProveedor.Name = "dgvPiezasTDProveedor"
        Me.dgvPiezasTDProveedor.ReadOnly = True
        Me.dgvPiezasTDProveedor.Width = 141
        '
        'dgvPiezasTVendidas
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "n3"
        DataGridViewCellStyle12.NullValue = "0"
        Me.dgvPiezasTVendidas.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvPiezasTVendidas.HeaderText = "Piezas Vendidas"
        Me.dgvPiezasTVendidas.Name = "dgvPiezasTVendidas"
        Me.dgvPiezasTVendidas.ReadOnly = True
        Me.dgvPiezasTVendidas.Width = 110
        '
        'dgvPiezasTDCliente
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "n3"
        DataGridViewCellStyle13.NullValue = "0"
        Me.dgvPiezasTDCliente.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvPiezasTDCliente.HeaderText = "Piezas Dev. Cliente"
        Me.dgvPiezasTDCliente.Name = "dgvPiezasTDCliente"
        Me.dgvPiezasTDCliente.ReadOnly = True
        Me.dgvPiezasTDCliente.Width = 124
        '
        'dgvPiezasTAInventario
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "n3"
        DataGridViewCellStyle14.NullValue = "0"
        Me.dgvPiezasTAInventario.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvPiezasTAInventario.HeaderText = "Piezas Agr. Inventario"
        Me.dgvPiezasTAInventario.Name = "dgvPiezasTAInventario"
        Me.dgvPiezasTAInventario.ReadOnly = True
        Me.dgvPiezasTAInventario.Width = 135
        '
        'dgvPiezasTRInventario
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "n3"
        DataGridViewCellStyle15.NullValue = "0"
        Me.dgvPiezasTRInventario.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvPiezasTRInventario.HeaderText = "Piezas Res. Inventario"
        Me.dgvPiezasTRInventario.Name = "dgvPiezasTRInventario"
        Me.dgvPiezasTRInventario.ReadOnly = True
        Me.dgvPiezasTRInventario.Width = 138
        '
        'dgvPiezasTMerma
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "n3"
        DataGridViewCellStyle16.NullValue = "0"
        Me.dgvPiezasTMerma.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvPiezasTMerma.HeaderText = "Piezas Merma"
        Me.dgvPiezasTMerma.Name = "dgvPiezasTMerma"
        Me.dgvPiezasTMerma.ReadOnly = True
        Me.dgvPiezasTMerma.Width = 98
        '
        'dgvPiezasTExistencia
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "n3"
        DataGridViewCellStyle17.NullValue = "0"
        Me.dgvPiezasTExistencia.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvPiezasTExistencia.HeaderText = "Piezas Existencia"
        Me.dgvPiezasTExistencia.Name = "dgvPiezasTExistencia"
        Me.dgvPiezasTExistencia.ReadOnly = True
        Me.dgvPiezasTExistencia.Width = 114
        '
        'dgvPiezasTApartado
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "n3"
        DataGridViewCellStyle18.NullValue = "0"
        Me.dgvPiezasTApartado.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvPiezasTApartado.HeaderText = "Piezas Apartado"
        Me.dgvPiezasTApartado.Name = "dgvPiezasTApartado"
        Me.dgvPiezasTApartado.ReadOnly = True
        Me.dgvPiezasTApartado.Width = 109
        '
        'dgvValorTCostoMN
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "n2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.dgvValorTCostoMN.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvValorTCostoMN.HeaderText = "Valor Costo MN"
        Me.dgvValorTCostoMN.Name = "dgvValorTCostoMN"
        Me.dgvValorTCostoMN.ReadOnly = True
        Me.dgvValorTCostoMN.Width = 106
        '
        'dgvValorTCostoME
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "n2"
        DataGridViewCellStyle20.NullValue = "0"
        Me.dgvValorTCostoME.DefaultCellStyle = DataGridViewCellStyle20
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
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbMotivo)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer2.Size = New System.Drawing.Size(793, 239)
        Me.SplitContainer2.SplitterDistance = 133
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.dgvProductosPE)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer3.Panel2.Controls.Add(Me.dgvProductosSEL)
        Me.SplitContainer3.Size = New System.Drawing.Size(793, 133)
        Me.SplitContainer3.SplitterDistance = 392
        Me.SplitContainer3.TabIndex = 104
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LimeGreen
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(392, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "PRODUCTOS PARA ENVIO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvProductosPE
        '
        Me.dgvProductosPE.AllowUserToAddRows = False
        Me.dgvProductosPE.AllowUserToDeleteRows = False
        Me.dgvProductosPE.AllowUserToOrderColumns = True
        Me.dgvProductosPE.AllowUserToResizeRows = False
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosPE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvProductosPE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductosPE.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductosPE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductosPE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraE, Me.dgvIdCompraD, Me.dgvSecuencia, Me.dgvCantidad, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPresentacion, Me.dgvContenido, Me.dgvCveUnidad, Me.dgvUnidad, Me.dgvPrecioUnitario, Me.DataGridViewTextBoxColumn1, Me.dgvImpuestoR, Me.dgvImpuestoT, Me.dgvTotal, Me.dgvClaveProdServ})
        Me.dgvProductosPE.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosPE.Location = New System.Drawing.Point(3, 16)
        Me.dgvProductosPE.Name = "dgvProductosPE"
        Me.dgvProductosPE.Size = New System.Drawing.Size(389, 117)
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
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "n2"
        DataGridViewCellStyle22.NullValue = "0"
        Me.dgvPrecioUnitario.DefaultCellStyle = DataGridViewCellStyle22
        Me.dgvPrecioUnitario.HeaderText = "Precio Unitario"
        Me.dgvPrecioUnitario.Name = "dgvPrecioUnitario"
        Me.dgvPrecioUnitario.ReadOnly = True
        Me.dgvPrecioUnitario.Width = 101
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "n2"
        DataGridViewCellStyle23.NullValue = "0"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descuento"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 84
        '
        'dgvImpuestoR
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "n2"
        DataGridViewCellStyle24.NullValue = "0"
        Me.dgvImpuestoR.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvImpuestoR.HeaderText = "Imp. Ret."
        Me.dgvImpuestoR.Name = "dgvImpuestoR"
        Me.dgvImpuestoR.ReadOnly = True
        Me.dgvImpuestoR.Visible = False
        Me.dgvImpuestoR.Width = 75
        '
        'dgvImpuestoT
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "n2"
        DataGridViewCellStyle25.NullValue = "0"
        Me.dgvImpuestoT.DefaultCellStyle = DataGridViewCellStyle25
        Me.dgvImpuestoT.HeaderText = "Imp. Tra."
        Me.dgvImpuestoT.Name = "dgvImpuestoT"
        Me.dgvImpuestoT.ReadOnly = True
        Me.dgvImpuestoT.Visible = False
        Me.dgvImpuestoT.Width = 74
        '
        'dgvTotal
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "n2"
        DataGridViewCellStyle26.NullValue = "0"
        Me.dgvTotal.DefaultCellStyle = DataGridViewCellStyle26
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
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.CadetBlue
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(397, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "PRODUCTOS SELECCIONADOS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvProductosSEL
        '
        Me.dgvProductosSEL.AllowUserToAddRows = False
        Me.dgvProductosSEL.AllowUserToDeleteRows = False
        Me.dgvProductosSEL.AllowUserToOrderColumns = True
        Me.dgvProductosSEL.AllowUserToResizeRows = False
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosSEL.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        Me.dgvProductosSEL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductosSEL.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductosSEL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductosSEL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdMermaD, Me.dgvIdCompraES, Me.dgvIdCompraDS, Me.dgvSecuenciaS, Me.dgvCantidadS, Me.dgvProductoS, Me.dgvDescripcionS, Me.dgvPresentacionS, Me.dgvContenidoS, Me.dgvClaveUnidadS, Me.dgvUnidadS, Me.dgvPrecioUnitarioS, Me.dgvDescuentoS, Me.dgvImpRetS, Me.dgvImpTraS, Me.dgvTotalS, Me.dgvClaveProdServS, Me.dgvBorrarS})
        Me.dgvProductosSEL.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosSEL.Location = New System.Drawing.Point(0, 16)
        Me.dgvProductosSEL.Name = "dgvProductosSEL"
        Me.dgvProductosSEL.Size = New System.Drawing.Size(397, 117)
        Me.dgvProductosSEL.TabIndex = 1
        '
        'IdMermaD
        '
        Me.IdMermaD.HeaderText = "IdMermaD"
        Me.IdMermaD.Name = "IdMermaD"
        Me.IdMermaD.ReadOnly = True
        Me.IdMermaD.Visible = False
        Me.IdMermaD.Width = 81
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
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "n2"
        DataGridViewCellStyle28.NullValue = "0"
        Me.dgvPrecioUnitarioS.DefaultCellStyle = DataGridViewCellStyle28
        Me.dgvPrecioUnitarioS.HeaderText = "Precio Unitario"
        Me.dgvPrecioUnitarioS.Name = "dgvPrecioUnitarioS"
        Me.dgvPrecioUnitarioS.ReadOnly = True
        Me.dgvPrecioUnitarioS.Width = 101
        '
        'dgvDescuentoS
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "n2"
        DataGridViewCellStyle29.NullValue = "0"
        Me.dgvDescuentoS.DefaultCellStyle = DataGridViewCellStyle29
        Me.dgvDescuentoS.HeaderText = "Descuento"
        Me.dgvDescuentoS.Name = "dgvDescuentoS"
        Me.dgvDescuentoS.ReadOnly = True
        Me.dgvDescuentoS.Width = 84
        '
        'dgvImpRetS
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "n2"
        DataGridViewCellStyle30.NullValue = "0"
        Me.dgvImpRetS.DefaultCellStyle = DataGridViewCellStyle30
        Me.dgvImpRetS.HeaderText = "Imp. Ret."
        Me.dgvImpRetS.Name = "dgvImpRetS"
        Me.dgvImpRetS.ReadOnly = True
        Me.dgvImpRetS.Visible = False
        Me.dgvImpRetS.Width = 75
        '
        'dgvImpTraS
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "n2"
        DataGridViewCellStyle31.NullValue = "0"
        Me.dgvImpTraS.DefaultCellStyle = DataGridViewCellStyle31
        Me.dgvImpTraS.HeaderText = "Imp. Tra."
        Me.dgvImpTraS.Name = "dgvImpTraS"
        Me.dgvImpTraS.ReadOnly = True
        Me.dgvImpTraS.Visible = False
        Me.dgvImpTraS.Width = 74
        '
        'dgvTotalS
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "n2"
        DataGridViewCellStyle32.NullValue = "0"
        Me.dgvTotalS.DefaultCellStyle = DataGridViewCellStyle32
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
        'tbMotivo
        '
        Me.tbMotivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbMotivo.Location = New System.Drawing.Point(3, 16)
        Me.tbMotivo.Multiline = True
        Me.tbMotivo.Name = "tbMotivo"
        Me.tbMotivo.Size = New System.Drawing.Size(787, 86)
        Me.tbMotivo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightYellow
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(793, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "MOTIVO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(6, 7)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(48, 13)
        Me.Label109.TabIndex = 0
        Me.Label109.Text = "Almacen"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(136, 3)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(563, 20)
        Me.tbAlmacenNombre.TabIndex = 2
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(83, 3)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(50, 20)
        Me.tbAlmacen.TabIndex = 1
        Me.tbAlmacen.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Id. Merma"
        '
        'tbIdMermaE
        '
        Me.tbIdMermaE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdMermaE.Location = New System.Drawing.Point(83, 26)
        Me.tbIdMermaE.Name = "tbIdMermaE"
        Me.tbIdMermaE.ReadOnly = True
        Me.tbIdMermaE.Size = New System.Drawing.Size(50, 21)
        Me.tbIdMermaE.TabIndex = 4
        Me.tbIdMermaE.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(492, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Fecha"
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "yyyy/MM/dd"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(532, 26)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(102, 20)
        Me.dtpFecha.TabIndex = 126
        '
        'ucMermaMBC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbIdMermaE)
        Me.Controls.Add(Me.cmbTipoDeMerma)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbImporteSeleccionado)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbCantidad)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbArticulos)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Label109)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Name = "ucMermaMBC"
        Me.Size = New System.Drawing.Size(805, 510)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.dgvProductosPE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProductosSEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmbTipoDeMerma As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbImporteSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbArticulos As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvCompras As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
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
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvProductosSEL As System.Windows.Forms.DataGridView
    Friend WithEvents tbMotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbIdMermaE As System.Windows.Forms.TextBox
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
    Friend WithEvents dgvPiezasTMerma As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents IdMermaD As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
End Class
