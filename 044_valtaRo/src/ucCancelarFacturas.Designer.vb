Partial Class ucCancelarFacturas
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCancelarFacturas))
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbMonedaVenta = New System.Windows.Forms.TextBox()
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbRegimen = New System.Windows.Forms.TextBox()
        Me.tbRFC = New System.Windows.Forms.TextBox()
        Me.tbPersonaFoM = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chbIncluirFechas = New System.Windows.Forms.CheckBox()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlPaginacion = New System.Windows.Forms.Panel()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbCajas = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chbSeleccionarCaja = New System.Windows.Forms.CheckBox()
        Me.tbIdVentaD = New System.Windows.Forms.TextBox()
        Me.tbIdVentaE = New System.Windows.Forms.TextBox()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.cmbAlmacenes = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbtnTodos = New System.Windows.Forms.RadioButton()
        Me.rbtnOtro = New System.Windows.Forms.RadioButton()
        Me.rbtnLocal = New System.Windows.Forms.RadioButton()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbEmpresa = New System.Windows.Forms.TextBox()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbNombreDelCliente = New System.Windows.Forms.TextBox()
        Me.btnBuscarCliente = New System.Windows.Forms.Button()
        Me.scVentasAyA = New System.Windows.Forms.SplitContainer()
        Me.lblVentas = New System.Windows.Forms.Label()
        Me.dgvVentas = New System.Windows.Forms.DataGridView()
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOperacion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCreditoCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMetodoDePago = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvFormaDePago = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvCliente = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvReceptorRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteVentaMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdFacturaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSerieFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNumeroFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCancelada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvCancelarFactura = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvReimprimirFactura = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvVerPagos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblAbonos = New System.Windows.Forms.Label()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.gdpIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpIdAbonoE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpOrigen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpFechaDeCobro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpTotalACobrar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpTotalACobrarMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpMontoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpFechaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpPagadoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpCambioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpIdFacturaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpSFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpNFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpVersionCFDI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpCancelarFactura = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.gdpReimprimirFactura = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1.SuspendLayout()
        Me.pnlMoneda.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlPaginacion.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.scVentasAyA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scVentasAyA.Panel1.SuspendLayout()
        Me.scVentasAyA.Panel2.SuspendLayout()
        Me.scVentasAyA.SuspendLayout()
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbMonedaVenta)
        Me.Panel1.Controls.Add(Me.pnlMoneda)
        Me.Panel1.Controls.Add(Me.tbRegimen)
        Me.Panel1.Controls.Add(Me.tbRFC)
        Me.Panel1.Controls.Add(Me.tbPersonaFoM)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.pnlPaginacion)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.tbIdVentaD)
        Me.Panel1.Controls.Add(Me.tbIdVentaE)
        Me.Panel1.Controls.Add(Me.lblAlmacen)
        Me.Panel1.Controls.Add(Me.cmbAlmacenes)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.btnBuscar)
        Me.Panel1.Controls.Add(Me.tbEmpresa)
        Me.Panel1.Controls.Add(Me.tbCliente)
        Me.Panel1.Controls.Add(Me.tbNombreDelCliente)
        Me.Panel1.Controls.Add(Me.btnBuscarCliente)
        Me.Panel1.Location = New System.Drawing.Point(5, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(799, 110)
        Me.Panel1.TabIndex = 10
        '
        'tbMonedaVenta
        '
        Me.tbMonedaVenta.BackColor = System.Drawing.Color.Yellow
        Me.tbMonedaVenta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMonedaVenta.Enabled = False
        Me.tbMonedaVenta.Location = New System.Drawing.Point(408, 6)
        Me.tbMonedaVenta.Name = "tbMonedaVenta"
        Me.tbMonedaVenta.ReadOnly = True
        Me.tbMonedaVenta.Size = New System.Drawing.Size(20, 20)
        Me.tbMonedaVenta.TabIndex = 19
        Me.tbMonedaVenta.TabStop = False
        Me.tbMonedaVenta.Visible = False
        '
        'pnlMoneda
        '
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Controls.Add(Me.Label7)
        Me.pnlMoneda.Location = New System.Drawing.Point(709, 3)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(86, 52)
        Me.pnlMoneda.TabIndex = 18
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
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, gv_UUID)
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
        Me.cmbMoneda.Size = New System.Drawing.Size(78, gv_UUID)
        Me.cmbMoneda.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 28)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Moneda Nacional"
        '
        'tbRegimen
        '
        Me.tbRegimen.BackColor = System.Drawing.Color.Yellow
        Me.tbRegimen.Location = New System.Drawing.Point(231, 54)
        Me.tbRegimen.Name = "tbRegimen"
        Me.tbRegimen.ReadOnly = True
        Me.tbRegimen.Size = New System.Drawing.Size(34, 20)
        Me.tbRegimen.TabIndex = 11
        Me.tbRegimen.TabStop = False
        Me.tbRegimen.Visible = False
        '
        'tbRFC
        '
        Me.tbRFC.BackColor = System.Drawing.Color.Yellow
        Me.tbRFC.Location = New System.Drawing.Point(194, 54)
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.ReadOnly = True
        Me.tbRFC.Size = New System.Drawing.Size(34, 20)
        Me.tbRFC.TabIndex = 10
        Me.tbRFC.TabStop = False
        Me.tbRFC.Visible = False
        '
        'tbPersonaFoM
        '
        Me.tbPersonaFoM.BackColor = System.Drawing.Color.Yellow
        Me.tbPersonaFoM.Location = New System.Drawing.Point(157, 54)
        Me.tbPersonaFoM.Name = "tbPersonaFoM"
        Me.tbPersonaFoM.ReadOnly = True
        Me.tbPersonaFoM.Size = New System.Drawing.Size(34, 20)
        Me.tbPersonaFoM.TabIndex = 9
        Me.tbPersonaFoM.TabStop = False
        Me.tbPersonaFoM.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Fechas"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.chbIncluirFechas)
        Me.Panel5.Controls.Add(Me.dtpFechaDesde)
        Me.Panel5.Controls.Add(Me.dtpFechaHasta)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Location = New System.Drawing.Point(67, 76)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(309, 30)
        Me.Panel5.TabIndex = 13
        '
        'chbIncluirFechas
        '
        Me.chbIncluirFechas.AutoSize = True
        Me.chbIncluirFechas.Location = New System.Drawing.Point(3, 7)
        Me.chbIncluirFechas.Name = "chbIncluirFechas"
        Me.chbIncluirFechas.Size = New System.Drawing.Size(15, 14)
        Me.chbIncluirFechas.TabIndex = 0
        Me.chbIncluirFechas.UseVisualStyleBackColor = True
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Enabled = False
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(60, 4)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaDesde.TabIndex = 2
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Enabled = False
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(203, 4)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaHasta.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(165, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Hasta"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Desde"
        '
        'pnlPaginacion
        '
        Me.pnlPaginacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPaginacion.Controls.Add(Me.tbPaginas)
        Me.pnlPaginacion.Controls.Add(Me.btnAtras)
        Me.pnlPaginacion.Controls.Add(Me.tbPagina)
        Me.pnlPaginacion.Controls.Add(Me.Label2)
        Me.pnlPaginacion.Controls.Add(Me.btnFinal)
        Me.pnlPaginacion.Controls.Add(Me.btnInicio)
        Me.pnlPaginacion.Controls.Add(Me.btnAdelante)
        Me.pnlPaginacion.Location = New System.Drawing.Point(379, 76)
        Me.pnlPaginacion.Name = "pnlPaginacion"
        Me.pnlPaginacion.Size = New System.Drawing.Size(227, 30)
        Me.pnlPaginacion.TabIndex = 15
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(122, 4)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 20)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(gv_VerAbonos, 1)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(gv_CancelarFactura, gv_VerAbonos)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(50, 4)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 20)
        Me.tbPagina.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(100, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(193, 1)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(gv_CancelarFactura, gv_VerAbonos)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(2, 1)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(gv_CancelarFactura, gv_VerAbonos)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(171, 1)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(gv_CancelarFactura, gv_VerAbonos)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbCajas)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.chbSeleccionarCaja)
        Me.Panel3.Location = New System.Drawing.Point(609, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(97, 49)
        Me.Panel3.TabIndex = 16
        '
        'cmbCajas
        '
        Me.cmbCajas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCajas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCajas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCajas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCajas.FormattingEnabled = True
        Me.cmbCajas.Location = New System.Drawing.Point(36, gv_UUID)
        Me.cmbCajas.Name = "cmbCajas"
        Me.cmbCajas.Size = New System.Drawing.Size(56, gv_CancelarFactura)
        Me.cmbCajas.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, gv_Columnas)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Caja"
        '
        'chbSeleccionarCaja
        '
        Me.chbSeleccionarCaja.AutoSize = True
        Me.chbSeleccionarCaja.Location = New System.Drawing.Point(3, 3)
        Me.chbSeleccionarCaja.Name = "chbSeleccionarCaja"
        Me.chbSeleccionarCaja.Size = New System.Drawing.Size(82, 17)
        Me.chbSeleccionarCaja.TabIndex = 0
        Me.chbSeleccionarCaja.Text = "Seleccionar"
        Me.chbSeleccionarCaja.UseVisualStyleBackColor = True
        '
        'tbIdVentaD
        '
        Me.tbIdVentaD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdVentaD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdVentaD.Enabled = False
        Me.tbIdVentaD.Location = New System.Drawing.Point(325, 5)
        Me.tbIdVentaD.Name = "tbIdVentaD"
        Me.tbIdVentaD.ReadOnly = True
        Me.tbIdVentaD.Size = New System.Drawing.Size(20, 20)
        Me.tbIdVentaD.TabIndex = 3
        Me.tbIdVentaD.TabStop = False
        Me.tbIdVentaD.Visible = False
        '
        'tbIdVentaE
        '
        Me.tbIdVentaE.BackColor = System.Drawing.Color.Yellow
        Me.tbIdVentaE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdVentaE.Enabled = False
        Me.tbIdVentaE.Location = New System.Drawing.Point(302, 5)
        Me.tbIdVentaE.Name = "tbIdVentaE"
        Me.tbIdVentaE.ReadOnly = True
        Me.tbIdVentaE.Size = New System.Drawing.Size(20, 20)
        Me.tbIdVentaE.TabIndex = 2
        Me.tbIdVentaE.TabStop = False
        Me.tbIdVentaE.Visible = False
        '
        'lblAlmacen
        '
        Me.lblAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlmacen.Location = New System.Drawing.Point(3, 3)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(53, gv_CancelarFactura)
        Me.lblAlmacen.TabIndex = 0
        Me.lblAlmacen.Text = "Almacen"
        Me.lblAlmacen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbAlmacenes
        '
        Me.cmbAlmacenes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmacenes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmacenes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacenes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAlmacenes.FormattingEnabled = True
        Me.cmbAlmacenes.Location = New System.Drawing.Point(66, 29)
        Me.cmbAlmacenes.Name = "cmbAlmacenes"
        Me.cmbAlmacenes.Size = New System.Drawing.Size(540, gv_CancelarFactura)
        Me.cmbAlmacenes.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rbtnTodos)
        Me.Panel2.Controls.Add(Me.rbtnOtro)
        Me.Panel2.Controls.Add(Me.rbtnLocal)
        Me.Panel2.Location = New System.Drawing.Point(66, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(192, gv_CancelarFactura)
        Me.Panel2.TabIndex = 1
        '
        'rbtnTodos
        '
        Me.rbtnTodos.AutoSize = True
        Me.rbtnTodos.Location = New System.Drawing.Point(132, 3)
        Me.rbtnTodos.Name = "rbtnTodos"
        Me.rbtnTodos.Size = New System.Drawing.Size(55, 17)
        Me.rbtnTodos.TabIndex = 2
        Me.rbtnTodos.TabStop = True
        Me.rbtnTodos.Text = "Todos"
        Me.rbtnTodos.UseVisualStyleBackColor = True
        '
        'rbtnOtro
        '
        Me.rbtnOtro.AutoSize = True
        Me.rbtnOtro.Location = New System.Drawing.Point(72, 3)
        Me.rbtnOtro.Name = "rbtnOtro"
        Me.rbtnOtro.Size = New System.Drawing.Size(45, 17)
        Me.rbtnOtro.TabIndex = 1
        Me.rbtnOtro.TabStop = True
        Me.rbtnOtro.Text = "Otro"
        Me.rbtnOtro.UseVisualStyleBackColor = True
        '
        'rbtnLocal
        '
        Me.rbtnLocal.AutoSize = True
        Me.rbtnLocal.Location = New System.Drawing.Point(3, 3)
        Me.rbtnLocal.Name = "rbtnLocal"
        Me.rbtnLocal.Size = New System.Drawing.Size(51, 17)
        Me.rbtnLocal.TabIndex = 0
        Me.rbtnLocal.TabStop = True
        Me.rbtnLocal.Text = "Local"
        Me.rbtnLocal.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(708, 56)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(87, 50)
        Me.btnBuscar.TabIndex = 0
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbEmpresa
        '
        Me.tbEmpresa.BackColor = System.Drawing.Color.Yellow
        Me.tbEmpresa.Location = New System.Drawing.Point(117, 54)
        Me.tbEmpresa.Name = "tbEmpresa"
        Me.tbEmpresa.ReadOnly = True
        Me.tbEmpresa.Size = New System.Drawing.Size(34, 20)
        Me.tbEmpresa.TabIndex = 8
        Me.tbEmpresa.TabStop = False
        Me.tbEmpresa.Visible = False
        '
        'tbCliente
        '
        Me.tbCliente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbCliente.Location = New System.Drawing.Point(66, 54)
        Me.tbCliente.MaxLength = 7
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(48, 20)
        Me.tbCliente.TabIndex = 7
        '
        'tbNombreDelCliente
        '
        Me.tbNombreDelCliente.BackColor = System.Drawing.SystemColors.Window
        Me.tbNombreDelCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreDelCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbNombreDelCliente.Location = New System.Drawing.Point(117, 54)
        Me.tbNombreDelCliente.MaxLength = 254
        Me.tbNombreDelCliente.Name = "tbNombreDelCliente"
        Me.tbNombreDelCliente.ReadOnly = True
        Me.tbNombreDelCliente.Size = New System.Drawing.Size(489, 20)
        Me.tbNombreDelCliente.TabIndex = 6
        Me.tbNombreDelCliente.TabStop = False
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscarCliente.Location = New System.Drawing.Point(3, 53)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(53, gv_Cancelada)
        Me.btnBuscarCliente.TabIndex = 5
        Me.btnBuscarCliente.Text = "Cliente"
        Me.btnBuscarCliente.UseVisualStyleBackColor = False
        '
        'scVentasAyA
        '
        Me.scVentasAyA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scVentasAyA.Location = New System.Drawing.Point(5, 120)
        Me.scVentasAyA.Name = "scVentasAyA"
        Me.scVentasAyA.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scVentasAyA.Panel1
        '
        Me.scVentasAyA.Panel1.Controls.Add(Me.lblVentas)
        Me.scVentasAyA.Panel1.Controls.Add(Me.dgvVentas)
        '
        'scVentasAyA.Panel2
        '
        Me.scVentasAyA.Panel2.Controls.Add(Me.lblAbonos)
        Me.scVentasAyA.Panel2.Controls.Add(Me.dgvPagos)
        Me.scVentasAyA.Size = New System.Drawing.Size(809, 421)
        Me.scVentasAyA.SplitterDistance = 203
        Me.scVentasAyA.SplitterWidth = 6
        Me.scVentasAyA.TabIndex = 11
        '
        'lblVentas
        '
        Me.lblVentas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVentas.BackColor = System.Drawing.Color.Gold
        Me.lblVentas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentas.Location = New System.Drawing.Point(0, 0)
        Me.lblVentas.Name = "lblVentas"
        Me.lblVentas.Size = New System.Drawing.Size(809, gv_CancelarFactura)
        Me.lblVentas.TabIndex = 2
        Me.lblVentas.Text = "VENTAS FACTURADAS"
        Me.lblVentas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvVentas
        '
        Me.dgvVentas.AllowUserToAddRows = False
        Me.dgvVentas.AllowUserToDeleteRows = False
        Me.dgvVentas.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvVentas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvVentas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvVentas.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvVentas.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVentas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvVentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVentas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdVentaE, Me.dgvAlmacen, Me.dgvCaja, Me.dgvOperacion, Me.dgvCredito, Me.dgvCreditoCliente, Me.dgvFecha, Me.dgvHora, Me.dgvMoneda, Me.dgvTipoCambio, Me.dgvMetodoDePago, Me.dgvFormaDePago, Me.dgvCliente, Me.dgvNombre, Me.dgvReceptorRFC, Me.dgvImporteVenta, Me.dgvImporteVentaMN, Me.IdFacturaE, Me.dgvSerieFactura, Me.dgvNumeroFactura, Me.dgvVersion, Me.dgvUUID, Me.dgvCancelada, Me.dgvCancelarFactura, Me.dgvReimprimirFactura, Me.dgvVerPagos})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvVentas.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvVentas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVentas.Location = New System.Drawing.Point(0, gv_VerAbonos)
        Me.dgvVentas.MultiSelect = False
        Me.dgvVentas.Name = "dgvVentas"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVentas.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvVentas.RowHeadersWidth = 51
        Me.dgvVentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVentas.Size = New System.Drawing.Size(809, 174)
        Me.dgvVentas.TabIndex = 0
        '
        'dgvIdVentaE
        '
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.MinimumWidth = 6
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        Me.dgvIdVentaE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdVentaE.Visible = False
        Me.dgvIdVentaE.Width = 125
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.MinimumWidth = 6
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 73
        '
        'dgvCaja
        '
        Me.dgvCaja.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvCaja.HeaderText = "Caja"
        Me.dgvCaja.MinimumWidth = 6
        Me.dgvCaja.Name = "dgvCaja"
        Me.dgvCaja.ReadOnly = True
        Me.dgvCaja.Width = 53
        '
        'dgvOperacion
        '
        Me.dgvOperacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvOperacion.HeaderText = "Operacion"
        Me.dgvOperacion.MinimumWidth = 6
        Me.dgvOperacion.Name = "dgvOperacion"
        Me.dgvOperacion.ReadOnly = True
        Me.dgvOperacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOperacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvOperacion.Width = 81
        '
        'dgvCredito
        '
        Me.dgvCredito.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvCredito.HeaderText = "Credito"
        Me.dgvCredito.MinimumWidth = 6
        Me.dgvCredito.Name = "dgvCredito"
        Me.dgvCredito.ReadOnly = True
        Me.dgvCredito.Visible = False
        '
        'dgvCreditoCliente
        '
        Me.dgvCreditoCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvCreditoCliente.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCreditoCliente.HeaderText = "Credito Cliente"
        Me.dgvCreditoCliente.MinimumWidth = 6
        Me.dgvCreditoCliente.Name = "dgvCreditoCliente"
        Me.dgvCreditoCliente.ReadOnly = True
        Me.dgvCreditoCliente.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgvFecha
        '
        Me.dgvFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.MinimumWidth = 6
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ToolTipText = "Fecha de venta"
        Me.dgvFecha.Width = 62
        '
        'dgvHora
        '
        Me.dgvHora.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "T"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgvHora.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvHora.HeaderText = "Hora"
        Me.dgvHora.MaxInputLength = 17
        Me.dgvHora.MinimumWidth = 6
        Me.dgvHora.Name = "dgvHora"
        Me.dgvHora.ReadOnly = True
        Me.dgvHora.ToolTipText = "Hora de venta"
        Me.dgvHora.Width = 55
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.MinimumWidth = 6
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 125
        '
        'dgvTipoCambio
        '
        Me.dgvTipoCambio.HeaderText = "TipoCambio"
        Me.dgvTipoCambio.MinimumWidth = 6
        Me.dgvTipoCambio.Name = "dgvTipoCambio"
        Me.dgvTipoCambio.ReadOnly = True
        Me.dgvTipoCambio.Width = 125
        '
        'dgvMetodoDePago
        '
        Me.dgvMetodoDePago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvMetodoDePago.HeaderText = "M.D.P."
        Me.dgvMetodoDePago.MinimumWidth = 6
        Me.dgvMetodoDePago.Name = "dgvMetodoDePago"
        Me.dgvMetodoDePago.ReadOnly = True
        Me.dgvMetodoDePago.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMetodoDePago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvMetodoDePago.Width = 65
        '
        'dgvFormaDePago
        '
        Me.dgvFormaDePago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvFormaDePago.HeaderText = "F.D.P."
        Me.dgvFormaDePago.MinimumWidth = 6
        Me.dgvFormaDePago.Name = "dgvFormaDePago"
        Me.dgvFormaDePago.ReadOnly = True
        Me.dgvFormaDePago.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFormaDePago.Width = 43
        '
        'dgvCliente
        '
        Me.dgvCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "N0"
        Me.dgvCliente.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvCliente.HeaderText = "Cliente"
        Me.dgvCliente.MinimumWidth = 6
        Me.dgvCliente.Name = "dgvCliente"
        Me.dgvCliente.ReadOnly = True
        Me.dgvCliente.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCliente.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvCliente.ToolTipText = "Numero de cliente"
        Me.dgvCliente.Width = 64
        '
        'dgvNombre
        '
        Me.dgvNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvNombre.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvNombre.HeaderText = "Nombre"
        Me.dgvNombre.MinimumWidth = 6
        Me.dgvNombre.Name = "dgvNombre"
        Me.dgvNombre.ReadOnly = True
        Me.dgvNombre.ToolTipText = "Nombre del cliente"
        Me.dgvNombre.Width = 69
        '
        'dgvReceptorRFC
        '
        Me.dgvReceptorRFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvReceptorRFC.HeaderText = "RFC"
        Me.dgvReceptorRFC.MinimumWidth = 6
        Me.dgvReceptorRFC.Name = "dgvReceptorRFC"
        Me.dgvReceptorRFC.ReadOnly = True
        Me.dgvReceptorRFC.Width = 53
        '
        'dgvImporteVenta
        '
        Me.dgvImporteVenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvImporteVenta.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvImporteVenta.HeaderText = "ImporteVenta"
        Me.dgvImporteVenta.MaxInputLength = 17
        Me.dgvImporteVenta.MinimumWidth = 6
        Me.dgvImporteVenta.Name = "dgvImporteVenta"
        Me.dgvImporteVenta.ReadOnly = True
        Me.dgvImporteVenta.Width = 95
        '
        'dgvImporteVentaMN
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgvImporteVentaMN.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvImporteVentaMN.HeaderText = "ImporteVentaMN"
        Me.dgvImporteVentaMN.MinimumWidth = 6
        Me.dgvImporteVentaMN.Name = "dgvImporteVentaMN"
        Me.dgvImporteVentaMN.ReadOnly = True
        Me.dgvImporteVentaMN.Width = 125
        '
        'IdFacturaE
        '
        Me.IdFacturaE.HeaderText = "IdFacturaE"
        Me.IdFacturaE.Name = "IdFacturaE"
        Me.IdFacturaE.ReadOnly = True
        '
        'dgvSerieFactura
        '
        Me.dgvSerieFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvSerieFactura.HeaderText = "Serie"
        Me.dgvSerieFactura.MinimumWidth = 6
        Me.dgvSerieFactura.Name = "dgvSerieFactura"
        Me.dgvSerieFactura.ReadOnly = True
        Me.dgvSerieFactura.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSerieFactura.ToolTipText = "Serie"
        Me.dgvSerieFactura.Width = 56
        '
        'dgvNumeroFactura
        '
        Me.dgvNumeroFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle11.Format = "9999999"
        DataGridViewCellStyle11.NullValue = "0"
        Me.dgvNumeroFactura.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvNumeroFactura.HeaderText = "Factura"
        Me.dgvNumeroFactura.MinimumWidth = 6
        Me.dgvNumeroFactura.Name = "dgvNumeroFactura"
        Me.dgvNumeroFactura.ReadOnly = True
        Me.dgvNumeroFactura.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNumeroFactura.Width = 68
        '
        'dgvVersion
        '
        Me.dgvVersion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvVersion.HeaderText = "Version"
        Me.dgvVersion.MinimumWidth = 6
        Me.dgvVersion.Name = "dgvVersion"
        Me.dgvVersion.ReadOnly = True
        Me.dgvVersion.Width = 67
        '
        'dgvUUID
        '
        Me.dgvUUID.HeaderText = "UUID"
        Me.dgvUUID.Name = "dgvUUID"
        Me.dgvUUID.ReadOnly = True
        '
        'dgvCancelada
        '
        Me.dgvCancelada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvCancelada.HeaderText = "Cancelada"
        Me.dgvCancelada.MinimumWidth = 6
        Me.dgvCancelada.Name = "dgvCancelada"
        Me.dgvCancelada.ReadOnly = True
        Me.dgvCancelada.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCancelada.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvCancelada.Width = 83
        '
        'dgvCancelarFactura
        '
        Me.dgvCancelarFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvCancelarFactura.HeaderText = "Factura"
        Me.dgvCancelarFactura.MinimumWidth = 6
        Me.dgvCancelarFactura.Name = "dgvCancelarFactura"
        Me.dgvCancelarFactura.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCancelarFactura.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvCancelarFactura.Width = 68
        '
        'dgvReimprimirFactura
        '
        Me.dgvReimprimirFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvReimprimirFactura.HeaderText = "Factura"
        Me.dgvReimprimirFactura.Name = "dgvReimprimirFactura"
        Me.dgvReimprimirFactura.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReimprimirFactura.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvReimprimirFactura.Width = 68
        '
        'dgvVerPagos
        '
        Me.dgvVerPagos.HeaderText = "Ver"
        Me.dgvVerPagos.Name = "dgvVerPagos"
        Me.dgvVerPagos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVerPagos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'lblAbonos
        '
        Me.lblAbonos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbonos.BackColor = System.Drawing.Color.Gold
        Me.lblAbonos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAbonos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbonos.Location = New System.Drawing.Point(0, 0)
        Me.lblAbonos.Name = "lblAbonos"
        Me.lblAbonos.Size = New System.Drawing.Size(809, gv_CancelarFactura)
        Me.lblAbonos.TabIndex = 2
        Me.lblAbonos.Text = "ABONOS FACTURADOS"
        Me.lblAbonos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvPagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPagos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPagos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPagos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gdpIdVentaE, Me.gdpIdAbonoE, Me.gdpOrigen, Me.gdpFechaDeCobro, Me.gdpTotalACobrar, Me.gdpTotalACobrarMN, Me.gdpMonto, Me.gdpMontoMN, Me.gdpFechaPago, Me.gdpPagado, Me.gdpPagadoMN, Me.gdpCambio, Me.gdpCambioMN, Me.gdpIdFacturaE, Me.gdpSFactura, Me.gdpNFactura, Me.gdpVersionCFDI, Me.gdpUUID, Me.gdpCancelarFactura, Me.gdpReimprimirFactura})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPagos.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvPagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPagos.Location = New System.Drawing.Point(0, gv_Columnas)
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPagos.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvPagos.RowHeadersWidth = 51
        Me.dgvPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagos.Size = New System.Drawing.Size(809, 175)
        Me.dgvPagos.TabIndex = 0
        '
        'gdpIdVentaE
        '
        Me.gdpIdVentaE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.gdpIdVentaE.HeaderText = "IdVentaE"
        Me.gdpIdVentaE.MinimumWidth = 6
        Me.gdpIdVentaE.Name = "gdpIdVentaE"
        Me.gdpIdVentaE.ReadOnly = True
        Me.gdpIdVentaE.Visible = False
        Me.gdpIdVentaE.Width = 76
        '
        'gdpIdAbonoE
        '
        Me.gdpIdAbonoE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle16.NullValue = "0"
        Me.gdpIdAbonoE.DefaultCellStyle = DataGridViewCellStyle16
        Me.gdpIdAbonoE.HeaderText = "IdAbonoE"
        Me.gdpIdAbonoE.MinimumWidth = 6
        Me.gdpIdAbonoE.Name = "gdpIdAbonoE"
        Me.gdpIdAbonoE.ReadOnly = True
        Me.gdpIdAbonoE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gdpIdAbonoE.Width = 79
        '
        'gdpOrigen
        '
        Me.gdpOrigen.HeaderText = "Origen"
        Me.gdpOrigen.Name = "gdpOrigen"
        Me.gdpOrigen.ReadOnly = True
        '
        'gdpFechaDeCobro
        '
        Me.gdpFechaDeCobro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle17.Format = "d"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.gdpFechaDeCobro.DefaultCellStyle = DataGridViewCellStyle17
        Me.gdpFechaDeCobro.HeaderText = "Fecha de cobro"
        Me.gdpFechaDeCobro.MinimumWidth = 6
        Me.gdpFechaDeCobro.Name = "gdpFechaDeCobro"
        Me.gdpFechaDeCobro.ReadOnly = True
        Me.gdpFechaDeCobro.Width = 74
        '
        'gdpTotalACobrar
        '
        Me.gdpTotalACobrar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.gdpTotalACobrar.DefaultCellStyle = DataGridViewCellStyle18
        Me.gdpTotalACobrar.HeaderText = "Total a cobrar"
        Me.gdpTotalACobrar.MinimumWidth = 6
        Me.gdpTotalACobrar.Name = "gdpTotalACobrar"
        Me.gdpTotalACobrar.ReadOnly = True
        Me.gdpTotalACobrar.Width = 90
        '
        'gdpTotalACobrarMN
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.gdpTotalACobrarMN.DefaultCellStyle = DataGridViewCellStyle19
        Me.gdpTotalACobrarMN.HeaderText = "Total a cobrar MN"
        Me.gdpTotalACobrarMN.MinimumWidth = 6
        Me.gdpTotalACobrarMN.Name = "gdpTotalACobrarMN"
        Me.gdpTotalACobrarMN.ReadOnly = True
        Me.gdpTotalACobrarMN.Width = 125
        '
        'gdpMonto
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "n2"
        DataGridViewCellStyle20.NullValue = "0"
        Me.gdpMonto.DefaultCellStyle = DataGridViewCellStyle20
        Me.gdpMonto.HeaderText = "Monto"
        Me.gdpMonto.MinimumWidth = 6
        Me.gdpMonto.Name = "gdpMonto"
        Me.gdpMonto.ReadOnly = True
        Me.gdpMonto.Width = 125
        '
        'gdpMontoMN
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = "0"
        Me.gdpMontoMN.DefaultCellStyle = DataGridViewCellStyle21
        Me.gdpMontoMN.HeaderText = "Monto MN"
        Me.gdpMontoMN.MinimumWidth = 6
        Me.gdpMontoMN.Name = "gdpMontoMN"
        Me.gdpMontoMN.ReadOnly = True
        Me.gdpMontoMN.Width = 125
        '
        'gdpFechaPago
        '
        DataGridViewCellStyle22.Format = "yyyy-MM-dd"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.gdpFechaPago.DefaultCellStyle = DataGridViewCellStyle22
        Me.gdpFechaPago.HeaderText = "Fecha programada"
        Me.gdpFechaPago.MinimumWidth = 6
        Me.gdpFechaPago.Name = "gdpFechaPago"
        Me.gdpFechaPago.ReadOnly = True
        Me.gdpFechaPago.Width = 125
        '
        'gdpPagado
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = "0"
        Me.gdpPagado.DefaultCellStyle = DataGridViewCellStyle23
        Me.gdpPagado.HeaderText = "Pagado"
        Me.gdpPagado.MinimumWidth = 6
        Me.gdpPagado.Name = "gdpPagado"
        Me.gdpPagado.ReadOnly = True
        Me.gdpPagado.Width = 125
        '
        'gdpPagadoMN
        '
        Me.gdpPagadoMN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = "0"
        Me.gdpPagadoMN.DefaultCellStyle = DataGridViewCellStyle24
        Me.gdpPagadoMN.HeaderText = "Pagado MN"
        Me.gdpPagadoMN.MinimumWidth = 6
        Me.gdpPagadoMN.Name = "gdpPagadoMN"
        Me.gdpPagadoMN.ReadOnly = True
        Me.gdpPagadoMN.Width = 82
        '
        'gdpCambio
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N2"
        DataGridViewCellStyle25.NullValue = "0"
        Me.gdpCambio.DefaultCellStyle = DataGridViewCellStyle25
        Me.gdpCambio.HeaderText = "Cambio"
        Me.gdpCambio.MinimumWidth = 6
        Me.gdpCambio.Name = "gdpCambio"
        Me.gdpCambio.ReadOnly = True
        Me.gdpCambio.Width = 125
        '
        'gdpCambioMN
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N2"
        DataGridViewCellStyle26.NullValue = "0"
        Me.gdpCambioMN.DefaultCellStyle = DataGridViewCellStyle26
        Me.gdpCambioMN.HeaderText = "Cambio MN"
        Me.gdpCambioMN.MinimumWidth = 6
        Me.gdpCambioMN.Name = "gdpCambioMN"
        Me.gdpCambioMN.ReadOnly = True
        Me.gdpCambioMN.Width = 125
        '
        'gdpIdFacturaE
        '
        Me.gdpIdFacturaE.HeaderText = "IdFacturaE"
        Me.gdpIdFacturaE.Name = "gdpIdFacturaE"
        Me.gdpIdFacturaE.ReadOnly = True
        '
        'gdpSFactura
        '
        Me.gdpSFactura.HeaderText = "Serie factura"
        Me.gdpSFactura.Name = "gdpSFactura"
        Me.gdpSFactura.ReadOnly = True
        '
        'gdpNFactura
        '
        Me.gdpNFactura.HeaderText = "Folio factura"
        Me.gdpNFactura.Name = "gdpNFactura"
        Me.gdpNFactura.ReadOnly = True
        '
        'gdpVersionCFDI
        '
        Me.gdpVersionCFDI.HeaderText = "Version"
        Me.gdpVersionCFDI.Name = "gdpVersionCFDI"
        Me.gdpVersionCFDI.ReadOnly = True
        '
        'gdpUUID
        '
        Me.gdpUUID.HeaderText = "UUID"
        Me.gdpUUID.Name = "gdpUUID"
        Me.gdpUUID.ReadOnly = True
        '
        'gdpCancelarFactura
        '
        Me.gdpCancelarFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.gdpCancelarFactura.HeaderText = "Factura"
        Me.gdpCancelarFactura.Name = "gdpCancelarFactura"
        Me.gdpCancelarFactura.ReadOnly = True
        Me.gdpCancelarFactura.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gdpCancelarFactura.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.gdpCancelarFactura.Width = 68
        '
        'gdpReimprimirFactura
        '
        Me.gdpReimprimirFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.gdpReimprimirFactura.HeaderText = "Factura"
        Me.gdpReimprimirFactura.Name = "gdpReimprimirFactura"
        Me.gdpReimprimirFactura.ReadOnly = True
        Me.gdpReimprimirFactura.Width = 49
        '
        'ucCancelarFacturas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.scVentasAyA)
        Me.Name = "ucCancelarFacturas"
        Me.Size = New System.Drawing.Size(819, 544)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlPaginacion.ResumeLayout(False)
        Me.pnlPaginacion.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.scVentasAyA.Panel1.ResumeLayout(False)
        Me.scVentasAyA.Panel2.ResumeLayout(False)
        CType(Me.scVentasAyA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scVentasAyA.ResumeLayout(False)
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
