<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAbonosYProductos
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.tbFechaOrigen = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbCredito = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbIdVenta = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbCaja = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbOrdenDeCompra = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.TabInformacion = New System.Windows.Forms.TabControl()
        Me.tpRegistroDePagos = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtVerde = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbSaldo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbTotalPagado = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbTotalACobrar = New System.Windows.Forms.TextBox()
        Me.dgvDetalleDeAbonos = New System.Windows.Forms.DataGridView()
        Me.RDPNumeroDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDPFechaProgramada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDPImporteProgramado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDPFechaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDPImportePagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDPSerieDeFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDPFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDPPagar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tpDetalleDeProductos = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbImpuestosT = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbTotal = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbOtros = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbImpuestosR = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbDescuento = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbSubTotal = New System.Windows.Forms.TextBox()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.Secuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Producto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImporteExcento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpVerificarInformacion = New System.Windows.Forms.TabPage()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabInformacion.SuspendLayout()
        Me.tpRegistroDePagos.SuspendLayout()
        CType(Me.dgvDetalleDeAbonos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpDetalleDeProductos.SuspendLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.tbMoneda)
        Me.GroupBox2.Controls.Add(Me.tbFechaOrigen)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.tbCredito)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.tbIdVenta)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.tbCaja)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.tbOrdenDeCompra)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.tbAlmacen)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(695, 54)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Origen"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(624, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Moneda"
        '
        'tbMoneda
        '
        Me.tbMoneda.Location = New System.Drawing.Point(605, 28)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(84, 20)
        Me.tbMoneda.TabIndex = 13
        Me.tbMoneda.TabStop = False
        '
        'tbFechaOrigen
        '
        Me.tbFechaOrigen.Location = New System.Drawing.Point(392, 28)
        Me.tbFechaOrigen.Name = "tbFechaOrigen"
        Me.tbFechaOrigen.ReadOnly = True
        Me.tbFechaOrigen.Size = New System.Drawing.Size(100, 20)
        Me.tbFechaOrigen.TabIndex = 12
        Me.tbFechaOrigen.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(74, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Crédito"
        '
        'tbCredito
        '
        Me.tbCredito.Location = New System.Drawing.Point(55, 28)
        Me.tbCredito.Name = "tbCredito"
        Me.tbCredito.ReadOnly = True
        Me.tbCredito.Size = New System.Drawing.Size(84, 20)
        Me.tbCredito.TabIndex = 1
        Me.tbCredito.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(203, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "IdVenta"
        '
        'tbIdVenta
        '
        Me.tbIdVenta.Location = New System.Drawing.Point(196, 28)
        Me.tbIdVenta.Name = "tbIdVenta"
        Me.tbIdVenta.ReadOnly = True
        Me.tbIdVenta.Size = New System.Drawing.Size(70, 20)
        Me.tbIdVenta.TabIndex = 7
        Me.tbIdVenta.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(276, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "C."
        '
        'tbCaja
        '
        Me.tbCaja.Location = New System.Drawing.Point(269, 28)
        Me.tbCaja.Name = "tbCaja"
        Me.tbCaja.ReadOnly = True
        Me.tbCaja.Size = New System.Drawing.Size(35, 20)
        Me.tbCaja.TabIndex = 5
        Me.tbCaja.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(407, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Fecha Origen"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(508, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Orden de Compra"
        '
        'tbOrdenDeCompra
        '
        Me.tbOrdenDeCompra.Location = New System.Drawing.Point(511, 28)
        Me.tbOrdenDeCompra.Name = "tbOrdenDeCompra"
        Me.tbOrdenDeCompra.ReadOnly = True
        Me.tbOrdenDeCompra.Size = New System.Drawing.Size(84, 20)
        Me.tbOrdenDeCompra.TabIndex = 11
        Me.tbOrdenDeCompra.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(167, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "A."
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(158, 28)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(35, 20)
        Me.tbAlmacen.TabIndex = 3
        Me.tbAlmacen.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbCliente)
        Me.GroupBox1.Controls.Add(Me.tbNombre)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(696, 50)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cliente"
        '
        'tbCliente
        '
        Me.tbCliente.Location = New System.Drawing.Point(6, 19)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.ReadOnly = True
        Me.tbCliente.Size = New System.Drawing.Size(84, 20)
        Me.tbCliente.TabIndex = 0
        Me.tbCliente.TabStop = False
        '
        'tbNombre
        '
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(96, 19)
        Me.tbNombre.MaxLength = 254
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.ReadOnly = True
        Me.tbNombre.Size = New System.Drawing.Size(593, 20)
        Me.tbNombre.TabIndex = 1
        Me.tbNombre.TabStop = False
        '
        'TabInformacion
        '
        Me.TabInformacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabInformacion.Controls.Add(Me.tpRegistroDePagos)
        Me.TabInformacion.Controls.Add(Me.tpDetalleDeProductos)
        Me.TabInformacion.Controls.Add(Me.tpVerificarInformacion)
        Me.TabInformacion.Location = New System.Drawing.Point(3, 114)
        Me.TabInformacion.Name = "TabInformacion"
        Me.TabInformacion.SelectedIndex = 0
        Me.TabInformacion.Size = New System.Drawing.Size(700, 454)
        Me.TabInformacion.TabIndex = 4
        '
        'tpRegistroDePagos
        '
        Me.tpRegistroDePagos.Controls.Add(Me.Label16)
        Me.tpRegistroDePagos.Controls.Add(Me.TextBox2)
        Me.tpRegistroDePagos.Controls.Add(Me.Label13)
        Me.tpRegistroDePagos.Controls.Add(Me.TextBox1)
        Me.tpRegistroDePagos.Controls.Add(Me.Label12)
        Me.tpRegistroDePagos.Controls.Add(Me.txtVerde)
        Me.tpRegistroDePagos.Controls.Add(Me.Label9)
        Me.tpRegistroDePagos.Controls.Add(Me.tbSaldo)
        Me.tpRegistroDePagos.Controls.Add(Me.Label10)
        Me.tpRegistroDePagos.Controls.Add(Me.tbTotalPagado)
        Me.tpRegistroDePagos.Controls.Add(Me.Label11)
        Me.tpRegistroDePagos.Controls.Add(Me.tbTotalACobrar)
        Me.tpRegistroDePagos.Controls.Add(Me.dgvDetalleDeAbonos)
        Me.tpRegistroDePagos.Location = New System.Drawing.Point(4, 22)
        Me.tpRegistroDePagos.Name = "tpRegistroDePagos"
        Me.tpRegistroDePagos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRegistroDePagos.Size = New System.Drawing.Size(692, 428)
        Me.tpRegistroDePagos.TabIndex = 0
        Me.tpRegistroDePagos.Text = "Registro de pagos"
        Me.tpRegistroDePagos.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(115, 407)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "En tiempo"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(172, 404)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(20, 20)
        Me.TextBox2.TabIndex = 24
        Me.TextBox2.TabStop = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(224, 407)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Vencido"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.Red
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(274, 404)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(20, 20)
        Me.TextBox1.TabIndex = 22
        Me.TextBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 407)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Pagado"
        '
        'txtVerde
        '
        Me.txtVerde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtVerde.BackColor = System.Drawing.Color.Green
        Me.txtVerde.Enabled = False
        Me.txtVerde.Location = New System.Drawing.Point(66, 404)
        Me.txtVerde.Name = "txtVerde"
        Me.txtVerde.ReadOnly = True
        Me.txtVerde.Size = New System.Drawing.Size(20, 20)
        Me.txtVerde.TabIndex = 20
        Me.txtVerde.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(503, 407)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Saldo"
        '
        'tbSaldo
        '
        Me.tbSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSaldo.Enabled = False
        Me.tbSaldo.Location = New System.Drawing.Point(584, 404)
        Me.tbSaldo.Name = "tbSaldo"
        Me.tbSaldo.ReadOnly = True
        Me.tbSaldo.Size = New System.Drawing.Size(105, 20)
        Me.tbSaldo.TabIndex = 18
        Me.tbSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(503, 384)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Total pagado"
        '
        'tbTotalPagado
        '
        Me.tbTotalPagado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalPagado.Enabled = False
        Me.tbTotalPagado.Location = New System.Drawing.Point(584, 381)
        Me.tbTotalPagado.Name = "tbTotalPagado"
        Me.tbTotalPagado.ReadOnly = True
        Me.tbTotalPagado.Size = New System.Drawing.Size(105, 20)
        Me.tbTotalPagado.TabIndex = 16
        Me.tbTotalPagado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(503, 361)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(74, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Total a Cobrar"
        '
        'tbTotalACobrar
        '
        Me.tbTotalACobrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalACobrar.Enabled = False
        Me.tbTotalACobrar.Location = New System.Drawing.Point(584, 358)
        Me.tbTotalACobrar.Name = "tbTotalACobrar"
        Me.tbTotalACobrar.ReadOnly = True
        Me.tbTotalACobrar.Size = New System.Drawing.Size(105, 20)
        Me.tbTotalACobrar.TabIndex = 14
        Me.tbTotalACobrar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvDetalleDeAbonos
        '
        Me.dgvDetalleDeAbonos.AllowUserToAddRows = False
        Me.dgvDetalleDeAbonos.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvDetalleDeAbonos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDetalleDeAbonos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetalleDeAbonos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetalleDeAbonos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RDPNumeroDePago, Me.RDPFechaProgramada, Me.RDPImporteProgramado, Me.RDPFechaDePago, Me.RDPImportePagado, Me.RDPSerieDeFactura, Me.RDPFolio, Me.RDPPagar})
        Me.dgvDetalleDeAbonos.Location = New System.Drawing.Point(3, 4)
        Me.dgvDetalleDeAbonos.Name = "dgvDetalleDeAbonos"
        Me.dgvDetalleDeAbonos.ReadOnly = True
        Me.dgvDetalleDeAbonos.Size = New System.Drawing.Size(687, 348)
        Me.dgvDetalleDeAbonos.TabIndex = 3
        '
        'RDPNumeroDePago
        '
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.RDPNumeroDePago.DefaultCellStyle = DataGridViewCellStyle2
        Me.RDPNumeroDePago.HeaderText = "Número de Pago"
        Me.RDPNumeroDePago.Name = "RDPNumeroDePago"
        Me.RDPNumeroDePago.ReadOnly = True
        '
        'RDPFechaProgramada
        '
        Me.RDPFechaProgramada.HeaderText = "Fecha Programada"
        Me.RDPFechaProgramada.Name = "RDPFechaProgramada"
        Me.RDPFechaProgramada.ReadOnly = True
        '
        'RDPImporteProgramado
        '
        Me.RDPImporteProgramado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.RDPImporteProgramado.DefaultCellStyle = DataGridViewCellStyle3
        Me.RDPImporteProgramado.HeaderText = "Importe Programado"
        Me.RDPImporteProgramado.Name = "RDPImporteProgramado"
        Me.RDPImporteProgramado.ReadOnly = True
        Me.RDPImporteProgramado.Width = 116
        '
        'RDPFechaDePago
        '
        Me.RDPFechaDePago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.RDPFechaDePago.HeaderText = "Fecha de Pago"
        Me.RDPFechaDePago.Name = "RDPFechaDePago"
        Me.RDPFechaDePago.ReadOnly = True
        Me.RDPFechaDePago.Width = 74
        '
        'RDPImportePagado
        '
        Me.RDPImportePagado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "C2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.RDPImportePagado.DefaultCellStyle = DataGridViewCellStyle4
        Me.RDPImportePagado.HeaderText = "Importe Pagado"
        Me.RDPImportePagado.Name = "RDPImportePagado"
        Me.RDPImportePagado.ReadOnly = True
        Me.RDPImportePagado.Width = 98
        '
        'RDPSerieDeFactura
        '
        Me.RDPSerieDeFactura.HeaderText = "Serie de factura"
        Me.RDPSerieDeFactura.Name = "RDPSerieDeFactura"
        Me.RDPSerieDeFactura.ReadOnly = True
        '
        'RDPFolio
        '
        Me.RDPFolio.HeaderText = "Folio de Factura"
        Me.RDPFolio.Name = "RDPFolio"
        Me.RDPFolio.ReadOnly = True
        '
        'RDPPagar
        '
        Me.RDPPagar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.RDPPagar.HeaderText = "Pagar"
        Me.RDPPagar.Name = "RDPPagar"
        Me.RDPPagar.ReadOnly = True
        Me.RDPPagar.UseColumnTextForButtonValue = True
        Me.RDPPagar.Width = 41
        '
        'tpDetalleDeProductos
        '
        Me.tpDetalleDeProductos.Controls.Add(Me.Label14)
        Me.tpDetalleDeProductos.Controls.Add(Me.tbImpuestosT)
        Me.tpDetalleDeProductos.Controls.Add(Me.Label8)
        Me.tpDetalleDeProductos.Controls.Add(Me.tbTotal)
        Me.tpDetalleDeProductos.Controls.Add(Me.Label7)
        Me.tpDetalleDeProductos.Controls.Add(Me.tbOtros)
        Me.tpDetalleDeProductos.Controls.Add(Me.Label6)
        Me.tpDetalleDeProductos.Controls.Add(Me.tbImpuestosR)
        Me.tpDetalleDeProductos.Controls.Add(Me.Label5)
        Me.tpDetalleDeProductos.Controls.Add(Me.tbDescuento)
        Me.tpDetalleDeProductos.Controls.Add(Me.Label4)
        Me.tpDetalleDeProductos.Controls.Add(Me.tbSubTotal)
        Me.tpDetalleDeProductos.Controls.Add(Me.dgvProductos)
        Me.tpDetalleDeProductos.Location = New System.Drawing.Point(4, 22)
        Me.tpDetalleDeProductos.Name = "tpDetalleDeProductos"
        Me.tpDetalleDeProductos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDetalleDeProductos.Size = New System.Drawing.Size(692, 428)
        Me.tpDetalleDeProductos.TabIndex = 1
        Me.tpDetalleDeProductos.Text = "Detalle de productos"
        Me.tpDetalleDeProductos.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(464, 365)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Impuestos trasladados"
        '
        'tbImpuestosT
        '
        Me.tbImpuestosT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbImpuestosT.Enabled = False
        Me.tbImpuestosT.Location = New System.Drawing.Point(582, 362)
        Me.tbImpuestosT.Name = "tbImpuestosT"
        Me.tbImpuestosT.Size = New System.Drawing.Size(107, 20)
        Me.tbImpuestosT.TabIndex = 21
        Me.tbImpuestosT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(464, 409)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Total"
        '
        'tbTotal
        '
        Me.tbTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotal.Enabled = False
        Me.tbTotal.Location = New System.Drawing.Point(582, 406)
        Me.tbTotal.Name = "tbTotal"
        Me.tbTotal.Size = New System.Drawing.Size(107, 20)
        Me.tbTotal.TabIndex = 25
        Me.tbTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(464, 387)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Otros"
        '
        'tbOtros
        '
        Me.tbOtros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbOtros.Enabled = False
        Me.tbOtros.Location = New System.Drawing.Point(582, 384)
        Me.tbOtros.Name = "tbOtros"
        Me.tbOtros.Size = New System.Drawing.Size(107, 20)
        Me.tbOtros.TabIndex = 23
        Me.tbOtros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(464, 343)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Impuestos retenidos"
        '
        'tbImpuestosR
        '
        Me.tbImpuestosR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbImpuestosR.Enabled = False
        Me.tbImpuestosR.Location = New System.Drawing.Point(582, 340)
        Me.tbImpuestosR.Name = "tbImpuestosR"
        Me.tbImpuestosR.Size = New System.Drawing.Size(107, 20)
        Me.tbImpuestosR.TabIndex = 19
        Me.tbImpuestosR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(464, 321)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Descuento"
        '
        'tbDescuento
        '
        Me.tbDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescuento.Enabled = False
        Me.tbDescuento.Location = New System.Drawing.Point(582, 318)
        Me.tbDescuento.Name = "tbDescuento"
        Me.tbDescuento.Size = New System.Drawing.Size(107, 20)
        Me.tbDescuento.TabIndex = 17
        Me.tbDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(464, 299)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Sub Total"
        '
        'tbSubTotal
        '
        Me.tbSubTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSubTotal.Enabled = False
        Me.tbSubTotal.Location = New System.Drawing.Point(582, 296)
        Me.tbSubTotal.Name = "tbSubTotal"
        Me.tbSubTotal.Size = New System.Drawing.Size(107, 20)
        Me.tbSubTotal.TabIndex = 15
        Me.tbSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Secuencia, Me.Producto, Me.Descripcion, Me.Cantidad, Me.PrecioUnitario, Me.ImporteExcento, Me.Total})
        Me.dgvProductos.Location = New System.Drawing.Point(2, 5)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(687, 285)
        Me.dgvProductos.TabIndex = 1
        '
        'Secuencia
        '
        Me.Secuencia.HeaderText = "Secuencia"
        Me.Secuencia.Name = "Secuencia"
        Me.Secuencia.ReadOnly = True
        Me.Secuencia.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Secuencia.Visible = False
        '
        'Producto
        '
        Me.Producto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Producto.HeaderText = "Producto"
        Me.Producto.Name = "Producto"
        Me.Producto.Width = 75
        '
        'Descripcion
        '
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Descripcion.HeaderText = "Descripcion"
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 88
        '
        'Cantidad
        '
        Me.Cantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N3"
        DataGridViewCellStyle6.NullValue = "0"
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle6
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.Width = 74
        '
        'PrecioUnitario
        '
        Me.PrecioUnitario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "C2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.PrecioUnitario.DefaultCellStyle = DataGridViewCellStyle7
        Me.PrecioUnitario.HeaderText = "P.Unitario"
        Me.PrecioUnitario.Name = "PrecioUnitario"
        Me.PrecioUnitario.Width = 78
        '
        'ImporteExcento
        '
        Me.ImporteExcento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.ImporteExcento.DefaultCellStyle = DataGridViewCellStyle8
        Me.ImporteExcento.HeaderText = "Importe excento"
        Me.ImporteExcento.Name = "ImporteExcento"
        Me.ImporteExcento.Width = 99
        '
        'Total
        '
        Me.Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "C2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.Total.DefaultCellStyle = DataGridViewCellStyle9
        Me.Total.HeaderText = "Total"
        Me.Total.Name = "Total"
        Me.Total.Width = 56
        '
        'tpVerificarInformacion
        '
        Me.tpVerificarInformacion.Location = New System.Drawing.Point(4, 22)
        Me.tpVerificarInformacion.Name = "tpVerificarInformacion"
        Me.tpVerificarInformacion.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVerificarInformacion.Size = New System.Drawing.Size(692, 428)
        Me.tpVerificarInformacion.TabIndex = 2
        Me.tpVerificarInformacion.Text = "Verificar información"
        Me.tpVerificarInformacion.UseVisualStyleBackColor = True
        '
        'ucAbonosYProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabInformacion)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucAbonosYProductos"
        Me.Size = New System.Drawing.Size(706, 571)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabInformacion.ResumeLayout(False)
        Me.tpRegistroDePagos.ResumeLayout(False)
        Me.tpRegistroDePagos.PerformLayout()
        CType(Me.dgvDetalleDeAbonos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpDetalleDeProductos.ResumeLayout(False)
        Me.tpDetalleDeProductos.PerformLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
    Friend WithEvents tbFechaOrigen As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbCredito As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbIdVenta As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbOrdenDeCompra As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbCliente As System.Windows.Forms.TextBox
    Friend WithEvents tbNombre As System.Windows.Forms.TextBox
    Friend WithEvents TabInformacion As System.Windows.Forms.TabControl
    Friend WithEvents tpRegistroDePagos As System.Windows.Forms.TabPage
    Friend WithEvents dgvDetalleDeAbonos As System.Windows.Forms.DataGridView
    Friend WithEvents RDPNumeroDePago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RDPFechaProgramada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RDPImporteProgramado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RDPFechaDePago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RDPImportePagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RDPSerieDeFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RDPFolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RDPPagar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents tpDetalleDeProductos As System.Windows.Forms.TabPage
    Friend WithEvents tpVerificarInformacion As System.Windows.Forms.TabPage
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtVerde As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbSaldo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbTotalPagado As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbTotalACobrar As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tbImpuestosT As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbOtros As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbImpuestosR As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbDescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents Secuencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Producto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrecioUnitario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImporteExcento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbCaja As System.Windows.Forms.TextBox
End Class
