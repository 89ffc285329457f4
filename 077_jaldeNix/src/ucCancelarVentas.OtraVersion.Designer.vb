Partial Class ucCancelarVentas
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCancelarVentas))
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
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbFacturadas = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvVentas = New System.Windows.Forms.DataGridView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgvArticulos = New System.Windows.Forms.DataGridView()
        Me.dgvDIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDIdVentad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDProducto = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvDDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDCantidadDevuelta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDPrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDPrecioUnitarioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDImporteDeVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDImporteVentaMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvListaDePrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.gdpIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdpIdAbonoE = New System.Windows.Forms.DataGridViewButtonColumn()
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
        Me.dgvSerieFactura = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvNumeroFactura = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCancelada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvVerArticulos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvVerPagos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvCancelar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1.SuspendLayout()
        Me.pnlMoneda.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlPaginacion.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Controls.Add(Me.Panel4)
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
        Me.Panel1.TabIndex = 8
        '
        'tbMonedaVenta
        '
        Me.tbMonedaVenta.BackColor = System.Drawing.Color.Yellow
        Me.tbMonedaVenta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMonedaVenta.Enabled = False
        Me.tbMonedaVenta.Location = New System.Drawing.Point(408, 6)
        Me.tbMonedaVenta.Name = "tbMonedaVenta"
        Me.tbMonedaVenta.ReadOnly = True
        Me.tbMonedaVenta.Size = New System.Drawing.Size(gv_Cancelada, gv_Cancelada)
        Me.tbMonedaVenta.TabIndex = gv_version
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
        Me.pnlMoneda.TabIndex = gv_NumeroFactura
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
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, gv_VerArticulos)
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
        Me.cmbMoneda.Size = New System.Drawing.Size(78, gv_VerArticulos)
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
        Me.tbRegimen.Size = New System.Drawing.Size(34, gv_Cancelada)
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
        Me.tbRFC.Size = New System.Drawing.Size(34, gv_Cancelada)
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
        Me.tbPersonaFoM.Size = New System.Drawing.Size(34, gv_Cancelada)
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
        Me.dtpFechaDesde.Size = New System.Drawing.Size(102, gv_Cancelada)
        Me.dtpFechaDesde.TabIndex = 2
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Enabled = False
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(203, 4)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(102, gv_Cancelada)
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
        Me.Label3.Location = New System.Drawing.Point(gv_version, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Desde"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbFacturadas)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Location = New System.Drawing.Point(609, 56)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(97, 50)
        Me.Panel4.TabIndex = gv_SerieFactura
        '
        'cmbFacturadas
        '
        Me.cmbFacturadas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFacturadas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFacturadas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFacturadas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFacturadas.FormattingEnabled = True
        Me.cmbFacturadas.Items.AddRange(New Object() {"Todo", "Si", "No"})
        Me.cmbFacturadas.Location = New System.Drawing.Point(3, gv_VerAbonos)
        Me.cmbFacturadas.Name = "cmbFacturadas"
        Me.cmbFacturadas.Size = New System.Drawing.Size(89, gv_Cancelar)
        Me.cmbFacturadas.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Facturadas"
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
        Me.tbPaginas.Size = New System.Drawing.Size(47, gv_Cancelada)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(25, 1)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(gv_Cancelar, 25)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(50, 4)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, gv_Cancelada)
        Me.tbPagina.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(100, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(gv_version, 13)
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
        Me.btnFinal.Size = New System.Drawing.Size(gv_Cancelar, 25)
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
        Me.btnInicio.Size = New System.Drawing.Size(gv_Cancelar, 25)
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
        Me.btnAdelante.Size = New System.Drawing.Size(gv_Cancelar, 25)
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
        Me.cmbCajas.Location = New System.Drawing.Point(36, gv_VerArticulos)
        Me.cmbCajas.Name = "cmbCajas"
        Me.cmbCajas.Size = New System.Drawing.Size(56, gv_Cancelar)
        Me.cmbCajas.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 26)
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
        Me.chbSeleccionarCaja.Size = New System.Drawing.Size(82, gv_SerieFactura)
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
        Me.tbIdVentaD.Size = New System.Drawing.Size(gv_Cancelada, gv_Cancelada)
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
        Me.tbIdVentaE.Size = New System.Drawing.Size(gv_Cancelada, gv_Cancelada)
        Me.tbIdVentaE.TabIndex = 2
        Me.tbIdVentaE.TabStop = False
        Me.tbIdVentaE.Visible = False
        '
        'lblAlmacen
        '
        Me.lblAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlmacen.Location = New System.Drawing.Point(3, 3)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(53, gv_Cancelar)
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
        Me.cmbAlmacenes.Size = New System.Drawing.Size(540, gv_Cancelar)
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
        Me.Panel2.Size = New System.Drawing.Size(192, gv_Cancelar)
        Me.Panel2.TabIndex = 1
        '
        'rbtnTodos
        '
        Me.rbtnTodos.AutoSize = True
        Me.rbtnTodos.Location = New System.Drawing.Point(132, 3)
        Me.rbtnTodos.Name = "rbtnTodos"
        Me.rbtnTodos.Size = New System.Drawing.Size(55, gv_SerieFactura)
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
        Me.rbtnOtro.Size = New System.Drawing.Size(45, gv_SerieFactura)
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
        Me.rbtnLocal.Size = New System.Drawing.Size(51, gv_SerieFactura)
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
        Me.tbEmpresa.Size = New System.Drawing.Size(34, gv_Cancelada)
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
        Me.tbCliente.Size = New System.Drawing.Size(48, gv_Cancelada)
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
        Me.tbNombreDelCliente.Size = New System.Drawing.Size(489, gv_Cancelada)
        Me.tbNombreDelCliente.TabIndex = 6
        Me.tbNombreDelCliente.TabStop = False
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscarCliente.Location = New System.Drawing.Point(3, 53)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(53, gv_VerAbonos)
        Me.btnBuscarCliente.TabIndex = 5
        Me.btnBuscarCliente.Text = "Cliente"
        Me.btnBuscarCliente.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 120)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvVentas)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(809, 421)
        Me.SplitContainer1.SplitterDistance = 209
        Me.SplitContainer1.TabIndex = 9
        '
        'dgvVentas
        '
        Me.dgvVentas.AllowUserToAddRows = False
        Me.dgvVentas.AllowUserToDeleteRows = False
        Me.dgvVentas.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvVentas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvVentas.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvVentas.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvVentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVentas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdVentaE, Me.dgvAlmacen, Me.dgvCaja, Me.dgvOperacion, Me.dgvCredito, Me.dgvCreditoCliente, Me.dgvFecha, Me.dgvHora, Me.dgvMoneda, Me.dgvTipoCambio, Me.dgvMetodoDePago, Me.dgvFormaDePago, Me.dgvCliente, Me.dgvNombre, Me.dgvReceptorRFC, Me.dgvImporteVenta, Me.dgvImporteVentaMN, Me.dgvSerieFactura, Me.dgvNumeroFactura, Me.dgvVersion, Me.dgvCancelada, Me.dgvVerArticulos, Me.dgvVerPagos, Me.dgvCancelar})
        Me.dgvVentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvVentas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVentas.Location = New System.Drawing.Point(0, 0)
        Me.dgvVentas.Name = "dgvVentas"
        Me.dgvVentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvVentas.Size = New System.Drawing.Size(809, 209)
        Me.dgvVentas.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvArticulos)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvPagos)
        Me.SplitContainer2.Size = New System.Drawing.Size(809, 208)
        Me.SplitContainer2.SplitterDistance = 404
        Me.SplitContainer2.TabIndex = 6
        '
        'dgvArticulos
        '
        Me.dgvArticulos.AllowUserToAddRows = False
        Me.dgvArticulos.AllowUserToDeleteRows = False
        Me.dgvArticulos.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvArticulos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvArticulos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvArticulos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvDIdVentaE, Me.dgvDIdVentad, Me.dgvDClaveProdServ, Me.dgvDProducto, Me.dgvDDescripcion, Me.dgvDCantidad, Me.dgvDCantidadDevuelta, Me.dgvDMoneda, Me.dgvDPrecioUnitario, Me.dgvDPrecioUnitarioMN, Me.dgvDImporteDeVenta, Me.dgvDImporteVentaMN, Me.dgvListaDePrecio, Me.dgvIdCompraE, Me.dgvIdCompraD})
        Me.dgvArticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvArticulos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvArticulos.Location = New System.Drawing.Point(0, 0)
        Me.dgvArticulos.Name = "dgvArticulos"
        Me.dgvArticulos.ReadOnly = True
        Me.dgvArticulos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvArticulos.Size = New System.Drawing.Size(404, 208)
        Me.dgvArticulos.TabIndex = 0
        '
        'dgvDIdVentaE
        '
        Me.dgvDIdVentaE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvDIdVentaE.HeaderText = "IdVentaE"
        Me.dgvDIdVentaE.Name = "dgvDIdVentaE"
        Me.dgvDIdVentaE.ReadOnly = True
        Me.dgvDIdVentaE.Visible = False
        '
        'dgvDIdVentad
        '
        Me.dgvDIdVentad.HeaderText = "IdVentaD"
        Me.dgvDIdVentad.Name = "dgvDIdVentad"
        Me.dgvDIdVentad.ReadOnly = True
        '
        'dgvDClaveProdServ
        '
        Me.dgvDClaveProdServ.HeaderText = "ClaveProdServ"
        Me.dgvDClaveProdServ.Name = "dgvDClaveProdServ"
        Me.dgvDClaveProdServ.ReadOnly = True
        '
        'dgvDProducto
        '
        Me.dgvDProducto.HeaderText = "Producto"
        Me.dgvDProducto.Name = "dgvDProducto"
        Me.dgvDProducto.ReadOnly = True
        '
        'dgvDDescripcion
        '
        Me.dgvDDescripcion.HeaderText = "Descripcion"
        Me.dgvDDescripcion.Name = "dgvDDescripcion"
        Me.dgvDDescripcion.ReadOnly = True
        Me.dgvDDescripcion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDDescripcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvDCantidad
        '
        Me.dgvDCantidad.HeaderText = "Cantidad"
        Me.dgvDCantidad.Name = "dgvDCantidad"
        Me.dgvDCantidad.ReadOnly = True
        Me.dgvDCantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDCantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvDCantidadDevuelta
        '
        Me.dgvDCantidadDevuelta.HeaderText = "Cantidad devuelta"
        Me.dgvDCantidadDevuelta.Name = "dgvDCantidadDevuelta"
        Me.dgvDCantidadDevuelta.ReadOnly = True
        '
        'dgvDMoneda
        '
        Me.dgvDMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvDMoneda.HeaderText = "Moneda"
        Me.dgvDMoneda.Name = "dgvDMoneda"
        Me.dgvDMoneda.ReadOnly = True
        Me.dgvDMoneda.Visible = False
        '
        'dgvDPrecioUnitario
        '
        Me.dgvDPrecioUnitario.HeaderText = "Precio"
        Me.dgvDPrecioUnitario.Name = "dgvDPrecioUnitario"
        Me.dgvDPrecioUnitario.ReadOnly = True
        '
        'dgvDPrecioUnitarioMN
        '
        Me.dgvDPrecioUnitarioMN.HeaderText = "PrecioMN"
        Me.dgvDPrecioUnitarioMN.Name = "dgvDPrecioUnitarioMN"
        Me.dgvDPrecioUnitarioMN.ReadOnly = True
        '
        'dgvDImporteDeVenta
        '
        Me.dgvDImporteDeVenta.HeaderText = "ImporteVenta"
        Me.dgvDImporteDeVenta.Name = "dgvDImporteDeVenta"
        Me.dgvDImporteDeVenta.ReadOnly = True
        '
        'dgvDImporteVentaMN
        '
        Me.dgvDImporteVentaMN.HeaderText = "ImporteVentaMN"
        Me.dgvDImporteVentaMN.Name = "dgvDImporteVentaMN"
        Me.dgvDImporteVentaMN.ReadOnly = True
        '
        'dgvListaDePrecio
        '
        Me.dgvListaDePrecio.HeaderText = "L.D.P."
        Me.dgvListaDePrecio.Name = "dgvListaDePrecio"
        Me.dgvListaDePrecio.ReadOnly = True
        '
        'dgvIdCompraE
        '
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Visible = False
        '
        'dgvIdCompraD
        '
        Me.dgvIdCompraD.HeaderText = "IdCompraD"
        Me.dgvIdCompraD.Name = "dgvIdCompraD"
        Me.dgvIdCompraD.ReadOnly = True
        Me.dgvIdCompraD.Visible = False
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPagos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPagos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gdpIdVentaE, Me.gdpIdAbonoE, Me.gdpFechaDeCobro, Me.gdpTotalACobrar, Me.gdpTotalACobrarMN, Me.gdpMonto, Me.gdpMontoMN, Me.gdpFechaPago, Me.gdpPagado, Me.gdpPagadoMN, Me.gdpCambio, Me.gdpCambioMN})
        Me.dgvPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPagos.Location = New System.Drawing.Point(0, 0)
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.ReadOnly = True
        Me.dgvPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvPagos.Size = New System.Drawing.Size(401, 208)
        Me.dgvPagos.TabIndex = 0
        '
        'gdpIdVentaE
        '
        Me.gdpIdVentaE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.gdpIdVentaE.HeaderText = "IdVentaE"
        Me.gdpIdVentaE.Name = "gdpIdVentaE"
        Me.gdpIdVentaE.ReadOnly = True
        Me.gdpIdVentaE.Visible = False
        '
        'gdpIdAbonoE
        '
        Me.gdpIdAbonoE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = "0"
        Me.gdpIdAbonoE.DefaultCellStyle = DataGridViewCellStyle4
        Me.gdpIdAbonoE.HeaderText = "Abono"
        Me.gdpIdAbonoE.Name = "gdpIdAbonoE"
        Me.gdpIdAbonoE.ReadOnly = True
        Me.gdpIdAbonoE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gdpIdAbonoE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.gdpIdAbonoE.Width = 63
        '
        'gdpFechaDeCobro
        '
        Me.gdpFechaDeCobro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.gdpFechaDeCobro.DefaultCellStyle = DataGridViewCellStyle5
        Me.gdpFechaDeCobro.HeaderText = "Fecha de cobro"
        Me.gdpFechaDeCobro.Name = "gdpFechaDeCobro"
        Me.gdpFechaDeCobro.ReadOnly = True
        Me.gdpFechaDeCobro.Width = 74
        '
        'gdpTotalACobrar
        '
        Me.gdpTotalACobrar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.gdpTotalACobrar.DefaultCellStyle = DataGridViewCellStyle6
        Me.gdpTotalACobrar.HeaderText = "TotalACobrar"
        Me.gdpTotalACobrar.Name = "gdpTotalACobrar"
        Me.gdpTotalACobrar.ReadOnly = True
        Me.gdpTotalACobrar.Width = 94
        '
        'gdpTotalACobrarMN
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.gdpTotalACobrarMN.DefaultCellStyle = DataGridViewCellStyle7
        Me.gdpTotalACobrarMN.HeaderText = "TotalACobrarMN"
        Me.gdpTotalACobrarMN.Name = "gdpTotalACobrarMN"
        Me.gdpTotalACobrarMN.ReadOnly = True
        '
        'gdpMonto
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "n2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.gdpMonto.DefaultCellStyle = DataGridViewCellStyle8
        Me.gdpMonto.HeaderText = "Monto"
        Me.gdpMonto.Name = "gdpMonto"
        Me.gdpMonto.ReadOnly = True
        '
        'gdpMontoMN
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.gdpMontoMN.DefaultCellStyle = DataGridViewCellStyle9
        Me.gdpMontoMN.HeaderText = "MontoMN"
        Me.gdpMontoMN.Name = "gdpMontoMN"
        Me.gdpMontoMN.ReadOnly = True
        '
        'gdpFechaPago
        '
        DataGridViewCellStyle10.Format = "yyyy-MM-dd"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.gdpFechaPago.DefaultCellStyle = DataGridViewCellStyle10
        Me.gdpFechaPago.HeaderText = "FechaPago"
        Me.gdpFechaPago.Name = "gdpFechaPago"
        Me.gdpFechaPago.ReadOnly = True
        '
        'gdpPagado
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.gdpPagado.DefaultCellStyle = DataGridViewCellStyle11
        Me.gdpPagado.HeaderText = "Pagado"
        Me.gdpPagado.Name = "gdpPagado"
        Me.gdpPagado.ReadOnly = True
        '
        'gdpPagadoMN
        '
        Me.gdpPagadoMN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.gdpPagadoMN.DefaultCellStyle = DataGridViewCellStyle12
        Me.gdpPagadoMN.HeaderText = "PagadoMN"
        Me.gdpPagadoMN.Name = "gdpPagadoMN"
        Me.gdpPagadoMN.ReadOnly = True
        Me.gdpPagadoMN.Width = 86
        '
        'gdpCambio
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.gdpCambio.DefaultCellStyle = DataGridViewCellStyle13
        Me.gdpCambio.HeaderText = "Cambio"
        Me.gdpCambio.Name = "gdpCambio"
        Me.gdpCambio.ReadOnly = True
        '
        'gdpCambioMN
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.gdpCambioMN.DefaultCellStyle = DataGridViewCellStyle14
        Me.gdpCambioMN.HeaderText = "CambioMN"
        Me.gdpCambioMN.Name = "gdpCambioMN"
        Me.gdpCambioMN.ReadOnly = True
        '
        'dgvIdVentaE
        '
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        Me.dgvIdVentaE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdVentaE.Visible = False
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 73
        '
        'dgvCaja
        '
        Me.dgvCaja.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvCaja.HeaderText = "Caja"
        Me.dgvCaja.Name = "dgvCaja"
        Me.dgvCaja.ReadOnly = True
        Me.dgvCaja.Width = 53
        '
        'dgvOperacion
        '
        Me.dgvOperacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvOperacion.HeaderText = "Operacion"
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
        Me.dgvCredito.Name = "dgvCredito"
        Me.dgvCredito.ReadOnly = True
        Me.dgvCredito.Visible = False
        Me.dgvCredito.Width = 65
        '
        'dgvCreditoCliente
        '
        Me.dgvCreditoCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvCreditoCliente.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvCreditoCliente.HeaderText = "Credito Cliente"
        Me.dgvCreditoCliente.Name = "dgvCreditoCliente"
        Me.dgvCreditoCliente.ReadOnly = True
        Me.dgvCreditoCliente.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgvFecha
        '
        Me.dgvFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ToolTipText = "Fecha de venta"
        Me.dgvFecha.Width = 62
        '
        'dgvHora
        '
        Me.dgvHora.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "T"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.dgvHora.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvHora.HeaderText = "Hora"
        Me.dgvHora.MaxInputLength = gv_SerieFactura
        Me.dgvHora.Name = "dgvHora"
        Me.dgvHora.ReadOnly = True
        Me.dgvHora.ToolTipText = "Hora de venta"
        Me.dgvHora.Width = 55
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        '
        'dgvTipoCambio
        '
        Me.dgvTipoCambio.HeaderText = "TipoCambio"
        Me.dgvTipoCambio.Name = "dgvTipoCambio"
        Me.dgvTipoCambio.ReadOnly = True
        '
        'dgvMetodoDePago
        '
        Me.dgvMetodoDePago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvMetodoDePago.HeaderText = "M.D.P."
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
        Me.dgvFormaDePago.Name = "dgvFormaDePago"
        Me.dgvFormaDePago.ReadOnly = True
        Me.dgvFormaDePago.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFormaDePago.Width = 43
        '
        'dgvCliente
        '
        Me.dgvCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Format = "N0"
        Me.dgvCliente.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvCliente.HeaderText = "Cliente"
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
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvNombre.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvNombre.HeaderText = "Nombre"
        Me.dgvNombre.Name = "dgvNombre"
        Me.dgvNombre.ReadOnly = True
        Me.dgvNombre.ToolTipText = "Nombre del cliente"
        Me.dgvNombre.Width = 69
        '
        'dgvReceptorRFC
        '
        Me.dgvReceptorRFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvReceptorRFC.HeaderText = "RFC"
        Me.dgvReceptorRFC.Name = "dgvReceptorRFC"
        Me.dgvReceptorRFC.ReadOnly = True
        Me.dgvReceptorRFC.Width = 53
        '
        'dgvImporteVenta
        '
        Me.dgvImporteVenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.dgvImporteVenta.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvImporteVenta.HeaderText = "ImporteVenta"
        Me.dgvImporteVenta.MaxInputLength = gv_SerieFactura
        Me.dgvImporteVenta.Name = "dgvImporteVenta"
        Me.dgvImporteVenta.ReadOnly = True
        Me.dgvImporteVenta.Width = 95
        '
        'dgvImporteVentaMN
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = "0"
        Me.dgvImporteVentaMN.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvImporteVentaMN.HeaderText = "ImporteVentaMN"
        Me.dgvImporteVentaMN.Name = "dgvImporteVentaMN"
        Me.dgvImporteVentaMN.ReadOnly = True
        '
        'dgvSerieFactura
        '
        Me.dgvSerieFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvSerieFactura.HeaderText = "Serie"
        Me.dgvSerieFactura.Name = "dgvSerieFactura"
        Me.dgvSerieFactura.ReadOnly = True
        Me.dgvSerieFactura.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSerieFactura.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvSerieFactura.ToolTipText = "Serie"
        Me.dgvSerieFactura.Width = 56
        '
        'dgvNumeroFactura
        '
        Me.dgvNumeroFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Format = "9999999"
        DataGridViewCellStyle21.NullValue = "0"
        Me.dgvNumeroFactura.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgvNumeroFactura.HeaderText = "Factura"
        Me.dgvNumeroFactura.Name = "dgvNumeroFactura"
        Me.dgvNumeroFactura.ReadOnly = True
        Me.dgvNumeroFactura.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNumeroFactura.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvNumeroFactura.Width = 68
        '
        'dgvVersion
        '
        Me.dgvVersion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvVersion.HeaderText = "Version"
        Me.dgvVersion.Name = "dgvVersion"
        Me.dgvVersion.ReadOnly = True
        Me.dgvVersion.Width = 67
        '
        'dgvCancelada
        '
        Me.dgvCancelada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvCancelada.HeaderText = "Cancelada"
        Me.dgvCancelada.Name = "dgvCancelada"
        Me.dgvCancelada.ReadOnly = True
        Me.dgvCancelada.Width = 83
        '
        'dgvVerArticulos
        '
        Me.dgvVerArticulos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvVerArticulos.HeaderText = "Ver"
        Me.dgvVerArticulos.Name = "dgvVerArticulos"
        Me.dgvVerArticulos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVerArticulos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvVerArticulos.Width = 48
        '
        'dgvVerPagos
        '
        Me.dgvVerPagos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvVerPagos.HeaderText = "Ver"
        Me.dgvVerPagos.Name = "dgvVerPagos"
        Me.dgvVerPagos.Width = 29
        '
        'dgvCancelar
        '
        Me.dgvCancelar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvCancelar.HeaderText = "Cancelar"
        Me.dgvCancelar.Name = "dgvCancelar"
        Me.dgvCancelar.Width = 55
        '
        'ucCancelarVentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "ucCancelarVentas"
        Me.Size = New System.Drawing.Size(819, 544)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlPaginacion.ResumeLayout(False)
        Me.pnlPaginacion.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
