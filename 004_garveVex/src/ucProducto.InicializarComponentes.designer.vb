Partial Class ucProducto
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProducto))
        Dim DataGridViewCellStyle174 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbProducto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnProducto = New System.Windows.Forms.Button()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbCantidad = New System.Windows.Forms.TextBox()
        Me.tbClaveSAT = New System.Windows.Forms.TextBox()
        Me.tbDescripcionSAT = New System.Windows.Forms.TextBox()
        Me.lblProductoPP = New System.Windows.Forms.Label()
        Me.tabProductos = New System.Windows.Forms.TabControl()
        Me.tpProducto = New System.Windows.Forms.TabPage()
        Me.pnlProductoSP = New System.Windows.Forms.Panel()
        Me.tbIdPedidoD = New System.Windows.Forms.TextBox()
        Me.chbProductoSP = New System.Windows.Forms.CheckBox()
        Me.lblIdPedidoD = New System.Windows.Forms.Label()
        Me.lblProductoSP = New System.Windows.Forms.Label()
        Me.gbCostoTotalMN = New System.Windows.Forms.GroupBox()
        Me.tbCostoTotalMN = New System.Windows.Forms.TextBox()
        Me.gbMoneda = New System.Windows.Forms.GroupBox()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.tbMonedaDescripcion = New System.Windows.Forms.TextBox()
        Me.gbTDC = New System.Windows.Forms.GroupBox()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.gbCostoTotal = New System.Windows.Forms.GroupBox()
        Me.tbCostoTotal = New System.Windows.Forms.TextBox()
        Me.gbCostoMN = New System.Windows.Forms.GroupBox()
        Me.tbCostoMN = New System.Windows.Forms.TextBox()
        Me.gbCosto = New System.Windows.Forms.GroupBox()
        Me.tbCosto = New System.Windows.Forms.TextBox()
        Me.btnTipsDeFotografias = New System.Windows.Forms.Button()
        Me.btnEditarImagen = New System.Windows.Forms.Button()
        Me.btnQuitarImagen = New System.Windows.Forms.Button()
        Me.btnImagenDeArchivo = New System.Windows.Forms.Button()
        Me.chbMostrarFotografia = New System.Windows.Forms.CheckBox()
        Me.pbFotografia = New System.Windows.Forms.PictureBox()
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
        Me.tpPrecios = New System.Windows.Forms.TabPage()
        Me.UcCapturarPrecios1 = New aviCapturarPrecios.ucCapturarPrecios()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.btnListasYPorcentajes = New System.Windows.Forms.Button()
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
        Me.tpNumerosDeSerie = New System.Windows.Forms.TabPage()
        Me.dgvSeries = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSecuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNoSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvModificar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnBorraTodo = New System.Windows.Forms.Button()
        Me.btnAgregarProducto = New System.Windows.Forms.Button()
        Me.btnLeerXL = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.tbFechaDeActualizacion = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnGraficas = New System.Windows.Forms.Button()
        Me.btnBuscarClaveProdSAT = New System.Windows.Forms.Button()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ilImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.chbProductoPP = New System.Windows.Forms.CheckBox()
        Me.pbProductoPP = New System.Windows.Forms.PictureBox()
        Me.tabProductos.SuspendLayout()
        Me.tpProducto.SuspendLayout()
        Me.pnlProductoSP.SuspendLayout()
        Me.gbCostoTotalMN.SuspendLayout()
        Me.gbMoneda.SuspendLayout()
        Me.gbTDC.SuspendLayout()
        Me.gbCostoTotal.SuspendLayout()
        Me.gbCostoMN.SuspendLayout()
        Me.gbCosto.SuspendLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAlmacenaje.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tpPrecios.SuspendLayout()
        Me.tpCaracteristicasAdicionales.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tpNumerosDeSerie.SuspendLayout()
        CType(Me.dgvSeries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbProductoPP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Descripción"
        '
        'tbProducto
        '
        Me.tbProducto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProducto.Location = New System.Drawing.Point(147, 31)
        Me.tbProducto.MaxLength = 50
        Me.tbProducto.Name = "tbProducto"
        Me.tbProducto.Size = New System.Drawing.Size(315, 26)
        Me.tbProducto.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(193, 450)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Fecha de actualizacion"
        '
        'btnProducto
        '
        Me.btnProducto.BackColor = System.Drawing.Color.Orange
        Me.btnProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProducto.Location = New System.Drawing.Point(3, 29)
        Me.btnProducto.Name = "btnProducto"
        Me.btnProducto.Size = New System.Drawing.Size(139, 28)
        Me.btnProducto.TabIndex = 2
        Me.btnProducto.Text = "&Código producto local"
        Me.btnProducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProducto.UseVisualStyleBackColor = False
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tbDescripcion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcion.Location = New System.Drawing.Point(147, 2)
        Me.tbDescripcion.MaxLength = 254
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(777, 26)
        Me.tbDescripcion.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(465, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Cantidad"
        '
        'tbCantidad
        '
        Me.tbCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCantidad.Location = New System.Drawing.Point(549, 31)
        Me.tbCantidad.MaxLength = 50
        Me.tbCantidad.Name = "tbCantidad"
        Me.tbCantidad.Size = New System.Drawing.Size(102, 26)
        Me.tbCantidad.TabIndex = 5
        Me.tbCantidad.Text = "0.000"
        Me.tbCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbClaveSAT
        '
        Me.tbClaveSAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClaveSAT.Location = New System.Drawing.Point(147, 61)
        Me.tbClaveSAT.MaxLength = 8
        Me.tbClaveSAT.Name = "tbClaveSAT"
        Me.tbClaveSAT.Size = New System.Drawing.Size(74, 21)
        Me.tbClaveSAT.TabIndex = 11
        '
        'tbDescripcionSAT
        '
        Me.tbDescripcionSAT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcionSAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcionSAT.Location = New System.Drawing.Point(223, 61)
        Me.tbDescripcionSAT.MaxLength = 50
        Me.tbDescripcionSAT.Name = "tbDescripcionSAT"
        Me.tbDescripcionSAT.ReadOnly = True
        Me.tbDescripcionSAT.Size = New System.Drawing.Size(732, 21)
        Me.tbDescripcionSAT.TabIndex = 12
        Me.tbDescripcionSAT.TabStop = False
        '
        'lblProductoPP
        '
        Me.lblProductoPP.AutoSize = True
        Me.lblProductoPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductoPP.Location = New System.Drawing.Point(654, 34)
        Me.lblProductoPP.Name = "lblProductoPP"
        Me.lblProductoPP.Size = New System.Drawing.Size(197, 20)
        Me.lblProductoPP.TabIndex = 6
        Me.lblProductoPP.Text = "Producto para procesar"
        '
        'tabProductos
        '
        Me.tabProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabProductos.Controls.Add(Me.tpProducto)
        Me.tabProductos.Controls.Add(Me.tpPrecios)
        Me.tabProductos.Controls.Add(Me.tpCaracteristicasAdicionales)
        Me.tabProductos.Controls.Add(Me.tpNumerosDeSerie)
        Me.tabProductos.Location = New System.Drawing.Point(3, 101)
        Me.tabProductos.Name = "tabProductos"
        Me.tabProductos.SelectedIndex = 0
        Me.tabProductos.Size = New System.Drawing.Size(952, 340)
        Me.tabProductos.TabIndex = 13
        '
        'tpProducto
        '
        Me.tpProducto.BackColor = System.Drawing.Color.LightSkyBlue
        Me.tpProducto.Controls.Add(Me.pnlProductoSP)
        Me.tpProducto.Controls.Add(Me.btnTipsDeFotografias)
        Me.tpProducto.Controls.Add(Me.btnEditarImagen)
        Me.tpProducto.Controls.Add(Me.btnQuitarImagen)
        Me.tpProducto.Controls.Add(Me.btnImagenDeArchivo)
        Me.tpProducto.Controls.Add(Me.chbMostrarFotografia)
        Me.tpProducto.Controls.Add(Me.pbFotografia)
        Me.tpProducto.Controls.Add(Me.pnlAlmacenaje)
        Me.tpProducto.Controls.Add(Me.cmbFamilia)
        Me.tpProducto.Controls.Add(Me.cmbDepartamento)
        Me.tpProducto.Controls.Add(Me.cmbMarca)
        Me.tpProducto.Controls.Add(Me.cmbUnidadDeMedida)
        Me.tpProducto.Controls.Add(Me.tbContenido)
        Me.tpProducto.Controls.Add(Me.Label6)
        Me.tpProducto.Controls.Add(Me.cmbPresentacion)
        Me.tpProducto.Controls.Add(Me.btnFamilia)
        Me.tpProducto.Controls.Add(Me.btnMedida)
        Me.tpProducto.Controls.Add(Me.btnDepartamento)
        Me.tpProducto.Controls.Add(Me.btnMarca)
        Me.tpProducto.Controls.Add(Me.btnPresentacion)
        Me.tpProducto.Location = New System.Drawing.Point(4, 22)
        Me.tpProducto.Name = "tpProducto"
        Me.tpProducto.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProducto.Size = New System.Drawing.Size(944, 314)
        Me.tpProducto.TabIndex = 0
        Me.tpProducto.Text = "Producto"
        '
        'pnlProductoSP
        '
        Me.pnlProductoSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProductoSP.Controls.Add(Me.tbIdPedidoD)
        Me.pnlProductoSP.Controls.Add(Me.chbProductoSP)
        Me.pnlProductoSP.Controls.Add(Me.lblIdPedidoD)
        Me.pnlProductoSP.Controls.Add(Me.lblProductoSP)
        Me.pnlProductoSP.Controls.Add(Me.gbCostoTotalMN)
        Me.pnlProductoSP.Controls.Add(Me.gbMoneda)
        Me.pnlProductoSP.Controls.Add(Me.gbTDC)
        Me.pnlProductoSP.Controls.Add(Me.gbCostoTotal)
        Me.pnlProductoSP.Controls.Add(Me.gbCostoMN)
        Me.pnlProductoSP.Controls.Add(Me.gbCosto)
        Me.pnlProductoSP.Location = New System.Drawing.Point(6, 5)
        Me.pnlProductoSP.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlProductoSP.Name = "pnlProductoSP"
        Me.pnlProductoSP.Size = New System.Drawing.Size(767, 97)
        Me.pnlProductoSP.TabIndex = 0
        '
        'tbIdPedidoD
        '
        Me.tbIdPedidoD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdPedidoD.Location = New System.Drawing.Point(105, 54)
        Me.tbIdPedidoD.MaxLength = 50
        Me.tbIdPedidoD.Name = "tbIdPedidoD"
        Me.tbIdPedidoD.Size = New System.Drawing.Size(102, 26)
        Me.tbIdPedidoD.TabIndex = 7
        Me.tbIdPedidoD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chbProductoSP
        '
        Me.chbProductoSP.AutoSize = True
        Me.chbProductoSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbProductoSP.Location = New System.Drawing.Point(418, 57)
        Me.chbProductoSP.Name = "chbProductoSP"
        Me.chbProductoSP.Size = New System.Drawing.Size(50, 24)
        Me.chbProductoSP.TabIndex = 9
        Me.chbProductoSP.Text = "No"
        Me.chbProductoSP.UseVisualStyleBackColor = True
        '
        'lblIdPedidoD
        '
        Me.lblIdPedidoD.AutoSize = True
        Me.lblIdPedidoD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdPedidoD.Location = New System.Drawing.Point(6, 58)
        Me.lblIdPedidoD.Name = "lblIdPedidoD"
        Me.lblIdPedidoD.Size = New System.Drawing.Size(93, 20)
        Me.lblIdPedidoD.TabIndex = 6
        Me.lblIdPedidoD.Text = "IdPedidoD"
        '
        'lblProductoSP
        '
        Me.lblProductoSP.AutoSize = True
        Me.lblProductoSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductoSP.Location = New System.Drawing.Point(226, 58)
        Me.lblProductoSP.Name = "lblProductoSP"
        Me.lblProductoSP.Size = New System.Drawing.Size(190, 20)
        Me.lblProductoSP.TabIndex = 8
        Me.lblProductoSP.Text = "Producto sobre pedido"
        '
        'gbCostoTotalMN
        '
        Me.gbCostoTotalMN.Controls.Add(Me.tbCostoTotalMN)
        Me.gbCostoTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCostoTotalMN.Location = New System.Drawing.Point(564, 3)
        Me.gbCostoTotalMN.Name = "gbCostoTotalMN"
        Me.gbCostoTotalMN.Size = New System.Drawing.Size(114, 44)
        Me.gbCostoTotalMN.TabIndex = 5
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
        'gbMoneda
        '
        Me.gbMoneda.Controls.Add(Me.tbMoneda)
        Me.gbMoneda.Controls.Add(Me.tbMonedaDescripcion)
        Me.gbMoneda.Location = New System.Drawing.Point(6, 3)
        Me.gbMoneda.Name = "gbMoneda"
        Me.gbMoneda.Size = New System.Drawing.Size(60, 44)
        Me.gbMoneda.TabIndex = 0
        Me.gbMoneda.TabStop = False
        Me.gbMoneda.Text = "Moneda"
        '
        'tbMoneda
        '
        Me.tbMoneda.BackColor = System.Drawing.SystemColors.Control
        Me.tbMoneda.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMoneda.Enabled = False
        Me.tbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMoneda.Location = New System.Drawing.Point(13, 15)
        Me.tbMoneda.MaxLength = 7
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(33, 20)
        Me.tbMoneda.TabIndex = 0
        '
        'tbMonedaDescripcion
        '
        Me.tbMonedaDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMonedaDescripcion.Location = New System.Drawing.Point(13, 15)
        Me.tbMonedaDescripcion.Name = "tbMonedaDescripcion"
        Me.tbMonedaDescripcion.ReadOnly = True
        Me.tbMonedaDescripcion.Size = New System.Drawing.Size(33, 20)
        Me.tbMonedaDescripcion.TabIndex = 1
        Me.tbMonedaDescripcion.TabStop = False
        Me.tbMonedaDescripcion.Visible = False
        '
        'gbTDC
        '
        Me.gbTDC.Controls.Add(Me.tbTipoCambio)
        Me.gbTDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTDC.Location = New System.Drawing.Point(68, 3)
        Me.gbTDC.Name = "gbTDC"
        Me.gbTDC.Size = New System.Drawing.Size(112, 44)
        Me.gbTDC.TabIndex = 1
        Me.gbTDC.TabStop = False
        Me.gbTDC.Text = "T. de C."
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(5, 15)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(101, 20)
        Me.tbTipoCambio.TabIndex = 0
        Me.tbTipoCambio.TabStop = False
        Me.tbTipoCambio.Text = "0.00"
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gbCostoTotal
        '
        Me.gbCostoTotal.Controls.Add(Me.tbCostoTotal)
        Me.gbCostoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCostoTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbCostoTotal.Location = New System.Drawing.Point(444, 3)
        Me.gbCostoTotal.Name = "gbCostoTotal"
        Me.gbCostoTotal.Size = New System.Drawing.Size(118, 44)
        Me.gbCostoTotal.TabIndex = 4
        Me.gbCostoTotal.TabStop = False
        Me.gbCostoTotal.Text = "Costo Total"
        '
        'tbCostoTotal
        '
        Me.tbCostoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCostoTotal.ForeColor = System.Drawing.Color.Blue
        Me.tbCostoTotal.Location = New System.Drawing.Point(8, 15)
        Me.tbCostoTotal.Name = "tbCostoTotal"
        Me.tbCostoTotal.Size = New System.Drawing.Size(103, 20)
        Me.tbCostoTotal.TabIndex = 0
        Me.tbCostoTotal.Text = "0.00"
        Me.tbCostoTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gbCostoMN
        '
        Me.gbCostoMN.Controls.Add(Me.tbCostoMN)
        Me.gbCostoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCostoMN.Location = New System.Drawing.Point(328, 3)
        Me.gbCostoMN.Name = "gbCostoMN"
        Me.gbCostoMN.Size = New System.Drawing.Size(114, 44)
        Me.gbCostoMN.TabIndex = 3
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
        'gbCosto
        '
        Me.gbCosto.Controls.Add(Me.tbCosto)
        Me.gbCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCosto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbCosto.Location = New System.Drawing.Point(212, 3)
        Me.gbCosto.Name = "gbCosto"
        Me.gbCosto.Size = New System.Drawing.Size(114, 44)
        Me.gbCosto.TabIndex = 2
        Me.gbCosto.TabStop = False
        Me.gbCosto.Text = "Costo"
        '
        'tbCosto
        '
        Me.tbCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCosto.ForeColor = System.Drawing.Color.Blue
        Me.tbCosto.Location = New System.Drawing.Point(5, 15)
        Me.tbCosto.Name = "tbCosto"
        Me.tbCosto.Size = New System.Drawing.Size(103, 20)
        Me.tbCosto.TabIndex = 0
        Me.tbCosto.Text = "0.00"
        Me.tbCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnTipsDeFotografias
        '
        Me.btnTipsDeFotografias.BackColor = System.Drawing.Color.Orange
        Me.btnTipsDeFotografias.BackgroundImage = CType(resources.GetObject("btnTipsDeFotografias.BackgroundImage"), System.Drawing.Image)
        Me.btnTipsDeFotografias.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnTipsDeFotografias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTipsDeFotografias.Location = New System.Drawing.Point(776, 221)
        Me.btnTipsDeFotografias.Name = "btnTipsDeFotografias"
        Me.btnTipsDeFotografias.Size = New System.Drawing.Size(164, 32)
        Me.btnTipsDeFotografias.TabIndex = 36
        Me.btnTipsDeFotografias.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTipsDeFotografias.UseVisualStyleBackColor = False
        '
        'btnEditarImagen
        '
        Me.btnEditarImagen.BackColor = System.Drawing.Color.Orange
        Me.btnEditarImagen.BackgroundImage = CType(resources.GetObject("btnEditarImagen.BackgroundImage"), System.Drawing.Image)
        Me.btnEditarImagen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEditarImagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditarImagen.Location = New System.Drawing.Point(859, 187)
        Me.btnEditarImagen.Name = "btnEditarImagen"
        Me.btnEditarImagen.Size = New System.Drawing.Size(81, 32)
        Me.btnEditarImagen.TabIndex = 35
        Me.btnEditarImagen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditarImagen.UseVisualStyleBackColor = False
        '
        'btnQuitarImagen
        '
        Me.btnQuitarImagen.BackColor = System.Drawing.Color.Orange
        Me.btnQuitarImagen.BackgroundImage = CType(resources.GetObject("btnQuitarImagen.BackgroundImage"), System.Drawing.Image)
        Me.btnQuitarImagen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnQuitarImagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuitarImagen.Location = New System.Drawing.Point(777, 187)
        Me.btnQuitarImagen.Name = "btnQuitarImagen"
        Me.btnQuitarImagen.Size = New System.Drawing.Size(81, 32)
        Me.btnQuitarImagen.TabIndex = 34
        Me.btnQuitarImagen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnQuitarImagen.UseVisualStyleBackColor = False
        '
        'btnImagenDeArchivo
        '
        Me.btnImagenDeArchivo.BackColor = System.Drawing.Color.Orange
        Me.btnImagenDeArchivo.BackgroundImage = CType(resources.GetObject("btnImagenDeArchivo.BackgroundImage"), System.Drawing.Image)
        Me.btnImagenDeArchivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImagenDeArchivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImagenDeArchivo.Location = New System.Drawing.Point(777, 155)
        Me.btnImagenDeArchivo.Name = "btnImagenDeArchivo"
        Me.btnImagenDeArchivo.Size = New System.Drawing.Size(164, 32)
        Me.btnImagenDeArchivo.TabIndex = 33
        Me.btnImagenDeArchivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImagenDeArchivo.UseVisualStyleBackColor = False
        '
        'chbMostrarFotografia
        '
        Me.chbMostrarFotografia.AutoSize = True
        Me.chbMostrarFotografia.Location = New System.Drawing.Point(803, 7)
        Me.chbMostrarFotografia.Name = "chbMostrarFotografia"
        Me.chbMostrarFotografia.Size = New System.Drawing.Size(110, 17)
        Me.chbMostrarFotografia.TabIndex = 32
        Me.chbMostrarFotografia.Text = "Mostrar fotografía"
        Me.chbMostrarFotografia.UseVisualStyleBackColor = True
        '
        'pbFotografia
        '
        Me.pbFotografia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbFotografia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbFotografia.Image = CType(resources.GetObject("pbFotografia.Image"), System.Drawing.Image)
        Me.pbFotografia.Location = New System.Drawing.Point(777, 30)
        Me.pbFotografia.Name = "pbFotografia"
        Me.pbFotografia.Size = New System.Drawing.Size(164, 122)
        Me.pbFotografia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbFotografia.TabIndex = 34
        Me.pbFotografia.TabStop = False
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
        Me.pnlAlmacenaje.Location = New System.Drawing.Point(6, 182)
        Me.pnlAlmacenaje.Name = "pnlAlmacenaje"
        Me.pnlAlmacenaje.Size = New System.Drawing.Size(765, 126)
        Me.pnlAlmacenaje.TabIndex = 31
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(530, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 9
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
        Me.Panel2.TabIndex = 10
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
        Me.cmbAnaquel.TabIndex = 8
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
        Me.cmbZona.TabIndex = 6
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
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "A&lmacenaje"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Anaquel"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 5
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
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Almacen"
        '
        'pnlAlmacen
        '
        Me.pnlAlmacen.BackColor = System.Drawing.Color.Yellow
        Me.pnlAlmacen.Location = New System.Drawing.Point(64, 18)
        Me.pnlAlmacen.Name = "pnlAlmacen"
        Me.pnlAlmacen.Size = New System.Drawing.Size(465, 27)
        Me.pnlAlmacen.TabIndex = 26
        Me.pnlAlmacen.Visible = False
        '
        'pnlAnaquel
        '
        Me.pnlAnaquel.BackColor = System.Drawing.Color.Yellow
        Me.pnlAnaquel.Location = New System.Drawing.Point(64, 97)
        Me.pnlAnaquel.Name = "pnlAnaquel"
        Me.pnlAnaquel.Size = New System.Drawing.Size(465, 27)
        Me.pnlAnaquel.TabIndex = 29
        Me.pnlAnaquel.Visible = False
        '
        'pnlZona
        '
        Me.pnlZona.BackColor = System.Drawing.Color.Yellow
        Me.pnlZona.Location = New System.Drawing.Point(64, 70)
        Me.pnlZona.Name = "pnlZona"
        Me.pnlZona.Size = New System.Drawing.Size(465, 27)
        Me.pnlZona.TabIndex = 28
        Me.pnlZona.Visible = False
        '
        'pnlNave
        '
        Me.pnlNave.BackColor = System.Drawing.Color.Yellow
        Me.pnlNave.Location = New System.Drawing.Point(64, 44)
        Me.pnlNave.Name = "pnlNave"
        Me.pnlNave.Size = New System.Drawing.Size(465, 27)
        Me.pnlNave.TabIndex = 27
        Me.pnlNave.Visible = False
        '
        'cmbFamilia
        '
        Me.cmbFamilia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFamilia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFamilia.FormattingEnabled = True
        Me.cmbFamilia.Location = New System.Drawing.Point(522, 153)
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.cmbFamilia.Size = New System.Drawing.Size(249, 23)
        Me.cmbFamilia.TabIndex = 30
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDepartamento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(140, 153)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(249, 23)
        Me.cmbDepartamento.TabIndex = 28
        '
        'cmbMarca
        '
        Me.cmbMarca.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMarca.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMarca.FormattingEnabled = True
        Me.cmbMarca.Location = New System.Drawing.Point(140, 129)
        Me.cmbMarca.Name = "cmbMarca"
        Me.cmbMarca.Size = New System.Drawing.Size(631, 23)
        Me.cmbMarca.TabIndex = 26
        '
        'cmbUnidadDeMedida
        '
        Me.cmbUnidadDeMedida.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbUnidadDeMedida.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUnidadDeMedida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnidadDeMedida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUnidadDeMedida.FormattingEnabled = True
        Me.cmbUnidadDeMedida.Location = New System.Drawing.Point(536, 105)
        Me.cmbUnidadDeMedida.Name = "cmbUnidadDeMedida"
        Me.cmbUnidadDeMedida.Size = New System.Drawing.Size(235, 23)
        Me.cmbUnidadDeMedida.TabIndex = 24
        '
        'tbContenido
        '
        Me.tbContenido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbContenido.Location = New System.Drawing.Point(402, 106)
        Me.tbContenido.MaxLength = 9
        Me.tbContenido.Name = "tbContenido"
        Me.tbContenido.Size = New System.Drawing.Size(64, 21)
        Me.tbContenido.TabIndex = 22
        Me.tbContenido.Text = "0.000"
        Me.tbContenido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(335, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Contenido"
        '
        'cmbPresentacion
        '
        Me.cmbPresentacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPresentacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPresentacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPresentacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPresentacion.FormattingEnabled = True
        Me.cmbPresentacion.Location = New System.Drawing.Point(140, 105)
        Me.cmbPresentacion.Name = "cmbPresentacion"
        Me.cmbPresentacion.Size = New System.Drawing.Size(192, 23)
        Me.cmbPresentacion.TabIndex = 20
        '
        'btnFamilia
        '
        Me.btnFamilia.BackColor = System.Drawing.Color.Orange
        Me.btnFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFamilia.Location = New System.Drawing.Point(391, 152)
        Me.btnFamilia.Name = "btnFamilia"
        Me.btnFamilia.Size = New System.Drawing.Size(129, 25)
        Me.btnFamilia.TabIndex = 29
        Me.btnFamilia.Text = "&Familia"
        Me.btnFamilia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFamilia.UseVisualStyleBackColor = False
        '
        'btnMedida
        '
        Me.btnMedida.BackColor = System.Drawing.Color.Orange
        Me.btnMedida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMedida.Location = New System.Drawing.Point(467, 104)
        Me.btnMedida.Name = "btnMedida"
        Me.btnMedida.Size = New System.Drawing.Size(68, 25)
        Me.btnMedida.TabIndex = 23
        Me.btnMedida.Text = "&U. de M."
        Me.btnMedida.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMedida.UseVisualStyleBackColor = False
        '
        'btnDepartamento
        '
        Me.btnDepartamento.BackColor = System.Drawing.Color.Orange
        Me.btnDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepartamento.Location = New System.Drawing.Point(6, 151)
        Me.btnDepartamento.Name = "btnDepartamento"
        Me.btnDepartamento.Size = New System.Drawing.Size(129, 25)
        Me.btnDepartamento.TabIndex = 27
        Me.btnDepartamento.Text = "&Departamento"
        Me.btnDepartamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDepartamento.UseVisualStyleBackColor = False
        '
        'btnMarca
        '
        Me.btnMarca.BackColor = System.Drawing.Color.Orange
        Me.btnMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarca.Location = New System.Drawing.Point(6, 127)
        Me.btnMarca.Name = "btnMarca"
        Me.btnMarca.Size = New System.Drawing.Size(129, 25)
        Me.btnMarca.TabIndex = 25
        Me.btnMarca.Text = "&Marca"
        Me.btnMarca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMarca.UseVisualStyleBackColor = False
        '
        'btnPresentacion
        '
        Me.btnPresentacion.BackColor = System.Drawing.Color.Orange
        Me.btnPresentacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPresentacion.Location = New System.Drawing.Point(6, 104)
        Me.btnPresentacion.Name = "btnPresentacion"
        Me.btnPresentacion.Size = New System.Drawing.Size(129, 25)
        Me.btnPresentacion.TabIndex = 19
        Me.btnPresentacion.Text = "&Presentación"
        Me.btnPresentacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPresentacion.UseVisualStyleBackColor = False
        '
        'tpPrecios
        '
        Me.tpPrecios.BackColor = System.Drawing.Color.LightSkyBlue
        Me.tpPrecios.Controls.Add(Me.UcCapturarPrecios1)
        Me.tpPrecios.Controls.Add(Me.lblMensaje)
        Me.tpPrecios.Controls.Add(Me.btnListasYPorcentajes)
        Me.tpPrecios.Location = New System.Drawing.Point(4, 22)
        Me.tpPrecios.Name = "tpPrecios"
        Me.tpPrecios.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPrecios.Size = New System.Drawing.Size(944, 314)
        Me.tpPrecios.TabIndex = 1
        Me.tpPrecios.Text = "Precios"
        '
        'UcCapturarPrecios1
        '
        Me.UcCapturarPrecios1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcCapturarPrecios1.CodigoDeError = ""
        Me.UcCapturarPrecios1.DGyCP = Nothing
        Me.UcCapturarPrecios1.Location = New System.Drawing.Point(7, 32)
        Me.UcCapturarPrecios1.Margin = New System.Windows.Forms.Padding(4)
        Me.UcCapturarPrecios1.MensajeDeError = ""
        Me.UcCapturarPrecios1.Name = "UcCapturarPrecios1"
        Me.UcCapturarPrecios1.Size = New System.Drawing.Size(938, 273)
        Me.UcCapturarPrecios1.TabIndex = 20
        '
        'lblMensaje
        '
        Me.lblMensaje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMensaje.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblMensaje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMensaje.Location = New System.Drawing.Point(6, 5)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(894, 23)
        Me.lblMensaje.TabIndex = 0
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
        Me.btnListasYPorcentajes.Location = New System.Drawing.Point(906, 5)
        Me.btnListasYPorcentajes.Name = "btnListasYPorcentajes"
        Me.btnListasYPorcentajes.Size = New System.Drawing.Size(34, 27)
        Me.btnListasYPorcentajes.TabIndex = 19
        Me.btnListasYPorcentajes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnListasYPorcentajes.UseVisualStyleBackColor = False
        Me.btnListasYPorcentajes.Visible = False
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
        Me.tpCaracteristicasAdicionales.Size = New System.Drawing.Size(944, 314)
        Me.tpCaracteristicasAdicionales.TabIndex = 2
        Me.tpCaracteristicasAdicionales.Text = "Caracteristicas adicionales"
        '
        'btnBorrarTalla
        '
        Me.btnBorrarTalla.BackgroundImage = CType(resources.GetObject("btnBorrarTalla.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarTalla.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarTalla.Enabled = False
        Me.btnBorrarTalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrarTalla.Location = New System.Drawing.Point(519, 74)
        Me.btnBorrarTalla.Name = "btnBorrarTalla"
        Me.btnBorrarTalla.Size = New System.Drawing.Size(38, 25)
        Me.btnBorrarTalla.TabIndex = 29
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
        Me.btnBorrarColor.Location = New System.Drawing.Point(519, 49)
        Me.btnBorrarColor.Name = "btnBorrarColor"
        Me.btnBorrarColor.Size = New System.Drawing.Size(38, 25)
        Me.btnBorrarColor.TabIndex = 28
        Me.btnBorrarColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBorrarColor.UseVisualStyleBackColor = False
        Me.btnBorrarColor.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(529, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 13)
        Me.Label31.TabIndex = 27
        Me.Label31.Text = "Dimensiones:"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox3.Controls.Add(Me.Panel5)
        Me.GroupBox3.Controls.Add(Me.Panel4)
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 104)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(938, 184)
        Me.GroupBox3.TabIndex = 26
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
        Me.btnBuscarPS3.TabIndex = 24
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
        Me.tbDescripcionPS3.TabIndex = 18
        Me.tbDescripcionPS3.TabStop = False
        '
        'tbProductoS3
        '
        Me.tbProductoS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductoS3.Location = New System.Drawing.Point(83, 4)
        Me.tbProductoS3.MaxLength = 50
        Me.tbProductoS3.Name = "tbProductoS3"
        Me.tbProductoS3.Size = New System.Drawing.Size(315, 21)
        Me.tbProductoS3.TabIndex = 17
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(10, 29)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(63, 13)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "Descripción"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(10, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(49, 13)
        Me.Label30.TabIndex = 15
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
        Me.btnBuscarPS2.TabIndex = 24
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
        Me.tbDescripcionPS2.TabIndex = 18
        Me.tbDescripcionPS2.TabStop = False
        '
        'tbProductoS2
        '
        Me.tbProductoS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductoS2.Location = New System.Drawing.Point(83, 4)
        Me.tbProductoS2.MaxLength = 50
        Me.tbProductoS2.Name = "tbProductoS2"
        Me.tbProductoS2.Size = New System.Drawing.Size(315, 21)
        Me.tbProductoS2.TabIndex = 17
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(10, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 13)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Descripción"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(10, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(49, 13)
        Me.Label28.TabIndex = 15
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
        Me.btnBuscarPS1.TabIndex = 24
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
        Me.tbDescripcionPS1.TabIndex = 18
        Me.tbDescripcionPS1.TabStop = False
        '
        'tbProductoS1
        '
        Me.tbProductoS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductoS1.Location = New System.Drawing.Point(83, 4)
        Me.tbProductoS1.MaxLength = 50
        Me.tbProductoS1.Name = "tbProductoS1"
        Me.tbProductoS1.Size = New System.Drawing.Size(315, 21)
        Me.tbProductoS1.TabIndex = 17
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(10, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 13)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "Descripción"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(10, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 13)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "Código 1"
        '
        'tbMetros3
        '
        Me.tbMetros3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMetros3.Location = New System.Drawing.Point(785, 77)
        Me.tbMetros3.MaxLength = 50
        Me.tbMetros3.Name = "tbMetros3"
        Me.tbMetros3.ReadOnly = True
        Me.tbMetros3.Size = New System.Drawing.Size(73, 20)
        Me.tbMetros3.TabIndex = 23
        Me.tbMetros3.TabStop = False
        Me.tbMetros3.Text = "0"
        Me.tbMetros3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(746, 81)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 13)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "cms ="
        '
        'tbVolumen
        '
        Me.tbVolumen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVolumen.Location = New System.Drawing.Point(667, 77)
        Me.tbVolumen.MaxLength = 50
        Me.tbVolumen.Name = "tbVolumen"
        Me.tbVolumen.ReadOnly = True
        Me.tbVolumen.Size = New System.Drawing.Size(73, 20)
        Me.tbVolumen.TabIndex = 21
        Me.tbVolumen.TabStop = False
        Me.tbVolumen.Text = "0"
        Me.tbVolumen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVolumen
        '
        Me.lblVolumen.AutoSize = True
        Me.lblVolumen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumen.Location = New System.Drawing.Point(604, 81)
        Me.lblVolumen.Name = "lblVolumen"
        Me.lblVolumen.Size = New System.Drawing.Size(48, 13)
        Me.lblVolumen.TabIndex = 20
        Me.lblVolumen.Text = "Volumen"
        '
        'tbLargo
        '
        Me.tbLargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLargo.Location = New System.Drawing.Point(667, 50)
        Me.tbLargo.MaxLength = 50
        Me.tbLargo.Name = "tbLargo"
        Me.tbLargo.Size = New System.Drawing.Size(73, 20)
        Me.tbLargo.TabIndex = 19
        Me.tbLargo.Text = "0"
        Me.tbLargo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLargo
        '
        Me.lblLargo.AutoSize = True
        Me.lblLargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLargo.Location = New System.Drawing.Point(604, 54)
        Me.lblLargo.Name = "lblLargo"
        Me.lblLargo.Size = New System.Drawing.Size(34, 13)
        Me.lblLargo.TabIndex = 18
        Me.lblLargo.Text = "Largo"
        '
        'tbAncho
        '
        Me.tbAncho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAncho.Location = New System.Drawing.Point(667, 29)
        Me.tbAncho.MaxLength = 50
        Me.tbAncho.Name = "tbAncho"
        Me.tbAncho.Size = New System.Drawing.Size(73, 20)
        Me.tbAncho.TabIndex = 17
        Me.tbAncho.Text = "0"
        Me.tbAncho.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAncho
        '
        Me.lblAncho.AutoSize = True
        Me.lblAncho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAncho.Location = New System.Drawing.Point(604, 33)
        Me.lblAncho.Name = "lblAncho"
        Me.lblAncho.Size = New System.Drawing.Size(38, 13)
        Me.lblAncho.TabIndex = 16
        Me.lblAncho.Text = "Ancho"
        '
        'tbAlto
        '
        Me.tbAlto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlto.Location = New System.Drawing.Point(667, 8)
        Me.tbAlto.MaxLength = 50
        Me.tbAlto.Name = "tbAlto"
        Me.tbAlto.Size = New System.Drawing.Size(73, 20)
        Me.tbAlto.TabIndex = 15
        Me.tbAlto.Text = "0"
        Me.tbAlto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAlto
        '
        Me.lblAlto.AutoSize = True
        Me.lblAlto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlto.Location = New System.Drawing.Point(604, 12)
        Me.lblAlto.Name = "lblAlto"
        Me.lblAlto.Size = New System.Drawing.Size(25, 13)
        Me.lblAlto.TabIndex = 14
        Me.lblAlto.Text = "Alto"
        '
        'cmbTalla
        '
        Me.cmbTalla.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTalla.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTalla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTalla.FormattingEnabled = True
        Me.cmbTalla.Location = New System.Drawing.Point(92, 75)
        Me.cmbTalla.Name = "cmbTalla"
        Me.cmbTalla.Size = New System.Drawing.Size(426, 23)
        Me.cmbTalla.TabIndex = 13
        '
        'btnTalla
        '
        Me.btnTalla.BackColor = System.Drawing.Color.Orange
        Me.btnTalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTalla.Location = New System.Drawing.Point(4, 74)
        Me.btnTalla.Name = "btnTalla"
        Me.btnTalla.Size = New System.Drawing.Size(84, 25)
        Me.btnTalla.TabIndex = 12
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
        Me.cmbColor.Location = New System.Drawing.Point(92, 50)
        Me.cmbColor.Name = "cmbColor"
        Me.cmbColor.Size = New System.Drawing.Size(426, 23)
        Me.cmbColor.TabIndex = 11
        '
        'btnColor
        '
        Me.btnColor.BackColor = System.Drawing.Color.Orange
        Me.btnColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColor.Location = New System.Drawing.Point(4, 49)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(84, 25)
        Me.btnColor.TabIndex = 10
        Me.btnColor.Text = "Color"
        Me.btnColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnColor.UseVisualStyleBackColor = False
        '
        'tbModelo
        '
        Me.tbModelo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbModelo.Location = New System.Drawing.Point(92, 27)
        Me.tbModelo.MaxLength = 50
        Me.tbModelo.Name = "tbModelo"
        Me.tbModelo.Size = New System.Drawing.Size(315, 21)
        Me.tbModelo.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(5, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Modelo"
        '
        'tbCodigoAlterno
        '
        Me.tbCodigoAlterno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCodigoAlterno.Location = New System.Drawing.Point(92, 4)
        Me.tbCodigoAlterno.MaxLength = 50
        Me.tbCodigoAlterno.Name = "tbCodigoAlterno"
        Me.tbCodigoAlterno.Size = New System.Drawing.Size(315, 21)
        Me.tbCodigoAlterno.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(5, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(75, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Código alterno"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(879, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(9, 9)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "3"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(861, 81)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(23, 13)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "mts"
        '
        'tpNumerosDeSerie
        '
        Me.tpNumerosDeSerie.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tpNumerosDeSerie.Controls.Add(Me.dgvSeries)
        Me.tpNumerosDeSerie.Controls.Add(Me.btnBorraTodo)
        Me.tpNumerosDeSerie.Controls.Add(Me.btnAgregarProducto)
        Me.tpNumerosDeSerie.Controls.Add(Me.btnLeerXL)
        Me.tpNumerosDeSerie.Location = New System.Drawing.Point(4, 22)
        Me.tpNumerosDeSerie.Name = "tpNumerosDeSerie"
        Me.tpNumerosDeSerie.Size = New System.Drawing.Size(944, 314)
        Me.tpNumerosDeSerie.TabIndex = 3
        Me.tpNumerosDeSerie.Text = "Números de serie"
        '
        'dgvSeries
        '
        Me.dgvSeries.AllowUserToAddRows = False
        Me.dgvSeries.AllowUserToDeleteRows = False
        Me.dgvSeries.AllowUserToOrderColumns = True
        Me.dgvSeries.AllowUserToResizeRows = False
        DataGridViewCellStyle174.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvSeries.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle174
        Me.dgvSeries.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSeries.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSeries.ColumnHeadersHeight = 29
        Me.dgvSeries.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSeries.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraE, Me.dgvIdCompraD, Me.dgvSecuencia, Me.dgvNoSerie, Me.dgvModificar, Me.dgvBorrar})
        Me.dgvSeries.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSeries.Location = New System.Drawing.Point(105, 3)
        Me.dgvSeries.Name = "dgvSeries"
        Me.dgvSeries.RowHeadersWidth = 51
        Me.dgvSeries.Size = New System.Drawing.Size(836, 308)
        Me.dgvSeries.TabIndex = 103
        '
        'dgvIdCompraE
        '
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.MinimumWidth = 6
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Width = 84
        '
        'dgvIdCompraD
        '
        Me.dgvIdCompraD.HeaderText = "IdCompraD"
        Me.dgvIdCompraD.MinimumWidth = 6
        Me.dgvIdCompraD.Name = "dgvIdCompraD"
        Me.dgvIdCompraD.ReadOnly = True
        Me.dgvIdCompraD.Width = 85
        '
        'dgvSecuencia
        '
        Me.dgvSecuencia.HeaderText = "Secuencia"
        Me.dgvSecuencia.MinimumWidth = 6
        Me.dgvSecuencia.Name = "dgvSecuencia"
        Me.dgvSecuencia.ReadOnly = True
        Me.dgvSecuencia.Width = 83
        '
        'dgvNoSerie
        '
        Me.dgvNoSerie.HeaderText = "No. Serie"
        Me.dgvNoSerie.MinimumWidth = 6
        Me.dgvNoSerie.Name = "dgvNoSerie"
        Me.dgvNoSerie.ReadOnly = True
        Me.dgvNoSerie.Width = 76
        '
        'dgvModificar
        '
        Me.dgvModificar.HeaderText = "Modificar"
        Me.dgvModificar.MinimumWidth = 6
        Me.dgvModificar.Name = "dgvModificar"
        Me.dgvModificar.Width = 56
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.MinimumWidth = 6
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'btnBorraTodo
        '
        Me.btnBorraTodo.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnBorraTodo.Image = CType(resources.GetObject("btnBorraTodo.Image"), System.Drawing.Image)
        Me.btnBorraTodo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBorraTodo.Location = New System.Drawing.Point(4, 95)
        Me.btnBorraTodo.Name = "btnBorraTodo"
        Me.btnBorraTodo.Size = New System.Drawing.Size(97, 49)
        Me.btnBorraTodo.TabIndex = 27
        Me.btnBorraTodo.Text = "Borra todo"
        Me.btnBorraTodo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBorraTodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBorraTodo.UseVisualStyleBackColor = False
        '
        'btnAgregarProducto
        '
        Me.btnAgregarProducto.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnAgregarProducto.Image = CType(resources.GetObject("btnAgregarProducto.Image"), System.Drawing.Image)
        Me.btnAgregarProducto.Location = New System.Drawing.Point(4, 47)
        Me.btnAgregarProducto.Name = "btnAgregarProducto"
        Me.btnAgregarProducto.Size = New System.Drawing.Size(97, 49)
        Me.btnAgregarProducto.TabIndex = 26
        Me.btnAgregarProducto.Text = "Agrega"
        Me.btnAgregarProducto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregarProducto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAgregarProducto.UseVisualStyleBackColor = False
        '
        'btnLeerXL
        '
        Me.btnLeerXL.BackColor = System.Drawing.Color.Orange
        Me.btnLeerXL.Image = CType(resources.GetObject("btnLeerXL.Image"), System.Drawing.Image)
        Me.btnLeerXL.Location = New System.Drawing.Point(4, 3)
        Me.btnLeerXL.Name = "btnLeerXL"
        Me.btnLeerXL.Size = New System.Drawing.Size(97, 38)
        Me.btnLeerXL.TabIndex = 3
        Me.btnLeerXL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLeerXL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLeerXL.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 450)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Usuario"
        '
        'tbUsuario
        '
        Me.tbUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbUsuario.Location = New System.Drawing.Point(57, 447)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(130, 20)
        Me.tbUsuario.TabIndex = 15
        Me.tbUsuario.TabStop = False
        '
        'tbFechaDeActualizacion
        '
        Me.tbFechaDeActualizacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbFechaDeActualizacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFechaDeActualizacion.Location = New System.Drawing.Point(316, 447)
        Me.tbFechaDeActualizacion.Name = "tbFechaDeActualizacion"
        Me.tbFechaDeActualizacion.ReadOnly = True
        Me.tbFechaDeActualizacion.Size = New System.Drawing.Size(90, 20)
        Me.tbFechaDeActualizacion.TabIndex = 17
        Me.tbFechaDeActualizacion.TabStop = False
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(8, 510)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(137, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "* Los campos con titulos en"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(143, 510)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "negritas"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(193, 510)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(113, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "son valores requeridos"
        '
        'tbSalir
        '
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(846, 479)
        Me.tbSalir.MaxLength = 7
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(19, 20)
        Me.tbSalir.TabIndex = 22
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.Location = New System.Drawing.Point(3, 85)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(952, 10)
        Me.ProgressBar.TabIndex = 24
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(875, 452)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 73)
        Me.btnAceptar.TabIndex = 23
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnGraficas
        '
        Me.btnGraficas.BackColor = System.Drawing.Color.Orange
        Me.btnGraficas.BackgroundImage = CType(resources.GetObject("btnGraficas.BackgroundImage"), System.Drawing.Image)
        Me.btnGraficas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGraficas.Enabled = False
        Me.btnGraficas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGraficas.Location = New System.Drawing.Point(430, 459)
        Me.btnGraficas.Name = "btnGraficas"
        Me.btnGraficas.Size = New System.Drawing.Size(81, 58)
        Me.btnGraficas.TabIndex = 18
        Me.btnGraficas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGraficas.UseVisualStyleBackColor = False
        Me.btnGraficas.Visible = False
        '
        'btnBuscarClaveProdSAT
        '
        Me.btnBuscarClaveProdSAT.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarClaveProdSAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarClaveProdSAT.Image = CType(resources.GetObject("btnBuscarClaveProdSAT.Image"), System.Drawing.Image)
        Me.btnBuscarClaveProdSAT.Location = New System.Drawing.Point(3, 59)
        Me.btnBuscarClaveProdSAT.Name = "btnBuscarClaveProdSAT"
        Me.btnBuscarClaveProdSAT.Size = New System.Drawing.Size(139, 24)
        Me.btnBuscarClaveProdSAT.TabIndex = 10
        Me.btnBuscarClaveProdSAT.Text = "Clave &SAT"
        Me.btnBuscarClaveProdSAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarClaveProdSAT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscarClaveProdSAT.UseVisualStyleBackColor = False
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(930, 3)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 25
        Me.pbVideoTutorial.TabStop = False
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
        'chbProductoPP
        '
        Me.chbProductoPP.AutoSize = True
        Me.chbProductoPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbProductoPP.Location = New System.Drawing.Point(857, 33)
        Me.chbProductoPP.Name = "chbProductoPP"
        Me.chbProductoPP.Size = New System.Drawing.Size(50, 24)
        Me.chbProductoPP.TabIndex = 7
        Me.chbProductoPP.Text = "No"
        Me.chbProductoPP.UseVisualStyleBackColor = True
        '
        'pbProductoPP
        '
        Me.pbProductoPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbProductoPP.BackgroundImage = CType(resources.GetObject("pbProductoPP.BackgroundImage"), System.Drawing.Image)
        Me.pbProductoPP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbProductoPP.Location = New System.Drawing.Point(913, 32)
        Me.pbProductoPP.Name = "pbProductoPP"
        Me.pbProductoPP.Size = New System.Drawing.Size(25, 25)
        Me.pbProductoPP.TabIndex = 26
        Me.pbProductoPP.TabStop = False
        '
        'ucProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbProductoPP)
        Me.Controls.Add(Me.chbProductoPP)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnGraficas)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.tbFechaDeActualizacion)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.tabProductos)
        Me.Controls.Add(Me.lblProductoPP)
        Me.Controls.Add(Me.tbDescripcionSAT)
        Me.Controls.Add(Me.tbClaveSAT)
        Me.Controls.Add(Me.btnBuscarClaveProdSAT)
        Me.Controls.Add(Me.tbCantidad)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.btnProducto)
        Me.Controls.Add(Me.tbProducto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Name = "ucProducto"
        Me.Size = New System.Drawing.Size(958, 528)
        Me.tabProductos.ResumeLayout(False)
        Me.tpProducto.ResumeLayout(False)
        Me.tpProducto.PerformLayout()
        Me.pnlProductoSP.ResumeLayout(False)
        Me.pnlProductoSP.PerformLayout()
        Me.gbCostoTotalMN.ResumeLayout(False)
        Me.gbCostoTotalMN.PerformLayout()
        Me.gbMoneda.ResumeLayout(False)
        Me.gbMoneda.PerformLayout()
        Me.gbTDC.ResumeLayout(False)
        Me.gbTDC.PerformLayout()
        Me.gbCostoTotal.ResumeLayout(False)
        Me.gbCostoTotal.PerformLayout()
        Me.gbCostoMN.ResumeLayout(False)
        Me.gbCostoMN.PerformLayout()
        Me.gbCosto.ResumeLayout(False)
        Me.gbCosto.PerformLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAlmacenaje.ResumeLayout(False)
        Me.pnlAlmacenaje.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tpPrecios.ResumeLayout(False)
        Me.tpCaracteristicasAdicionales.ResumeLayout(False)
        Me.tpCaracteristicasAdicionales.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tpNumerosDeSerie.ResumeLayout(False)
        CType(Me.dgvSeries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbProductoPP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
