Partial Class ucCajaAbonos
    Inherits System.Windows.Forms.UserControl

    'ADVERTENCIA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Form.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCajaAbonos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbDomicilio = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbClienteNombre = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbFechaUltimoPago = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbFechaUltimaCompra = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbDisponible = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbLimiteCredito = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlSaldos = New System.Windows.Forms.Panel()
        Me.tbInteresMoratorio = New System.Windows.Forms.TextBox()
        Me.tbInteresMoratorioMN = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chbPagoSelectivo = New System.Windows.Forms.CheckBox()
        Me.tbTotalAdeudo = New System.Windows.Forms.TextBox()
        Me.tbBonificacionGC = New System.Windows.Forms.TextBox()
        Me.tbBonificacionI = New System.Windows.Forms.TextBox()
        Me.tbGastosCobranza = New System.Windows.Forms.TextBox()
        Me.tbInteres = New System.Windows.Forms.TextBox()
        Me.btnArticulosComprados = New System.Windows.Forms.Button()
        Me.tbSaldoVencido = New System.Windows.Forms.TextBox()
        Me.btnEstadoDeCuenta = New System.Windows.Forms.Button()
        Me.tbSaldoPorVencer = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbBonificacionGCMN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancelaPago = New System.Windows.Forms.Button()
        Me.btnPagoAutomatico = New System.Windows.Forms.Button()
        Me.btnPagoTotalVencido = New System.Windows.Forms.Button()
        Me.tbTotalAdeudoMN = New System.Windows.Forms.TextBox()
        Me.lblTotalAdeudo = New System.Windows.Forms.Label()
        Me.tbBonificacionIMN = New System.Windows.Forms.TextBox()
        Me.lblBonificacion = New System.Windows.Forms.Label()
        Me.tbGastosCobranzaMN = New System.Windows.Forms.TextBox()
        Me.lblGastosCobranza = New System.Windows.Forms.Label()
        Me.tbInteresMN = New System.Windows.Forms.TextBox()
        Me.lblIntereses = New System.Windows.Forms.Label()
        Me.tbSaldoVencidoMN = New System.Windows.Forms.TextBox()
        Me.lblSaldoVencido = New System.Windows.Forms.Label()
        Me.tbSaldoPorVencerMN = New System.Windows.Forms.TextBox()
        Me.lblSaldoPorVencer = New System.Windows.Forms.Label()
        Me.tbTotalAPagarMN = New System.Windows.Forms.TextBox()
        Me.lbltotalAPagar = New System.Windows.Forms.Label()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvAbonos = New System.Windows.Forms.DataGridView()
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdAbonoE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaDeCobro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalACobrar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalACobrarMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDiasVencidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAbonoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvInteres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvInteresMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvInteresMoratorio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvInteresMoratorioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvGastosCobranza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvGastosCobranzaMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionIMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionIM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionIMMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionGC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionGCMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSaldoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvVersionFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSeleccionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDiferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvColorOriginal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvComentarios = New System.Windows.Forms.DataGridView()
        Me.gcaId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gcaModificar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.gcaFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gcaHora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gcaMensaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gcaIdUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gcaUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbTotalAPagar = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnTipoDeCambio = New System.Windows.Forms.ToolStripButton()
        Me.cmbTiposDeCambio = New System.Windows.Forms.ToolStripComboBox()
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlSaldos.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvAbonos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvComentarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlMoneda.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnBuscar)
        Me.Panel1.Controls.Add(Me.tbDomicilio)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnCliente)
        Me.Panel1.Controls.Add(Me.tbCliente)
        Me.Panel1.Controls.Add(Me.tbClienteNombre)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(646, 55)
        Me.Panel1.TabIndex = 0
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(170, 2)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(ga_Columnas, ga_Columnas)
        Me.btnBuscar.TabIndex = 2
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbDomicilio
        '
        Me.tbDomicilio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDomicilio.Location = New System.Drawing.Point(84, 30)
        Me.tbDomicilio.Name = "tbDomicilio"
        Me.tbDomicilio.ReadOnly = True
        Me.tbDomicilio.Size = New System.Drawing.Size(557, 20)
        Me.tbDomicilio.TabIndex = 5
        Me.tbDomicilio.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Domicilio"
        '
        'btnCliente
        '
        Me.btnCliente.BackColor = System.Drawing.Color.Orange
        Me.btnCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCliente.Location = New System.Drawing.Point(3, 2)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(80, ga_Columnas)
        Me.btnCliente.TabIndex = 0
        Me.btnCliente.Text = "Cliente"
        Me.btnCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCliente.UseVisualStyleBackColor = False
        '
        'tbCliente
        '
        Me.tbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCliente.Location = New System.Drawing.Point(84, 3)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(83, 26)
        Me.tbCliente.TabIndex = 1
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbClienteNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClienteNombre.Location = New System.Drawing.Point(201, 3)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.ReadOnly = True
        Me.tbClienteNombre.Size = New System.Drawing.Size(440, 26)
        Me.tbClienteNombre.TabIndex = 3
        Me.tbClienteNombre.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tbFechaUltimoPago)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.tbFechaUltimaCompra)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.tbDisponible)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.tbLimiteCredito)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(743, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(239, 55)
        Me.Panel2.TabIndex = 2
        '
        'tbFechaUltimoPago
        '
        Me.tbFechaUltimoPago.Location = New System.Drawing.Point(170, 26)
        Me.tbFechaUltimoPago.Name = "tbFechaUltimoPago"
        Me.tbFechaUltimoPago.ReadOnly = True
        Me.tbFechaUltimoPago.Size = New System.Drawing.Size(64, 20)
        Me.tbFechaUltimoPago.TabIndex = 7
        Me.tbFechaUltimoPago.TabStop = False
        Me.ToolTip1.SetToolTip(Me.tbFechaUltimoPago, "Fecha Ultimo Pago")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(130, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "F.U.P."
        '
        'tbFechaUltimaCompra
        '
        Me.tbFechaUltimaCompra.Location = New System.Drawing.Point(170, 3)
        Me.tbFechaUltimaCompra.Name = "tbFechaUltimaCompra"
        Me.tbFechaUltimaCompra.ReadOnly = True
        Me.tbFechaUltimaCompra.Size = New System.Drawing.Size(64, 20)
        Me.tbFechaUltimaCompra.TabIndex = 5
        Me.tbFechaUltimaCompra.TabStop = False
        Me.tbFechaUltimaCompra.Text = "2024-12-31"
        Me.ToolTip1.SetToolTip(Me.tbFechaUltimaCompra, "Fecha Ultima Compra")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(130, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "F.U.C."
        '
        'tbDisponible
        '
        Me.tbDisponible.Location = New System.Drawing.Point(46, 26)
        Me.tbDisponible.Name = "tbDisponible"
        Me.tbDisponible.ReadOnly = True
        Me.tbDisponible.Size = New System.Drawing.Size(83, 20)
        Me.tbDisponible.TabIndex = 3
        Me.tbDisponible.TabStop = False
        Me.tbDisponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.tbDisponible, "Disponible")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Disp."
        '
        'tbLimiteCredito
        '
        Me.tbLimiteCredito.Location = New System.Drawing.Point(46, 3)
        Me.tbLimiteCredito.Name = "tbLimiteCredito"
        Me.tbLimiteCredito.ReadOnly = True
        Me.tbLimiteCredito.Size = New System.Drawing.Size(83, 20)
        Me.tbLimiteCredito.TabIndex = 1
        Me.tbLimiteCredito.TabStop = False
        Me.tbLimiteCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.tbLimiteCredito, "Limite de Crédito")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "L.D.C."
        '
        'pnlSaldos
        '
        Me.pnlSaldos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlSaldos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaldos.Controls.Add(Me.tbInteresMoratorio)
        Me.pnlSaldos.Controls.Add(Me.tbInteresMoratorioMN)
        Me.pnlSaldos.Controls.Add(Me.Label8)
        Me.pnlSaldos.Controls.Add(Me.chbPagoSelectivo)
        Me.pnlSaldos.Controls.Add(Me.tbTotalAdeudo)
        Me.pnlSaldos.Controls.Add(Me.tbBonificacionGC)
        Me.pnlSaldos.Controls.Add(Me.tbBonificacionI)
        Me.pnlSaldos.Controls.Add(Me.tbGastosCobranza)
        Me.pnlSaldos.Controls.Add(Me.tbInteres)
        Me.pnlSaldos.Controls.Add(Me.btnArticulosComprados)
        Me.pnlSaldos.Controls.Add(Me.tbSaldoVencido)
        Me.pnlSaldos.Controls.Add(Me.btnEstadoDeCuenta)
        Me.pnlSaldos.Controls.Add(Me.tbSaldoPorVencer)
        Me.pnlSaldos.Controls.Add(Me.Label7)
        Me.pnlSaldos.Controls.Add(Me.tbBonificacionGCMN)
        Me.pnlSaldos.Controls.Add(Me.Label6)
        Me.pnlSaldos.Controls.Add(Me.btnCancelaPago)
        Me.pnlSaldos.Controls.Add(Me.btnPagoAutomatico)
        Me.pnlSaldos.Controls.Add(Me.btnPagoTotalVencido)
        Me.pnlSaldos.Controls.Add(Me.tbTotalAdeudoMN)
        Me.pnlSaldos.Controls.Add(Me.lblTotalAdeudo)
        Me.pnlSaldos.Controls.Add(Me.tbBonificacionIMN)
        Me.pnlSaldos.Controls.Add(Me.lblBonificacion)
        Me.pnlSaldos.Controls.Add(Me.tbGastosCobranzaMN)
        Me.pnlSaldos.Controls.Add(Me.lblGastosCobranza)
        Me.pnlSaldos.Controls.Add(Me.tbInteresMN)
        Me.pnlSaldos.Controls.Add(Me.lblIntereses)
        Me.pnlSaldos.Controls.Add(Me.tbSaldoVencidoMN)
        Me.pnlSaldos.Controls.Add(Me.lblSaldoVencido)
        Me.pnlSaldos.Controls.Add(Me.tbSaldoPorVencerMN)
        Me.pnlSaldos.Controls.Add(Me.lblSaldoPorVencer)
        Me.pnlSaldos.Location = New System.Drawing.Point(3, 409)
        Me.pnlSaldos.Name = "pnlSaldos"
        Me.pnlSaldos.Size = New System.Drawing.Size(847, 125)
        Me.pnlSaldos.TabIndex = 3
        '
        'tbInteresMoratorio
        '
        Me.tbInteresMoratorio.Enabled = False
        Me.tbInteresMoratorio.Location = New System.Drawing.Point(341, 19)
        Me.tbInteresMoratorio.Name = "tbInteresMoratorio"
        Me.tbInteresMoratorio.ReadOnly = True
        Me.tbInteresMoratorio.Size = New System.Drawing.Size(100, 20)
        Me.tbInteresMoratorio.TabIndex = 62
        Me.tbInteresMoratorio.TabStop = False
        Me.tbInteresMoratorio.Text = "0.00"
        Me.tbInteresMoratorio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInteresMoratorioMN
        '
        Me.tbInteresMoratorioMN.Enabled = False
        Me.tbInteresMoratorioMN.Location = New System.Drawing.Point(341, 40)
        Me.tbInteresMoratorioMN.Name = "tbInteresMoratorioMN"
        Me.tbInteresMoratorioMN.ReadOnly = True
        Me.tbInteresMoratorioMN.Size = New System.Drawing.Size(100, 20)
        Me.tbInteresMoratorioMN.TabIndex = 61
        Me.tbInteresMoratorioMN.TabStop = False
        Me.tbInteresMoratorioMN.Text = "0.00"
        Me.tbInteresMoratorioMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(348, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "Interes Moratorio"
        '
        'chbPagoSelectivo
        '
        Me.chbPagoSelectivo.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbPagoSelectivo.BackColor = System.Drawing.Color.Yellow
        Me.chbPagoSelectivo.Location = New System.Drawing.Point(135, 61)
        Me.chbPagoSelectivo.Name = "chbPagoSelectivo"
        Me.chbPagoSelectivo.Size = New System.Drawing.Size(100, 59)
        Me.chbPagoSelectivo.TabIndex = 47
        Me.chbPagoSelectivo.Text = "Pago Selectivo"
        Me.chbPagoSelectivo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.chbPagoSelectivo, "Permite seleccionar registros del grid marcandolos en amarillo. Puede seleccionar" &
                " mas de uno.")
        Me.chbPagoSelectivo.UseVisualStyleBackColor = False
        '
        'tbTotalAdeudo
        '
        Me.tbTotalAdeudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAdeudo.Location = New System.Drawing.Point(729, 19)
        Me.tbTotalAdeudo.Name = "tbTotalAdeudo"
        Me.tbTotalAdeudo.ReadOnly = True
        Me.tbTotalAdeudo.Size = New System.Drawing.Size(100, 20)
        Me.tbTotalAdeudo.TabIndex = 59
        Me.tbTotalAdeudo.TabStop = False
        Me.tbTotalAdeudo.Text = "0.00"
        Me.tbTotalAdeudo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbBonificacionGC
        '
        Me.tbBonificacionGC.Enabled = False
        Me.tbBonificacionGC.Location = New System.Drawing.Point(634, 19)
        Me.tbBonificacionGC.Name = "tbBonificacionGC"
        Me.tbBonificacionGC.ReadOnly = True
        Me.tbBonificacionGC.Size = New System.Drawing.Size(83, 20)
        Me.tbBonificacionGC.TabIndex = 58
        Me.tbBonificacionGC.TabStop = False
        Me.tbBonificacionGC.Text = "0.00"
        Me.tbBonificacionGC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbBonificacionI
        '
        Me.tbBonificacionI.Enabled = False
        Me.tbBonificacionI.Location = New System.Drawing.Point(550, 19)
        Me.tbBonificacionI.Name = "tbBonificacionI"
        Me.tbBonificacionI.ReadOnly = True
        Me.tbBonificacionI.Size = New System.Drawing.Size(83, 20)
        Me.tbBonificacionI.TabIndex = 57
        Me.tbBonificacionI.TabStop = False
        Me.tbBonificacionI.Text = "0.00"
        Me.tbBonificacionI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbGastosCobranza
        '
        Me.tbGastosCobranza.Enabled = False
        Me.tbGastosCobranza.Location = New System.Drawing.Point(445, 19)
        Me.tbGastosCobranza.Name = "tbGastosCobranza"
        Me.tbGastosCobranza.ReadOnly = True
        Me.tbGastosCobranza.Size = New System.Drawing.Size(100, 20)
        Me.tbGastosCobranza.TabIndex = 56
        Me.tbGastosCobranza.TabStop = False
        Me.tbGastosCobranza.Text = "0.00"
        Me.tbGastosCobranza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInteres
        '
        Me.tbInteres.Enabled = False
        Me.tbInteres.Location = New System.Drawing.Point(238, 19)
        Me.tbInteres.Name = "tbInteres"
        Me.tbInteres.ReadOnly = True
        Me.tbInteres.Size = New System.Drawing.Size(100, 20)
        Me.tbInteres.TabIndex = 55
        Me.tbInteres.TabStop = False
        Me.tbInteres.Text = "0.00"
        Me.tbInteres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnArticulosComprados
        '
        Me.btnArticulosComprados.Location = New System.Drawing.Point(550, 61)
        Me.btnArticulosComprados.Name = "btnArticulosComprados"
        Me.btnArticulosComprados.Size = New System.Drawing.Size(83, 59)
        Me.btnArticulosComprados.TabIndex = 51
        Me.btnArticulosComprados.Text = "Articulos comprados"
        Me.btnArticulosComprados.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnArticulosComprados.UseVisualStyleBackColor = True
        '
        'tbSaldoVencido
        '
        Me.tbSaldoVencido.Location = New System.Drawing.Point(32, 19)
        Me.tbSaldoVencido.Name = "tbSaldoVencido"
        Me.tbSaldoVencido.ReadOnly = True
        Me.tbSaldoVencido.Size = New System.Drawing.Size(100, 20)
        Me.tbSaldoVencido.TabIndex = 54
        Me.tbSaldoVencido.TabStop = False
        Me.tbSaldoVencido.Text = "0.00"
        Me.tbSaldoVencido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnEstadoDeCuenta
        '
        Me.btnEstadoDeCuenta.Location = New System.Drawing.Point(444, 61)
        Me.btnEstadoDeCuenta.Name = "btnEstadoDeCuenta"
        Me.btnEstadoDeCuenta.Size = New System.Drawing.Size(101, 59)
        Me.btnEstadoDeCuenta.TabIndex = 50
        Me.btnEstadoDeCuenta.Text = "Estado de Cuenta"
        Me.btnEstadoDeCuenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEstadoDeCuenta.UseVisualStyleBackColor = True
        '
        'tbSaldoPorVencer
        '
        Me.tbSaldoPorVencer.Location = New System.Drawing.Point(135, 19)
        Me.tbSaldoPorVencer.Name = "tbSaldoPorVencer"
        Me.tbSaldoPorVencer.ReadOnly = True
        Me.tbSaldoPorVencer.Size = New System.Drawing.Size(100, 20)
        Me.tbSaldoPorVencer.TabIndex = 53
        Me.tbSaldoPorVencer.TabStop = False
        Me.tbSaldoPorVencer.Text = "0.00"
        Me.tbSaldoPorVencer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "MN"
        '
        'tbBonificacionGCMN
        '
        Me.tbBonificacionGCMN.Enabled = False
        Me.tbBonificacionGCMN.Location = New System.Drawing.Point(634, 40)
        Me.tbBonificacionGCMN.Name = "tbBonificacionGCMN"
        Me.tbBonificacionGCMN.ReadOnly = True
        Me.tbBonificacionGCMN.Size = New System.Drawing.Size(83, 20)
        Me.tbBonificacionGCMN.TabIndex = 51
        Me.tbBonificacionGCMN.TabStop = False
        Me.tbBonificacionGCMN.Text = "0.00"
        Me.tbBonificacionGCMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(634, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Bonificacion GC"
        '
        'btnCancelaPago
        '
        Me.btnCancelaPago.BackgroundImage = CType(resources.GetObject("btnCancelaPago.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelaPago.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCancelaPago.Location = New System.Drawing.Point(728, 61)
        Me.btnCancelaPago.Name = "btnCancelaPago"
        Me.btnCancelaPago.Size = New System.Drawing.Size(101, 63)
        Me.btnCancelaPago.TabIndex = 49
        Me.btnCancelaPago.Text = "Cancela Pago"
        Me.btnCancelaPago.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnCancelaPago, "Cancelar Pago")
        Me.btnCancelaPago.UseVisualStyleBackColor = True
        '
        'btnPagoAutomatico
        '
        Me.btnPagoAutomatico.BackColor = System.Drawing.Color.LightGreen
        Me.btnPagoAutomatico.Location = New System.Drawing.Point(238, 61)
        Me.btnPagoAutomatico.Name = "btnPagoAutomatico"
        Me.btnPagoAutomatico.Size = New System.Drawing.Size(101, 59)
        Me.btnPagoAutomatico.TabIndex = 48
        Me.btnPagoAutomatico.Text = "Pago Automatico"
        Me.btnPagoAutomatico.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnPagoAutomatico, "Permite ingresar un valor de pago para ser distribuido entre los registros vencido" &
                "s. El remanente (si lo hay) no es tomado en cuenta.")
        Me.btnPagoAutomatico.UseVisualStyleBackColor = False
        '
        'btnPagoTotalVencido
        '
        Me.btnPagoTotalVencido.BackColor = System.Drawing.Color.Red
        Me.btnPagoTotalVencido.Location = New System.Drawing.Point(32, 61)
        Me.btnPagoTotalVencido.Name = "btnPagoTotalVencido"
        Me.btnPagoTotalVencido.Size = New System.Drawing.Size(100, 59)
        Me.btnPagoTotalVencido.TabIndex = 46
        Me.btnPagoTotalVencido.Text = "Pago Total Vencido"
        Me.btnPagoTotalVencido.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnPagoTotalVencido, "Transmite el valor del saldo vencido al total a pagar para su proceso.")
        Me.btnPagoTotalVencido.UseVisualStyleBackColor = False
        '
        'tbTotalAdeudoMN
        '
        Me.tbTotalAdeudoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAdeudoMN.Location = New System.Drawing.Point(729, 40)
        Me.tbTotalAdeudoMN.Name = "tbTotalAdeudoMN"
        Me.tbTotalAdeudoMN.ReadOnly = True
        Me.tbTotalAdeudoMN.Size = New System.Drawing.Size(100, 20)
        Me.tbTotalAdeudoMN.TabIndex = 45
        Me.tbTotalAdeudoMN.TabStop = False
        Me.tbTotalAdeudoMN.Text = "0.00"
        Me.tbTotalAdeudoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalAdeudo
        '
        Me.lblTotalAdeudo.AutoSize = True
        Me.lblTotalAdeudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAdeudo.Location = New System.Drawing.Point(738, 3)
        Me.lblTotalAdeudo.Name = "lblTotalAdeudo"
        Me.lblTotalAdeudo.Size = New System.Drawing.Size(82, 13)
        Me.lblTotalAdeudo.TabIndex = 44
        Me.lblTotalAdeudo.Text = "Total adeudo"
        '
        'tbBonificacionIMN
        '
        Me.tbBonificacionIMN.Enabled = False
        Me.tbBonificacionIMN.Location = New System.Drawing.Point(550, 40)
        Me.tbBonificacionIMN.Name = "tbBonificacionIMN"
        Me.tbBonificacionIMN.ReadOnly = True
        Me.tbBonificacionIMN.Size = New System.Drawing.Size(83, 20)
        Me.tbBonificacionIMN.TabIndex = 43
        Me.tbBonificacionIMN.TabStop = False
        Me.tbBonificacionIMN.Text = "0.00"
        Me.tbBonificacionIMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBonificacion
        '
        Me.lblBonificacion.AutoSize = True
        Me.lblBonificacion.Location = New System.Drawing.Point(554, 4)
        Me.lblBonificacion.Name = "lblBonificacion"
        Me.lblBonificacion.Size = New System.Drawing.Size(74, 13)
        Me.lblBonificacion.TabIndex = 42
        Me.lblBonificacion.Text = "Bonificacion I."
        '
        'tbGastosCobranzaMN
        '
        Me.tbGastosCobranzaMN.Enabled = False
        Me.tbGastosCobranzaMN.Location = New System.Drawing.Point(445, 40)
        Me.tbGastosCobranzaMN.Name = "tbGastosCobranzaMN"
        Me.tbGastosCobranzaMN.ReadOnly = True
        Me.tbGastosCobranzaMN.Size = New System.Drawing.Size(100, 20)
        Me.tbGastosCobranzaMN.TabIndex = 41
        Me.tbGastosCobranzaMN.TabStop = False
        Me.tbGastosCobranzaMN.Text = "0.00"
        Me.tbGastosCobranzaMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGastosCobranza
        '
        Me.lblGastosCobranza.AutoSize = True
        Me.lblGastosCobranza.Location = New System.Drawing.Point(452, 4)
        Me.lblGastosCobranza.Name = "lblGastosCobranza"
        Me.lblGastosCobranza.Size = New System.Drawing.Size(87, 13)
        Me.lblGastosCobranza.TabIndex = 40
        Me.lblGastosCobranza.Text = "Gastos cobranza"
        '
        'tbInteresMN
        '
        Me.tbInteresMN.Enabled = False
        Me.tbInteresMN.Location = New System.Drawing.Point(238, 40)
        Me.tbInteresMN.Name = "tbInteresMN"
        Me.tbInteresMN.ReadOnly = True
        Me.tbInteresMN.Size = New System.Drawing.Size(100, 20)
        Me.tbInteresMN.TabIndex = 39
        Me.tbInteresMN.TabStop = False
        Me.tbInteresMN.Text = "0.00"
        Me.tbInteresMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIntereses
        '
        Me.lblIntereses.AutoSize = True
        Me.lblIntereses.Location = New System.Drawing.Point(263, 4)
        Me.lblIntereses.Name = "lblIntereses"
        Me.lblIntereses.Size = New System.Drawing.Size(50, 13)
        Me.lblIntereses.TabIndex = 38
        Me.lblIntereses.Text = "Intereses"
        '
        'tbSaldoVencidoMN
        '
        Me.tbSaldoVencidoMN.Location = New System.Drawing.Point(32, 40)
        Me.tbSaldoVencidoMN.Name = "tbSaldoVencidoMN"
        Me.tbSaldoVencidoMN.ReadOnly = True
        Me.tbSaldoVencidoMN.Size = New System.Drawing.Size(100, 20)
        Me.tbSaldoVencidoMN.TabIndex = 37
        Me.tbSaldoVencidoMN.TabStop = False
        Me.tbSaldoVencidoMN.Text = "0.00"
        Me.tbSaldoVencidoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaldoVencido
        '
        Me.lblSaldoVencido.AutoSize = True
        Me.lblSaldoVencido.Location = New System.Drawing.Point(44, 4)
        Me.lblSaldoVencido.Name = "lblSaldoVencido"
        Me.lblSaldoVencido.Size = New System.Drawing.Size(76, 13)
        Me.lblSaldoVencido.TabIndex = 36
        Me.lblSaldoVencido.Text = "Saldo Vencido"
        '
        'tbSaldoPorVencerMN
        '
        Me.tbSaldoPorVencerMN.Location = New System.Drawing.Point(135, 40)
        Me.tbSaldoPorVencerMN.Name = "tbSaldoPorVencerMN"
        Me.tbSaldoPorVencerMN.ReadOnly = True
        Me.tbSaldoPorVencerMN.Size = New System.Drawing.Size(100, 20)
        Me.tbSaldoPorVencerMN.TabIndex = 35
        Me.tbSaldoPorVencerMN.TabStop = False
        Me.tbSaldoPorVencerMN.Text = "0.00"
        Me.tbSaldoPorVencerMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaldoPorVencer
        '
        Me.lblSaldoPorVencer.AutoSize = True
        Me.lblSaldoPorVencer.Location = New System.Drawing.Point(141, 4)
        Me.lblSaldoPorVencer.Name = "lblSaldoPorVencer"
        Me.lblSaldoPorVencer.Size = New System.Drawing.Size(88, 13)
        Me.lblSaldoPorVencer.TabIndex = 0
        Me.lblSaldoPorVencer.Text = "Saldo por vencer"
        '
        'tbTotalAPagarMN
        '
        Me.tbTotalAPagarMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalAPagarMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagarMN.Location = New System.Drawing.Point(856, 460)
        Me.tbTotalAPagarMN.Name = "tbTotalAPagarMN"
        Me.tbTotalAPagarMN.ReadOnly = True
        Me.tbTotalAPagarMN.Size = New System.Drawing.Size(125, 26)
        Me.tbTotalAPagarMN.TabIndex = 6
        Me.tbTotalAPagarMN.TabStop = False
        Me.tbTotalAPagarMN.Text = "0.00"
        Me.tbTotalAPagarMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbltotalAPagar
        '
        Me.lbltotalAPagar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltotalAPagar.AutoSize = True
        Me.lbltotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalAPagar.Location = New System.Drawing.Point(861, 409)
        Me.lbltotalAPagar.Name = "lbltotalAPagar"
        Me.lbltotalAPagar.Size = New System.Drawing.Size(115, 20)
        Me.lbltotalAPagar.TabIndex = 4
        Me.lbltotalAPagar.Text = "Total a pagar"
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Enabled = False
        Me.btnRegistrar.Location = New System.Drawing.Point(856, 488)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(125, 46)
        Me.btnRegistrar.TabIndex = 8
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 60)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvAbonos)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvComentarios)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label13)
        Me.SplitContainer1.Size = New System.Drawing.Size(979, 346)
        Me.SplitContainer1.SplitterDistance = 222
        Me.SplitContainer1.TabIndex = 62
        '
        'dgvAbonos
        '
        Me.dgvAbonos.AllowUserToAddRows = False
        Me.dgvAbonos.AllowUserToDeleteRows = False
        Me.dgvAbonos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvAbonos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAbonos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvAbonos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvAbonos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAbonos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdVentaE, Me.dgvIdAbonoE, Me.dgvFechaDeCobro, Me.dgvTotalACobrar, Me.dgvTotalACobrarMN, Me.dgvMoneda, Me.dgvTipoCambio, Me.dgvDiasVencidos, Me.dgvAbono, Me.dgvAbonoMN, Me.dgvInteres, Me.dgvInteresMN, Me.dgvInteresMoratorio, Me.dgvInteresMoratorioMN, Me.dgvGastosCobranza, Me.dgvGastosCobranzaMN, Me.dgvBonificacionI, Me.dgvBonificacionIMN, Me.dgvBonificacionIM, Me.dgvBonificacionIMMN, Me.dgvBonificacionGC, Me.dgvBonificacionGCMN, Me.dgvSaldo, Me.dgvSaldoMN, Me.dgvVersionFactura, Me.dgvSeleccionado, Me.dgvDiferencia, Me.dgvColorOriginal})
        Me.dgvAbonos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAbonos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvAbonos.Location = New System.Drawing.Point(0, 0)
        Me.dgvAbonos.Name = "dgvAbonos"
        Me.dgvAbonos.RowHeadersWidth = 51
        Me.dgvAbonos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvAbonos.Size = New System.Drawing.Size(979, 222)
        Me.dgvAbonos.TabIndex = 0
        '
        'dgvIdVentaE
        '
        Me.dgvIdVentaE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.MinimumWidth = 6
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        Me.dgvIdVentaE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdVentaE.Width = 76
        '
        'dgvIdAbonoE
        '
        Me.dgvIdAbonoE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvIdAbonoE.HeaderText = "IdAbonoE"
        Me.dgvIdAbonoE.MinimumWidth = 6
        Me.dgvIdAbonoE.Name = "dgvIdAbonoE"
        Me.dgvIdAbonoE.ReadOnly = True
        Me.dgvIdAbonoE.Width = 79
        '
        'dgvFechaDeCobro
        '
        Me.dgvFechaDeCobro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvFechaDeCobro.HeaderText = "FechaDeCobro"
        Me.dgvFechaDeCobro.MinimumWidth = 6
        Me.dgvFechaDeCobro.Name = "dgvFechaDeCobro"
        Me.dgvFechaDeCobro.ReadOnly = True
        Me.dgvFechaDeCobro.Width = 104
        '
        'dgvTotalACobrar
        '
        Me.dgvTotalACobrar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvTotalACobrar.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTotalACobrar.HeaderText = "TotalACobrar"
        Me.dgvTotalACobrar.MaxInputLength = 17
        Me.dgvTotalACobrar.MinimumWidth = 6
        Me.dgvTotalACobrar.Name = "dgvTotalACobrar"
        Me.dgvTotalACobrar.ReadOnly = True
        Me.dgvTotalACobrar.Width = 94
        '
        'dgvTotalACobrarMN
        '
        Me.dgvTotalACobrarMN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgvTotalACobrarMN.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvTotalACobrarMN.HeaderText = "TotalACobrarMN"
        Me.dgvTotalACobrarMN.MinimumWidth = 6
        Me.dgvTotalACobrarMN.Name = "dgvTotalACobrarMN"
        Me.dgvTotalACobrarMN.ReadOnly = True
        Me.dgvTotalACobrarMN.Width = 111
        '
        'dgvMoneda
        '
        Me.dgvMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.MinimumWidth = 6
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 71
        '
        'dgvTipoCambio
        '
        Me.dgvTipoCambio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvTipoCambio.HeaderText = "TipoCambio"
        Me.dgvTipoCambio.MinimumWidth = 6
        Me.dgvTipoCambio.Name = "dgvTipoCambio"
        Me.dgvTipoCambio.ReadOnly = True
        Me.dgvTipoCambio.Width = 88
        '
        'dgvDiasVencidos
        '
        Me.dgvDiasVencidos.HeaderText = "DiasVencidos"
        Me.dgvDiasVencidos.MinimumWidth = 6
        Me.dgvDiasVencidos.Name = "dgvDiasVencidos"
        Me.dgvDiasVencidos.ReadOnly = True
        Me.dgvDiasVencidos.Width = 125
        '
        'dgvAbono
        '
        Me.dgvAbono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvAbono.HeaderText = "Abono"
        Me.dgvAbono.MinimumWidth = 6
        Me.dgvAbono.Name = "dgvAbono"
        Me.dgvAbono.ReadOnly = True
        Me.dgvAbono.Width = 63
        '
        'dgvAbonoMN
        '
        Me.dgvAbonoMN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvAbonoMN.HeaderText = "AbonoMN"
        Me.dgvAbonoMN.MinimumWidth = 6
        Me.dgvAbonoMN.Name = "dgvAbonoMN"
        Me.dgvAbonoMN.ReadOnly = True
        Me.dgvAbonoMN.Width = 80
        '
        'dgvInteres
        '
        Me.dgvInteres.HeaderText = "Interes"
        Me.dgvInteres.MinimumWidth = 6
        Me.dgvInteres.Name = "dgvInteres"
        Me.dgvInteres.ReadOnly = True
        Me.dgvInteres.ToolTipText = "Interes"
        Me.dgvInteres.Width = 125
        '
        'dgvInteresMN
        '
        Me.dgvInteresMN.HeaderText = "InteresMN"
        Me.dgvInteresMN.MinimumWidth = 6
        Me.dgvInteresMN.Name = "dgvInteresMN"
        Me.dgvInteresMN.ReadOnly = True
        Me.dgvInteresMN.ToolTipText = "Interes MN"
        Me.dgvInteresMN.Width = 125
        '
        'dgvInteresMoratorio
        '
        Me.dgvInteresMoratorio.HeaderText = "InteresMoratorio"
        Me.dgvInteresMoratorio.MinimumWidth = 6
        Me.dgvInteresMoratorio.Name = "dgvInteresMoratorio"
        Me.dgvInteresMoratorio.ReadOnly = True
        Me.dgvInteresMoratorio.Width = 125
        '
        'dgvInteresMoratorioMN
        '
        Me.dgvInteresMoratorioMN.HeaderText = "InteresMoratorioMN"
        Me.dgvInteresMoratorioMN.MinimumWidth = 6
        Me.dgvInteresMoratorioMN.Name = "dgvInteresMoratorioMN"
        Me.dgvInteresMoratorioMN.ReadOnly = True
        Me.dgvInteresMoratorioMN.Width = 125
        '
        'dgvGastosCobranza
        '
        Me.dgvGastosCobranza.HeaderText = "GastosCobranza"
        Me.dgvGastosCobranza.MinimumWidth = 6
        Me.dgvGastosCobranza.Name = "dgvGastosCobranza"
        Me.dgvGastosCobranza.ReadOnly = True
        Me.dgvGastosCobranza.ToolTipText = "Gastos Cobranza"
        Me.dgvGastosCobranza.Width = 125
        '
        'dgvGastosCobranzaMN
        '
        Me.dgvGastosCobranzaMN.HeaderText = "GastosCobranzaMN"
        Me.dgvGastosCobranzaMN.MinimumWidth = 6
        Me.dgvGastosCobranzaMN.Name = "dgvGastosCobranzaMN"
        Me.dgvGastosCobranzaMN.ReadOnly = True
        Me.dgvGastosCobranzaMN.ToolTipText = "Gastos Cobranza MN"
        Me.dgvGastosCobranzaMN.Width = 125
        '
        'dgvBonificacionI
        '
        Me.dgvBonificacionI.HeaderText = "BonificacionI"
        Me.dgvBonificacionI.MinimumWidth = 6
        Me.dgvBonificacionI.Name = "dgvBonificacionI"
        Me.dgvBonificacionI.ReadOnly = True
        Me.dgvBonificacionI.ToolTipText = "Bonificacion Intereses"
        Me.dgvBonificacionI.Width = 125
        '
        'dgvBonificacionIMN
        '
        Me.dgvBonificacionIMN.HeaderText = "BonificacionIMN"
        Me.dgvBonificacionIMN.MinimumWidth = 6
        Me.dgvBonificacionIMN.Name = "dgvBonificacionIMN"
        Me.dgvBonificacionIMN.ReadOnly = True
        Me.dgvBonificacionIMN.ToolTipText = "Bonificacion Intereses MN"
        Me.dgvBonificacionIMN.Width = 125
        '
        'dgvBonificacionIM
        '
        Me.dgvBonificacionIM.HeaderText = "BonificacionIM"
        Me.dgvBonificacionIM.MinimumWidth = 6
        Me.dgvBonificacionIM.Name = "dgvBonificacionIM"
        Me.dgvBonificacionIM.ReadOnly = True
        Me.dgvBonificacionIM.Width = 125
        '
        'dgvBonificacionIMMN
        '
        Me.dgvBonificacionIMMN.HeaderText = "BonificacionIMMN"
        Me.dgvBonificacionIMMN.MinimumWidth = 6
        Me.dgvBonificacionIMMN.Name = "dgvBonificacionIMMN"
        Me.dgvBonificacionIMMN.ReadOnly = True
        Me.dgvBonificacionIMMN.Width = 125
        '
        'dgvBonificacionGC
        '
        Me.dgvBonificacionGC.HeaderText = "BonificacionGC"
        Me.dgvBonificacionGC.MinimumWidth = 6
        Me.dgvBonificacionGC.Name = "dgvBonificacionGC"
        Me.dgvBonificacionGC.ReadOnly = True
        Me.dgvBonificacionGC.ToolTipText = "Bonificacion Gastos Cobranza"
        Me.dgvBonificacionGC.Width = 125
        '
        'dgvBonificacionGCMN
        '
        Me.dgvBonificacionGCMN.HeaderText = "BonificacionGCMN"
        Me.dgvBonificacionGCMN.MinimumWidth = 6
        Me.dgvBonificacionGCMN.Name = "dgvBonificacionGCMN"
        Me.dgvBonificacionGCMN.ReadOnly = True
        Me.dgvBonificacionGCMN.ToolTipText = "Bonificacion Gastos Cobranza MN"
        Me.dgvBonificacionGCMN.Width = 125
        '
        'dgvSaldo
        '
        Me.dgvSaldo.HeaderText = "Saldo"
        Me.dgvSaldo.MinimumWidth = 6
        Me.dgvSaldo.Name = "dgvSaldo"
        Me.dgvSaldo.ReadOnly = True
        Me.dgvSaldo.Width = 125
        '
        'dgvSaldoMN
        '
        Me.dgvSaldoMN.HeaderText = "SaldoMN"
        Me.dgvSaldoMN.MinimumWidth = 6
        Me.dgvSaldoMN.Name = "dgvSaldoMN"
        Me.dgvSaldoMN.ReadOnly = True
        Me.dgvSaldoMN.Width = 125
        '
        'dgvVersionFactura
        '
        Me.dgvVersionFactura.HeaderText = "VF"
        Me.dgvVersionFactura.MinimumWidth = 6
        Me.dgvVersionFactura.Name = "dgvVersionFactura"
        Me.dgvVersionFactura.ReadOnly = True
        Me.dgvVersionFactura.Width = 125
        '
        'dgvSeleccionado
        '
        Me.dgvSeleccionado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvSeleccionado.HeaderText = "Seleccionado"
        Me.dgvSeleccionado.MinimumWidth = 6
        Me.dgvSeleccionado.Name = "dgvSeleccionado"
        Me.dgvSeleccionado.ReadOnly = True
        Me.dgvSeleccionado.Visible = False
        '
        'dgvDiferencia
        '
        Me.dgvDiferencia.HeaderText = "Diferencia"
        Me.dgvDiferencia.MinimumWidth = 6
        Me.dgvDiferencia.Name = "dgvDiferencia"
        Me.dgvDiferencia.ReadOnly = True
        Me.dgvDiferencia.Visible = False
        Me.dgvDiferencia.Width = 125
        '
        'dgvColorOriginal
        '
        Me.dgvColorOriginal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvColorOriginal.HeaderText = "ColorOriginal"
        Me.dgvColorOriginal.MinimumWidth = 6
        Me.dgvColorOriginal.Name = "dgvColorOriginal"
        Me.dgvColorOriginal.ReadOnly = True
        Me.dgvColorOriginal.Visible = False
        '
        'dgvComentarios
        '
        Me.dgvComentarios.AllowUserToAddRows = False
        Me.dgvComentarios.AllowUserToDeleteRows = False
        Me.dgvComentarios.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvComentarios.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvComentarios.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvComentarios.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvComentarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComentarios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gcaId, Me.gcaModificar, Me.gcaFecha, Me.gcaHora, Me.gcaMensaje, Me.gcaIdUsuario, Me.gcaUsuario})
        Me.dgvComentarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvComentarios.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvComentarios.Location = New System.Drawing.Point(0, 19)
        Me.dgvComentarios.Name = "dgvComentarios"
        Me.dgvComentarios.ReadOnly = True
        Me.dgvComentarios.RowHeadersWidth = 51
        Me.dgvComentarios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvComentarios.Size = New System.Drawing.Size(979, 101)
        Me.dgvComentarios.TabIndex = 1
        '
        'gcaId
        '
        Me.gcaId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gcaId.HeaderText = "Id"
        Me.gcaId.MinimumWidth = 6
        Me.gcaId.Name = "gcaId"
        Me.gcaId.ReadOnly = True
        Me.gcaId.Visible = False
        '
        'gcaModificar
        '
        Me.gcaModificar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gcaModificar.HeaderText = "Modificar"
        Me.gcaModificar.MinimumWidth = 6
        Me.gcaModificar.Name = "gcaModificar"
        Me.gcaModificar.ReadOnly = True
        Me.gcaModificar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gcaModificar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.gcaModificar.Width = 75
        '
        'gcaFecha
        '
        Me.gcaFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gcaFecha.HeaderText = "Fecha"
        Me.gcaFecha.MinimumWidth = 6
        Me.gcaFecha.Name = "gcaFecha"
        Me.gcaFecha.ReadOnly = True
        Me.gcaFecha.Width = 62
        '
        'gcaHora
        '
        Me.gcaHora.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gcaHora.HeaderText = "Hora"
        Me.gcaHora.MinimumWidth = 6
        Me.gcaHora.Name = "gcaHora"
        Me.gcaHora.ReadOnly = True
        Me.gcaHora.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gcaHora.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gcaHora.Width = 36
        '
        'gcaMensaje
        '
        Me.gcaMensaje.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gcaMensaje.HeaderText = "Mensaje"
        Me.gcaMensaje.MinimumWidth = 6
        Me.gcaMensaje.Name = "gcaMensaje"
        Me.gcaMensaje.ReadOnly = True
        Me.gcaMensaje.Width = 72
        '
        'gcaIdUsuario
        '
        Me.gcaIdUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gcaIdUsuario.HeaderText = "IdUsuario"
        Me.gcaIdUsuario.MinimumWidth = 6
        Me.gcaIdUsuario.Name = "gcaIdUsuario"
        Me.gcaIdUsuario.ReadOnly = True
        Me.gcaIdUsuario.Visible = False
        '
        'gcaUsuario
        '
        Me.gcaUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gcaUsuario.HeaderText = "Usuario"
        Me.gcaUsuario.MinimumWidth = 6
        Me.gcaUsuario.Name = "gcaUsuario"
        Me.gcaUsuario.ReadOnly = True
        Me.gcaUsuario.Width = 68
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(979, 19)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Comentarios Administrativos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tbTotalAPagar
        '
        Me.tbTotalAPagar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagar.Location = New System.Drawing.Point(856, 433)
        Me.tbTotalAPagar.Name = "tbTotalAPagar"
        Me.tbTotalAPagar.ReadOnly = True
        Me.tbTotalAPagar.Size = New System.Drawing.Size(125, 26)
        Me.tbTotalAPagar.TabIndex = 5
        Me.tbTotalAPagar.TabStop = False
        Me.tbTotalAPagar.Text = "0.00"
        Me.tbTotalAPagar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTipoDeCambio, Me.cmbTiposDeCambio})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 537)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(985, 25)
        Me.ToolStrip1.TabIndex = 7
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
        'pnlMoneda
        '
        Me.pnlMoneda.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Controls.Add(Me.Label9)
        Me.pnlMoneda.Location = New System.Drawing.Point(655, 3)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(86, 55)
        Me.pnlMoneda.TabIndex = 1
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
        Me.Label9.Size = New System.Drawing.Size(52, ga_Columnas)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Moneda Nacional"
        '
        'ucCajaAbonos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMoneda)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.tbTotalAPagar)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.tbTotalAPagarMN)
        Me.Controls.Add(Me.lbltotalAPagar)
        Me.Controls.Add(Me.pnlSaldos)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ucCajaAbonos"
        Me.Size = New System.Drawing.Size(985, 562)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlSaldos.ResumeLayout(False)
        Me.pnlSaldos.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvAbonos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvComentarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
