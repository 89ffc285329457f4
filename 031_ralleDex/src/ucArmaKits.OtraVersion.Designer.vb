Partial Class ucArmaKits
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucArmaKits))
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.tbDescripcionSAT = New System.Windows.Forms.TextBox()
        Me.tbClaveSAT = New System.Windows.Forms.TextBox()
        Me.tbCantidad = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.btnProductoDeKit = New System.Windows.Forms.Button()
        Me.tbProducto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tpPrecio = New System.Windows.Forms.TabPage()
        Me.UcCapturarPrecios1 = New aviCapturarPrecios.ucCapturarPrecios()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.btnListasYPorcentajes = New System.Windows.Forms.Button()
        Me.tpContenidoDelKit = New System.Windows.Forms.TabPage()
        Me.tbTotalCostoMN = New System.Windows.Forms.TextBox()
        Me.lblTotalCostoMN = New System.Windows.Forms.Label()
        Me.lblMensajeSP = New System.Windows.Forms.Label()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbCantidadSP = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.chbRequiereSP = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnAgregarProducto = New System.Windows.Forms.Button()
        Me.btnSubProductoKit = New System.Windows.Forms.Button()
        Me.tbCantidadKit = New System.Windows.Forms.TextBox()
        Me.tbProductoKit = New System.Windows.Forms.TextBox()
        Me.lblCantidadKit = New System.Windows.Forms.Label()
        Me.tbDescripcionKit = New System.Windows.Forms.TextBox()
        Me.tbTotalKits = New System.Windows.Forms.TextBox()
        Me.lblTotalKits = New System.Windows.Forms.Label()
        Me.tbTotalCosto = New System.Windows.Forms.TextBox()
        Me.lblTotalCosto = New System.Windows.Forms.Label()
        Me.tbTotalArticulos = New System.Windows.Forms.TextBox()
        Me.lblTotalArticulos = New System.Windows.Forms.Label()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.dgvIdKitE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdKitD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnCalcularTK = New System.Windows.Forms.Button()
        Me.btnBorraTodo = New System.Windows.Forms.Button()
        Me.tpInformacion = New System.Windows.Forms.TabPage()
        Me.pbComoCalcular = New System.Windows.Forms.PictureBox()
        Me.btnTipsDeFotografias = New System.Windows.Forms.Button()
        Me.btnEditarImagen = New System.Windows.Forms.Button()
        Me.btnQuitarImagen = New System.Windows.Forms.Button()
        Me.btnImagenDeArchivo = New System.Windows.Forms.Button()
        Me.chbMostrarFotografia = New System.Windows.Forms.CheckBox()
        Me.pbFotografia = New System.Windows.Forms.PictureBox()
        Me.gbCostoTotal = New System.Windows.Forms.GroupBox()
        Me.tbCostoTotal = New System.Windows.Forms.TextBox()
        Me.gbCostoTotalMN = New System.Windows.Forms.GroupBox()
        Me.tbCostoTotalMN = New System.Windows.Forms.TextBox()
        Me.gbCosto = New System.Windows.Forms.GroupBox()
        Me.tbCosto = New System.Windows.Forms.TextBox()
        Me.gbCostoMN = New System.Windows.Forms.GroupBox()
        Me.tbCostoMN = New System.Windows.Forms.TextBox()
        Me.pnlAlmacenaje = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbExistencia = New System.Windows.Forms.TextBox()
        Me.tbStockMaximo = New System.Windows.Forms.TextBox()
        Me.tbStockMinimo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbAnaquel = New System.Windows.Forms.ComboBox()
        Me.cmbZona = New System.Windows.Forms.ComboBox()
        Me.cmbNave = New System.Windows.Forms.ComboBox()
        Me.cmbAlmacen = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlAlmacen = New System.Windows.Forms.Panel()
        Me.pnlAnaquel = New System.Windows.Forms.Panel()
        Me.pnlZona = New System.Windows.Forms.Panel()
        Me.pnlNave = New System.Windows.Forms.Panel()
        Me.cmbFamilia = New System.Windows.Forms.ComboBox()
        Me.cmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.cmbMarca = New System.Windows.Forms.ComboBox()
        Me.cmbUnidadDeMedida = New System.Windows.Forms.ComboBox()
        Me.tbContenido = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbPresentacion = New System.Windows.Forms.ComboBox()
        Me.btnFamilia = New System.Windows.Forms.Button()
        Me.btnMedida = New System.Windows.Forms.Button()
        Me.btnDepartamento = New System.Windows.Forms.Button()
        Me.btnMarca = New System.Windows.Forms.Button()
        Me.btnPresentacion = New System.Windows.Forms.Button()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.tabKits = New System.Windows.Forms.TabControl()
        Me.tpCaracteristicasAdicionales = New System.Windows.Forms.TabPage()
        Me.btnBorrarTalla = New System.Windows.Forms.Button()
        Me.btnBorrarColor = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnBuscarPS3 = New System.Windows.Forms.Button()
        Me.tbDescripcionPS3 = New System.Windows.Forms.TextBox()
        Me.tbProductoS3 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnBuscarPS2 = New System.Windows.Forms.Button()
        Me.tbDescripcionPS2 = New System.Windows.Forms.TextBox()
        Me.tbProductoS2 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnBuscarPS1 = New System.Windows.Forms.Button()
        Me.tbDescripcionPS1 = New System.Windows.Forms.TextBox()
        Me.tbProductoS1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tbMetros3 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbVolumen = New System.Windows.Forms.TextBox()
        Me.lblVolumen = New System.Windows.Forms.Label()
        Me.tbLargo = New System.Windows.Forms.TextBox()
        Me.lblLargo = New System.Windows.Forms.Label()
        Me.tbAncho = New System.Windows.Forms.TextBox()
        Me.lblAncho = New System.Windows.Forms.Label()
        Me.tbAlto = New System.Windows.Forms.TextBox()
        Me.lblAlto = New System.Windows.Forms.Label()
        Me.cmbTalla = New System.Windows.Forms.ComboBox()
        Me.btnTalla = New System.Windows.Forms.Button()
        Me.cmbColor = New System.Windows.Forms.ComboBox()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.tbModelo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tbCodigoAlterno = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbFechaDeActualizacion = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ilImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.tbIdKitE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.tbMonSel = New System.Windows.Forms.TextBox()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnBuscarClaveProdSAT = New System.Windows.Forms.Button()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.tpPrecio.SuspendLayout()
        Me.tpContenidoDelKit.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpInformacion.SuspendLayout()
        CType(Me.pbComoCalcular, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCostoTotal.SuspendLayout()
        Me.gbCostoTotalMN.SuspendLayout()
        Me.gbCosto.SuspendLayout()
        Me.gbCostoMN.SuspendLayout()
        Me.pnlAlmacenaje.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabKits.SuspendLayout()
        Me.tpCaracteristicasAdicionales.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(147, 41)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(745, 26)
        Me.tbAlmacenNombre.TabIndex = 2
        Me.tbAlmacenNombre.TabStop = False
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.Location = New System.Drawing.Point(4, 43)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(78, 20)
        Me.lblAlmacen.TabIndex = 1
        Me.lblAlmacen.Text = "Almacen"
        '
        'tbDescripcionSAT
        '
        Me.tbDescripcionSAT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcionSAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcionSAT.Location = New System.Drawing.Point(223, 114)
        Me.tbDescripcionSAT.MaxLength = 50
        Me.tbDescripcionSAT.Name = "tbDescripcionSAT"
        Me.tbDescripcionSAT.ReadOnly = True
        Me.tbDescripcionSAT.Size = New System.Drawing.Size(669, 21)
        Me.tbDescripcionSAT.TabIndex = 11
        Me.tbDescripcionSAT.TabStop = False
        '
        'tbClaveSAT
        '
        Me.tbClaveSAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClaveSAT.Location = New System.Drawing.Point(147, 114)
        Me.tbClaveSAT.MaxLength = 8
        Me.tbClaveSAT.Name = "tbClaveSAT"
        Me.tbClaveSAT.Size = New System.Drawing.Size(74, 21)
        Me.tbClaveSAT.TabIndex = 10
        '
        'tbCantidad
        '
        Me.tbCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCantidad.Location = New System.Drawing.Point(531, 70)
        Me.tbCantidad.MaxLength = 50
        Me.tbCantidad.Name = "tbCantidad"
        Me.tbCantidad.ReadOnly = True
        Me.tbCantidad.Size = New System.Drawing.Size(73, 21)
        Me.tbCantidad.TabIndex = 6
        Me.tbCantidad.TabStop = False
        Me.tbCantidad.Text = "0.000"
        Me.tbCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(468, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Cantidad"
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcion.Location = New System.Drawing.Point(147, 92)
        Me.tbDescripcion.MaxLength = 254
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(745, 21)
        Me.tbDescripcion.TabIndex = 8
        '
        'btnProductoDeKit
        '
        Me.btnProductoDeKit.BackColor = System.Drawing.Color.Orange
        Me.btnProductoDeKit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProductoDeKit.Location = New System.Drawing.Point(3, 68)
        Me.btnProductoDeKit.Name = "btnProductoDeKit"
        Me.btnProductoDeKit.Size = New System.Drawing.Size(139, 24)
        Me.btnProductoDeKit.TabIndex = 3
        Me.btnProductoDeKit.Text = "&Código producto local"
        Me.btnProductoDeKit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProductoDeKit.UseVisualStyleBackColor = False
        '
        'tbProducto
        '
        Me.tbProducto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProducto.Location = New System.Drawing.Point(147, 70)
        Me.tbProducto.MaxLength = 50
        Me.tbProducto.Name = "tbProducto"
        Me.tbProducto.Size = New System.Drawing.Size(315, 21)
        Me.tbProducto.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Descripción"
        '
        'tpPrecio
        '
        Me.tpPrecio.BackColor = System.Drawing.Color.LightSkyBlue
        Me.tpPrecio.Controls.Add(Me.UcCapturarPrecios1)
        Me.tpPrecio.Controls.Add(Me.lblMensaje)
        Me.tpPrecio.Controls.Add(Me.btnListasYPorcentajes)
        Me.tpPrecio.Location = New System.Drawing.Point(4, 22)
        Me.tpPrecio.Name = "tpPrecio"
        Me.tpPrecio.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPrecio.Size = New System.Drawing.Size(943, 289)
        Me.tpPrecio.TabIndex = 2
        Me.tpPrecio.Text = "Precio"
        '
        'UcCapturarPrecios1
        '
        Me.UcCapturarPrecios1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcCapturarPrecios1.CodigoDeError = ""
        Me.UcCapturarPrecios1.DGyCP = Nothing
        Me.UcCapturarPrecios1.Location = New System.Drawing.Point(4, 31)
        Me.UcCapturarPrecios1.MensajeDeError = ""
        Me.UcCapturarPrecios1.Name = "UcCapturarPrecios1"
        Me.UcCapturarPrecios1.Size = New System.Drawing.Size(936, 242)
        Me.UcCapturarPrecios1.TabIndex = 78
        '
        'lblMensaje
        '
        Me.lblMensaje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMensaje.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblMensaje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMensaje.Location = New System.Drawing.Point(4, 4)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(902, 23)
        Me.lblMensaje.TabIndex = 76
        Me.lblMensaje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnListasYPorcentajes
        '
        Me.btnListasYPorcentajes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnListasYPorcentajes.BackColor = System.Drawing.Color.Orange
        Me.btnListasYPorcentajes.BackgroundImage = CType(resources.GetObject("btnListasYPorcentajes.BackgroundImage"), System.Drawing.Image)
        Me.btnListasYPorcentajes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnListasYPorcentajes.Enabled = False
        Me.btnListasYPorcentajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListasYPorcentajes.Location = New System.Drawing.Point(912, 3)
        Me.btnListasYPorcentajes.Name = "btnListasYPorcentajes"
        Me.btnListasYPorcentajes.Size = New System.Drawing.Size(34, 27)
        Me.btnListasYPorcentajes.TabIndex = 77
        Me.btnListasYPorcentajes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnListasYPorcentajes.UseVisualStyleBackColor = False
        Me.btnListasYPorcentajes.Visible = False
        '
        'tpContenidoDelKit
        '
        Me.tpContenidoDelKit.BackColor = System.Drawing.Color.LightGreen
        Me.tpContenidoDelKit.Controls.Add(Me.btnAplicar)
        Me.tpContenidoDelKit.Controls.Add(Me.tbTotalCostoMN)
        Me.tpContenidoDelKit.Controls.Add(Me.lblTotalCostoMN)
        Me.tpContenidoDelKit.Controls.Add(Me.lblMensajeSP)
        Me.tpContenidoDelKit.Controls.Add(Me.tbSalir)
        Me.tpContenidoDelKit.Controls.Add(Me.Panel1)
        Me.tpContenidoDelKit.Controls.Add(Me.Panel6)
        Me.tpContenidoDelKit.Controls.Add(Me.tbTotalKits)
        Me.tpContenidoDelKit.Controls.Add(Me.lblTotalKits)
        Me.tpContenidoDelKit.Controls.Add(Me.tbTotalCosto)
        Me.tpContenidoDelKit.Controls.Add(Me.lblTotalCosto)
        Me.tpContenidoDelKit.Controls.Add(Me.tbTotalArticulos)
        Me.tpContenidoDelKit.Controls.Add(Me.lblTotalArticulos)
        Me.tpContenidoDelKit.Controls.Add(Me.dgvProductos)
        Me.tpContenidoDelKit.Controls.Add(Me.btnCalcularTK)
        Me.tpContenidoDelKit.Controls.Add(Me.btnBorraTodo)
        Me.tpContenidoDelKit.Location = New System.Drawing.Point(4, 22)
        Me.tpContenidoDelKit.Name = "tpContenidoDelKit"
        Me.tpContenidoDelKit.Padding = New System.Windows.Forms.Padding(3)
        Me.tpContenidoDelKit.Size = New System.Drawing.Size(943, 289)
        Me.tpContenidoDelKit.TabIndex = 1
        Me.tpContenidoDelKit.Text = "Contenido del kit"
        '
        'tbTotalCostoMN
        '
        Me.tbTotalCostoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTotalCostoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalCostoMN.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalCostoMN.Location = New System.Drawing.Point(561, 258)
        Me.tbTotalCostoMN.Name = "tbTotalCostoMN"
        Me.tbTotalCostoMN.ReadOnly = True
        Me.tbTotalCostoMN.Size = New System.Drawing.Size(115, 26)
        Me.tbTotalCostoMN.TabIndex = 72
        Me.tbTotalCostoMN.TabStop = False
        Me.tbTotalCostoMN.Text = "0.00"
        Me.tbTotalCostoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalCostoMN
        '
        Me.lblTotalCostoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalCostoMN.AutoSize = True
        Me.lblTotalCostoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCostoMN.Location = New System.Drawing.Point(477, 265)
        Me.lblTotalCostoMN.Name = "lblTotalCostoMN"
        Me.lblTotalCostoMN.Size = New System.Drawing.Size(81, 13)
        Me.lblTotalCostoMN.TabIndex = 71
        Me.lblTotalCostoMN.Text = "Total Costo MN"
        '
        'lblMensajeSP
        '
        Me.lblMensajeSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajeSP.ForeColor = System.Drawing.Color.Blue
        Me.lblMensajeSP.Location = New System.Drawing.Point(502, 9)
        Me.lblMensajeSP.Name = "lblMensajeSP"
        Me.lblMensajeSP.Size = New System.Drawing.Size(430, 35)
        Me.lblMensajeSP.TabIndex = 62
        Me.lblMensajeSP.Text = "Cuando requiere sub producto, la cantidad se toma de la cantidad de productos en e" &
    "l grid. Y se exigen al momento marcar el kit en la venta."
        Me.lblMensajeSP.Visible = False
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(824, 258)
        Me.tbSalir.MaxLength = 7
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(19, 20)
        Me.tbSalir.TabIndex = 75
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbCantidadSP)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.chbRequiereSP)
        Me.Panel1.Location = New System.Drawing.Point(97, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 38)
        Me.Panel1.TabIndex = 61
        '
        'tbCantidadSP
        '
        Me.tbCantidadSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCantidadSP.Location = New System.Drawing.Point(314, 8)
        Me.tbCantidadSP.MaxLength = 50
        Me.tbCantidadSP.Name = "tbCantidadSP"
        Me.tbCantidadSP.ReadOnly = True
        Me.tbCantidadSP.Size = New System.Drawing.Size(73, 22)
        Me.tbCantidadSP.TabIndex = 3
        Me.tbCantidadSP.TabStop = False
        Me.tbCantidadSP.Text = "0"
        Me.tbCantidadSP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(8, 11)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(165, 16)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Requiere sub producto"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(242, 11)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 16)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Cantidad"
        '
        'chbRequiereSP
        '
        Me.chbRequiereSP.AutoSize = True
        Me.chbRequiereSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbRequiereSP.Location = New System.Drawing.Point(183, 9)
        Me.chbRequiereSP.Name = "chbRequiereSP"
        Me.chbRequiereSP.Size = New System.Drawing.Size(46, 20)
        Me.chbRequiereSP.TabIndex = 1
        Me.chbRequiereSP.Text = "No"
        Me.chbRequiereSP.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.btnAgregarProducto)
        Me.Panel6.Controls.Add(Me.btnSubProductoKit)
        Me.Panel6.Controls.Add(Me.tbCantidadKit)
        Me.Panel6.Controls.Add(Me.tbProductoKit)
        Me.Panel6.Controls.Add(Me.lblCantidadKit)
        Me.Panel6.Controls.Add(Me.tbDescripcionKit)
        Me.Panel6.Location = New System.Drawing.Point(97, 45)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(840, 53)
        Me.Panel6.TabIndex = 63
        '
        'btnAgregarProducto
        '
        Me.btnAgregarProducto.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnAgregarProducto.Image = CType(resources.GetObject("btnAgregarProducto.Image"), System.Drawing.Image)
        Me.btnAgregarProducto.Location = New System.Drawing.Point(746, 1)
        Me.btnAgregarProducto.Name = "btnAgregarProducto"
        Me.btnAgregarProducto.Size = New System.Drawing.Size(88, 49)
        Me.btnAgregarProducto.TabIndex = 5
        Me.btnAgregarProducto.Text = "Agrega"
        Me.btnAgregarProducto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregarProducto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAgregarProducto.UseVisualStyleBackColor = False
        '
        'btnSubProductoKit
        '
        Me.btnSubProductoKit.BackColor = System.Drawing.Color.Orange
        Me.btnSubProductoKit.Image = CType(resources.GetObject("btnSubProductoKit.Image"), System.Drawing.Image)
        Me.btnSubProductoKit.Location = New System.Drawing.Point(3, 1)
        Me.btnSubProductoKit.Name = "btnSubProductoKit"
        Me.btnSubProductoKit.Size = New System.Drawing.Size(95, 49)
        Me.btnSubProductoKit.TabIndex = 0
        Me.btnSubProductoKit.Text = "Producto"
        Me.btnSubProductoKit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSubProductoKit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSubProductoKit.UseVisualStyleBackColor = False
        '
        'tbCantidadKit
        '
        Me.tbCantidadKit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCantidadKit.Location = New System.Drawing.Point(478, 4)
        Me.tbCantidadKit.MaxLength = 50
        Me.tbCantidadKit.Name = "tbCantidadKit"
        Me.tbCantidadKit.Size = New System.Drawing.Size(73, 21)
        Me.tbCantidadKit.TabIndex = 3
        Me.tbCantidadKit.Text = "0.000"
        Me.tbCantidadKit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbProductoKit
        '
        Me.tbProductoKit.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProductoKit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductoKit.Location = New System.Drawing.Point(100, 4)
        Me.tbProductoKit.MaxLength = 50
        Me.tbProductoKit.Name = "tbProductoKit"
        Me.tbProductoKit.Size = New System.Drawing.Size(315, 21)
        Me.tbProductoKit.TabIndex = 1
        '
        'lblCantidadKit
        '
        Me.lblCantidadKit.AutoSize = True
        Me.lblCantidadKit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCantidadKit.Location = New System.Drawing.Point(418, 8)
        Me.lblCantidadKit.Name = "lblCantidadKit"
        Me.lblCantidadKit.Size = New System.Drawing.Size(57, 13)
        Me.lblCantidadKit.TabIndex = 2
        Me.lblCantidadKit.Text = "Cantidad"
        '
        'tbDescripcionKit
        '
        Me.tbDescripcionKit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcionKit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcionKit.Location = New System.Drawing.Point(100, 27)
        Me.tbDescripcionKit.MaxLength = 50
        Me.tbDescripcionKit.Name = "tbDescripcionKit"
        Me.tbDescripcionKit.ReadOnly = True
        Me.tbDescripcionKit.Size = New System.Drawing.Size(640, 21)
        Me.tbDescripcionKit.TabIndex = 4
        Me.tbDescripcionKit.TabStop = False
        '
        'tbTotalKits
        '
        Me.tbTotalKits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalKits.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalKits.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalKits.Location = New System.Drawing.Point(849, 173)
        Me.tbTotalKits.Name = "tbTotalKits"
        Me.tbTotalKits.ReadOnly = True
        Me.tbTotalKits.Size = New System.Drawing.Size(88, 26)
        Me.tbTotalKits.TabIndex = 74
        Me.tbTotalKits.TabStop = False
        Me.tbTotalKits.Text = "0"
        Me.tbTotalKits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalKits
        '
        Me.lblTotalKits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalKits.AutoSize = True
        Me.lblTotalKits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalKits.Location = New System.Drawing.Point(868, 157)
        Me.lblTotalKits.Name = "lblTotalKits"
        Me.lblTotalKits.Size = New System.Drawing.Size(51, 13)
        Me.lblTotalKits.TabIndex = 73
        Me.lblTotalKits.Text = "Total Kits"
        '
        'tbTotalCosto
        '
        Me.tbTotalCosto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTotalCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalCosto.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalCosto.Location = New System.Drawing.Point(359, 258)
        Me.tbTotalCosto.Name = "tbTotalCosto"
        Me.tbTotalCosto.ReadOnly = True
        Me.tbTotalCosto.Size = New System.Drawing.Size(115, 26)
        Me.tbTotalCosto.TabIndex = 70
        Me.tbTotalCosto.TabStop = False
        Me.tbTotalCosto.Text = "0.00"
        Me.tbTotalCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalCosto
        '
        Me.lblTotalCosto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalCosto.AutoSize = True
        Me.lblTotalCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCosto.Location = New System.Drawing.Point(295, 265)
        Me.lblTotalCosto.Name = "lblTotalCosto"
        Me.lblTotalCosto.Size = New System.Drawing.Size(61, 13)
        Me.lblTotalCosto.TabIndex = 69
        Me.lblTotalCosto.Text = "Total Costo"
        '
        'tbTotalArticulos
        '
        Me.tbTotalArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTotalArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalArticulos.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalArticulos.Location = New System.Drawing.Point(177, 258)
        Me.tbTotalArticulos.Name = "tbTotalArticulos"
        Me.tbTotalArticulos.ReadOnly = True
        Me.tbTotalArticulos.Size = New System.Drawing.Size(115, 26)
        Me.tbTotalArticulos.TabIndex = 68
        Me.tbTotalArticulos.TabStop = False
        Me.tbTotalArticulos.Text = "0.000"
        Me.tbTotalArticulos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalArticulos
        '
        Me.lblTotalArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalArticulos.AutoSize = True
        Me.lblTotalArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalArticulos.Location = New System.Drawing.Point(100, 265)
        Me.lblTotalArticulos.Name = "lblTotalArticulos"
        Me.lblTotalArticulos.Size = New System.Drawing.Size(74, 13)
        Me.lblTotalArticulos.TabIndex = 67
        Me.lblTotalArticulos.Text = "Total Articulos"
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdKitE, Me.dgvIdKitD, Me.dgvProducto, Me.dgvDescripcion, Me.dgvCantidad, Me.dgvTotal, Me.dgvTotalMN, Me.dgvBorrar})
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(97, 104)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(746, 148)
        Me.dgvProductos.TabIndex = 65
        '
        'dgvIdKitE
        '
        Me.dgvIdKitE.HeaderText = "IdKitE"
        Me.dgvIdKitE.Name = "dgvIdKitE"
        Me.dgvIdKitE.ReadOnly = True
        Me.dgvIdKitE.Visible = False
        Me.dgvIdKitE.Width = 60
        '
        'dgvIdKitD
        '
        Me.dgvIdKitD.HeaderText = "IdKitD"
        Me.dgvIdKitD.Name = "dgvIdKitD"
        Me.dgvIdKitD.ReadOnly = True
        Me.dgvIdKitD.Visible = False
        Me.dgvIdKitD.Width = 61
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
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Width = 74
        '
        'dgvTotal
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.NullValue = "0"
        Me.dgvTotal.DefaultCellStyle = DataGridViewCellStyle31
        Me.dgvTotal.HeaderText = "Total"
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.Width = 56
        '
        'dgvTotalMN
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.NullValue = "0"
        Me.dgvTotalMN.DefaultCellStyle = DataGridViewCellStyle32
        Me.dgvTotalMN.HeaderText = "TotalMN"
        Me.dgvTotalMN.Name = "dgvTotalMN"
        Me.dgvTotalMN.ReadOnly = True
        Me.dgvTotalMN.Width = 73
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'btnCalcularTK
        '
        Me.btnCalcularTK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalcularTK.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnCalcularTK.Image = CType(resources.GetObject("btnCalcularTK.Image"), System.Drawing.Image)
        Me.btnCalcularTK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalcularTK.Location = New System.Drawing.Point(849, 104)
        Me.btnCalcularTK.Name = "btnCalcularTK"
        Me.btnCalcularTK.Size = New System.Drawing.Size(88, 49)
        Me.btnCalcularTK.TabIndex = 66
        Me.btnCalcularTK.Text = "Calcula total kits"
        Me.btnCalcularTK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCalcularTK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalcularTK.UseVisualStyleBackColor = False
        '
        'btnBorraTodo
        '
        Me.btnBorraTodo.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnBorraTodo.Image = CType(resources.GetObject("btnBorraTodo.Image"), System.Drawing.Image)
        Me.btnBorraTodo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBorraTodo.Location = New System.Drawing.Point(3, 103)
        Me.btnBorraTodo.Name = "btnBorraTodo"
        Me.btnBorraTodo.Size = New System.Drawing.Size(88, 49)
        Me.btnBorraTodo.TabIndex = 64
        Me.btnBorraTodo.Text = "Borra todo"
        Me.btnBorraTodo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBorraTodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBorraTodo.UseVisualStyleBackColor = False
        '
        'tpInformacion
        '
        Me.tpInformacion.BackColor = System.Drawing.Color.LightSkyBlue
        Me.tpInformacion.Controls.Add(Me.pbComoCalcular)
        Me.tpInformacion.Controls.Add(Me.btnTipsDeFotografias)
        Me.tpInformacion.Controls.Add(Me.btnEditarImagen)
        Me.tpInformacion.Controls.Add(Me.btnQuitarImagen)
        Me.tpInformacion.Controls.Add(Me.btnImagenDeArchivo)
        Me.tpInformacion.Controls.Add(Me.chbMostrarFotografia)
        Me.tpInformacion.Controls.Add(Me.pbFotografia)
        Me.tpInformacion.Controls.Add(Me.gbCostoTotal)
        Me.tpInformacion.Controls.Add(Me.gbCostoTotalMN)
        Me.tpInformacion.Controls.Add(Me.gbCosto)
        Me.tpInformacion.Controls.Add(Me.gbCostoMN)
        Me.tpInformacion.Controls.Add(Me.pnlAlmacenaje)
        Me.tpInformacion.Controls.Add(Me.cmbFamilia)
        Me.tpInformacion.Controls.Add(Me.cmbDepartamento)
        Me.tpInformacion.Controls.Add(Me.cmbMarca)
        Me.tpInformacion.Controls.Add(Me.cmbUnidadDeMedida)
        Me.tpInformacion.Controls.Add(Me.tbContenido)
        Me.tpInformacion.Controls.Add(Me.Label6)
        Me.tpInformacion.Controls.Add(Me.cmbPresentacion)
        Me.tpInformacion.Controls.Add(Me.btnFamilia)
        Me.tpInformacion.Controls.Add(Me.btnMedida)
        Me.tpInformacion.Controls.Add(Me.btnDepartamento)
        Me.tpInformacion.Controls.Add(Me.btnMarca)
        Me.tpInformacion.Controls.Add(Me.btnPresentacion)
        Me.tpInformacion.Location = New System.Drawing.Point(4, 22)
        Me.tpInformacion.Name = "tpInformacion"
        Me.tpInformacion.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInformacion.Size = New System.Drawing.Size(943, 289)
        Me.tpInformacion.TabIndex = 0
        Me.tpInformacion.Text = "Información"
        '
        'pbComoCalcular
        '
        Me.pbComoCalcular.BackgroundImage = CType(resources.GetObject("pbComoCalcular.BackgroundImage"), System.Drawing.Image)
        Me.pbComoCalcular.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbComoCalcular.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbComoCalcular.Location = New System.Drawing.Point(538, 222)
        Me.pbComoCalcular.Name = "pbComoCalcular"
        Me.pbComoCalcular.Size = New System.Drawing.Size(20, 24)
        Me.pbComoCalcular.TabIndex = 60
        Me.pbComoCalcular.TabStop = False
        '
        'btnTipsDeFotografias
        '
        Me.btnTipsDeFotografias.BackColor = System.Drawing.Color.Orange
        Me.btnTipsDeFotografias.BackgroundImage = CType(resources.GetObject("btnTipsDeFotografias.BackgroundImage"), System.Drawing.Image)
        Me.btnTipsDeFotografias.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnTipsDeFotografias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTipsDeFotografias.Location = New System.Drawing.Point(774, 220)
        Me.btnTipsDeFotografias.Name = "btnTipsDeFotografias"
        Me.btnTipsDeFotografias.Size = New System.Drawing.Size(164, 32)
        Me.btnTipsDeFotografias.TabIndex = 21
        Me.btnTipsDeFotografias.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTipsDeFotografias.UseVisualStyleBackColor = False
        '
        'btnEditarImagen
        '
        Me.btnEditarImagen.BackColor = System.Drawing.Color.Orange
        Me.btnEditarImagen.BackgroundImage = CType(resources.GetObject("btnEditarImagen.BackgroundImage"), System.Drawing.Image)
        Me.btnEditarImagen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEditarImagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditarImagen.Location = New System.Drawing.Point(857, 186)
        Me.btnEditarImagen.Name = "btnEditarImagen"
        Me.btnEditarImagen.Size = New System.Drawing.Size(81, 32)
        Me.btnEditarImagen.TabIndex = 20
        Me.btnEditarImagen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditarImagen.UseVisualStyleBackColor = False
        '
        'btnQuitarImagen
        '
        Me.btnQuitarImagen.BackColor = System.Drawing.Color.Orange
        Me.btnQuitarImagen.BackgroundImage = CType(resources.GetObject("btnQuitarImagen.BackgroundImage"), System.Drawing.Image)
        Me.btnQuitarImagen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnQuitarImagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuitarImagen.Location = New System.Drawing.Point(775, 186)
        Me.btnQuitarImagen.Name = "btnQuitarImagen"
        Me.btnQuitarImagen.Size = New System.Drawing.Size(81, 32)
        Me.btnQuitarImagen.TabIndex = 19
        Me.btnQuitarImagen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnQuitarImagen.UseVisualStyleBackColor = False
        '
        'btnImagenDeArchivo
        '
        Me.btnImagenDeArchivo.BackColor = System.Drawing.Color.Orange
        Me.btnImagenDeArchivo.BackgroundImage = CType(resources.GetObject("btnImagenDeArchivo.BackgroundImage"), System.Drawing.Image)
        Me.btnImagenDeArchivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImagenDeArchivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImagenDeArchivo.Location = New System.Drawing.Point(775, 154)
        Me.btnImagenDeArchivo.Name = "btnImagenDeArchivo"
        Me.btnImagenDeArchivo.Size = New System.Drawing.Size(164, 32)
        Me.btnImagenDeArchivo.TabIndex = 18
        Me.btnImagenDeArchivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImagenDeArchivo.UseVisualStyleBackColor = False
        '
        'chbMostrarFotografia
        '
        Me.chbMostrarFotografia.AutoSize = True
        Me.chbMostrarFotografia.Location = New System.Drawing.Point(801, 6)
        Me.chbMostrarFotografia.Name = "chbMostrarFotografia"
        Me.chbMostrarFotografia.Size = New System.Drawing.Size(110, 17)
        Me.chbMostrarFotografia.TabIndex = 17
        Me.chbMostrarFotografia.Text = "Mostrar fotografía"
        Me.chbMostrarFotografia.UseVisualStyleBackColor = True
        '
        'pbFotografia
        '
        Me.pbFotografia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbFotografia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbFotografia.Image = CType(resources.GetObject("pbFotografia.Image"), System.Drawing.Image)
        Me.pbFotografia.Location = New System.Drawing.Point(775, 29)
        Me.pbFotografia.Name = "pbFotografia"
        Me.pbFotografia.Size = New System.Drawing.Size(164, 122)
        Me.pbFotografia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbFotografia.TabIndex = 59
        Me.pbFotografia.TabStop = False
        '
        'gbCostoTotal
        '
        Me.gbCostoTotal.Controls.Add(Me.tbCostoTotal)
        Me.gbCostoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCostoTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbCostoTotal.Location = New System.Drawing.Point(301, 211)
        Me.gbCostoTotal.Name = "gbCostoTotal"
        Me.gbCostoTotal.Size = New System.Drawing.Size(118, 44)
        Me.gbCostoTotal.TabIndex = 15
        Me.gbCostoTotal.TabStop = False
        Me.gbCostoTotal.Text = "Costo Total"
        '
        'tbCostoTotal
        '
        Me.tbCostoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCostoTotal.ForeColor = System.Drawing.Color.Blue
        Me.tbCostoTotal.Location = New System.Drawing.Point(8, 15)
        Me.tbCostoTotal.Name = "tbCostoTotal"
        Me.tbCostoTotal.ReadOnly = True
        Me.tbCostoTotal.Size = New System.Drawing.Size(103, 20)
        Me.tbCostoTotal.TabIndex = 0
        Me.tbCostoTotal.TabStop = False
        Me.tbCostoTotal.Text = "0.00"
        Me.tbCostoTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gbCostoTotalMN
        '
        Me.gbCostoTotalMN.Controls.Add(Me.tbCostoTotalMN)
        Me.gbCostoTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCostoTotalMN.Location = New System.Drawing.Point(421, 211)
        Me.gbCostoTotalMN.Name = "gbCostoTotalMN"
        Me.gbCostoTotalMN.Size = New System.Drawing.Size(114, 44)
        Me.gbCostoTotalMN.TabIndex = 16
        Me.gbCostoTotalMN.TabStop = False
        Me.gbCostoTotalMN.Text = "Costo Total M.N."
        '
        'tbCostoTotalMN
        '
        Me.tbCostoTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCostoTotalMN.Location = New System.Drawing.Point(6, 15)
        Me.tbCostoTotalMN.Name = "tbCostoTotalMN"
        Me.tbCostoTotalMN.ReadOnly = True
        Me.tbCostoTotalMN.Size = New System.Drawing.Size(103, 20)
        Me.tbCostoTotalMN.TabIndex = 0
        Me.tbCostoTotalMN.TabStop = False
        Me.tbCostoTotalMN.Text = "0.00"
        Me.tbCostoTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gbCosto
        '
        Me.gbCosto.Controls.Add(Me.tbCosto)
        Me.gbCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCosto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbCosto.Location = New System.Drawing.Point(69, 211)
        Me.gbCosto.Name = "gbCosto"
        Me.gbCosto.Size = New System.Drawing.Size(114, 44)
        Me.gbCosto.TabIndex = 13
        Me.gbCosto.TabStop = False
        Me.gbCosto.Text = "Costo"
        '
        'tbCosto
        '
        Me.tbCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCosto.ForeColor = System.Drawing.Color.Blue
        Me.tbCosto.Location = New System.Drawing.Point(5, 15)
        Me.tbCosto.Name = "tbCosto"
        Me.tbCosto.ReadOnly = True
        Me.tbCosto.Size = New System.Drawing.Size(103, 20)
        Me.tbCosto.TabIndex = 0
        Me.tbCosto.TabStop = False
        Me.tbCosto.Text = "0.00"
        Me.tbCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gbCostoMN
        '
        Me.gbCostoMN.Controls.Add(Me.tbCostoMN)
        Me.gbCostoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCostoMN.Location = New System.Drawing.Point(185, 211)
        Me.gbCostoMN.Name = "gbCostoMN"
        Me.gbCostoMN.Size = New System.Drawing.Size(114, 44)
        Me.gbCostoMN.TabIndex = 14
        Me.gbCostoMN.TabStop = False
        Me.gbCostoMN.Text = "Costo M.N."
        '
        'tbCostoMN
        '
        Me.tbCostoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCostoMN.Location = New System.Drawing.Point(5, 15)
        Me.tbCostoMN.Name = "tbCostoMN"
        Me.tbCostoMN.ReadOnly = True
        Me.tbCostoMN.Size = New System.Drawing.Size(103, 20)
        Me.tbCostoMN.TabIndex = 0
        Me.tbCostoMN.TabStop = False
        Me.tbCostoMN.Text = "0.00"
        Me.tbCostoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlAlmacenaje
        '
        Me.pnlAlmacenaje.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.pnlAlmacenaje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlmacenaje.Controls.Add(Me.Label12)
        Me.pnlAlmacenaje.Controls.Add(Me.Panel2)
        Me.pnlAlmacenaje.Controls.Add(Me.cmbAnaquel)
        Me.pnlAlmacenaje.Controls.Add(Me.cmbZona)
        Me.pnlAlmacenaje.Controls.Add(Me.cmbNave)
        Me.pnlAlmacenaje.Controls.Add(Me.cmbAlmacen)
        Me.pnlAlmacenaje.Controls.Add(Me.Label11)
        Me.pnlAlmacenaje.Controls.Add(Me.Label10)
        Me.pnlAlmacenaje.Controls.Add(Me.Label9)
        Me.pnlAlmacenaje.Controls.Add(Me.Label8)
        Me.pnlAlmacenaje.Controls.Add(Me.Label7)
        Me.pnlAlmacenaje.Controls.Add(Me.pnlAlmacen)
        Me.pnlAlmacenaje.Controls.Add(Me.pnlAnaquel)
        Me.pnlAlmacenaje.Controls.Add(Me.pnlZona)
        Me.pnlAlmacenaje.Controls.Add(Me.pnlNave)
        Me.pnlAlmacenaje.Location = New System.Drawing.Point(4, 82)
        Me.pnlAlmacenaje.Name = "pnlAlmacenaje"
        Me.pnlAlmacenaje.Size = New System.Drawing.Size(765, 126)
        Me.pnlAlmacenaje.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(530, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "&Stock"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tbExistencia)
        Me.Panel2.Controls.Add(Me.tbStockMaximo)
        Me.Panel2.Controls.Add(Me.tbStockMinimo)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Location = New System.Drawing.Point(533, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(212, 97)
        Me.Panel2.TabIndex = 13
        '
        'tbExistencia
        '
        Me.tbExistencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbExistencia.Location = New System.Drawing.Point(90, 62)
        Me.tbExistencia.MaxLength = 50
        Me.tbExistencia.Name = "tbExistencia"
        Me.tbExistencia.ReadOnly = True
        Me.tbExistencia.Size = New System.Drawing.Size(114, 21)
        Me.tbExistencia.TabIndex = 5
        Me.tbExistencia.TabStop = False
        Me.tbExistencia.Text = "0.000"
        Me.tbExistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbStockMaximo
        '
        Me.tbStockMaximo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStockMaximo.Location = New System.Drawing.Point(90, 38)
        Me.tbStockMaximo.MaxLength = 50
        Me.tbStockMaximo.Name = "tbStockMaximo"
        Me.tbStockMaximo.ReadOnly = True
        Me.tbStockMaximo.Size = New System.Drawing.Size(114, 21)
        Me.tbStockMaximo.TabIndex = 3
        Me.tbStockMaximo.TabStop = False
        Me.tbStockMaximo.Text = "0.000"
        Me.tbStockMaximo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbStockMinimo
        '
        Me.tbStockMinimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStockMinimo.Location = New System.Drawing.Point(90, 14)
        Me.tbStockMinimo.MaxLength = 50
        Me.tbStockMinimo.Name = "tbStockMinimo"
        Me.tbStockMinimo.ReadOnly = True
        Me.tbStockMinimo.Size = New System.Drawing.Size(114, 21)
        Me.tbStockMinimo.TabIndex = 1
        Me.tbStockMinimo.TabStop = False
        Me.tbStockMinimo.Text = "0.000"
        Me.tbStockMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Existencia"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Máximo"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Minimo"
        '
        'cmbAnaquel
        '
        Me.cmbAnaquel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAnaquel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAnaquel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnaquel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnaquel.FormattingEnabled = True
        Me.cmbAnaquel.Location = New System.Drawing.Point(66, 99)
        Me.cmbAnaquel.Name = "cmbAnaquel"
        Me.cmbAnaquel.Size = New System.Drawing.Size(461, 23)
        Me.cmbAnaquel.TabIndex = 11
        '
        'cmbZona
        '
        Me.cmbZona.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbZona.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbZona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZona.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbZona.FormattingEnabled = True
        Me.cmbZona.Location = New System.Drawing.Point(66, 72)
        Me.cmbZona.Name = "cmbZona"
        Me.cmbZona.Size = New System.Drawing.Size(461, 23)
        Me.cmbZona.TabIndex = 8
        '
        'cmbNave
        '
        Me.cmbNave.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbNave.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbNave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNave.FormattingEnabled = True
        Me.cmbNave.Location = New System.Drawing.Point(66, 46)
        Me.cmbNave.Name = "cmbNave"
        Me.cmbNave.Size = New System.Drawing.Size(461, 23)
        Me.cmbNave.TabIndex = 4
        '
        'cmbAlmacen
        '
        Me.cmbAlmacen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmacen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAlmacen.FormattingEnabled = True
        Me.cmbAlmacen.Location = New System.Drawing.Point(66, 20)
        Me.cmbAlmacen.Name = "cmbAlmacen"
        Me.cmbAlmacen.Size = New System.Drawing.Size(461, 23)
        Me.cmbAlmacen.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(63, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "A&lmacenaje"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Anaquel"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Zona"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Nave"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Almacen"
        '
        'pnlAlmacen
        '
        Me.pnlAlmacen.BackColor = System.Drawing.Color.Yellow
        Me.pnlAlmacen.Location = New System.Drawing.Point(64, 18)
        Me.pnlAlmacen.Name = "pnlAlmacen"
        Me.pnlAlmacen.Size = New System.Drawing.Size(465, 27)
        Me.pnlAlmacen.TabIndex = 3
        Me.pnlAlmacen.Visible = False
        '
        'pnlAnaquel
        '
        Me.pnlAnaquel.BackColor = System.Drawing.Color.Yellow
        Me.pnlAnaquel.Location = New System.Drawing.Point(64, 97)
        Me.pnlAnaquel.Name = "pnlAnaquel"
        Me.pnlAnaquel.Size = New System.Drawing.Size(465, 27)
        Me.pnlAnaquel.TabIndex = 10
        Me.pnlAnaquel.Visible = False
        '
        'pnlZona
        '
        Me.pnlZona.BackColor = System.Drawing.Color.Yellow
        Me.pnlZona.Location = New System.Drawing.Point(64, 70)
        Me.pnlZona.Name = "pnlZona"
        Me.pnlZona.Size = New System.Drawing.Size(465, 27)
        Me.pnlZona.TabIndex = 7
        Me.pnlZona.Visible = False
        '
        'pnlNave
        '
        Me.pnlNave.BackColor = System.Drawing.Color.Yellow
        Me.pnlNave.Location = New System.Drawing.Point(64, 44)
        Me.pnlNave.Name = "pnlNave"
        Me.pnlNave.Size = New System.Drawing.Size(465, 27)
        Me.pnlNave.TabIndex = 5
        Me.pnlNave.Visible = False
        '
        'cmbFamilia
        '
        Me.cmbFamilia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFamilia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFamilia.FormattingEnabled = True
        Me.cmbFamilia.Location = New System.Drawing.Point(520, 53)
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.cmbFamilia.Size = New System.Drawing.Size(249, 23)
        Me.cmbFamilia.TabIndex = 11
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDepartamento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(138, 53)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(249, 23)
        Me.cmbDepartamento.TabIndex = 9
        '
        'cmbMarca
        '
        Me.cmbMarca.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMarca.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMarca.FormattingEnabled = True
        Me.cmbMarca.Location = New System.Drawing.Point(138, 29)
        Me.cmbMarca.Name = "cmbMarca"
        Me.cmbMarca.Size = New System.Drawing.Size(631, 23)
        Me.cmbMarca.TabIndex = 7
        '
        'cmbUnidadDeMedida
        '
        Me.cmbUnidadDeMedida.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbUnidadDeMedida.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUnidadDeMedida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnidadDeMedida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUnidadDeMedida.FormattingEnabled = True
        Me.cmbUnidadDeMedida.Location = New System.Drawing.Point(534, 5)
        Me.cmbUnidadDeMedida.Name = "cmbUnidadDeMedida"
        Me.cmbUnidadDeMedida.Size = New System.Drawing.Size(235, 23)
        Me.cmbUnidadDeMedida.TabIndex = 5
        '
        'tbContenido
        '
        Me.tbContenido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbContenido.Location = New System.Drawing.Point(400, 6)
        Me.tbContenido.MaxLength = 9
        Me.tbContenido.Name = "tbContenido"
        Me.tbContenido.Size = New System.Drawing.Size(64, 21)
        Me.tbContenido.TabIndex = 3
        Me.tbContenido.Text = "0.000"
        Me.tbContenido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(333, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Contenido"
        '
        'cmbPresentacion
        '
        Me.cmbPresentacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPresentacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPresentacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPresentacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPresentacion.FormattingEnabled = True
        Me.cmbPresentacion.Location = New System.Drawing.Point(138, 5)
        Me.cmbPresentacion.Name = "cmbPresentacion"
        Me.cmbPresentacion.Size = New System.Drawing.Size(192, 23)
        Me.cmbPresentacion.TabIndex = 1
        '
        'btnFamilia
        '
        Me.btnFamilia.BackColor = System.Drawing.Color.Orange
        Me.btnFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFamilia.Location = New System.Drawing.Point(389, 52)
        Me.btnFamilia.Name = "btnFamilia"
        Me.btnFamilia.Size = New System.Drawing.Size(129, 25)
        Me.btnFamilia.TabIndex = 10
        Me.btnFamilia.Text = "&Familia"
        Me.btnFamilia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFamilia.UseVisualStyleBackColor = False
        '
        'btnMedida
        '
        Me.btnMedida.BackColor = System.Drawing.Color.Orange
        Me.btnMedida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMedida.Location = New System.Drawing.Point(465, 4)
        Me.btnMedida.Name = "btnMedida"
        Me.btnMedida.Size = New System.Drawing.Size(68, 25)
        Me.btnMedida.TabIndex = 4
        Me.btnMedida.Text = "&U. de M."
        Me.btnMedida.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMedida.UseVisualStyleBackColor = False
        '
        'btnDepartamento
        '
        Me.btnDepartamento.BackColor = System.Drawing.Color.Orange
        Me.btnDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepartamento.Location = New System.Drawing.Point(4, 51)
        Me.btnDepartamento.Name = "btnDepartamento"
        Me.btnDepartamento.Size = New System.Drawing.Size(129, 25)
        Me.btnDepartamento.TabIndex = 8
        Me.btnDepartamento.Text = "&Departamento"
        Me.btnDepartamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDepartamento.UseVisualStyleBackColor = False
        '
        'btnMarca
        '
        Me.btnMarca.BackColor = System.Drawing.Color.Orange
        Me.btnMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarca.Location = New System.Drawing.Point(4, 27)
        Me.btnMarca.Name = "btnMarca"
        Me.btnMarca.Size = New System.Drawing.Size(129, 25)
        Me.btnMarca.TabIndex = 6
        Me.btnMarca.Text = "&Marca"
        Me.btnMarca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMarca.UseVisualStyleBackColor = False
        '
        'btnPresentacion
        '
        Me.btnPresentacion.BackColor = System.Drawing.Color.Orange
        Me.btnPresentacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPresentacion.Location = New System.Drawing.Point(4, 4)
        Me.btnPresentacion.Name = "btnPresentacion"
        Me.btnPresentacion.Size = New System.Drawing.Size(129, 25)
        Me.btnPresentacion.TabIndex = 0
        Me.btnPresentacion.Text = "&Presentación"
        Me.btnPresentacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPresentacion.UseVisualStyleBackColor = False
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(652, 7)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(88, 20)
        Me.tbTipoCambio.TabIndex = 10
        Me.tbTipoCambio.TabStop = False
        Me.tbTipoCambio.Text = "0.00"
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tabKits
        '
        Me.tabKits.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabKits.Controls.Add(Me.tpInformacion)
        Me.tabKits.Controls.Add(Me.tpContenidoDelKit)
        Me.tabKits.Controls.Add(Me.tpPrecio)
        Me.tabKits.Controls.Add(Me.tpCaracteristicasAdicionales)
        Me.tabKits.Location = New System.Drawing.Point(3, 152)
        Me.tabKits.Name = "tabKits"
        Me.tabKits.SelectedIndex = 0
        Me.tabKits.Size = New System.Drawing.Size(951, 315)
        Me.tabKits.TabIndex = 13
        '
        'tpCaracteristicasAdicionales
        '
        Me.tpCaracteristicasAdicionales.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.btnBorrarTalla)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.btnBorrarColor)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.Label31)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.GroupBox3)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.tbMetros3)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.Label22)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.tbVolumen)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.lblVolumen)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.tbLargo)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.lblLargo)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.tbAncho)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.lblAncho)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.tbAlto)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.lblAlto)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.cmbTalla)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.btnTalla)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.cmbColor)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.btnColor)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.tbModelo)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.Label21)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.tbCodigoAlterno)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.Label20)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.Label24)
        Me.tpCaracteristicasAdicionales.Controls.Add(Me.Label23)
        Me.tpCaracteristicasAdicionales.Location = New System.Drawing.Point(4, 22)
        Me.tpCaracteristicasAdicionales.Name = "tpCaracteristicasAdicionales"
        Me.tpCaracteristicasAdicionales.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCaracteristicasAdicionales.Size = New System.Drawing.Size(943, 289)
        Me.tpCaracteristicasAdicionales.TabIndex = 3
        Me.tpCaracteristicasAdicionales.Text = "Caracteristicas adicionales"
        '
        'btnBorrarTalla
        '
        Me.btnBorrarTalla.BackgroundImage = CType(resources.GetObject("btnBorrarTalla.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarTalla.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarTalla.Enabled = False
        Me.btnBorrarTalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrarTalla.Location = New System.Drawing.Point(518, 74)
        Me.btnBorrarTalla.Name = "btnBorrarTalla"
        Me.btnBorrarTalla.Size = New System.Drawing.Size(38, 25)
        Me.btnBorrarTalla.TabIndex = 88
        Me.btnBorrarTalla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBorrarTalla.UseVisualStyleBackColor = False
        Me.btnBorrarTalla.Visible = False
        '
        'btnBorrarColor
        '
        Me.btnBorrarColor.BackgroundImage = CType(resources.GetObject("btnBorrarColor.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarColor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarColor.Enabled = False
        Me.btnBorrarColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrarColor.Location = New System.Drawing.Point(518, 49)
        Me.btnBorrarColor.Name = "btnBorrarColor"
        Me.btnBorrarColor.Size = New System.Drawing.Size(38, 25)
        Me.btnBorrarColor.TabIndex = 85
        Me.btnBorrarColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBorrarColor.UseVisualStyleBackColor = False
        Me.btnBorrarColor.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(528, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 13)
        Me.Label31.TabIndex = 89
        Me.Label31.Text = "Dimensiones:"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox3.Controls.Add(Me.Panel5)
        Me.GroupBox3.Controls.Add(Me.Panel4)
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 104)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(938, 184)
        Me.GroupBox3.TabIndex = 102
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Producto Similar"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.btnBuscarPS3)
        Me.Panel5.Controls.Add(Me.tbDescripcionPS3)
        Me.Panel5.Controls.Add(Me.tbProductoS3)
        Me.Panel5.Controls.Add(Me.Label29)
        Me.Panel5.Controls.Add(Me.Label30)
        Me.Panel5.Location = New System.Drawing.Point(6, 127)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(755, 53)
        Me.Panel5.TabIndex = 2
        '
        'btnBuscarPS3
        '
        Me.btnBuscarPS3.BackgroundImage = CType(resources.GetObject("btnBuscarPS3.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscarPS3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscarPS3.Enabled = False
        Me.btnBuscarPS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarPS3.Location = New System.Drawing.Point(399, 3)
        Me.btnBuscarPS3.Name = "btnBuscarPS3"
        Me.btnBuscarPS3.Size = New System.Drawing.Size(38, 23)
        Me.btnBuscarPS3.TabIndex = 2
        Me.btnBuscarPS3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarPS3.UseVisualStyleBackColor = False
        Me.btnBuscarPS3.Visible = False
        '
        'tbDescripcionPS3
        '
        Me.tbDescripcionPS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcionPS3.Location = New System.Drawing.Point(83, 26)
        Me.tbDescripcionPS3.MaxLength = 50
        Me.tbDescripcionPS3.Name = "tbDescripcionPS3"
        Me.tbDescripcionPS3.ReadOnly = True
        Me.tbDescripcionPS3.Size = New System.Drawing.Size(669, 21)
        Me.tbDescripcionPS3.TabIndex = 4
        Me.tbDescripcionPS3.TabStop = False
        '
        'tbProductoS3
        '
        Me.tbProductoS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductoS3.Location = New System.Drawing.Point(83, 4)
        Me.tbProductoS3.MaxLength = 50
        Me.tbProductoS3.Name = "tbProductoS3"
        Me.tbProductoS3.Size = New System.Drawing.Size(315, 21)
        Me.tbProductoS3.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(10, 29)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(63, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Descripción"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(10, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(49, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Código 3"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.btnBuscarPS2)
        Me.Panel4.Controls.Add(Me.tbDescripcionPS2)
        Me.Panel4.Controls.Add(Me.tbProductoS2)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Location = New System.Drawing.Point(6, 73)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(755, 53)
        Me.Panel4.TabIndex = 1
        '
        'btnBuscarPS2
        '
        Me.btnBuscarPS2.BackgroundImage = CType(resources.GetObject("btnBuscarPS2.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscarPS2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscarPS2.Enabled = False
        Me.btnBuscarPS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarPS2.Location = New System.Drawing.Point(399, 3)
        Me.btnBuscarPS2.Name = "btnBuscarPS2"
        Me.btnBuscarPS2.Size = New System.Drawing.Size(38, 23)
        Me.btnBuscarPS2.TabIndex = 2
        Me.btnBuscarPS2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarPS2.UseVisualStyleBackColor = False
        Me.btnBuscarPS2.Visible = False
        '
        'tbDescripcionPS2
        '
        Me.tbDescripcionPS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcionPS2.Location = New System.Drawing.Point(83, 26)
        Me.tbDescripcionPS2.MaxLength = 50
        Me.tbDescripcionPS2.Name = "tbDescripcionPS2"
        Me.tbDescripcionPS2.ReadOnly = True
        Me.tbDescripcionPS2.Size = New System.Drawing.Size(669, 21)
        Me.tbDescripcionPS2.TabIndex = 4
        Me.tbDescripcionPS2.TabStop = False
        '
        'tbProductoS2
        '
        Me.tbProductoS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductoS2.Location = New System.Drawing.Point(83, 4)
        Me.tbProductoS2.MaxLength = 50
        Me.tbProductoS2.Name = "tbProductoS2"
        Me.tbProductoS2.Size = New System.Drawing.Size(315, 21)
        Me.tbProductoS2.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(10, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Descripción"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(10, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(49, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Código 2"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnBuscarPS1)
        Me.Panel3.Controls.Add(Me.tbDescripcionPS1)
        Me.Panel3.Controls.Add(Me.tbProductoS1)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Location = New System.Drawing.Point(6, 19)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(755, 53)
        Me.Panel3.TabIndex = 0
        '
        'btnBuscarPS1
        '
        Me.btnBuscarPS1.BackgroundImage = CType(resources.GetObject("btnBuscarPS1.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscarPS1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscarPS1.Enabled = False
        Me.btnBuscarPS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarPS1.Location = New System.Drawing.Point(399, 3)
        Me.btnBuscarPS1.Name = "btnBuscarPS1"
        Me.btnBuscarPS1.Size = New System.Drawing.Size(38, 23)
        Me.btnBuscarPS1.TabIndex = 2
        Me.btnBuscarPS1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarPS1.UseVisualStyleBackColor = False
        Me.btnBuscarPS1.Visible = False
        '
        'tbDescripcionPS1
        '
        Me.tbDescripcionPS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcionPS1.Location = New System.Drawing.Point(83, 26)
        Me.tbDescripcionPS1.MaxLength = 50
        Me.tbDescripcionPS1.Name = "tbDescripcionPS1"
        Me.tbDescripcionPS1.ReadOnly = True
        Me.tbDescripcionPS1.Size = New System.Drawing.Size(669, 21)
        Me.tbDescripcionPS1.TabIndex = 4
        Me.tbDescripcionPS1.TabStop = False
        '
        'tbProductoS1
        '
        Me.tbProductoS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductoS1.Location = New System.Drawing.Point(83, 4)
        Me.tbProductoS1.MaxLength = 50
        Me.tbProductoS1.Name = "tbProductoS1"
        Me.tbProductoS1.Size = New System.Drawing.Size(315, 21)
        Me.tbProductoS1.TabIndex = 1
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(10, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Descripción"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(10, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Código 1"
        '
        'tbMetros3
        '
        Me.tbMetros3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMetros3.Location = New System.Drawing.Point(784, 77)
        Me.tbMetros3.MaxLength = 50
        Me.tbMetros3.Name = "tbMetros3"
        Me.tbMetros3.ReadOnly = True
        Me.tbMetros3.Size = New System.Drawing.Size(73, 20)
        Me.tbMetros3.TabIndex = 99
        Me.tbMetros3.TabStop = False
        Me.tbMetros3.Text = "0"
        Me.tbMetros3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(745, 81)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 13)
        Me.Label22.TabIndex = 98
        Me.Label22.Text = "cms ="
        '
        'tbVolumen
        '
        Me.tbVolumen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVolumen.Location = New System.Drawing.Point(666, 77)
        Me.tbVolumen.MaxLength = 50
        Me.tbVolumen.Name = "tbVolumen"
        Me.tbVolumen.ReadOnly = True
        Me.tbVolumen.Size = New System.Drawing.Size(73, 20)
        Me.tbVolumen.TabIndex = 97
        Me.tbVolumen.TabStop = False
        Me.tbVolumen.Text = "0"
        Me.tbVolumen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVolumen
        '
        Me.lblVolumen.AutoSize = True
        Me.lblVolumen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumen.Location = New System.Drawing.Point(603, 81)
        Me.lblVolumen.Name = "lblVolumen"
        Me.lblVolumen.Size = New System.Drawing.Size(48, 13)
        Me.lblVolumen.TabIndex = 96
        Me.lblVolumen.Text = "Volumen"
        '
        'tbLargo
        '
        Me.tbLargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLargo.Location = New System.Drawing.Point(666, 50)
        Me.tbLargo.MaxLength = 50
        Me.tbLargo.Name = "tbLargo"
        Me.tbLargo.Size = New System.Drawing.Size(73, 20)
        Me.tbLargo.TabIndex = 95
        Me.tbLargo.Text = "0"
        Me.tbLargo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLargo
        '
        Me.lblLargo.AutoSize = True
        Me.lblLargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLargo.Location = New System.Drawing.Point(603, 54)
        Me.lblLargo.Name = "lblLargo"
        Me.lblLargo.Size = New System.Drawing.Size(34, 13)
        Me.lblLargo.TabIndex = 94
        Me.lblLargo.Text = "Largo"
        '
        'tbAncho
        '
        Me.tbAncho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAncho.Location = New System.Drawing.Point(666, 29)
        Me.tbAncho.MaxLength = 50
        Me.tbAncho.Name = "tbAncho"
        Me.tbAncho.Size = New System.Drawing.Size(73, 20)
        Me.tbAncho.TabIndex = 93
        Me.tbAncho.Text = "0"
        Me.tbAncho.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAncho
        '
        Me.lblAncho.AutoSize = True
        Me.lblAncho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAncho.Location = New System.Drawing.Point(603, 33)
        Me.lblAncho.Name = "lblAncho"
        Me.lblAncho.Size = New System.Drawing.Size(38, 13)
        Me.lblAncho.TabIndex = 92
        Me.lblAncho.Text = "Ancho"
        '
        'tbAlto
        '
        Me.tbAlto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlto.Location = New System.Drawing.Point(666, 8)
        Me.tbAlto.MaxLength = 50
        Me.tbAlto.Name = "tbAlto"
        Me.tbAlto.Size = New System.Drawing.Size(73, 20)
        Me.tbAlto.TabIndex = 91
        Me.tbAlto.Text = "0"
        Me.tbAlto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAlto
        '
        Me.lblAlto.AutoSize = True
        Me.lblAlto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlto.Location = New System.Drawing.Point(603, 12)
        Me.lblAlto.Name = "lblAlto"
        Me.lblAlto.Size = New System.Drawing.Size(25, 13)
        Me.lblAlto.TabIndex = 90
        Me.lblAlto.Text = "Alto"
        '
        'cmbTalla
        '
        Me.cmbTalla.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTalla.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTalla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTalla.FormattingEnabled = True
        Me.cmbTalla.Location = New System.Drawing.Point(91, 75)
        Me.cmbTalla.Name = "cmbTalla"
        Me.cmbTalla.Size = New System.Drawing.Size(426, 23)
        Me.cmbTalla.TabIndex = 87
        '
        'btnTalla
        '
        Me.btnTalla.BackColor = System.Drawing.Color.Orange
        Me.btnTalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTalla.Location = New System.Drawing.Point(3, 74)
        Me.btnTalla.Name = "btnTalla"
        Me.btnTalla.Size = New System.Drawing.Size(84, 25)
        Me.btnTalla.TabIndex = 86
        Me.btnTalla.Text = "Talla"
        Me.btnTalla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTalla.UseVisualStyleBackColor = False
        '
        'cmbColor
        '
        Me.cmbColor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbColor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbColor.FormattingEnabled = True
        Me.cmbColor.Location = New System.Drawing.Point(91, 50)
        Me.cmbColor.Name = "cmbColor"
        Me.cmbColor.Size = New System.Drawing.Size(426, 23)
        Me.cmbColor.TabIndex = 84
        '
        'btnColor
        '
        Me.btnColor.BackColor = System.Drawing.Color.Orange
        Me.btnColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColor.Location = New System.Drawing.Point(3, 49)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(84, 25)
        Me.btnColor.TabIndex = 83
        Me.btnColor.Text = "Color"
        Me.btnColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnColor.UseVisualStyleBackColor = False
        '
        'tbModelo
        '
        Me.tbModelo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbModelo.Location = New System.Drawing.Point(91, 27)
        Me.tbModelo.MaxLength = 50
        Me.tbModelo.Name = "tbModelo"
        Me.tbModelo.Size = New System.Drawing.Size(315, 21)
        Me.tbModelo.TabIndex = 82
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(4, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 81
        Me.Label21.Text = "Modelo"
        '
        'tbCodigoAlterno
        '
        Me.tbCodigoAlterno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCodigoAlterno.Location = New System.Drawing.Point(91, 4)
        Me.tbCodigoAlterno.MaxLength = 50
        Me.tbCodigoAlterno.Name = "tbCodigoAlterno"
        Me.tbCodigoAlterno.Size = New System.Drawing.Size(315, 21)
        Me.tbCodigoAlterno.TabIndex = 80
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(4, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(75, 13)
        Me.Label20.TabIndex = 79
        Me.Label20.Text = "Código alterno"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(878, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(9, 9)
        Me.Label24.TabIndex = 101
        Me.Label24.Text = "3"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(860, 81)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(23, 13)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "mts"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(188, 521)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(113, 13)
        Me.Label19.TabIndex = 109
        Me.Label19.Text = "son valores requeridos"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(138, 521)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 108
        Me.Label18.Text = "negritas"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 521)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(137, 13)
        Me.Label17.TabIndex = 107
        Me.Label17.Text = "* Los campos con titulos en"
        '
        'tbFechaDeActualizacion
        '
        Me.tbFechaDeActualizacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbFechaDeActualizacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFechaDeActualizacion.Location = New System.Drawing.Point(314, 469)
        Me.tbFechaDeActualizacion.Name = "tbFechaDeActualizacion"
        Me.tbFechaDeActualizacion.ReadOnly = True
        Me.tbFechaDeActualizacion.Size = New System.Drawing.Size(90, 20)
        Me.tbFechaDeActualizacion.TabIndex = 106
        Me.tbFechaDeActualizacion.TabStop = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 472)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 103
        Me.Label16.Text = "Usuario"
        '
        'tbUsuario
        '
        Me.tbUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbUsuario.Location = New System.Drawing.Point(55, 469)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(130, 20)
        Me.tbUsuario.TabIndex = 104
        Me.tbUsuario.TabStop = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(194, 473)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 13)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "Fecha de actualizacion"
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'ilImagenes
        '
        Me.ilImagenes.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ilImagenes.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilImagenes.TransparentColor = System.Drawing.Color.Transparent
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.Location = New System.Drawing.Point(3, 136)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(952, 10)
        Me.ProgressBar.TabIndex = 12
        '
        'tbIdKitE
        '
        Me.tbIdKitE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdKitE.Location = New System.Drawing.Point(31, 3)
        Me.tbIdKitE.MaxLength = 7
        Me.tbIdKitE.Name = "tbIdKitE"
        Me.tbIdKitE.ReadOnly = True
        Me.tbIdKitE.Size = New System.Drawing.Size(99, 26)
        Me.tbIdKitE.TabIndex = 1
        Me.tbIdKitE.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Id"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(133, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fecha"
        '
        'dtpFecha
        '
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.Location = New System.Drawing.Point(180, 6)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(99, 20)
        Me.dtpFecha.TabIndex = 3
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.tbTipoCambio)
        Me.Panel7.Controls.Add(Me.tbMonSel)
        Me.Panel7.Controls.Add(Me.chbMonedaNacional)
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Controls.Add(Me.Label35)
        Me.Panel7.Controls.Add(Me.tbIdKitE)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.dtpFecha)
        Me.Panel7.Controls.Add(Me.tbMoneda)
        Me.Panel7.Controls.Add(Me.cmbMoneda)
        Me.Panel7.Location = New System.Drawing.Point(147, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(745, 34)
        Me.Panel7.TabIndex = 0
        '
        'tbMonSel
        '
        Me.tbMonSel.BackColor = System.Drawing.Color.Yellow
        Me.tbMonSel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMonSel.Enabled = False
        Me.tbMonSel.Location = New System.Drawing.Point(362, 6)
        Me.tbMonSel.MaxLength = 7
        Me.tbMonSel.Name = "tbMonSel"
        Me.tbMonSel.ReadOnly = True
        Me.tbMonSel.Size = New System.Drawing.Size(41, 20)
        Me.tbMonSel.TabIndex = 4
        Me.tbMonSel.Visible = False
        '
        'chbMonedaNacional
        '
        Me.chbMonedaNacional.AutoSize = True
        Me.chbMonedaNacional.Location = New System.Drawing.Point(503, 9)
        Me.chbMonedaNacional.Name = "chbMonedaNacional"
        Me.chbMonedaNacional.Size = New System.Drawing.Size(15, 14)
        Me.chbMonedaNacional.TabIndex = 6
        Me.chbMonedaNacional.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(409, 10)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(91, 13)
        Me.Label34.TabIndex = 5
        Me.Label34.Text = "Moneda Nacional"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(602, 10)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "T.D.C."
        '
        'tbMoneda
        '
        Me.tbMoneda.Enabled = False
        Me.tbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMoneda.Location = New System.Drawing.Point(521, 6)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(78, 21)
        Me.tbMoneda.TabIndex = 7
        Me.tbMoneda.TabStop = False
        Me.tbMoneda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(521, 6)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(78, 21)
        Me.cmbMoneda.TabIndex = 8
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(885, 469)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(67, 65)
        Me.btnAceptar.TabIndex = 110
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnBuscarClaveProdSAT
        '
        Me.btnBuscarClaveProdSAT.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarClaveProdSAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarClaveProdSAT.Image = CType(resources.GetObject("btnBuscarClaveProdSAT.Image"), System.Drawing.Image)
        Me.btnBuscarClaveProdSAT.Location = New System.Drawing.Point(3, 112)
        Me.btnBuscarClaveProdSAT.Name = "btnBuscarClaveProdSAT"
        Me.btnBuscarClaveProdSAT.Size = New System.Drawing.Size(139, 24)
        Me.btnBuscarClaveProdSAT.TabIndex = 9
        Me.btnBuscarClaveProdSAT.Text = "Clave &SAT"
        Me.btnBuscarClaveProdSAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarClaveProdSAT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscarClaveProdSAT.UseVisualStyleBackColor = False
        '
        'btnAplicar
        '
        Me.btnAplicar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAplicar.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnAplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAplicar.Location = New System.Drawing.Point(849, 201)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(88, 24)
        Me.btnAplicar.TabIndex = 76
        Me.btnAplicar.Text = "Aplicar"
        Me.btnAplicar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAplicar.UseVisualStyleBackColor = False
        '
        'ucArmaKits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.tbFechaDeActualizacion)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbDescripcionSAT)
        Me.Controls.Add(Me.tbClaveSAT)
        Me.Controls.Add(Me.btnBuscarClaveProdSAT)
        Me.Controls.Add(Me.tbCantidad)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.btnProductoDeKit)
        Me.Controls.Add(Me.tbProducto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tabKits)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.lblAlmacen)
        Me.Name = "ucArmaKits"
        Me.Size = New System.Drawing.Size(957, 537)
        Me.tpPrecio.ResumeLayout(False)
        Me.tpContenidoDelKit.ResumeLayout(False)
        Me.tpContenidoDelKit.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpInformacion.ResumeLayout(False)
        Me.tpInformacion.PerformLayout()
        CType(Me.pbComoCalcular, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCostoTotal.ResumeLayout(False)
        Me.gbCostoTotal.PerformLayout()
        Me.gbCostoTotalMN.ResumeLayout(False)
        Me.gbCostoTotalMN.PerformLayout()
        Me.gbCosto.ResumeLayout(False)
        Me.gbCosto.PerformLayout()
        Me.gbCostoMN.ResumeLayout(False)
        Me.gbCostoMN.PerformLayout()
        Me.pnlAlmacenaje.ResumeLayout(False)
        Me.pnlAlmacenaje.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tabKits.ResumeLayout(False)
        Me.tpCaracteristicasAdicionales.ResumeLayout(False)
        Me.tpCaracteristicasAdicionales.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
