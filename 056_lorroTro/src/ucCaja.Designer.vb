Partial Class ucCaja
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaja))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlFunciones = New System.Windows.Forms.Panel()
        Me.chbTecladoEnPantalla = New System.Windows.Forms.CheckBox()
        Me.chbEtiquetaPorProducto = New System.Windows.Forms.CheckBox()
        Me.btnF10 = New System.Windows.Forms.Button()
        Me.tbIdCompraD = New System.Windows.Forms.TextBox()
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.tbIdCompraE = New System.Windows.Forms.TextBox()
        Me.btnF9 = New System.Windows.Forms.Button()
        Me.tbIdVentaE = New System.Windows.Forms.TextBox()
        Me.tbOperacion = New System.Windows.Forms.TextBox()
        Me.tbFechaOperacion = New System.Windows.Forms.TextBox()
        Me.tbProcesoDeCaptura = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbCaja = New System.Windows.Forms.TextBox()
        Me.lblFechaOperacion = New System.Windows.Forms.Label()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.chbProcesarManual = New System.Windows.Forms.CheckBox()
        Me.btnMenos = New System.Windows.Forms.Button()
        Me.btnMas = New System.Windows.Forms.Button()
        Me.btnF8 = New System.Windows.Forms.Button()
        Me.btnF7 = New System.Windows.Forms.Button()
        Me.btnF6 = New System.Windows.Forms.Button()
        Me.pbBELTAVEL = New System.Windows.Forms.PictureBox()
        Me.btnF5 = New System.Windows.Forms.Button()
        Me.btnF4 = New System.Windows.Forms.Button()
        Me.btnF3 = New System.Windows.Forms.Button()
        Me.btnF2 = New System.Windows.Forms.Button()
        Me.btnF1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCorteDeCaja = New System.Windows.Forms.Button()
        Me.pnlCotizacion = New System.Windows.Forms.Panel()
        Me.tbCotizacionRegistrada = New System.Windows.Forms.TextBox()
        Me.tbCotizacionFecha = New System.Windows.Forms.TextBox()
        Me.btnCotizacion = New System.Windows.Forms.Button()
        Me.pnlVendedor = New System.Windows.Forms.Panel()
        Me.tbPorcentajeComision = New System.Windows.Forms.TextBox()
        Me.tbVendedor = New System.Windows.Forms.TextBox()
        Me.tbVendedorNombre = New System.Windows.Forms.TextBox()
        Me.btnVendedor = New System.Windows.Forms.Button()
        Me.pnlCliente = New System.Windows.Forms.Panel()
        Me.btnActualizarCliente = New System.Windows.Forms.Button()
        Me.btnReprocesar = New System.Windows.Forms.Button()
        Me.tbListaDePrecios = New System.Windows.Forms.TextBox()
        Me.lblListaDePrecios = New System.Windows.Forms.Label()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbClienteNombre = New System.Windows.Forms.TextBox()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblODC = New System.Windows.Forms.Label()
        Me.tbODC = New System.Windows.Forms.TextBox()
        Me.pbFotografiaProducto = New System.Windows.Forms.PictureBox()
        Me.lblAlarmaR = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgvCaja = New System.Windows.Forms.DataGridView()
        Me.pnlCaptura = New System.Windows.Forms.Panel()
        Me.tbPUMN = New System.Windows.Forms.TextBox()
        Me.lblCaptura = New System.Windows.Forms.Label()
        Me.tbPUME = New System.Windows.Forms.TextBox()
        Me.lblRegistros = New System.Windows.Forms.Label()
        Me.tbRegistros = New System.Windows.Forms.TextBox()
        Me.lblArticulos = New System.Windows.Forms.Label()
        Me.tbArticulos = New System.Windows.Forms.TextBox()
        Me.cboPrecio = New System.Windows.Forms.ComboBox()
        Me.tbCaptura = New System.Windows.Forms.TextBox()
        Me.pnlCambioAEntregar = New System.Windows.Forms.Panel()
        Me.tbCambioAEntregar = New System.Windows.Forms.TextBox()
        Me.lblCambioAEntregar = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbObservaciones = New System.Windows.Forms.TextBox()
        Me.pnlTotales = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbPorcentajeDescuento = New System.Windows.Forms.TextBox()
        Me.btnDescuento = New System.Windows.Forms.Button()
        Me.lblME = New System.Windows.Forms.Label()
        Me.lblMN = New System.Windows.Forms.Label()
        Me.tbTotalMN = New System.Windows.Forms.TextBox()
        Me.tbImpuestosMN = New System.Windows.Forms.TextBox()
        Me.tbSubTotalMN = New System.Windows.Forms.TextBox()
        Me.tbDescuentoMN = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.tbTotal = New System.Windows.Forms.TextBox()
        Me.lblImpuestos = New System.Windows.Forms.Label()
        Me.tbImpuestos = New System.Windows.Forms.TextBox()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.tbSubTotal = New System.Windows.Forms.TextBox()
        Me.tbDescuento = New System.Windows.Forms.TextBox()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.pnlPuntosAcumulados = New System.Windows.Forms.Panel()
        Me.tbPuntosAcumuladosMN = New System.Windows.Forms.TextBox()
        Me.tbTotalEnPuntosMN = New System.Windows.Forms.TextBox()
        Me.tbPuntosPorVentaMN = New System.Windows.Forms.TextBox()
        Me.tbTotalEnPuntos = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbPuntosPorVenta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbPuntosAcumulados = New System.Windows.Forms.TextBox()
        Me.HiloSegundoPlano = New System.ComponentModel.BackgroundWorker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnTipoDeCambio = New System.Windows.Forms.ToolStripButton()
        Me.cmbTiposDeCambio = New System.Windows.Forms.ToolStripComboBox()
        Me.ttCaja = New System.Windows.Forms.ToolTip(Me.components)
        Me.UcTecladoNumerico1 = New weldaDex.ucTecladoNumerico()
        Me.UcTecladoAlfanumerico1 = New weldaDex.ucTecladoAlfanumerico()
        Me.UcTeclaEnter1 = New weldaDex.ucTeclaEnter()
        Me.pnlFunciones.SuspendLayout()
        Me.pnlMoneda.SuspendLayout()
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCotizacion.SuspendLayout()
        Me.pnlVendedor.SuspendLayout()
        Me.pnlCliente.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pbFotografiaProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCaja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCaptura.SuspendLayout()
        Me.pnlCambioAEntregar.SuspendLayout()
        Me.pnlTotales.SuspendLayout()
        Me.pnlPuntosAcumulados.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFunciones
        '
        Me.pnlFunciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFunciones.Controls.Add(Me.chbTecladoEnPantalla)
        Me.pnlFunciones.Controls.Add(Me.chbEtiquetaPorProducto)
        Me.pnlFunciones.Controls.Add(Me.btnF10)
        Me.pnlFunciones.Controls.Add(Me.tbIdCompraD)
        Me.pnlFunciones.Controls.Add(Me.pnlMoneda)
        Me.pnlFunciones.Controls.Add(Me.tbIdCompraE)
        Me.pnlFunciones.Controls.Add(Me.btnF9)
        Me.pnlFunciones.Controls.Add(Me.tbIdVentaE)
        Me.pnlFunciones.Controls.Add(Me.tbOperacion)
        Me.pnlFunciones.Controls.Add(Me.tbFechaOperacion)
        Me.pnlFunciones.Controls.Add(Me.tbProcesoDeCaptura)
        Me.pnlFunciones.Controls.Add(Me.Label1)
        Me.pnlFunciones.Controls.Add(Me.tbCaja)
        Me.pnlFunciones.Controls.Add(Me.lblFechaOperacion)
        Me.pnlFunciones.Controls.Add(Me.tbAlmacen)
        Me.pnlFunciones.Controls.Add(Me.chbProcesarManual)
        Me.pnlFunciones.Controls.Add(Me.btnMenos)
        Me.pnlFunciones.Controls.Add(Me.btnMas)
        Me.pnlFunciones.Controls.Add(Me.btnF8)
        Me.pnlFunciones.Controls.Add(Me.btnF7)
        Me.pnlFunciones.Controls.Add(Me.btnF6)
        Me.pnlFunciones.Controls.Add(Me.pbBELTAVEL)
        Me.pnlFunciones.Controls.Add(Me.btnF5)
        Me.pnlFunciones.Controls.Add(Me.btnF4)
        Me.pnlFunciones.Controls.Add(Me.btnF3)
        Me.pnlFunciones.Controls.Add(Me.btnF2)
        Me.pnlFunciones.Controls.Add(Me.btnF1)
        Me.pnlFunciones.Controls.Add(Me.Label2)
        Me.pnlFunciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFunciones.Location = New System.Drawing.Point(0, 0)
        Me.pnlFunciones.Name = "pnlFunciones"
        Me.pnlFunciones.Size = New System.Drawing.Size(1079, 78)
        Me.pnlFunciones.TabIndex = 25
        '
        'chbTecladoEnPantalla
        '
        Me.chbTecladoEnPantalla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbTecladoEnPantalla.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbTecladoEnPantalla.BackgroundImage = CType(resources.GetObject("chbTecladoEnPantalla.BackgroundImage"), System.Drawing.Image)
        Me.chbTecladoEnPantalla.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chbTecladoEnPantalla.Location = New System.Drawing.Point(1035, 42)
        Me.chbTecladoEnPantalla.Margin = New System.Windows.Forms.Padding(2)
        Me.chbTecladoEnPantalla.Name = "chbTecladoEnPantalla"
        Me.chbTecladoEnPantalla.Size = New System.Drawing.Size(39, 28)
        Me.chbTecladoEnPantalla.TabIndex = 78
        Me.chbTecladoEnPantalla.UseVisualStyleBackColor = True
        '
        'chbEtiquetaPorProducto
        '
        Me.chbEtiquetaPorProducto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbEtiquetaPorProducto.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbEtiquetaPorProducto.BackColor = System.Drawing.SystemColors.Control
        Me.chbEtiquetaPorProducto.Location = New System.Drawing.Point(957, 38)
        Me.chbEtiquetaPorProducto.Name = "chbEtiquetaPorProducto"
        Me.chbEtiquetaPorProducto.Size = New System.Drawing.Size(77, 36)
        Me.chbEtiquetaPorProducto.TabIndex = 77
        Me.chbEtiquetaPorProducto.Text = "Etiqueta por producto"
        Me.chbEtiquetaPorProducto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbEtiquetaPorProducto.UseVisualStyleBackColor = False
        '
        'btnF10
        '
        Me.btnF10.BackColor = System.Drawing.Color.DarkGray
        Me.btnF10.Location = New System.Drawing.Point(365, 37)
        Me.btnF10.Name = "btnF10"
        Me.btnF10.Size = New System.Drawing.Size(91, 36)
        Me.btnF10.TabIndex = 33
        Me.btnF10.Text = "[F10] Servicios"
        Me.btnF10.UseVisualStyleBackColor = False
        '
        'tbIdCompraD
        '
        Me.tbIdCompraD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraD.Enabled = False
        Me.tbIdCompraD.Location = New System.Drawing.Point(936, 8)
        Me.tbIdCompraD.Name = "tbIdCompraD"
        Me.tbIdCompraD.Size = New System.Drawing.Size(17, 20)
        Me.tbIdCompraD.TabIndex = 61
        Me.tbIdCompraD.Text = "0"
        Me.tbIdCompraD.Visible = False
        '
        'pnlMoneda
        '
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Controls.Add(Me.Label9)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Location = New System.Drawing.Point(557, 8)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(86, 52)
        Me.pnlMoneda.TabIndex = 31
        '
        'chbMonedaNacional
        '
        Me.chbMonedaNacional.AutoSize = True
        Me.chbMonedaNacional.Checked = True
        Me.chbMonedaNacional.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbMonedaNacional.Location = New System.Drawing.Point(61, 6)
        Me.chbMonedaNacional.Name = "chbMonedaNacional"
        Me.chbMonedaNacional.Size = New System.Drawing.Size(15, 14)
        Me.chbMonedaNacional.TabIndex = 1
        Me.chbMonedaNacional.UseVisualStyleBackColor = True
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(3, 27)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(78, 21)
        Me.cmbMoneda.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 28)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Moneda Nacional"
        '
        'tbMonedaNacional
        '
        Me.tbMonedaNacional.Enabled = False
        Me.tbMonedaNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMonedaNacional.Location = New System.Drawing.Point(3, 27)
        Me.tbMonedaNacional.Name = "tbMonedaNacional"
        Me.tbMonedaNacional.ReadOnly = True
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, 21)
        Me.tbMonedaNacional.TabIndex = 2
        Me.tbMonedaNacional.TabStop = False
        Me.tbMonedaNacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbIdCompraE
        '
        Me.tbIdCompraE.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraE.Enabled = False
        Me.tbIdCompraE.Location = New System.Drawing.Point(918, 8)
        Me.tbIdCompraE.Name = "tbIdCompraE"
        Me.tbIdCompraE.Size = New System.Drawing.Size(17, 20)
        Me.tbIdCompraE.TabIndex = 60
        Me.tbIdCompraE.Text = "0"
        Me.tbIdCompraE.Visible = False
        '
        'btnF9
        '
        Me.btnF9.BackColor = System.Drawing.Color.Plum
        Me.btnF9.Location = New System.Drawing.Point(274, 37)
        Me.btnF9.Name = "btnF9"
        Me.btnF9.Size = New System.Drawing.Size(91, 36)
        Me.btnF9.TabIndex = 32
        Me.btnF9.Text = "[F9] Abonos"
        Me.btnF9.UseVisualStyleBackColor = False
        '
        'tbIdVentaE
        '
        Me.tbIdVentaE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdVentaE.Location = New System.Drawing.Point(740, 34)
        Me.tbIdVentaE.Name = "tbIdVentaE"
        Me.tbIdVentaE.ReadOnly = True
        Me.tbIdVentaE.Size = New System.Drawing.Size(109, 26)
        Me.tbIdVentaE.TabIndex = 29
        Me.tbIdVentaE.TabStop = False
        Me.tbIdVentaE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbOperacion
        '
        Me.tbOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOperacion.Location = New System.Drawing.Point(850, 34)
        Me.tbOperacion.Name = "tbOperacion"
        Me.tbOperacion.ReadOnly = True
        Me.tbOperacion.Size = New System.Drawing.Size(102, 26)
        Me.tbOperacion.TabIndex = 27
        Me.tbOperacion.TabStop = False
        Me.tbOperacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbFechaOperacion
        '
        Me.tbFechaOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFechaOperacion.Location = New System.Drawing.Point(740, 2)
        Me.tbFechaOperacion.Name = "tbFechaOperacion"
        Me.tbFechaOperacion.ReadOnly = True
        Me.tbFechaOperacion.Size = New System.Drawing.Size(109, 26)
        Me.tbFechaOperacion.TabIndex = 26
        Me.tbFechaOperacion.TabStop = False
        Me.tbFechaOperacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbProcesoDeCaptura
        '
        Me.tbProcesoDeCaptura.BackColor = System.Drawing.Color.Yellow
        Me.tbProcesoDeCaptura.Enabled = False
        Me.tbProcesoDeCaptura.Location = New System.Drawing.Point(900, 8)
        Me.tbProcesoDeCaptura.Name = "tbProcesoDeCaptura"
        Me.tbProcesoDeCaptura.Size = New System.Drawing.Size(17, 20)
        Me.tbProcesoDeCaptura.TabIndex = 53
        Me.tbProcesoDeCaptura.Text = "0"
        Me.tbProcesoDeCaptura.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(646, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 20)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Operación"
        '
        'tbCaja
        '
        Me.tbCaja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbCaja.BackColor = System.Drawing.Color.Yellow
        Me.tbCaja.Enabled = False
        Me.tbCaja.Location = New System.Drawing.Point(873, 7)
        Me.tbCaja.Name = "tbCaja"
        Me.tbCaja.Size = New System.Drawing.Size(17, 20)
        Me.tbCaja.TabIndex = 55
        Me.tbCaja.Text = "0"
        Me.tbCaja.Visible = False
        '
        'lblFechaOperacion
        '
        Me.lblFechaOperacion.AutoSize = True
        Me.lblFechaOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaOperacion.Location = New System.Drawing.Point(646, 5)
        Me.lblFechaOperacion.Name = "lblFechaOperacion"
        Me.lblFechaOperacion.Size = New System.Drawing.Size(59, 20)
        Me.lblFechaOperacion.TabIndex = 24
        Me.lblFechaOperacion.Text = "Fecha"
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacen.BackColor = System.Drawing.Color.Yellow
        Me.tbAlmacen.Enabled = False
        Me.tbAlmacen.Location = New System.Drawing.Point(855, 7)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.Size = New System.Drawing.Size(17, 20)
        Me.tbAlmacen.TabIndex = 54
        Me.tbAlmacen.Text = "0"
        Me.tbAlmacen.Visible = False
        '
        'chbProcesarManual
        '
        Me.chbProcesarManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbProcesarManual.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbProcesarManual.BackColor = System.Drawing.SystemColors.Control
        Me.chbProcesarManual.Location = New System.Drawing.Point(957, 1)
        Me.chbProcesarManual.Name = "chbProcesarManual"
        Me.chbProcesarManual.Size = New System.Drawing.Size(77, 36)
        Me.chbProcesarManual.TabIndex = 10
        Me.chbProcesarManual.Text = "&Manual"
        Me.chbProcesarManual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbProcesarManual.UseVisualStyleBackColor = False
        '
        'btnMenos
        '
        Me.btnMenos.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnMenos.Enabled = False
        Me.btnMenos.Location = New System.Drawing.Point(460, 37)
        Me.btnMenos.Name = "btnMenos"
        Me.btnMenos.Size = New System.Drawing.Size(95, 36)
        Me.btnMenos.TabIndex = 9
        Me.btnMenos.Text = "[-] Disminuye 1"
        Me.btnMenos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenos.UseVisualStyleBackColor = False
        '
        'btnMas
        '
        Me.btnMas.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnMas.Enabled = False
        Me.btnMas.Location = New System.Drawing.Point(460, 1)
        Me.btnMas.Name = "btnMas"
        Me.btnMas.Size = New System.Drawing.Size(95, 36)
        Me.btnMas.TabIndex = 8
        Me.btnMas.Text = "[+] Incrementa 1"
        Me.btnMas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMas.UseVisualStyleBackColor = False
        '
        'btnF8
        '
        Me.btnF8.BackColor = System.Drawing.Color.SandyBrown
        Me.btnF8.Location = New System.Drawing.Point(183, 37)
        Me.btnF8.Name = "btnF8"
        Me.btnF8.Size = New System.Drawing.Size(91, 36)
        Me.btnF8.TabIndex = 7
        Me.btnF8.Text = "[F8] Convertidor"
        Me.btnF8.UseVisualStyleBackColor = False
        '
        'btnF7
        '
        Me.btnF7.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnF7.Location = New System.Drawing.Point(92, 37)
        Me.btnF7.Name = "btnF7"
        Me.btnF7.Size = New System.Drawing.Size(91, 36)
        Me.btnF7.TabIndex = 6
        Me.btnF7.Text = "[F7] Reimp. Ult. Venta"
        Me.btnF7.UseVisualStyleBackColor = False
        '
        'btnF6
        '
        Me.btnF6.BackColor = System.Drawing.Color.PaleGreen
        Me.btnF6.Location = New System.Drawing.Point(1, 37)
        Me.btnF6.Name = "btnF6"
        Me.btnF6.Size = New System.Drawing.Size(91, 36)
        Me.btnF6.TabIndex = 5
        Me.btnF6.Text = "[F6] Pedidos"
        Me.btnF6.UseVisualStyleBackColor = False
        '
        'pbBELTAVEL
        '
        Me.pbBELTAVEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbBELTAVEL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbBELTAVEL.Image = CType(resources.GetObject("pbBELTAVEL.Image"), System.Drawing.Image)
        Me.pbBELTAVEL.Location = New System.Drawing.Point(1035, 2)
        Me.pbBELTAVEL.Name = "pbBELTAVEL"
        Me.pbBELTAVEL.Size = New System.Drawing.Size(39, 38)
        Me.pbBELTAVEL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbBELTAVEL.TabIndex = 23
        Me.pbBELTAVEL.TabStop = False
        '
        'btnF5
        '
        Me.btnF5.BackColor = System.Drawing.Color.DarkGray
        Me.btnF5.Location = New System.Drawing.Point(365, 1)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(91, 36)
        Me.btnF5.TabIndex = 4
        Me.btnF5.Text = "[F5] Verificar Precio"
        Me.btnF5.UseVisualStyleBackColor = False
        '
        'btnF4
        '
        Me.btnF4.BackColor = System.Drawing.Color.Plum
        Me.btnF4.Location = New System.Drawing.Point(274, 1)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(91, 36)
        Me.btnF4.TabIndex = 3
        Me.btnF4.Text = "[F4] Cons. Exist."
        Me.btnF4.UseVisualStyleBackColor = False
        '
        'btnF3
        '
        Me.btnF3.BackColor = System.Drawing.Color.SandyBrown
        Me.btnF3.Location = New System.Drawing.Point(183, 1)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(91, 36)
        Me.btnF3.TabIndex = 2
        Me.btnF3.Text = "[F3] Abrir Cajon"
        Me.btnF3.UseVisualStyleBackColor = False
        '
        'btnF2
        '
        Me.btnF2.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnF2.Location = New System.Drawing.Point(92, 1)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(91, 36)
        Me.btnF2.TabIndex = 1
        Me.btnF2.Text = "[F2] Buscar Producto"
        Me.btnF2.UseVisualStyleBackColor = False
        '
        'btnF1
        '
        Me.btnF1.BackColor = System.Drawing.Color.PaleGreen
        Me.btnF1.Location = New System.Drawing.Point(1, 1)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(91, 36)
        Me.btnF1.TabIndex = 0
        Me.btnF1.Text = "[F1] Último Producto"
        Me.btnF1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(780, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "IdVE"
        '
        'btnCorteDeCaja
        '
        Me.btnCorteDeCaja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCorteDeCaja.BackColor = System.Drawing.SystemColors.Control
        Me.btnCorteDeCaja.BackgroundImage = CType(resources.GetObject("btnCorteDeCaja.BackgroundImage"), System.Drawing.Image)
        Me.btnCorteDeCaja.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCorteDeCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCorteDeCaja.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCorteDeCaja.Location = New System.Drawing.Point(391, 441)
        Me.btnCorteDeCaja.Name = "btnCorteDeCaja"
        Me.btnCorteDeCaja.Size = New System.Drawing.Size(77, 72)
        Me.btnCorteDeCaja.TabIndex = 34
        Me.btnCorteDeCaja.Text = "Corte de caja"
        Me.btnCorteDeCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCorteDeCaja.UseVisualStyleBackColor = False
        '
        'pnlCotizacion
        '
        Me.pnlCotizacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCotizacion.Controls.Add(Me.tbCotizacionRegistrada)
        Me.pnlCotizacion.Controls.Add(Me.tbCotizacionFecha)
        Me.pnlCotizacion.Controls.Add(Me.btnCotizacion)
        Me.pnlCotizacion.Location = New System.Drawing.Point(0, 81)
        Me.pnlCotizacion.Name = "pnlCotizacion"
        Me.pnlCotizacion.Size = New System.Drawing.Size(268, 37)
        Me.pnlCotizacion.TabIndex = 26
        '
        'tbCotizacionRegistrada
        '
        Me.tbCotizacionRegistrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCotizacionRegistrada.Location = New System.Drawing.Point(82, 3)
        Me.tbCotizacionRegistrada.Name = "tbCotizacionRegistrada"
        Me.tbCotizacionRegistrada.Size = New System.Drawing.Size(83, 26)
        Me.tbCotizacionRegistrada.TabIndex = 1
        '
        'tbCotizacionFecha
        '
        Me.tbCotizacionFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCotizacionFecha.Location = New System.Drawing.Point(167, 3)
        Me.tbCotizacionFecha.Name = "tbCotizacionFecha"
        Me.tbCotizacionFecha.ReadOnly = True
        Me.tbCotizacionFecha.Size = New System.Drawing.Size(95, 23)
        Me.tbCotizacionFecha.TabIndex = 2
        Me.tbCotizacionFecha.TabStop = False
        '
        'btnCotizacion
        '
        Me.btnCotizacion.BackColor = System.Drawing.Color.Orange
        Me.btnCotizacion.Location = New System.Drawing.Point(1, 1)
        Me.btnCotizacion.Name = "btnCotizacion"
        Me.btnCotizacion.Size = New System.Drawing.Size(80, 31)
        Me.btnCotizacion.TabIndex = 0
        Me.btnCotizacion.Text = "Cotización"
        Me.btnCotizacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCotizacion.UseVisualStyleBackColor = False
        '
        'pnlVendedor
        '
        Me.pnlVendedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlVendedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlVendedor.Controls.Add(Me.tbPorcentajeComision)
        Me.pnlVendedor.Controls.Add(Me.tbVendedor)
        Me.pnlVendedor.Controls.Add(Me.tbVendedorNombre)
        Me.pnlVendedor.Controls.Add(Me.btnVendedor)
        Me.pnlVendedor.Location = New System.Drawing.Point(270, 81)
        Me.pnlVendedor.Name = "pnlVendedor"
        Me.pnlVendedor.Size = New System.Drawing.Size(544, 37)
        Me.pnlVendedor.TabIndex = 27
        '
        'tbPorcentajeComision
        '
        Me.tbPorcentajeComision.BackColor = System.Drawing.Color.Yellow
        Me.tbPorcentajeComision.Enabled = False
        Me.tbPorcentajeComision.Location = New System.Drawing.Point(171, 6)
        Me.tbPorcentajeComision.Name = "tbPorcentajeComision"
        Me.tbPorcentajeComision.Size = New System.Drawing.Size(17, 20)
        Me.tbPorcentajeComision.TabIndex = 2
        Me.tbPorcentajeComision.Visible = False
        '
        'tbVendedor
        '
        Me.tbVendedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVendedor.Location = New System.Drawing.Point(82, 3)
        Me.tbVendedor.Name = "tbVendedor"
        Me.tbVendedor.Size = New System.Drawing.Size(83, 26)
        Me.tbVendedor.TabIndex = 1
        '
        'tbVendedorNombre
        '
        Me.tbVendedorNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbVendedorNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVendedorNombre.Location = New System.Drawing.Point(168, 3)
        Me.tbVendedorNombre.Name = "tbVendedorNombre"
        Me.tbVendedorNombre.ReadOnly = True
        Me.tbVendedorNombre.Size = New System.Drawing.Size(371, 26)
        Me.tbVendedorNombre.TabIndex = 3
        Me.tbVendedorNombre.TabStop = False
        '
        'btnVendedor
        '
        Me.btnVendedor.BackColor = System.Drawing.Color.Orange
        Me.btnVendedor.Location = New System.Drawing.Point(1, 1)
        Me.btnVendedor.Name = "btnVendedor"
        Me.btnVendedor.Size = New System.Drawing.Size(80, 31)
        Me.btnVendedor.TabIndex = 0
        Me.btnVendedor.Text = "Vendedor"
        Me.btnVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVendedor.UseVisualStyleBackColor = False
        '
        'pnlCliente
        '
        Me.pnlCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCliente.Controls.Add(Me.btnActualizarCliente)
        Me.pnlCliente.Controls.Add(Me.btnReprocesar)
        Me.pnlCliente.Controls.Add(Me.tbListaDePrecios)
        Me.pnlCliente.Controls.Add(Me.lblListaDePrecios)
        Me.pnlCliente.Controls.Add(Me.tbCliente)
        Me.pnlCliente.Controls.Add(Me.tbClienteNombre)
        Me.pnlCliente.Controls.Add(Me.btnCliente)
        Me.pnlCliente.Location = New System.Drawing.Point(0, 121)
        Me.pnlCliente.Name = "pnlCliente"
        Me.pnlCliente.Size = New System.Drawing.Size(815, 37)
        Me.pnlCliente.TabIndex = 28
        '
        'btnActualizarCliente
        '
        Me.btnActualizarCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActualizarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnActualizarCliente.BackgroundImage = CType(resources.GetObject("btnActualizarCliente.BackgroundImage"), System.Drawing.Image)
        Me.btnActualizarCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnActualizarCliente.Location = New System.Drawing.Point(659, 1)
        Me.btnActualizarCliente.Name = "btnActualizarCliente"
        Me.btnActualizarCliente.Size = New System.Drawing.Size(31, 31)
        Me.btnActualizarCliente.TabIndex = 3
        Me.btnActualizarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizarCliente.UseVisualStyleBackColor = False
        '
        'btnReprocesar
        '
        Me.btnReprocesar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReprocesar.BackColor = System.Drawing.Color.Orange
        Me.btnReprocesar.BackgroundImage = CType(resources.GetObject("btnReprocesar.BackgroundImage"), System.Drawing.Image)
        Me.btnReprocesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnReprocesar.Location = New System.Drawing.Point(778, 1)
        Me.btnReprocesar.Name = "btnReprocesar"
        Me.btnReprocesar.Size = New System.Drawing.Size(31, 31)
        Me.btnReprocesar.TabIndex = 6
        Me.btnReprocesar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReprocesar.UseVisualStyleBackColor = False
        '
        'tbListaDePrecios
        '
        Me.tbListaDePrecios.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbListaDePrecios.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbListaDePrecios.Location = New System.Drawing.Point(742, 3)
        Me.tbListaDePrecios.Name = "tbListaDePrecios"
        Me.tbListaDePrecios.Size = New System.Drawing.Size(35, 26)
        Me.tbListaDePrecios.TabIndex = 5
        '
        'lblListaDePrecios
        '
        Me.lblListaDePrecios.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblListaDePrecios.AutoSize = True
        Me.lblListaDePrecios.Location = New System.Drawing.Point(694, 10)
        Me.lblListaDePrecios.Name = "lblListaDePrecios"
        Me.lblListaDePrecios.Size = New System.Drawing.Size(44, 13)
        Me.lblListaDePrecios.TabIndex = 4
        Me.lblListaDePrecios.Text = "L. de P."
        '
        'tbCliente
        '
        Me.tbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCliente.Location = New System.Drawing.Point(82, 3)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(83, 26)
        Me.tbCliente.TabIndex = 1
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbClienteNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClienteNombre.Location = New System.Drawing.Point(167, 3)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.ReadOnly = True
        Me.tbClienteNombre.Size = New System.Drawing.Size(490, 26)
        Me.tbClienteNombre.TabIndex = 2
        Me.tbClienteNombre.TabStop = False
        '
        'btnCliente
        '
        Me.btnCliente.BackColor = System.Drawing.Color.Orange
        Me.btnCliente.Location = New System.Drawing.Point(1, 1)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(80, 31)
        Me.btnCliente.TabIndex = 0
        Me.btnCliente.Text = "Cliente"
        Me.btnCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCliente.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblODC)
        Me.Panel1.Controls.Add(Me.tbODC)
        Me.Panel1.Location = New System.Drawing.Point(820, 81)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(140, 77)
        Me.Panel1.TabIndex = 29
        '
        'lblODC
        '
        Me.lblODC.AutoSize = True
        Me.lblODC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblODC.Location = New System.Drawing.Point(4, 19)
        Me.lblODC.Name = "lblODC"
        Me.lblODC.Size = New System.Drawing.Size(105, 15)
        Me.lblODC.TabIndex = 28
        Me.lblODC.Text = "Orden de Compra"
        '
        'tbODC
        '
        Me.tbODC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbODC.Location = New System.Drawing.Point(3, 46)
        Me.tbODC.Name = "tbODC"
        Me.tbODC.Size = New System.Drawing.Size(132, 26)
        Me.tbODC.TabIndex = 27
        '
        'pbFotografiaProducto
        '
        Me.pbFotografiaProducto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbFotografiaProducto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbFotografiaProducto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbFotografiaProducto.Location = New System.Drawing.Point(963, 81)
        Me.pbFotografiaProducto.Name = "pbFotografiaProducto"
        Me.pbFotografiaProducto.Size = New System.Drawing.Size(77, 77)
        Me.pbFotografiaProducto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbFotografiaProducto.TabIndex = 30
        Me.pbFotografiaProducto.TabStop = False
        '
        'lblAlarmaR
        '
        Me.lblAlarmaR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlarmaR.BackColor = System.Drawing.Color.Red
        Me.lblAlarmaR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlarmaR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmaR.Location = New System.Drawing.Point(1043, 84)
        Me.lblAlarmaR.Name = "lblAlarmaR"
        Me.lblAlarmaR.Size = New System.Drawing.Size(32, 24)
        Me.lblAlarmaR.TabIndex = 31
        Me.lblAlarmaR.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Yellow
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1043, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 32
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Lime
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1043, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 24)
        Me.Label4.TabIndex = 33
        Me.Label4.Visible = False
        '
        'dgvCaja
        '
        Me.dgvCaja.AllowUserToAddRows = False
        Me.dgvCaja.AllowUserToDeleteRows = False
        Me.dgvCaja.AllowUserToOrderColumns = True
        Me.dgvCaja.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCaja.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCaja.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCaja.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCaja.Location = New System.Drawing.Point(0, 160)
        Me.dgvCaja.Name = "dgvCaja"
        Me.dgvCaja.RowHeadersWidth = 51
        Me.dgvCaja.Size = New System.Drawing.Size(1076, 119)
        Me.dgvCaja.TabIndex = 48
        '
        'pnlCaptura
        '
        Me.pnlCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCaptura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCaptura.Controls.Add(Me.tbPUMN)
        Me.pnlCaptura.Controls.Add(Me.lblCaptura)
        Me.pnlCaptura.Controls.Add(Me.tbPUME)
        Me.pnlCaptura.Controls.Add(Me.lblRegistros)
        Me.pnlCaptura.Controls.Add(Me.tbRegistros)
        Me.pnlCaptura.Controls.Add(Me.lblArticulos)
        Me.pnlCaptura.Controls.Add(Me.tbArticulos)
        Me.pnlCaptura.Controls.Add(Me.cboPrecio)
        Me.pnlCaptura.Controls.Add(Me.tbCaptura)
        Me.pnlCaptura.Location = New System.Drawing.Point(1, 289)
        Me.pnlCaptura.Name = "pnlCaptura"
        Me.pnlCaptura.Size = New System.Drawing.Size(1076, 55)
        Me.pnlCaptura.TabIndex = 49
        '
        'tbPUMN
        '
        Me.tbPUMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPUMN.BackColor = System.Drawing.Color.Yellow
        Me.tbPUMN.Enabled = False
        Me.tbPUMN.Location = New System.Drawing.Point(24, 29)
        Me.tbPUMN.Name = "tbPUMN"
        Me.tbPUMN.Size = New System.Drawing.Size(17, 20)
        Me.tbPUMN.TabIndex = 91
        Me.tbPUMN.Text = "0"
        Me.tbPUMN.Visible = False
        '
        'lblCaptura
        '
        Me.lblCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCaptura.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptura.Location = New System.Drawing.Point(6, 4)
        Me.lblCaptura.Name = "lblCaptura"
        Me.lblCaptura.Size = New System.Drawing.Size(1064, 17)
        Me.lblCaptura.TabIndex = 63
        '
        'tbPUME
        '
        Me.tbPUME.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPUME.BackColor = System.Drawing.Color.Yellow
        Me.tbPUME.Enabled = False
        Me.tbPUME.Location = New System.Drawing.Point(6, 29)
        Me.tbPUME.Name = "tbPUME"
        Me.tbPUME.Size = New System.Drawing.Size(17, 20)
        Me.tbPUME.TabIndex = 90
        Me.tbPUME.Text = "0"
        Me.tbPUME.Visible = False
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistros.Location = New System.Drawing.Point(954, 31)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(59, 15)
        Me.lblRegistros.TabIndex = 57
        Me.lblRegistros.Text = "Registros"
        '
        'tbRegistros
        '
        Me.tbRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRegistros.Location = New System.Drawing.Point(1016, 28)
        Me.tbRegistros.MaxLength = 7
        Me.tbRegistros.Name = "tbRegistros"
        Me.tbRegistros.ReadOnly = True
        Me.tbRegistros.Size = New System.Drawing.Size(55, 21)
        Me.tbRegistros.TabIndex = 56
        Me.tbRegistros.TabStop = False
        '
        'lblArticulos
        '
        Me.lblArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArticulos.AutoSize = True
        Me.lblArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticulos.Location = New System.Drawing.Point(845, 31)
        Me.lblArticulos.Name = "lblArticulos"
        Me.lblArticulos.Size = New System.Drawing.Size(53, 15)
        Me.lblArticulos.TabIndex = 55
        Me.lblArticulos.Text = "Articulos"
        '
        'tbArticulos
        '
        Me.tbArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbArticulos.Location = New System.Drawing.Point(905, 28)
        Me.tbArticulos.MaxLength = 7
        Me.tbArticulos.Name = "tbArticulos"
        Me.tbArticulos.ReadOnly = True
        Me.tbArticulos.Size = New System.Drawing.Size(46, 21)
        Me.tbArticulos.TabIndex = 29
        Me.tbArticulos.TabStop = False
        '
        'cboPrecio
        '
        Me.cboPrecio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrecio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboPrecio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPrecio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrecio.FormattingEnabled = True
        Me.cboPrecio.Location = New System.Drawing.Point(6, 26)
        Me.cboPrecio.Name = "cboPrecio"
        Me.cboPrecio.Size = New System.Drawing.Size(836, 23)
        Me.cboPrecio.TabIndex = 54
        '
        'tbCaptura
        '
        Me.tbCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCaptura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCaptura.Location = New System.Drawing.Point(6, 25)
        Me.tbCaptura.Name = "tbCaptura"
        Me.tbCaptura.Size = New System.Drawing.Size(836, 26)
        Me.tbCaptura.TabIndex = 27
        '
        'pnlCambioAEntregar
        '
        Me.pnlCambioAEntregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlCambioAEntregar.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.pnlCambioAEntregar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCambioAEntregar.Controls.Add(Me.tbCambioAEntregar)
        Me.pnlCambioAEntregar.Controls.Add(Me.lblCambioAEntregar)
        Me.pnlCambioAEntregar.Location = New System.Drawing.Point(3, 425)
        Me.pnlCambioAEntregar.Name = "pnlCambioAEntregar"
        Me.pnlCambioAEntregar.Size = New System.Drawing.Size(228, 88)
        Me.pnlCambioAEntregar.TabIndex = 56
        '
        'tbCambioAEntregar
        '
        Me.tbCambioAEntregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCambioAEntregar.Location = New System.Drawing.Point(3, 43)
        Me.tbCambioAEntregar.MaxLength = 7
        Me.tbCambioAEntregar.Name = "tbCambioAEntregar"
        Me.tbCambioAEntregar.Size = New System.Drawing.Size(222, 38)
        Me.tbCambioAEntregar.TabIndex = 30
        Me.tbCambioAEntregar.TabStop = False
        Me.tbCambioAEntregar.Text = "0.00"
        Me.tbCambioAEntregar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCambioAEntregar
        '
        Me.lblCambioAEntregar.AutoSize = True
        Me.lblCambioAEntregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCambioAEntregar.Location = New System.Drawing.Point(25, 9)
        Me.lblCambioAEntregar.Name = "lblCambioAEntregar"
        Me.lblCambioAEntregar.Size = New System.Drawing.Size(173, 25)
        Me.lblCambioAEntregar.TabIndex = 29
        Me.lblCambioAEntregar.Text = "Cambio a entregar"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 407)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(270, 15)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "Observaciones (Solo para impresión en el CFDI)"
        Me.Label5.Visible = False
        '
        'tbObservaciones
        '
        Me.tbObservaciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbObservaciones.Enabled = False
        Me.tbObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbObservaciones.Location = New System.Drawing.Point(6, 425)
        Me.tbObservaciones.Multiline = True
        Me.tbObservaciones.Name = "tbObservaciones"
        Me.tbObservaciones.Size = New System.Drawing.Size(273, 88)
        Me.tbObservaciones.TabIndex = 58
        Me.tbObservaciones.Visible = False
        '
        'pnlTotales
        '
        Me.pnlTotales.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTotales.Controls.Add(Me.Label11)
        Me.pnlTotales.Controls.Add(Me.tbPorcentajeDescuento)
        Me.pnlTotales.Controls.Add(Me.btnDescuento)
        Me.pnlTotales.Controls.Add(Me.lblME)
        Me.pnlTotales.Controls.Add(Me.lblMN)
        Me.pnlTotales.Controls.Add(Me.tbTotalMN)
        Me.pnlTotales.Controls.Add(Me.tbImpuestosMN)
        Me.pnlTotales.Controls.Add(Me.tbSubTotalMN)
        Me.pnlTotales.Controls.Add(Me.tbDescuentoMN)
        Me.pnlTotales.Controls.Add(Me.lblTotal)
        Me.pnlTotales.Controls.Add(Me.tbTotal)
        Me.pnlTotales.Controls.Add(Me.lblImpuestos)
        Me.pnlTotales.Controls.Add(Me.tbImpuestos)
        Me.pnlTotales.Controls.Add(Me.lblSubTotal)
        Me.pnlTotales.Controls.Add(Me.tbSubTotal)
        Me.pnlTotales.Controls.Add(Me.tbDescuento)
        Me.pnlTotales.Location = New System.Drawing.Point(472, 377)
        Me.pnlTotales.Name = "pnlTotales"
        Me.pnlTotales.Size = New System.Drawing.Size(524, 137)
        Me.pnlTotales.TabIndex = 59
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(199, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "%"
        '
        'tbPorcentajeDescuento
        '
        Me.tbPorcentajeDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPorcentajeDescuento.Location = New System.Drawing.Point(132, 19)
        Me.tbPorcentajeDescuento.Name = "tbPorcentajeDescuento"
        Me.tbPorcentajeDescuento.ReadOnly = True
        Me.tbPorcentajeDescuento.Size = New System.Drawing.Size(63, 23)
        Me.tbPorcentajeDescuento.TabIndex = 71
        Me.tbPorcentajeDescuento.TabStop = False
        '
        'btnDescuento
        '
        Me.btnDescuento.AutoSize = True
        Me.btnDescuento.BackColor = System.Drawing.Color.Orange
        Me.btnDescuento.Enabled = False
        Me.btnDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDescuento.Location = New System.Drawing.Point(2, 16)
        Me.btnDescuento.Name = "btnDescuento"
        Me.btnDescuento.Size = New System.Drawing.Size(124, 33)
        Me.btnDescuento.TabIndex = 70
        Me.btnDescuento.Text = "Descuento"
        Me.btnDescuento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDescuento.UseVisualStyleBackColor = False
        '
        'lblME
        '
        Me.lblME.AutoSize = True
        Me.lblME.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblME.Location = New System.Drawing.Point(251, 1)
        Me.lblME.Name = "lblME"
        Me.lblME.Size = New System.Drawing.Size(40, 17)
        Me.lblME.TabIndex = 69
        Me.lblME.Text = "M.E."
        '
        'lblMN
        '
        Me.lblMN.AutoSize = True
        Me.lblMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMN.Location = New System.Drawing.Point(398, 1)
        Me.lblMN.Name = "lblMN"
        Me.lblMN.Size = New System.Drawing.Size(41, 17)
        Me.lblMN.TabIndex = 68
        Me.lblMN.Text = "M.N."
        '
        'tbTotalMN
        '
        Me.tbTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalMN.Location = New System.Drawing.Point(372, 98)
        Me.tbTotalMN.MaxLength = 7
        Me.tbTotalMN.Name = "tbTotalMN"
        Me.tbTotalMN.ReadOnly = True
        Me.tbTotalMN.Size = New System.Drawing.Size(144, 29)
        Me.tbTotalMN.TabIndex = 67
        Me.tbTotalMN.TabStop = False
        Me.tbTotalMN.Text = "0.00"
        Me.tbTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbImpuestosMN
        '
        Me.tbImpuestosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImpuestosMN.Location = New System.Drawing.Point(372, 69)
        Me.tbImpuestosMN.MaxLength = 7
        Me.tbImpuestosMN.Name = "tbImpuestosMN"
        Me.tbImpuestosMN.ReadOnly = True
        Me.tbImpuestosMN.Size = New System.Drawing.Size(144, 23)
        Me.tbImpuestosMN.TabIndex = 66
        Me.tbImpuestosMN.TabStop = False
        Me.tbImpuestosMN.Text = "0.00"
        Me.tbImpuestosMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSubTotalMN
        '
        Me.tbSubTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotalMN.Location = New System.Drawing.Point(372, 45)
        Me.tbSubTotalMN.MaxLength = 7
        Me.tbSubTotalMN.Name = "tbSubTotalMN"
        Me.tbSubTotalMN.ReadOnly = True
        Me.tbSubTotalMN.Size = New System.Drawing.Size(144, 23)
        Me.tbSubTotalMN.TabIndex = 65
        Me.tbSubTotalMN.TabStop = False
        Me.tbSubTotalMN.Text = "0.00"
        Me.tbSubTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDescuentoMN
        '
        Me.tbDescuentoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuentoMN.Location = New System.Drawing.Point(372, 21)
        Me.tbDescuentoMN.MaxLength = 7
        Me.tbDescuentoMN.Name = "tbDescuentoMN"
        Me.tbDescuentoMN.ReadOnly = True
        Me.tbDescuentoMN.Size = New System.Drawing.Size(144, 23)
        Me.tbDescuentoMN.TabIndex = 64
        Me.tbDescuentoMN.TabStop = False
        Me.tbDescuentoMN.Text = "0.00"
        Me.tbDescuentoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(4, 101)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(56, 24)
        Me.lblTotal.TabIndex = 63
        Me.lblTotal.Text = "Total"
        '
        'tbTotal
        '
        Me.tbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotal.Location = New System.Drawing.Point(221, 98)
        Me.tbTotal.MaxLength = 7
        Me.tbTotal.Name = "tbTotal"
        Me.tbTotal.ReadOnly = True
        Me.tbTotal.Size = New System.Drawing.Size(144, 29)
        Me.tbTotal.TabIndex = 62
        Me.tbTotal.TabStop = False
        Me.tbTotal.Text = "0.00"
        Me.tbTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImpuestos
        '
        Me.lblImpuestos.AutoSize = True
        Me.lblImpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpuestos.Location = New System.Drawing.Point(4, 72)
        Me.lblImpuestos.Name = "lblImpuestos"
        Me.lblImpuestos.Size = New System.Drawing.Size(81, 17)
        Me.lblImpuestos.TabIndex = 61
        Me.lblImpuestos.Text = "Impuestos"
        '
        'tbImpuestos
        '
        Me.tbImpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImpuestos.Location = New System.Drawing.Point(221, 69)
        Me.tbImpuestos.MaxLength = 7
        Me.tbImpuestos.Name = "tbImpuestos"
        Me.tbImpuestos.ReadOnly = True
        Me.tbImpuestos.Size = New System.Drawing.Size(144, 23)
        Me.tbImpuestos.TabIndex = 60
        Me.tbImpuestos.TabStop = False
        Me.tbImpuestos.Text = "0.00"
        Me.tbImpuestos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.Location = New System.Drawing.Point(4, 48)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(78, 17)
        Me.lblSubTotal.TabIndex = 59
        Me.lblSubTotal.Text = "Sub Total"
        '
        'tbSubTotal
        '
        Me.tbSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotal.Location = New System.Drawing.Point(221, 45)
        Me.tbSubTotal.MaxLength = 7
        Me.tbSubTotal.Name = "tbSubTotal"
        Me.tbSubTotal.ReadOnly = True
        Me.tbSubTotal.Size = New System.Drawing.Size(144, 23)
        Me.tbSubTotal.TabIndex = 58
        Me.tbSubTotal.TabStop = False
        Me.tbSubTotal.Text = "0.00"
        Me.tbSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDescuento
        '
        Me.tbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuento.Location = New System.Drawing.Point(221, 21)
        Me.tbDescuento.MaxLength = 7
        Me.tbDescuento.Name = "tbDescuento"
        Me.tbDescuento.ReadOnly = True
        Me.tbDescuento.Size = New System.Drawing.Size(144, 23)
        Me.tbDescuento.TabIndex = 56
        Me.tbDescuento.TabStop = False
        Me.tbDescuento.Text = "0.00"
        Me.tbDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Enabled = False
        Me.btnRegistrar.Location = New System.Drawing.Point(1000, 382)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(71, 66)
        Me.btnRegistrar.TabIndex = 60
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackgroundImage = CType(resources.GetObject("btnCancelar.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCancelar.Location = New System.Drawing.Point(1000, 449)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(71, 66)
        Me.btnCancelar.TabIndex = 61
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'pnlPuntosAcumulados
        '
        Me.pnlPuntosAcumulados.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlPuntosAcumulados.BackColor = System.Drawing.SystemColors.Control
        Me.pnlPuntosAcumulados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPuntosAcumulados.Controls.Add(Me.tbPuntosAcumuladosMN)
        Me.pnlPuntosAcumulados.Controls.Add(Me.tbTotalEnPuntosMN)
        Me.pnlPuntosAcumulados.Controls.Add(Me.tbPuntosPorVentaMN)
        Me.pnlPuntosAcumulados.Controls.Add(Me.tbTotalEnPuntos)
        Me.pnlPuntosAcumulados.Controls.Add(Me.Label8)
        Me.pnlPuntosAcumulados.Controls.Add(Me.tbPuntosPorVenta)
        Me.pnlPuntosAcumulados.Controls.Add(Me.Label7)
        Me.pnlPuntosAcumulados.Controls.Add(Me.Label6)
        Me.pnlPuntosAcumulados.Controls.Add(Me.tbPuntosAcumulados)
        Me.pnlPuntosAcumulados.Enabled = False
        Me.pnlPuntosAcumulados.Location = New System.Drawing.Point(3, 425)
        Me.pnlPuntosAcumulados.Name = "pnlPuntosAcumulados"
        Me.pnlPuntosAcumulados.Size = New System.Drawing.Size(228, 88)
        Me.pnlPuntosAcumulados.TabIndex = 62
        Me.pnlPuntosAcumulados.Visible = False
        '
        'tbPuntosAcumuladosMN
        '
        Me.tbPuntosAcumuladosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPuntosAcumuladosMN.Location = New System.Drawing.Point(47, 23)
        Me.tbPuntosAcumuladosMN.MaxLength = 7
        Me.tbPuntosAcumuladosMN.Name = "tbPuntosAcumuladosMN"
        Me.tbPuntosAcumuladosMN.ReadOnly = True
        Me.tbPuntosAcumuladosMN.Size = New System.Drawing.Size(33, 26)
        Me.tbPuntosAcumuladosMN.TabIndex = 63
        Me.tbPuntosAcumuladosMN.TabStop = False
        Me.tbPuntosAcumuladosMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalEnPuntosMN
        '
        Me.tbTotalEnPuntosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalEnPuntosMN.Location = New System.Drawing.Point(169, 56)
        Me.tbTotalEnPuntosMN.MaxLength = 7
        Me.tbTotalEnPuntosMN.Name = "tbTotalEnPuntosMN"
        Me.tbTotalEnPuntosMN.ReadOnly = True
        Me.tbTotalEnPuntosMN.Size = New System.Drawing.Size(34, 26)
        Me.tbTotalEnPuntosMN.TabIndex = 62
        Me.tbTotalEnPuntosMN.TabStop = False
        Me.tbTotalEnPuntosMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPuntosPorVentaMN
        '
        Me.tbPuntosPorVentaMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPuntosPorVentaMN.Location = New System.Drawing.Point(168, 23)
        Me.tbPuntosPorVentaMN.MaxLength = 7
        Me.tbPuntosPorVentaMN.Name = "tbPuntosPorVentaMN"
        Me.tbPuntosPorVentaMN.ReadOnly = True
        Me.tbPuntosPorVentaMN.Size = New System.Drawing.Size(35, 26)
        Me.tbPuntosPorVentaMN.TabIndex = 61
        Me.tbPuntosPorVentaMN.TabStop = False
        Me.tbPuntosPorVentaMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalEnPuntos
        '
        Me.tbTotalEnPuntos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalEnPuntos.Location = New System.Drawing.Point(128, 56)
        Me.tbTotalEnPuntos.MaxLength = 7
        Me.tbTotalEnPuntos.Name = "tbTotalEnPuntos"
        Me.tbTotalEnPuntos.ReadOnly = True
        Me.tbTotalEnPuntos.Size = New System.Drawing.Size(34, 26)
        Me.tbTotalEnPuntos.TabIndex = 60
        Me.tbTotalEnPuntos.TabStop = False
        Me.tbTotalEnPuntos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 15)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "Puntos acumulados"
        '
        'tbPuntosPorVenta
        '
        Me.tbPuntosPorVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPuntosPorVenta.Location = New System.Drawing.Point(127, 23)
        Me.tbPuntosPorVenta.MaxLength = 7
        Me.tbPuntosPorVenta.Name = "tbPuntosPorVenta"
        Me.tbPuntosPorVenta.ReadOnly = True
        Me.tbPuntosPorVenta.Size = New System.Drawing.Size(35, 26)
        Me.tbPuntosPorVenta.TabIndex = 58
        Me.tbPuntosPorVenta.TabStop = False
        Me.tbPuntosPorVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(125, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 15)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "Puntos por venta"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 15)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Puntos acumulados"
        '
        'tbPuntosAcumulados
        '
        Me.tbPuntosAcumulados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPuntosAcumulados.Location = New System.Drawing.Point(11, 23)
        Me.tbPuntosAcumulados.MaxLength = 7
        Me.tbPuntosAcumulados.Name = "tbPuntosAcumulados"
        Me.tbPuntosAcumulados.ReadOnly = True
        Me.tbPuntosAcumulados.Size = New System.Drawing.Size(33, 26)
        Me.tbPuntosAcumulados.TabIndex = 30
        Me.tbPuntosAcumulados.TabStop = False
        Me.tbPuntosAcumulados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTipoDeCambio, Me.cmbTiposDeCambio})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 517)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1079, 25)
        Me.ToolStrip1.TabIndex = 87
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnTipoDeCambio
        '
        Me.tsbtnTipoDeCambio.BackColor = System.Drawing.Color.Orange
        Me.tsbtnTipoDeCambio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnTipoDeCambio.Image = CType(resources.GetObject("tsbtnTipoDeCambio.Image"), System.Drawing.Image)
        Me.tsbtnTipoDeCambio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTipoDeCambio.Name = "tsbtnTipoDeCambio"
        Me.tsbtnTipoDeCambio.Size = New System.Drawing.Size(120, 22)
        Me.tsbtnTipoDeCambio.Text = "Tipo de cambio hoy:"
        '
        'cmbTiposDeCambio
        '
        Me.cmbTiposDeCambio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTiposDeCambio.DropDownWidth = 250
        Me.cmbTiposDeCambio.Name = "cmbTiposDeCambio"
        Me.cmbTiposDeCambio.Size = New System.Drawing.Size(250, 25)
        '
        'UcTecladoNumerico1
        '
        Me.UcTecladoNumerico1.CampoDestino = Nothing
        Me.UcTecladoNumerico1.Location = New System.Drawing.Point(85, 118)
        Me.UcTecladoNumerico1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UcTecladoNumerico1.Name = "UcTecladoNumerico1"
        Me.UcTecladoNumerico1.Size = New System.Drawing.Size(204, 182)
        Me.UcTecladoNumerico1.TabIndex = 88
        Me.UcTecladoNumerico1.TecladoNEP = False
        Me.UcTecladoNumerico1.Visible = False
        '
        'UcTecladoAlfanumerico1
        '
        Me.UcTecladoAlfanumerico1.CampoDestino = Nothing
        Me.UcTecladoAlfanumerico1.Location = New System.Drawing.Point(4, 344)
        Me.UcTecladoAlfanumerico1.Margin = New System.Windows.Forms.Padding(2)
        Me.UcTecladoAlfanumerico1.Name = "UcTecladoAlfanumerico1"
        Me.UcTecladoAlfanumerico1.Size = New System.Drawing.Size(772, 184)
        Me.UcTecladoAlfanumerico1.TabIndex = 89
        Me.UcTecladoAlfanumerico1.TecladoANEP = False
        Me.UcTecladoAlfanumerico1.Visible = False
        '
        'UcTeclaEnter1
        '
        Me.UcTeclaEnter1.ComboDestino = Nothing
        Me.UcTeclaEnter1.Location = New System.Drawing.Point(848, 314)
        Me.UcTeclaEnter1.Margin = New System.Windows.Forms.Padding(2)
        Me.UcTeclaEnter1.Name = "UcTeclaEnter1"
        Me.UcTeclaEnter1.Size = New System.Drawing.Size(62, 92)
        Me.UcTeclaEnter1.TabIndex = 90
        Me.UcTeclaEnter1.TecladoEEP = False
        Me.UcTeclaEnter1.Visible = False
        '
        'ucCaja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UcTecladoAlfanumerico1)
        Me.Controls.Add(Me.UcTeclaEnter1)
        Me.Controls.Add(Me.UcTecladoNumerico1)
        Me.Controls.Add(Me.btnCorteDeCaja)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.pnlTotales)
        Me.Controls.Add(Me.tbObservaciones)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pnlCaptura)
        Me.Controls.Add(Me.dgvCaja)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblAlarmaR)
        Me.Controls.Add(Me.pbFotografiaProducto)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlCliente)
        Me.Controls.Add(Me.pnlVendedor)
        Me.Controls.Add(Me.pnlCotizacion)
        Me.Controls.Add(Me.pnlFunciones)
        Me.Controls.Add(Me.pnlPuntosAcumulados)
        Me.Controls.Add(Me.pnlCambioAEntregar)
        Me.Name = "ucCaja"
        Me.Size = New System.Drawing.Size(1079, 542)
        Me.pnlFunciones.ResumeLayout(False)
        Me.pnlFunciones.PerformLayout()
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCotizacion.ResumeLayout(False)
        Me.pnlCotizacion.PerformLayout()
        Me.pnlVendedor.ResumeLayout(False)
        Me.pnlVendedor.PerformLayout()
        Me.pnlCliente.ResumeLayout(False)
        Me.pnlCliente.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbFotografiaProducto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCaja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCaptura.ResumeLayout(False)
        Me.pnlCaptura.PerformLayout()
        Me.pnlCambioAEntregar.ResumeLayout(False)
        Me.pnlCambioAEntregar.PerformLayout()
        Me.pnlTotales.ResumeLayout(False)
        Me.pnlTotales.PerformLayout()
        Me.pnlPuntosAcumulados.ResumeLayout(False)
        Me.pnlPuntosAcumulados.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
