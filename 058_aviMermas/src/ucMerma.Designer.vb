<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMerma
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMerma))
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
        Me.pnlFechas = New System.Windows.Forms.Panel()
        Me.lblFechaHasta = New System.Windows.Forms.Label()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.lblFechaDesde = New System.Windows.Forms.Label()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.chbPorFecha = New System.Windows.Forms.CheckBox()
        Me.tbCantidad = New System.Windows.Forms.TextBox()
        Me.lblCantidad = New System.Windows.Forms.Label()
        Me.tbArticulos = New System.Windows.Forms.TextBox()
        Me.lblArticulos = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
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
        Me.dgvIdMermaD = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.cmbTipoDeMerma = New System.Windows.Forms.ComboBox()
        Me.lblTipoDeMerma = New System.Windows.Forms.Label()
        Me.tbMotivo = New System.Windows.Forms.TextBox()
        Me.lblMotivo = New System.Windows.Forms.Label()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.tbNombreProveedor = New System.Windows.Forms.TextBox()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.lblAlmacenOrigen = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.tbImporteSeleccionado = New System.Windows.Forms.TextBox()
        Me.lblImporteSeleccionado = New System.Windows.Forms.Label()
        Me.pnlSeleccionDeCompras = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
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
        Me.dgvFechaSurtido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalSurtido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPorcDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCostoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTSurtidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTDProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasATTraspasadas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasRTTraspasadas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasATConvertidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasRTConvertidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTVendidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTDCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTAInventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTRInventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasMerma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTApartado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraEO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlFechas.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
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
        Me.pnlSeleccionDeCompras.SuspendLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlFechas
        '
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.lblFechaHasta)
        Me.pnlFechas.Controls.Add(Me.dtpFechaHasta)
        Me.pnlFechas.Controls.Add(Me.lblFechaDesde)
        Me.pnlFechas.Controls.Add(Me.dtpFechaDesde)
        Me.pnlFechas.Enabled = False
        Me.pnlFechas.Location = New System.Drawing.Point(89, 46)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(588, 26)
        Me.pnlFechas.TabIndex = 7
        '
        'lblFechaHasta
        '
        Me.lblFechaHasta.AutoSize = True
        Me.lblFechaHasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaHasta.Location = New System.Drawing.Point(154, 5)
        Me.lblFechaHasta.Name = "lblFechaHasta"
        Me.lblFechaHasta.Size = New System.Drawing.Size(39, 15)
        Me.lblFechaHasta.TabIndex = 2
        Me.lblFechaHasta.Text = "Hasta"
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaHasta.Location = New System.Drawing.Point(196, 2)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaHasta.TabIndex = 3
        '
        'lblFechaDesde
        '
        Me.lblFechaDesde.AutoSize = True
        Me.lblFechaDesde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaDesde.Location = New System.Drawing.Point(3, 5)
        Me.lblFechaDesde.Name = "lblFechaDesde"
        Me.lblFechaDesde.Size = New System.Drawing.Size(43, 15)
        Me.lblFechaDesde.TabIndex = 0
        Me.lblFechaDesde.Text = "Desde"
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaDesde.Location = New System.Drawing.Point(49, 2)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaDesde.TabIndex = 1
        '
        'chbPorFecha
        '
        Me.chbPorFecha.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbPorFecha.BackColor = System.Drawing.Color.Orange
        Me.chbPorFecha.Location = New System.Drawing.Point(1, 48)
        Me.chbPorFecha.Name = "chbPorFecha"
        Me.chbPorFecha.Size = New System.Drawing.Size(80, 23)
        Me.chbPorFecha.TabIndex = 6
        Me.chbPorFecha.Text = "Por fecha"
        Me.chbPorFecha.UseVisualStyleBackColor = False
        '
        'tbCantidad
        '
        Me.tbCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCantidad.Location = New System.Drawing.Point(551, 465)
        Me.tbCantidad.Name = "tbCantidad"
        Me.tbCantidad.ReadOnly = True
        Me.tbCantidad.Size = New System.Drawing.Size(58, 20)
        Me.tbCantidad.TabIndex = 5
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
        Me.lblCantidad.TabIndex = 4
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
        Me.tbArticulos.TabIndex = 3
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
        Me.lblArticulos.TabIndex = 2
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
        Me.btnAceptar.TabIndex = 8
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'btnProcesar
        '
        Me.btnProcesar.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(681, 3)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(83, 70)
        Me.btnProcesar.TabIndex = 8
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 108)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(793, 330)
        Me.SplitContainer1.SplitterDistance = 109
        Me.SplitContainer1.TabIndex = 103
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
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbDescripcion)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblDescripcion)
        Me.SplitContainer2.Panel2.Controls.Add(Me.cmbTipoDeMerma)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblTipoDeMerma)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbMotivo)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblMotivo)
        Me.SplitContainer2.Size = New System.Drawing.Size(793, 217)
        Me.SplitContainer2.SplitterDistance = 112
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
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblProductosParaEnvio)
        Me.SplitContainer3.Panel1.Controls.Add(Me.dgvProductosPE)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblProductosSeleccionados)
        Me.SplitContainer3.Panel2.Controls.Add(Me.dgvProductosSEL)
        Me.SplitContainer3.Size = New System.Drawing.Size(793, 112)
        Me.SplitContainer3.SplitterDistance = 392
        Me.SplitContainer3.TabIndex = 104
        '
        'lblProductosParaEnvio
        '
        Me.lblProductosParaEnvio.BackColor = System.Drawing.Color.LimeGreen
        Me.lblProductosParaEnvio.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblProductosParaEnvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductosParaEnvio.Location = New System.Drawing.Point(0, 0)
        Me.lblProductosParaEnvio.Name = "lblProductosParaEnvio"
        Me.lblProductosParaEnvio.Size = New System.Drawing.Size(392, 13)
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
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosPE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProductosPE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductosPE.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductosPE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductosPE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraE, Me.dgvIdCompraD, Me.dgvSecuencia, Me.dgvCantidad, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPresentacion, Me.dgvContenido, Me.dgvCveUnidad, Me.dgvUnidad, Me.dgvPrecioUnitario, Me.DataGridViewTextBoxColumn1, Me.dgvImpuestoR, Me.dgvImpuestoT, Me.dgvTotal, Me.dgvClaveProdServ})
        Me.dgvProductosPE.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosPE.Location = New System.Drawing.Point(3, 16)
        Me.dgvProductosPE.Name = "dgvProductosPE"
        Me.dgvProductosPE.Size = New System.Drawing.Size(389, 96)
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvPrecioUnitario.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPrecioUnitario.HeaderText = "Precio Unitario"
        Me.dgvPrecioUnitario.Name = "dgvPrecioUnitario"
        Me.dgvPrecioUnitario.ReadOnly = True
        Me.dgvPrecioUnitario.Width = 101
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descuento"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 84
        '
        'dgvImpuestoR
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.dgvImpuestoR.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvImpuestoR.HeaderText = "Imp. Ret."
        Me.dgvImpuestoR.Name = "dgvImpuestoR"
        Me.dgvImpuestoR.ReadOnly = True
        Me.dgvImpuestoR.Visible = False
        Me.dgvImpuestoR.Width = 75
        '
        'dgvImpuestoT
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvImpuestoT.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvImpuestoT.HeaderText = "Imp. Tra."
        Me.dgvImpuestoT.Name = "dgvImpuestoT"
        Me.dgvImpuestoT.ReadOnly = True
        Me.dgvImpuestoT.Visible = False
        Me.dgvImpuestoT.Width = 74
        '
        'dgvTotal
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvTotal.DefaultCellStyle = DataGridViewCellStyle6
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
        Me.lblProductosSeleccionados.Size = New System.Drawing.Size(397, 13)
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
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosSEL.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvProductosSEL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductosSEL.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductosSEL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductosSEL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdMermaD, Me.dgvIdCompraES, Me.dgvIdCompraDS, Me.dgvSecuenciaS, Me.dgvCantidadS, Me.dgvProductoS, Me.dgvDescripcionS, Me.dgvPresentacionS, Me.dgvContenidoS, Me.dgvClaveUnidadS, Me.dgvUnidadS, Me.dgvPrecioUnitarioS, Me.dgvDescuentoS, Me.dgvImpRetS, Me.dgvImpTraS, Me.dgvTotalS, Me.dgvClaveProdServS, Me.dgvBorrarS})
        Me.dgvProductosSEL.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosSEL.Location = New System.Drawing.Point(0, 16)
        Me.dgvProductosSEL.Name = "dgvProductosSEL"
        Me.dgvProductosSEL.Size = New System.Drawing.Size(397, 96)
        Me.dgvProductosSEL.TabIndex = 1
        '
        'dgvIdMermaD
        '
        Me.dgvIdMermaD.HeaderText = "IdMermaD"
        Me.dgvIdMermaD.Name = "dgvIdMermaD"
        Me.dgvIdMermaD.ReadOnly = True
        Me.dgvIdMermaD.Visible = False
        Me.dgvIdMermaD.Width = 81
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "n2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgvPrecioUnitarioS.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPrecioUnitarioS.HeaderText = "Precio Unitario"
        Me.dgvPrecioUnitarioS.Name = "dgvPrecioUnitarioS"
        Me.dgvPrecioUnitarioS.ReadOnly = True
        Me.dgvPrecioUnitarioS.Width = 101
        '
        'dgvDescuentoS
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvDescuentoS.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvDescuentoS.HeaderText = "Descuento"
        Me.dgvDescuentoS.Name = "dgvDescuentoS"
        Me.dgvDescuentoS.ReadOnly = True
        Me.dgvDescuentoS.Width = 84
        '
        'dgvImpRetS
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgvImpRetS.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvImpRetS.HeaderText = "Imp. Ret."
        Me.dgvImpRetS.Name = "dgvImpRetS"
        Me.dgvImpRetS.ReadOnly = True
        Me.dgvImpRetS.Visible = False
        Me.dgvImpRetS.Width = 75
        '
        'dgvImpTraS
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "n2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.dgvImpTraS.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvImpTraS.HeaderText = "Imp. Tra."
        Me.dgvImpTraS.Name = "dgvImpTraS"
        Me.dgvImpTraS.ReadOnly = True
        Me.dgvImpTraS.Visible = False
        Me.dgvImpTraS.Width = 74
        '
        'dgvTotalS
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "n2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.dgvTotalS.DefaultCellStyle = DataGridViewCellStyle12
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
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Location = New System.Drawing.Point(376, 3)
        Me.tbDescripcion.MaxLength = 254
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(414, 20)
        Me.tbDescripcion.TabIndex = 3
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.Location = New System.Drawing.Point(310, 7)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(63, 13)
        Me.lblDescripcion.TabIndex = 2
        Me.lblDescripcion.Text = "Descripción"
        '
        'cmbTipoDeMerma
        '
        Me.cmbTipoDeMerma.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeMerma.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeMerma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeMerma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeMerma.FormattingEnabled = True
        Me.cmbTipoDeMerma.Location = New System.Drawing.Point(84, 2)
        Me.cmbTipoDeMerma.Name = "cmbTipoDeMerma"
        Me.cmbTipoDeMerma.Size = New System.Drawing.Size(223, 23)
        Me.cmbTipoDeMerma.TabIndex = 1
        '
        'lblTipoDeMerma
        '
        Me.lblTipoDeMerma.AutoSize = True
        Me.lblTipoDeMerma.Location = New System.Drawing.Point(4, 7)
        Me.lblTipoDeMerma.Name = "lblTipoDeMerma"
        Me.lblTipoDeMerma.Size = New System.Drawing.Size(77, 13)
        Me.lblTipoDeMerma.TabIndex = 0
        Me.lblTipoDeMerma.Text = "Tipo de merma"
        '
        'tbMotivo
        '
        Me.tbMotivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbMotivo.Location = New System.Drawing.Point(3, 44)
        Me.tbMotivo.Multiline = True
        Me.tbMotivo.Name = "tbMotivo"
        Me.tbMotivo.Size = New System.Drawing.Size(787, 57)
        Me.tbMotivo.TabIndex = 5
        '
        'lblMotivo
        '
        Me.lblMotivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMotivo.BackColor = System.Drawing.Color.LightYellow
        Me.lblMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotivo.Location = New System.Drawing.Point(3, 28)
        Me.lblMotivo.Name = "lblMotivo"
        Me.lblMotivo.Size = New System.Drawing.Size(787, 13)
        Me.lblMotivo.TabIndex = 4
        Me.lblMotivo.Text = "MOTIVO"
        Me.lblMotivo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(1, 24)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(80, 23)
        Me.btnBuscarProveedor.TabIndex = 3
        Me.btnBuscarProveedor.Text = "Proveedor"
        Me.btnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarProveedor.UseVisualStyleBackColor = False
        '
        'tbNombreProveedor
        '
        Me.tbNombreProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNombreProveedor.Location = New System.Drawing.Point(142, 24)
        Me.tbNombreProveedor.Name = "tbNombreProveedor"
        Me.tbNombreProveedor.ReadOnly = True
        Me.tbNombreProveedor.Size = New System.Drawing.Size(535, 21)
        Me.tbNombreProveedor.TabIndex = 5
        Me.tbNombreProveedor.TabStop = False
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(89, 24)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(50, 21)
        Me.tbProveedor.TabIndex = 4
        '
        'lblAlmacenOrigen
        '
        Me.lblAlmacenOrigen.AutoSize = True
        Me.lblAlmacenOrigen.Location = New System.Drawing.Point(1, 7)
        Me.lblAlmacenOrigen.Name = "lblAlmacenOrigen"
        Me.lblAlmacenOrigen.Size = New System.Drawing.Size(48, 13)
        Me.lblAlmacenOrigen.TabIndex = 0
        Me.lblAlmacenOrigen.Text = "Almacen"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(142, 3)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(535, 20)
        Me.tbAlmacenNombre.TabIndex = 2
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(89, 3)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(50, 20)
        Me.tbAlmacen.TabIndex = 1
        Me.tbAlmacen.TabStop = False
        '
        'tbImporteSeleccionado
        '
        Me.tbImporteSeleccionado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbImporteSeleccionado.Location = New System.Drawing.Point(521, 486)
        Me.tbImporteSeleccionado.Name = "tbImporteSeleccionado"
        Me.tbImporteSeleccionado.ReadOnly = True
        Me.tbImporteSeleccionado.Size = New System.Drawing.Size(88, 20)
        Me.tbImporteSeleccionado.TabIndex = 7
        Me.tbImporteSeleccionado.TabStop = False
        Me.tbImporteSeleccionado.Text = "0.00"
        Me.tbImporteSeleccionado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImporteSeleccionado
        '
        Me.lblImporteSeleccionado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblImporteSeleccionado.AutoSize = True
        Me.lblImporteSeleccionado.ForeColor = System.Drawing.Color.DarkRed
        Me.lblImporteSeleccionado.Location = New System.Drawing.Point(411, 490)
        Me.lblImporteSeleccionado.Name = "lblImporteSeleccionado"
        Me.lblImporteSeleccionado.Size = New System.Drawing.Size(108, 13)
        Me.lblImporteSeleccionado.TabIndex = 6
        Me.lblImporteSeleccionado.Text = "Importe seleccionado"
        Me.lblImporteSeleccionado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlSeleccionDeCompras
        '
        Me.pnlSeleccionDeCompras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSeleccionDeCompras.Controls.Add(Me.tbAlmacen)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.tbAlmacenNombre)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.lblAlmacenOrigen)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.pnlFechas)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.tbProveedor)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.chbPorFecha)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.tbNombreProveedor)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.btnBuscarProveedor)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.btnProcesar)
        Me.pnlSeleccionDeCompras.Location = New System.Drawing.Point(6, 3)
        Me.pnlSeleccionDeCompras.Name = "pnlSeleccionDeCompras"
        Me.pnlSeleccionDeCompras.Size = New System.Drawing.Size(776, 79)
        Me.pnlSeleccionDeCompras.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(6, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(793, 20)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "SELECCIONE LA COMPRA DE DONDE TOMARÁ LOS ARTICULOS A PERDIDA"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvCompras
        '
        Me.dgvCompras.AllowUserToAddRows = False
        Me.dgvCompras.AllowUserToDeleteRows = False
        Me.dgvCompras.AllowUserToOrderColumns = True
        Me.dgvCompras.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCompras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvCompras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCompras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompra, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvAlmacen, Me.dgvAlmacenReceptor, Me.dgvFecha, Me.dgvTDDocumento, Me.dgvTDDDescripcion, Me.dgvSFactura, Me.dgvNFactura, Me.dgvRemision, Me.dgvOrdenDeCompra, Me.dgvFechaSurtido, Me.dgvTotalSurtido, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvPorcDescuento, Me.dgvValorTCosto, Me.dgvValorTCostoMN, Me.dgvPiezasTSurtidas, Me.dgvPiezasTDProveedor, Me.dgvPiezasATTraspasadas, Me.dgvPiezasRTTraspasadas, Me.dgvPiezasATConvertidas, Me.dgvPiezasRTConvertidas, Me.dgvPiezasTVendidas, Me.dgvPiezasTDCliente, Me.dgvPiezasTAInventario, Me.dgvPiezasTRInventario, Me.dgvPiezasMerma, Me.dgvPiezasTExistencia, Me.dgvPiezasTApartado, Me.dgvSituacion, Me.dgvFechaIngreso, Me.dgvUsuarioIngreso, Me.dgvIdCompraEO})
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(-2, 3)
        Me.dgvCompras.Name = "dgvCompras"
        Me.dgvCompras.Size = New System.Drawing.Size(796, 103)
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
        'dgvFechaSurtido
        '
        Me.dgvFechaSurtido.HeaderText = "Fecha surtido"
        Me.dgvFechaSurtido.Name = "dgvFechaSurtido"
        Me.dgvFechaSurtido.ReadOnly = True
        Me.dgvFechaSurtido.Width = 96
        '
        'dgvTotalSurtido
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "n2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.dgvTotalSurtido.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvTotalSurtido.HeaderText = "Total Surtido"
        Me.dgvTotalSurtido.Name = "dgvTotalSurtido"
        Me.dgvTotalSurtido.ReadOnly = True
        Me.dgvTotalSurtido.Width = 92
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
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "n2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.dgvTipoDeCambio.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvTipoDeCambio.HeaderText = "T.D.C."
        Me.dgvTipoDeCambio.Name = "dgvTipoDeCambio"
        Me.dgvTipoDeCambio.ReadOnly = True
        Me.dgvTipoDeCambio.Width = 63
        '
        'dgvPorcDescuento
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "n3"
        DataGridViewCellStyle16.NullValue = "0"
        Me.dgvPorcDescuento.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvPorcDescuento.HeaderText = "% Dcto."
        Me.dgvPorcDescuento.Name = "dgvPorcDescuento"
        Me.dgvPorcDescuento.ReadOnly = True
        Me.dgvPorcDescuento.Width = 69
        '
        'dgvValorTCosto
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "n2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.dgvValorTCosto.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvValorTCosto.HeaderText = "Valor Costo"
        Me.dgvValorTCosto.Name = "dgvValorTCosto"
        Me.dgvValorTCosto.ReadOnly = True
        Me.dgvValorTCosto.Width = 86
        '
        'dgvValorTCostoMN
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "n2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.dgvValorTCostoMN.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvValorTCostoMN.HeaderText = "Valor Costo MN"
        Me.dgvValorTCostoMN.Name = "dgvValorTCostoMN"
        Me.dgvValorTCostoMN.ReadOnly = True
        Me.dgvValorTCostoMN.Width = 106
        '
        'dgvPiezasTSurtidas
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "n3"
        DataGridViewCellStyle19.NullValue = "0"
        Me.dgvPiezasTSurtidas.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvPiezasTSurtidas.HeaderText = "Piezas Surtidas"
        Me.dgvPiezasTSurtidas.Name = "dgvPiezasTSurtidas"
        Me.dgvPiezasTSurtidas.ReadOnly = True
        Me.dgvPiezasTSurtidas.Width = 104
        '
        'dgvPiezasTDProveedor
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "n3"
        DataGridViewCellStyle20.NullValue = "0"
        Me.dgvPiezasTDProveedor.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvPiezasTDProveedor.HeaderText = "Piezas Dev. Proveedor"
        Me.dgvPiezasTDProveedor.Name = "dgvPiezasTDProveedor"
        Me.dgvPiezasTDProveedor.ReadOnly = True
        Me.dgvPiezasTDProveedor.Width = 141
        '
        'dgvPiezasATTraspasadas
        '
        Me.dgvPiezasATTraspasadas.HeaderText = "Piezas Agr. Traspasadas"
        Me.dgvPiezasATTraspasadas.Name = "dgvPiezasATTraspasadas"
        Me.dgvPiezasATTraspasadas.ReadOnly = True
        Me.dgvPiezasATTraspasadas.Width = 149
        '
        'dgvPiezasRTTraspasadas
        '
        Me.dgvPiezasRTTraspasadas.HeaderText = "Piezas Res. Traspasadas"
        Me.dgvPiezasRTTraspasadas.Name = "dgvPiezasRTTraspasadas"
        Me.dgvPiezasRTTraspasadas.ReadOnly = True
        Me.dgvPiezasRTTraspasadas.Width = 152
        '
        'dgvPiezasATConvertidas
        '
        Me.dgvPiezasATConvertidas.HeaderText = "Piezas Agr. Convertidas"
        Me.dgvPiezasATConvertidas.Name = "dgvPiezasATConvertidas"
        Me.dgvPiezasATConvertidas.ReadOnly = True
        Me.dgvPiezasATConvertidas.Width = 144
        '
        'dgvPiezasRTConvertidas
        '
        Me.dgvPiezasRTConvertidas.HeaderText = "Piezas Res. Convertidas"
        Me.dgvPiezasRTConvertidas.Name = "dgvPiezasRTConvertidas"
        Me.dgvPiezasRTConvertidas.ReadOnly = True
        Me.dgvPiezasRTConvertidas.Width = 147
        '
        'dgvPiezasTVendidas
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "n3"
        DataGridViewCellStyle21.NullValue = "0"
        Me.dgvPiezasTVendidas.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgvPiezasTVendidas.HeaderText = "Piezas Vendidas"
        Me.dgvPiezasTVendidas.Name = "dgvPiezasTVendidas"
        Me.dgvPiezasTVendidas.ReadOnly = True
        Me.dgvPiezasTVendidas.Width = 110
        '
        'dgvPiezasTDCliente
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "n3"
        DataGridViewCellStyle22.NullValue = "0"
        Me.dgvPiezasTDCliente.DefaultCellStyle = DataGridViewCellStyle22
        Me.dgvPiezasTDCliente.HeaderText = "Piezas Dev. Cliente"
        Me.dgvPiezasTDCliente.Name = "dgvPiezasTDCliente"
        Me.dgvPiezasTDCliente.ReadOnly = True
        Me.dgvPiezasTDCliente.Width = 124
        '
        'dgvPiezasTAInventario
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "n3"
        DataGridViewCellStyle23.NullValue = "0"
        Me.dgvPiezasTAInventario.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgvPiezasTAInventario.HeaderText = "Piezas Agr. Inventario"
        Me.dgvPiezasTAInventario.Name = "dgvPiezasTAInventario"
        Me.dgvPiezasTAInventario.ReadOnly = True
        Me.dgvPiezasTAInventario.Width = 135
        '
        'dgvPiezasTRInventario
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "n3"
        DataGridViewCellStyle24.NullValue = "0"
        Me.dgvPiezasTRInventario.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvPiezasTRInventario.HeaderText = "Piezas Res. Inventario"
        Me.dgvPiezasTRInventario.Name = "dgvPiezasTRInventario"
        Me.dgvPiezasTRInventario.ReadOnly = True
        Me.dgvPiezasTRInventario.Width = 138
        '
        'dgvPiezasMerma
        '
        Me.dgvPiezasMerma.HeaderText = "PiezasMerma"
        Me.dgvPiezasMerma.Name = "dgvPiezasMerma"
        Me.dgvPiezasMerma.ReadOnly = True
        Me.dgvPiezasMerma.Width = 95
        '
        'dgvPiezasTExistencia
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "n3"
        DataGridViewCellStyle25.NullValue = "0"
        Me.dgvPiezasTExistencia.DefaultCellStyle = DataGridViewCellStyle25
        Me.dgvPiezasTExistencia.HeaderText = "Piezas Existencia"
        Me.dgvPiezasTExistencia.Name = "dgvPiezasTExistencia"
        Me.dgvPiezasTExistencia.ReadOnly = True
        Me.dgvPiezasTExistencia.Width = 114
        '
        'dgvPiezasTApartado
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "n3"
        DataGridViewCellStyle26.NullValue = "0"
        Me.dgvPiezasTApartado.DefaultCellStyle = DataGridViewCellStyle26
        Me.dgvPiezasTApartado.HeaderText = "Piezas Apartado"
        Me.dgvPiezasTApartado.Name = "dgvPiezasTApartado"
        Me.dgvPiezasTApartado.ReadOnly = True
        Me.dgvPiezasTApartado.Width = 109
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
        'dgvIdCompraEO
        '
        Me.dgvIdCompraEO.HeaderText = "IdCompraEO"
        Me.dgvIdCompraEO.Name = "dgvIdCompraEO"
        Me.dgvIdCompraEO.ReadOnly = True
        Me.dgvIdCompraEO.Width = 92
        '
        'ucMerma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.pnlSeleccionDeCompras)
        Me.Controls.Add(Me.tbImporteSeleccionado)
        Me.Controls.Add(Me.lblImporteSeleccionado)
        Me.Controls.Add(Me.tbCantidad)
        Me.Controls.Add(Me.lblCantidad)
        Me.Controls.Add(Me.tbArticulos)
        Me.Controls.Add(Me.lblArticulos)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "ucMerma"
        Me.Size = New System.Drawing.Size(805, 510)
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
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
        Me.pnlSeleccionDeCompras.ResumeLayout(False)
        Me.pnlSeleccionDeCompras.PerformLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlFechas As System.Windows.Forms.Panel
    Friend WithEvents lblFechaHasta As System.Windows.Forms.Label
    Friend WithEvents dtpFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFechaDesde As System.Windows.Forms.Label
    Friend WithEvents dtpFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents chbPorFecha As System.Windows.Forms.CheckBox
    Friend WithEvents tbCantidad As System.Windows.Forms.TextBox
    Friend WithEvents lblCantidad As System.Windows.Forms.Label
    Friend WithEvents tbArticulos As System.Windows.Forms.TextBox
    Friend WithEvents lblArticulos As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnProcesar As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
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
    Friend WithEvents btnBuscarProveedor As System.Windows.Forms.Button
    Friend WithEvents tbNombreProveedor As System.Windows.Forms.TextBox
    Friend WithEvents tbProveedor As System.Windows.Forms.TextBox
    Friend WithEvents lblAlmacenOrigen As System.Windows.Forms.Label
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents tbImporteSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents lblImporteSeleccionado As System.Windows.Forms.Label
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents tbMotivo As System.Windows.Forms.TextBox
    Friend WithEvents lblMotivo As System.Windows.Forms.Label
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblTipoDeMerma As System.Windows.Forms.Label
    Friend WithEvents cmbTipoDeMerma As System.Windows.Forms.ComboBox
    Friend WithEvents dgvIdMermaD As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraES As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraDS As DataGridViewTextBoxColumn
    Friend WithEvents dgvSecuenciaS As DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidadS As DataGridViewTextBoxColumn
    Friend WithEvents dgvProductoS As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcionS As DataGridViewTextBoxColumn
    Friend WithEvents dgvPresentacionS As DataGridViewTextBoxColumn
    Friend WithEvents dgvContenidoS As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveUnidadS As DataGridViewTextBoxColumn
    Friend WithEvents dgvUnidadS As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitarioS As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescuentoS As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpRetS As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpTraS As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalS As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServS As DataGridViewTextBoxColumn
    Friend WithEvents dgvBorrarS As DataGridViewButtonColumn
    Friend WithEvents pnlSeleccionDeCompras As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents dgvCompras As DataGridView
    Friend WithEvents dgvIdCompra As DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedor As DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedorNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacenReceptor As DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As DataGridViewTextBoxColumn
    Friend WithEvents dgvTDDocumento As DataGridViewTextBoxColumn
    Friend WithEvents dgvTDDDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvSFactura As DataGridViewTextBoxColumn
    Friend WithEvents dgvNFactura As DataGridViewTextBoxColumn
    Friend WithEvents dgvRemision As DataGridViewTextBoxColumn
    Friend WithEvents dgvOrdenDeCompra As DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaSurtido As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalSurtido As DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeCambio As DataGridViewTextBoxColumn
    Friend WithEvents dgvPorcDescuento As DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCosto As DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTCostoMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTSurtidas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTDProveedor As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasATTraspasadas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasRTTraspasadas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasATConvertidas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasRTConvertidas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTVendidas As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTDCliente As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTAInventario As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTRInventario As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasMerma As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTExistencia As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTApartado As DataGridViewTextBoxColumn
    Friend WithEvents dgvSituacion As DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaIngreso As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioIngreso As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraEO As DataGridViewTextBoxColumn
End Class
