Partial Class ucConvertirProducto
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucConvertirProducto))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.pnlConversion = New System.Windows.Forms.Panel()
        Me.lblIdTraspaso = New System.Windows.Forms.Label()
        Me.tbTipoDeDocumento = New System.Windows.Forms.TextBox()
        Me.lblTipoDeDocumento = New System.Windows.Forms.Label()
        Me.tbTipoDeDocumentoDescripcion = New System.Windows.Forms.TextBox()
        Me.tbIdConversionE = New System.Windows.Forms.TextBox()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.tbImporteConvertido = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlFechas = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.chbPorFecha = New System.Windows.Forms.CheckBox()
        Me.tbCantidadConvertida = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbArticulosConvertidos = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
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
        Me.dgvCostoUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpuestoT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvProductosSEL = New System.Windows.Forms.DataGridView()
        Me.dgvIdConversionE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdConversionD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraEOS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraDOS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSecuenciaS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidadS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProductoS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcionS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPresentacionS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvContenidoS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveUnidadS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUnidadS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCostoUnitarioS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescuentoS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpRetS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpTraS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidadConvertida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCostoUnitarioConvertido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrarS = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.tbNombreProveedor = New System.Windows.Forms.TextBox()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.tbImporteConvertir = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbCantidadConvertir = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbArticulosConvertir = New System.Windows.Forms.TextBox()
        Me.lblArticulosDispersar = New System.Windows.Forms.Label()
        Me.pnlConvertir = New System.Windows.Forms.Panel()
        Me.pnlConvertidos = New System.Windows.Forms.Panel()
        Me.pnlSeleccionDeCompras = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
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
        Me.pnlConversion.SuspendLayout()
        Me.pnlFechas.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvProductosPE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProductosSEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConvertir.SuspendLayout()
        Me.pnlConvertidos.SuspendLayout()
        Me.pnlSeleccionDeCompras.SuspendLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlConversion
        '
        Me.pnlConversion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlConversion.Controls.Add(Me.lblIdTraspaso)
        Me.pnlConversion.Controls.Add(Me.tbTipoDeDocumento)
        Me.pnlConversion.Controls.Add(Me.lblTipoDeDocumento)
        Me.pnlConversion.Controls.Add(Me.tbTipoDeDocumentoDescripcion)
        Me.pnlConversion.Controls.Add(Me.tbIdConversionE)
        Me.pnlConversion.Controls.Add(Me.dtpFecha)
        Me.pnlConversion.Controls.Add(Me.lblFecha)
        Me.pnlConversion.Location = New System.Drawing.Point(4, 75)
        Me.pnlConversion.Name = "pnlConversion"
        Me.pnlConversion.Size = New System.Drawing.Size(669, rc_PiezasTRInventario)
        Me.pnlConversion.TabIndex = 8
        '
        'lblIdTraspaso
        '
        Me.lblIdTraspaso.AutoSize = True
        Me.lblIdTraspaso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdTraspaso.Location = New System.Drawing.Point(3, 6)
        Me.lblIdTraspaso.Name = "lblIdTraspaso"
        Me.lblIdTraspaso.Size = New System.Drawing.Size(98, 15)
        Me.lblIdTraspaso.TabIndex = 0
        Me.lblIdTraspaso.Text = "Id. Conversion"
        '
        'tbTipoDeDocumento
        '
        Me.tbTipoDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoDeDocumento.Location = New System.Drawing.Point(259, 3)
        Me.tbTipoDeDocumento.Name = "tbTipoDeDocumento"
        Me.tbTipoDeDocumento.ReadOnly = True
        Me.tbTipoDeDocumento.Size = New System.Drawing.Size(rc_PiezasTRInventario, 21)
        Me.tbTipoDeDocumento.TabIndex = 3
        Me.tbTipoDeDocumento.TabStop = False
        Me.tbTipoDeDocumento.Text = "C"
        '
        'lblTipoDeDocumento
        '
        Me.lblTipoDeDocumento.AutoSize = True
        Me.lblTipoDeDocumento.Location = New System.Drawing.Point(157, 7)
        Me.lblTipoDeDocumento.Name = "lblTipoDeDocumento"
        Me.lblTipoDeDocumento.Size = New System.Drawing.Size(99, 13)
        Me.lblTipoDeDocumento.TabIndex = 2
        Me.lblTipoDeDocumento.Text = "Tipo de documento"
        '
        'tbTipoDeDocumentoDescripcion
        '
        Me.tbTipoDeDocumentoDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoDeDocumentoDescripcion.Location = New System.Drawing.Point(289, 3)
        Me.tbTipoDeDocumentoDescripcion.Name = "tbTipoDeDocumentoDescripcion"
        Me.tbTipoDeDocumentoDescripcion.ReadOnly = True
        Me.tbTipoDeDocumentoDescripcion.Size = New System.Drawing.Size(207, 21)
        Me.tbTipoDeDocumentoDescripcion.TabIndex = 4
        Me.tbTipoDeDocumentoDescripcion.TabStop = False
        Me.tbTipoDeDocumentoDescripcion.Text = "CONVERSION"
        '
        'tbIdConversionE
        '
        Me.tbIdConversionE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdConversionE.Location = New System.Drawing.Point(104, 3)
        Me.tbIdConversionE.Name = "tbIdConversionE"
        Me.tbIdConversionE.ReadOnly = True
        Me.tbIdConversionE.Size = New System.Drawing.Size(50, 21)
        Me.tbIdConversionE.TabIndex = 1
        Me.tbIdConversionE.TabStop = False
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "yyyy/MM/dd"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(539, 3)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(102, 20)
        Me.dtpFecha.TabIndex = 6
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Location = New System.Drawing.Point(499, 7)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(37, 13)
        Me.lblFecha.TabIndex = 5
        Me.lblFecha.Text = "Fecha"
        '
        'tbImporteConvertido
        '
        Me.tbImporteConvertido.Location = New System.Drawing.Point(137, 45)
        Me.tbImporteConvertido.Name = "tbImporteConvertido"
        Me.tbImporteConvertido.ReadOnly = True
        Me.tbImporteConvertido.Size = New System.Drawing.Size(88, 20)
        Me.tbImporteConvertido.TabIndex = 5
        Me.tbImporteConvertido.TabStop = False
        Me.tbImporteConvertido.Text = "0.00"
        Me.tbImporteConvertido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.CadetBlue
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Importe convertido"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFechas
        '
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.Label4)
        Me.pnlFechas.Controls.Add(Me.dtpFechaHasta)
        Me.pnlFechas.Controls.Add(Me.Label5)
        Me.pnlFechas.Controls.Add(Me.dtpFechaDesde)
        Me.pnlFechas.Enabled = False
        Me.pnlFechas.Location = New System.Drawing.Point(92, 46)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(581, rc_PiezasTDCliente)
        Me.pnlFechas.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(154, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Hasta"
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Desde"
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
        Me.chbPorFecha.Location = New System.Drawing.Point(4, 48)
        Me.chbPorFecha.Name = "chbPorFecha"
        Me.chbPorFecha.Size = New System.Drawing.Size(80, rc_PiezasATConvertidas)
        Me.chbPorFecha.TabIndex = 6
        Me.chbPorFecha.Text = "Por fecha"
        Me.chbPorFecha.UseVisualStyleBackColor = False
        '
        'tbCantidadConvertida
        '
        Me.tbCantidadConvertida.Location = New System.Drawing.Point(167, rc_PiezasRTConvertidas)
        Me.tbCantidadConvertida.Name = "tbCantidadConvertida"
        Me.tbCantidadConvertida.ReadOnly = True
        Me.tbCantidadConvertida.Size = New System.Drawing.Size(58, 20)
        Me.tbCantidadConvertida.TabIndex = 3
        Me.tbCantidadConvertida.TabStop = False
        Me.tbCantidadConvertida.Text = "0.000"
        Me.tbCantidadConvertida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.CadetBlue
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, rc_PiezasTRInventario)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Cantidad convertida"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbArticulosConvertidos
        '
        Me.tbArticulosConvertidos.Location = New System.Drawing.Point(167, 3)
        Me.tbArticulosConvertidos.Name = "tbArticulosConvertidos"
        Me.tbArticulosConvertidos.ReadOnly = True
        Me.tbArticulosConvertidos.Size = New System.Drawing.Size(58, 20)
        Me.tbArticulosConvertidos.TabIndex = 1
        Me.tbArticulosConvertidos.TabStop = False
        Me.tbArticulosConvertidos.Text = "0"
        Me.tbArticulosConvertidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.CadetBlue
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Articulos convertidos"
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
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'btnProcesar
        '
        Me.btnProcesar.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(677, 3)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(83, 70)
        Me.btnProcesar.TabIndex = 9
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 137)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(793, 295)
        Me.SplitContainer1.SplitterDistance = 132
        Me.SplitContainer1.TabIndex = 142
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvProductosPE)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvProductosSEL)
        Me.SplitContainer2.Size = New System.Drawing.Size(793, 159)
        Me.SplitContainer2.SplitterDistance = 398
        Me.SplitContainer2.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LimeGreen
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(398, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "PRODUCTOS PARA CONVERTIR"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvProductosPE
        '
        Me.dgvProductosPE.AllowUserToAddRows = False
        Me.dgvProductosPE.AllowUserToDeleteRows = False
        Me.dgvProductosPE.AllowUserToOrderColumns = True
        Me.dgvProductosPE.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosPE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvProductosPE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductosPE.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductosPE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvProductosPE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraE, Me.dgvIdCompraD, Me.dgvSecuencia, Me.dgvCantidad, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPresentacion, Me.dgvContenido, Me.dgvCveUnidad, Me.dgvUnidad, Me.dgvCostoUnitario, Me.DataGridViewTextBoxColumn1, Me.dgvImpuestoR, Me.dgvImpuestoT, Me.dgvTotal, Me.dgvClaveProdServ})
        Me.dgvProductosPE.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosPE.Location = New System.Drawing.Point(3, 16)
        Me.dgvProductosPE.Name = "dgvProductosPE"
        Me.dgvProductosPE.Size = New System.Drawing.Size(392, 143)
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
        'dgvCostoUnitario
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "n2"
        DataGridViewCellStyle1.NullValue = "0"
        Me.dgvCostoUnitario.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCostoUnitario.HeaderText = "Costo Unitario"
        Me.dgvCostoUnitario.Name = "dgvCostoUnitario"
        Me.dgvCostoUnitario.ReadOnly = True
        Me.dgvCostoUnitario.Width = 98
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn1.HeaderText = "Descuento"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 84
        '
        'dgvImpuestoR
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgvImpuestoR.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvImpuestoR.HeaderText = "Imp. Ret."
        Me.dgvImpuestoR.Name = "dgvImpuestoR"
        Me.dgvImpuestoR.ReadOnly = True
        Me.dgvImpuestoR.Visible = False
        Me.dgvImpuestoR.Width = 75
        '
        'dgvImpuestoT
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.dgvImpuestoT.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvImpuestoT.HeaderText = "Imp. Tra."
        Me.dgvImpuestoT.Name = "dgvImpuestoT"
        Me.dgvImpuestoT.ReadOnly = True
        Me.dgvImpuestoT.Visible = False
        Me.dgvImpuestoT.Width = 74
        '
        'dgvTotal
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvTotal.DefaultCellStyle = DataGridViewCellStyle5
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
        Me.Label3.Size = New System.Drawing.Size(391, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "PRODUCTOS CONVERTIDOS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvProductosSEL
        '
        Me.dgvProductosSEL.AllowUserToAddRows = False
        Me.dgvProductosSEL.AllowUserToDeleteRows = False
        Me.dgvProductosSEL.AllowUserToOrderColumns = True
        Me.dgvProductosSEL.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosSEL.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvProductosSEL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductosSEL.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductosSEL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvProductosSEL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdConversionE, Me.dgvIdConversionD, Me.dgvIdCompraEOS, Me.dgvIdCompraDOS, Me.dgvSecuenciaS, Me.dgvCantidadS, Me.dgvProductoS, Me.dgvDescripcionS, Me.dgvPresentacionS, Me.dgvContenidoS, Me.dgvClaveUnidadS, Me.dgvUnidadS, Me.dgvCostoUnitarioS, Me.dgvDescuentoS, Me.dgvImpRetS, Me.dgvImpTraS, Me.dgvTotalS, Me.dgvCantidadConvertida, Me.dgvCostoUnitarioConvertido, Me.dgvClaveProdServS, Me.dgvBorrarS})
        Me.dgvProductosSEL.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosSEL.Location = New System.Drawing.Point(3, 16)
        Me.dgvProductosSEL.Name = "dgvProductosSEL"
        Me.dgvProductosSEL.Size = New System.Drawing.Size(385, 143)
        Me.dgvProductosSEL.TabIndex = 1
        '
        'dgvIdConversionE
        '
        Me.dgvIdConversionE.HeaderText = "IdConversionE"
        Me.dgvIdConversionE.Name = "dgvIdConversionE"
        Me.dgvIdConversionE.ReadOnly = True
        Me.dgvIdConversionE.Visible = False
        Me.dgvIdConversionE.Width = 101
        '
        'dgvIdConversionD
        '
        Me.dgvIdConversionD.HeaderText = "IdConversionD"
        Me.dgvIdConversionD.Name = "dgvIdConversionD"
        Me.dgvIdConversionD.ReadOnly = True
        Me.dgvIdConversionD.Visible = False
        Me.dgvIdConversionD.Width = 102
        '
        'dgvIdCompraEOS
        '
        Me.dgvIdCompraEOS.HeaderText = "IdCompraEO"
        Me.dgvIdCompraEOS.Name = "dgvIdCompraEOS"
        Me.dgvIdCompraEOS.ReadOnly = True
        Me.dgvIdCompraEOS.Visible = False
        Me.dgvIdCompraEOS.Width = 92
        '
        'dgvIdCompraDOS
        '
        Me.dgvIdCompraDOS.HeaderText = "IdCompraDO"
        Me.dgvIdCompraDOS.Name = "dgvIdCompraDOS"
        Me.dgvIdCompraDOS.ReadOnly = True
        Me.dgvIdCompraDOS.Visible = False
        Me.dgvIdCompraDOS.Width = 93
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
        'dgvCostoUnitarioS
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgvCostoUnitarioS.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvCostoUnitarioS.HeaderText = "Costo Unitario"
        Me.dgvCostoUnitarioS.Name = "dgvCostoUnitarioS"
        Me.dgvCostoUnitarioS.ReadOnly = True
        Me.dgvCostoUnitarioS.Width = 98
        '
        'dgvDescuentoS
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "n2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.dgvDescuentoS.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvDescuentoS.HeaderText = "Descuento"
        Me.dgvDescuentoS.Name = "dgvDescuentoS"
        Me.dgvDescuentoS.ReadOnly = True
        Me.dgvDescuentoS.Width = 84
        '
        'dgvImpRetS
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvImpRetS.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvImpRetS.HeaderText = "Imp. Ret."
        Me.dgvImpRetS.Name = "dgvImpRetS"
        Me.dgvImpRetS.ReadOnly = True
        Me.dgvImpRetS.Visible = False
        Me.dgvImpRetS.Width = 75
        '
        'dgvImpTraS
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgvImpTraS.DefaultCellStyle = DataGridViewCellStyle7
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
        'dgvCantidadConvertida
        '
        Me.dgvCantidadConvertida.HeaderText = "Cantidad convertida"
        Me.dgvCantidadConvertida.Name = "dgvCantidadConvertida"
        Me.dgvCantidadConvertida.ReadOnly = True
        Me.dgvCantidadConvertida.Width = 127
        '
        'dgvCostoUnitarioConvertido
        '
        Me.dgvCostoUnitarioConvertido.HeaderText = "C.U. Convertido"
        Me.dgvCostoUnitarioConvertido.Name = "dgvCostoUnitarioConvertido"
        Me.dgvCostoUnitarioConvertido.ReadOnly = True
        Me.dgvCostoUnitarioConvertido.Width = 107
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
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(4, rc_PiezasRTConvertidas)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(80, rc_PiezasATConvertidas)
        Me.btnBuscarProveedor.TabIndex = 3
        Me.btnBuscarProveedor.Text = "Proveedor"
        Me.btnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarProveedor.UseVisualStyleBackColor = False
        '
        'tbNombreProveedor
        '
        Me.tbNombreProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNombreProveedor.Location = New System.Drawing.Point(145, rc_PiezasRTConvertidas)
        Me.tbNombreProveedor.Name = "tbNombreProveedor"
        Me.tbNombreProveedor.ReadOnly = True
        Me.tbNombreProveedor.Size = New System.Drawing.Size(528, 21)
        Me.tbNombreProveedor.TabIndex = 5
        Me.tbNombreProveedor.TabStop = False
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(92, rc_PiezasRTConvertidas)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(50, 21)
        Me.tbProveedor.TabIndex = 4
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(4, 7)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(48, 13)
        Me.Label109.TabIndex = 0
        Me.Label109.Text = "Almacen"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(145, 3)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(528, 20)
        Me.tbAlmacenNombre.TabIndex = 2
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(92, 3)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(50, 20)
        Me.tbAlmacen.TabIndex = 1
        Me.tbAlmacen.TabStop = False
        '
        'tbImporteConvertir
        '
        Me.tbImporteConvertir.Location = New System.Drawing.Point(133, 45)
        Me.tbImporteConvertir.Name = "tbImporteConvertir"
        Me.tbImporteConvertir.ReadOnly = True
        Me.tbImporteConvertir.Size = New System.Drawing.Size(88, 20)
        Me.tbImporteConvertir.TabIndex = 5
        Me.tbImporteConvertir.TabStop = False
        Me.tbImporteConvertir.Text = "0.00"
        Me.tbImporteConvertir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LimeGreen
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Importe a convertir"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbCantidadConvertir
        '
        Me.tbCantidadConvertir.Location = New System.Drawing.Point(163, rc_PiezasRTConvertidas)
        Me.tbCantidadConvertir.Name = "tbCantidadConvertir"
        Me.tbCantidadConvertir.ReadOnly = True
        Me.tbCantidadConvertir.Size = New System.Drawing.Size(58, 20)
        Me.tbCantidadConvertir.TabIndex = 3
        Me.tbCantidadConvertir.TabStop = False
        Me.tbCantidadConvertir.Text = "0.000"
        Me.tbCantidadConvertir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LimeGreen
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, rc_PiezasTRInventario)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Cantidad a convertir"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbArticulosConvertir
        '
        Me.tbArticulosConvertir.Location = New System.Drawing.Point(163, 3)
        Me.tbArticulosConvertir.Name = "tbArticulosConvertir"
        Me.tbArticulosConvertir.ReadOnly = True
        Me.tbArticulosConvertir.Size = New System.Drawing.Size(58, 20)
        Me.tbArticulosConvertir.TabIndex = 1
        Me.tbArticulosConvertir.TabStop = False
        Me.tbArticulosConvertir.Text = "0"
        Me.tbArticulosConvertir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblArticulosDispersar
        '
        Me.lblArticulosDispersar.BackColor = System.Drawing.Color.LimeGreen
        Me.lblArticulosDispersar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticulosDispersar.ForeColor = System.Drawing.Color.Black
        Me.lblArticulosDispersar.Location = New System.Drawing.Point(3, 7)
        Me.lblArticulosDispersar.Name = "lblArticulosDispersar"
        Me.lblArticulosDispersar.Size = New System.Drawing.Size(127, 13)
        Me.lblArticulosDispersar.TabIndex = 0
        Me.lblArticulosDispersar.Text = "Articulos a convertir"
        Me.lblArticulosDispersar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlConvertir
        '
        Me.pnlConvertir.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlConvertir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlConvertir.Controls.Add(Me.tbArticulosConvertir)
        Me.pnlConvertir.Controls.Add(Me.tbImporteConvertir)
        Me.pnlConvertir.Controls.Add(Me.lblArticulosDispersar)
        Me.pnlConvertir.Controls.Add(Me.Label1)
        Me.pnlConvertir.Controls.Add(Me.Label6)
        Me.pnlConvertir.Controls.Add(Me.tbCantidadConvertir)
        Me.pnlConvertir.Location = New System.Drawing.Point(9, 438)
        Me.pnlConvertir.Name = "pnlConvertir"
        Me.pnlConvertir.Size = New System.Drawing.Size(392, 69)
        Me.pnlConvertir.TabIndex = 2
        '
        'pnlConvertidos
        '
        Me.pnlConvertidos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlConvertidos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlConvertidos.Controls.Add(Me.Label7)
        Me.pnlConvertidos.Controls.Add(Me.tbArticulosConvertidos)
        Me.pnlConvertidos.Controls.Add(Me.Label8)
        Me.pnlConvertidos.Controls.Add(Me.tbImporteConvertido)
        Me.pnlConvertidos.Controls.Add(Me.tbCantidadConvertida)
        Me.pnlConvertidos.Controls.Add(Me.Label9)
        Me.pnlConvertidos.Location = New System.Drawing.Point(411, 438)
        Me.pnlConvertidos.Name = "pnlConvertidos"
        Me.pnlConvertidos.Size = New System.Drawing.Size(307, 69)
        Me.pnlConvertidos.TabIndex = 3
        '
        'pnlSeleccionDeCompras
        '
        Me.pnlSeleccionDeCompras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSeleccionDeCompras.Controls.Add(Me.Label10)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.tbAlmacen)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.tbAlmacenNombre)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.Label109)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.pnlConversion)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.tbProveedor)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.pnlFechas)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.tbNombreProveedor)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.chbPorFecha)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.btnBuscarProveedor)
        Me.pnlSeleccionDeCompras.Controls.Add(Me.btnProcesar)
        Me.pnlSeleccionDeCompras.Location = New System.Drawing.Point(3, 3)
        Me.pnlSeleccionDeCompras.Name = "pnlSeleccionDeCompras"
        Me.pnlSeleccionDeCompras.Size = New System.Drawing.Size(765, 108)
        Me.pnlSeleccionDeCompras.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(679, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Buscar Compras"
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(3, 114)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(793, 20)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "SELECCIONE LA COMPRA DE DONDE TOMARÁ LOS ARTICULOS A CONVERTIR"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvCompras
        '
        Me.dgvCompras.AllowUserToAddRows = False
        Me.dgvCompras.AllowUserToDeleteRows = False
        Me.dgvCompras.AllowUserToOrderColumns = True
        Me.dgvCompras.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCompras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvCompras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompra, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvAlmacen, Me.dgvAlmacenReceptor, Me.dgvFecha, Me.dgvTDDocumento, Me.dgvTDDDescripcion, Me.dgvSFactura, Me.dgvNFactura, Me.dgvRemision, Me.dgvOrdenDeCompra, Me.dgvFechaSurtido, Me.dgvTotalSurtido, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvPorcDescuento, Me.dgvValorTCosto, Me.dgvValorTCostoMN, Me.dgvPiezasTSurtidas, Me.dgvPiezasTDProveedor, Me.dgvPiezasATTraspasadas, Me.dgvPiezasRTTraspasadas, Me.dgvPiezasATConvertidas, Me.dgvPiezasRTConvertidas, Me.dgvPiezasTVendidas, Me.dgvPiezasTDCliente, Me.dgvPiezasTAInventario, Me.dgvPiezasTRInventario, Me.dgvPiezasMerma, Me.dgvPiezasTExistencia, Me.dgvPiezasTApartado, Me.dgvSituacion, Me.dgvFechaIngreso, Me.dgvUsuarioIngreso, Me.dgvIdCompraEO})
        Me.dgvCompras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(0, 0)
        Me.dgvCompras.Name = "dgvCompras"
        Me.dgvCompras.Size = New System.Drawing.Size(793, 132)
        Me.dgvCompras.TabIndex = 1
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
        'ucConvertirProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.pnlSeleccionDeCompras)
        Me.Controls.Add(Me.pnlConvertidos)
        Me.Controls.Add(Me.pnlConvertir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "ucConvertirProducto"
        Me.Size = New System.Drawing.Size(805, 510)
        Me.pnlConversion.ResumeLayout(False)
        Me.pnlConversion.PerformLayout()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvProductosPE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProductosSEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConvertir.ResumeLayout(False)
        Me.pnlConvertir.PerformLayout()
        Me.pnlConvertidos.ResumeLayout(False)
        Me.pnlConvertidos.PerformLayout()
        Me.pnlSeleccionDeCompras.ResumeLayout(False)
        Me.pnlSeleccionDeCompras.PerformLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
