Partial Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCapturaDePagos))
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
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.gbCambio = New System.Windows.Forms.GroupBox()
        Me.tbCambio = New System.Windows.Forms.TextBox()
        Me.gbTotalDelPago = New System.Windows.Forms.GroupBox()
        Me.tbTotalDelPago = New System.Windows.Forms.TextBox()
        Me.tbTotalDelPagoMN = New System.Windows.Forms.TextBox()
        Me.lblFechaYHoraDePago = New System.Windows.Forms.Label()
        Me.dtpHoraDePago = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaDePago = New System.Windows.Forms.DateTimePicker()
        Me.imgBELTAVEL = New System.Windows.Forms.PictureBox()
        Me.cmbMetodoDePago = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.gbTotalAPagar = New System.Windows.Forms.GroupBox()
        Me.tbTotalAPagarMN = New System.Windows.Forms.TextBox()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.tbTotalAPagar = New System.Windows.Forms.TextBox()
        Me.lblVentaACredito = New System.Windows.Forms.Label()
        Me.cmbFormaDePago = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbBELTAVEL = New System.Windows.Forms.PictureBox()
        Me.tbBancarizado = New System.Windows.Forms.TextBox()
        Me.tcFormasDePago = New System.Windows.Forms.TabControl()
        Me.tpMonedaNacional = New System.Windows.Forms.TabPage()
        Me.gbImporte = New System.Windows.Forms.GroupBox()
        Me.tbImporteMN = New System.Windows.Forms.TextBox()
        Me.tpVales = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbPorcentajePorVales = New System.Windows.Forms.TextBox()
        Me.tbValesAceptadosMN = New System.Windows.Forms.TextBox()
        Me.tbImporteEnVales = New System.Windows.Forms.TextBox()
        Me.tbComisionPorVales = New System.Windows.Forms.TextBox()
        Me.lblSignoPorciento = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tpNotasDeCredito = New System.Windows.Forms.TabPage()
        Me.tbSumaNDCMN = New System.Windows.Forms.TextBox()
        Me.lblTotalNDCMN = New System.Windows.Forms.Label()
        Me.tbSumaNDC = New System.Windows.Forms.TextBox()
        Me.lblSumaNDC = New System.Windows.Forms.Label()
        Me.btnBuscarNDC = New System.Windows.Forms.Button()
        Me.dgvNotasDeCredito = New System.Windows.Forms.DataGridView()
        Me.tpOtrasFormasDePago = New System.Windows.Forms.TabPage()
        Me.tbValorMN = New System.Windows.Forms.TextBox()
        Me.lblValorMN = New System.Windows.Forms.Label()
        Me.tbSumaDocumentosMN = New System.Windows.Forms.TextBox()
        Me.lblTotalEnDocumentosMN = New System.Windows.Forms.Label()
        Me.tbSumaDocumentos = New System.Windows.Forms.TextBox()
        Me.lblTotalEnDocumentos = New System.Windows.Forms.Label()
        Me.dgvDocumentos = New System.Windows.Forms.DataGridView()
        Me.dgvFechaPagoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFormaDePagoP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcionFDP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMonedaPD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoCambioPD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMontoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMontoMND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNumOperacionD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvRFCEmisorCtaOrdD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNomBancoOrdExtD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCtaOrdentanteD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvRFCEmisorCtaBenD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCtaBeneficiarioD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoCadPagoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCertPagoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCadPagoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSelloPagoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrarD = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnIngresarDocumento = New System.Windows.Forms.Button()
        Me.tbValor = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbNumeroDeDocumento = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.lblTipoDeCambio = New System.Windows.Forms.Label()
        Me.cmbMonedaD = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pbDocumentos = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnLeerCEP = New System.Windows.Forms.Button()
        Me.btnSPEI = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tpCreditoLocal = New System.Windows.Forms.TabPage()
        Me.lblSaldoACreditoMN = New System.Windows.Forms.Label()
        Me.tbSaldoACreditoMN = New System.Windows.Forms.TextBox()
        Me.chbApartado = New System.Windows.Forms.CheckBox()
        Me.dtpAPartirDe = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.dgvPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbObservaciones = New System.Windows.Forms.RichTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbPeriodosDeTiempo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudNumeroDePagos = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblSaldoACredito = New System.Windows.Forms.Label()
        Me.tbSaldoACredito = New System.Windows.Forms.TextBox()
        Me.tpACuentaDeTerceros = New System.Windows.Forms.TabPage()
        Me.lblPersonaFMACT = New System.Windows.Forms.Label()
        Me.btnValidarRFCACT = New System.Windows.Forms.Button()
        Me.tbRegimenFiscalACT = New System.Windows.Forms.TextBox()
        Me.tbRegimenACT = New System.Windows.Forms.TextBox()
        Me.btnRegimenACT = New System.Windows.Forms.Button()
        Me.tbNombreACT = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbRFCACT = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbCodigoPostalACT = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.gbCambioMN = New System.Windows.Forms.GroupBox()
        Me.tbCambioMN = New System.Windows.Forms.TextBox()
        Me.dgvIdNDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdVentaEO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNDCFormaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteUtilizado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteUtilizadoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSobrante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrarNDC = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.gbCambio.SuspendLayout()
        Me.gbTotalDelPago.SuspendLayout()
        CType(Me.imgBELTAVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTotalAPagar.SuspendLayout()
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcFormasDePago.SuspendLayout()
        Me.tpMonedaNacional.SuspendLayout()
        Me.gbImporte.SuspendLayout()
        Me.tpVales.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tpNotasDeCredito.SuspendLayout()
        CType(Me.dgvNotasDeCredito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpOtrasFormasDePago.SuspendLayout()
        CType(Me.dgvDocumentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.pbDocumentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tpCreditoLocal.SuspendLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNumeroDePagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpACuentaDeTerceros.SuspendLayout()
        Me.gbCambioMN.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Enabled = False
        Me.btnRegistrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegistrar.Location = New System.Drawing.Point(726, 422)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(81, 72)
        Me.btnRegistrar.TabIndex = 198
        Me.btnRegistrar.Text = "&Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'gbCambio
        '
        Me.gbCambio.Controls.Add(Me.tbCambio)
        Me.gbCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCambio.Location = New System.Drawing.Point(234, 422)
        Me.gbCambio.Name = "gbCambio"
        Me.gbCambio.Size = New System.Drawing.Size(223, 74)
        Me.gbCambio.TabIndex = 195
        Me.gbCambio.TabStop = False
        Me.gbCambio.Text = "SU CAMBIO"
        '
        'tbCambio
        '
        Me.tbCambio.BackColor = System.Drawing.SystemColors.Window
        Me.tbCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCambio.ForeColor = System.Drawing.Color.Blue
        Me.tbCambio.Location = New System.Drawing.Point(7, 19)
        Me.tbCambio.Name = "tbCambio"
        Me.tbCambio.ReadOnly = True
        Me.tbCambio.Size = New System.Drawing.Size(212, 44)
        Me.tbCambio.TabIndex = 0
        Me.tbCambio.TabStop = False
        Me.tbCambio.Text = "0.00"
        Me.tbCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gbTotalDelPago
        '
        Me.gbTotalDelPago.Controls.Add(Me.tbTotalDelPago)
        Me.gbTotalDelPago.Controls.Add(Me.tbTotalDelPagoMN)
        Me.gbTotalDelPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTotalDelPago.Location = New System.Drawing.Point(5, 422)
        Me.gbTotalDelPago.Name = "gbTotalDelPago"
        Me.gbTotalDelPago.Size = New System.Drawing.Size(227, 74)
        Me.gbTotalDelPago.TabIndex = 193
        Me.gbTotalDelPago.TabStop = False
        Me.gbTotalDelPago.Text = "TOTAL DEL PAGO"
        '
        'tbTotalDelPago
        '
        Me.tbTotalDelPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalDelPago.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalDelPago.Location = New System.Drawing.Point(7, 19)
        Me.tbTotalDelPago.Name = "tbTotalDelPago"
        Me.tbTotalDelPago.ReadOnly = True
        Me.tbTotalDelPago.Size = New System.Drawing.Size(212, 44)
        Me.tbTotalDelPago.TabIndex = 0
        Me.tbTotalDelPago.TabStop = False
        Me.tbTotalDelPago.Text = "0.00"
        Me.tbTotalDelPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalDelPagoMN
        '
        Me.tbTotalDelPagoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalDelPagoMN.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalDelPagoMN.Location = New System.Drawing.Point(7, 19)
        Me.tbTotalDelPagoMN.Name = "tbTotalDelPagoMN"
        Me.tbTotalDelPagoMN.ReadOnly = True
        Me.tbTotalDelPagoMN.Size = New System.Drawing.Size(212, 44)
        Me.tbTotalDelPagoMN.TabIndex = 1
        Me.tbTotalDelPagoMN.TabStop = False
        Me.tbTotalDelPagoMN.Text = "0.00"
        Me.tbTotalDelPagoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFechaYHoraDePago
        '
        Me.lblFechaYHoraDePago.AutoSize = True
        Me.lblFechaYHoraDePago.Location = New System.Drawing.Point(648, 3)
        Me.lblFechaYHoraDePago.Name = "lblFechaYHoraDePago"
        Me.lblFechaYHoraDePago.Size = New System.Drawing.Size(116, 13)
        Me.lblFechaYHoraDePago.TabIndex = 218
        Me.lblFechaYHoraDePago.Text = "Fecha y Hora del Pago"
        '
        'dtpHoraDePago
        '
        Me.dtpHoraDePago.CustomFormat = ""
        Me.dtpHoraDePago.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpHoraDePago.Location = New System.Drawing.Point(658, 40)
        Me.dtpHoraDePago.Name = "dtpHoraDePago"
        Me.dtpHoraDePago.ShowUpDown = True
        Me.dtpHoraDePago.Size = New System.Drawing.Size(98, ga_BonificacionGC)
        Me.dtpHoraDePago.TabIndex = 216
        '
        'dtpFechaDePago
        '
        Me.dtpFechaDePago.CustomFormat = "yyyy-MM-dd"
        Me.dtpFechaDePago.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaDePago.Location = New System.Drawing.Point(658, 19)
        Me.dtpFechaDePago.Name = "dtpFechaDePago"
        Me.dtpFechaDePago.Size = New System.Drawing.Size(98, ga_BonificacionGC)
        Me.dtpFechaDePago.TabIndex = 215
        '
        'imgBELTAVEL
        '
        Me.imgBELTAVEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgBELTAVEL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgBELTAVEL.Image = CType(resources.GetObject("imgBELTAVEL.Image"), System.Drawing.Image)
        Me.imgBELTAVEL.Location = New System.Drawing.Point(811, 192)
        Me.imgBELTAVEL.Name = "imgBELTAVEL"
        Me.imgBELTAVEL.Size = New System.Drawing.Size(39, 38)
        Me.imgBELTAVEL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgBELTAVEL.TabIndex = 217
        Me.imgBELTAVEL.TabStop = False
        '
        'cmbMetodoDePago
        '
        Me.cmbMetodoDePago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMetodoDePago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMetodoDePago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMetodoDePago.FormattingEnabled = True
        Me.cmbMetodoDePago.Location = New System.Drawing.Point(98, 69)
        Me.cmbMetodoDePago.Name = "cmbMetodoDePago"
        Me.cmbMetodoDePago.Size = New System.Drawing.Size(709, ga_BonificacionGCMN)
        Me.cmbMetodoDePago.TabIndex = 214
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 73)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(86, 13)
        Me.Label29.TabIndex = 213
        Me.Label29.Text = "Metodo de Pago"
        '
        'gbTotalAPagar
        '
        Me.gbTotalAPagar.Controls.Add(Me.tbTotalAPagarMN)
        Me.gbTotalAPagar.Controls.Add(Me.tbMoneda)
        Me.gbTotalAPagar.Controls.Add(Me.tbTotalAPagar)
        Me.gbTotalAPagar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbTotalAPagar.Location = New System.Drawing.Point(5, 3)
        Me.gbTotalAPagar.Name = "gbTotalAPagar"
        Me.gbTotalAPagar.Size = New System.Drawing.Size(505, 64)
        Me.gbTotalAPagar.TabIndex = 212
        Me.gbTotalAPagar.TabStop = False
        Me.gbTotalAPagar.Text = "TOTAL A PAGAR:"
        '
        'tbTotalAPagarMN
        '
        Me.tbTotalAPagarMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagarMN.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalAPagarMN.Location = New System.Drawing.Point(212, 14)
        Me.tbTotalAPagarMN.Name = "tbTotalAPagarMN"
        Me.tbTotalAPagarMN.ReadOnly = True
        Me.tbTotalAPagarMN.Size = New System.Drawing.Size(205, 44)
        Me.tbTotalAPagarMN.TabIndex = 231
        Me.tbTotalAPagarMN.TabStop = False
        Me.tbTotalAPagarMN.Text = "0.00"
        Me.tbTotalAPagarMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMoneda
        '
        Me.tbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMoneda.ForeColor = System.Drawing.Color.Blue
        Me.tbMoneda.Location = New System.Drawing.Point(420, 14)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(80, 44)
        Me.tbMoneda.TabIndex = 5
        Me.tbMoneda.TabStop = False
        Me.tbMoneda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalAPagar
        '
        Me.tbTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagar.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalAPagar.Location = New System.Drawing.Point(4, 14)
        Me.tbTotalAPagar.Name = "tbTotalAPagar"
        Me.tbTotalAPagar.ReadOnly = True
        Me.tbTotalAPagar.Size = New System.Drawing.Size(205, 44)
        Me.tbTotalAPagar.TabIndex = 4
        Me.tbTotalAPagar.TabStop = False
        Me.tbTotalAPagar.Text = "0.00"
        Me.tbTotalAPagar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVentaACredito
        '
        Me.lblVentaACredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentaACredito.ForeColor = System.Drawing.Color.Red
        Me.lblVentaACredito.Location = New System.Drawing.Point(516, 17)
        Me.lblVentaACredito.Name = "lblVentaACredito"
        Me.lblVentaACredito.Size = New System.Drawing.Size(92, 43)
        Me.lblVentaACredito.TabIndex = 225
        Me.lblVentaACredito.Text = "VENTA A CRÉDITO"
        Me.lblVentaACredito.Visible = False
        '
        'cmbFormaDePago
        '
        Me.cmbFormaDePago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFormaDePago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFormaDePago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormaDePago.FormattingEnabled = True
        Me.cmbFormaDePago.Location = New System.Drawing.Point(85, 3)
        Me.cmbFormaDePago.Name = "cmbFormaDePago"
        Me.cmbFormaDePago.Size = New System.Drawing.Size(251, ga_BonificacionGCMN)
        Me.cmbFormaDePago.TabIndex = 227
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 226
        Me.Label1.Text = "Forma de Pago"
        '
        'pbBELTAVEL
        '
        Me.pbBELTAVEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbBELTAVEL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbBELTAVEL.Image = CType(resources.GetObject("pbBELTAVEL.Image"), System.Drawing.Image)
        Me.pbBELTAVEL.Location = New System.Drawing.Point(768, 3)
        Me.pbBELTAVEL.Name = "pbBELTAVEL"
        Me.pbBELTAVEL.Size = New System.Drawing.Size(39, 38)
        Me.pbBELTAVEL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbBELTAVEL.TabIndex = 228
        Me.pbBELTAVEL.TabStop = False
        '
        'tbBancarizado
        '
        Me.tbBancarizado.BackColor = System.Drawing.Color.Yellow
        Me.tbBancarizado.Location = New System.Drawing.Point(786, 43)
        Me.tbBancarizado.Name = "tbBancarizado"
        Me.tbBancarizado.ReadOnly = True
        Me.tbBancarizado.Size = New System.Drawing.Size(17, ga_BonificacionGC)
        Me.tbBancarizado.TabIndex = 229
        Me.tbBancarizado.TabStop = False
        Me.tbBancarizado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbBancarizado.Visible = False
        '
        'tcFormasDePago
        '
        Me.tcFormasDePago.Controls.Add(Me.tpMonedaNacional)
        Me.tcFormasDePago.Controls.Add(Me.tpVales)
        Me.tcFormasDePago.Controls.Add(Me.tpNotasDeCredito)
        Me.tcFormasDePago.Controls.Add(Me.tpOtrasFormasDePago)
        Me.tcFormasDePago.Controls.Add(Me.tpCreditoLocal)
        Me.tcFormasDePago.Controls.Add(Me.tpACuentaDeTerceros)
        Me.tcFormasDePago.Location = New System.Drawing.Point(5, 96)
        Me.tcFormasDePago.Name = "tcFormasDePago"
        Me.tcFormasDePago.SelectedIndex = 0
        Me.tcFormasDePago.Size = New System.Drawing.Size(802, 320)
        Me.tcFormasDePago.TabIndex = 230
        '
        'tpMonedaNacional
        '
        Me.tpMonedaNacional.BackColor = System.Drawing.Color.LightBlue
        Me.tpMonedaNacional.Controls.Add(Me.gbImporte)
        Me.tpMonedaNacional.Location = New System.Drawing.Point(4, ga_Saldo)
        Me.tpMonedaNacional.Name = "tpMonedaNacional"
        Me.tpMonedaNacional.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMonedaNacional.Size = New System.Drawing.Size(794, 294)
        Me.tpMonedaNacional.TabIndex = 0
        Me.tpMonedaNacional.Text = "Moneda Nacional"
        '
        'gbImporte
        '
        Me.gbImporte.Controls.Add(Me.tbImporteMN)
        Me.gbImporte.Location = New System.Drawing.Point(6, 6)
        Me.gbImporte.Name = "gbImporte"
        Me.gbImporte.Size = New System.Drawing.Size(710, 61)
        Me.gbImporte.TabIndex = 1
        Me.gbImporte.TabStop = False
        Me.gbImporte.Text = "IMPORTE"
        '
        'tbImporteMN
        '
        Me.tbImporteMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteMN.ForeColor = System.Drawing.Color.Blue
        Me.tbImporteMN.Location = New System.Drawing.Point(443, 11)
        Me.tbImporteMN.MaxLength = 12
        Me.tbImporteMN.Name = "tbImporteMN"
        Me.tbImporteMN.Size = New System.Drawing.Size(261, 44)
        Me.tbImporteMN.TabIndex = 1
        Me.tbImporteMN.Text = "0.00"
        Me.tbImporteMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpVales
        '
        Me.tpVales.BackColor = System.Drawing.Color.LightGreen
        Me.tpVales.Controls.Add(Me.GroupBox4)
        Me.tpVales.Location = New System.Drawing.Point(4, ga_Saldo)
        Me.tpVales.Name = "tpVales"
        Me.tpVales.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVales.Size = New System.Drawing.Size(794, 294)
        Me.tpVales.TabIndex = 1
        Me.tpVales.Text = "Vales"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.tbPorcentajePorVales)
        Me.GroupBox4.Controls.Add(Me.tbValesAceptadosMN)
        Me.GroupBox4.Controls.Add(Me.tbImporteEnVales)
        Me.GroupBox4.Controls.Add(Me.tbComisionPorVales)
        Me.GroupBox4.Controls.Add(Me.lblSignoPorciento)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(782, 82)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "VALES DE DESPENSA"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(672, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Valor Aceptado"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(345, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Comisión por pago con vales"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(72, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Importe"
        '
        'tbPorcentajePorVales
        '
        Me.tbPorcentajePorVales.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPorcentajePorVales.ForeColor = System.Drawing.Color.Blue
        Me.tbPorcentajePorVales.Location = New System.Drawing.Point(250, 34)
        Me.tbPorcentajePorVales.MaxLength = 5
        Me.tbPorcentajePorVales.Name = "tbPorcentajePorVales"
        Me.tbPorcentajePorVales.Size = New System.Drawing.Size(89, 44)
        Me.tbPorcentajePorVales.TabIndex = 7
        Me.tbPorcentajePorVales.Text = "0.00"
        Me.tbPorcentajePorVales.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbValesAceptadosMN
        '
        Me.tbValesAceptadosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbValesAceptadosMN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbValesAceptadosMN.Location = New System.Drawing.Point(609, 34)
        Me.tbValesAceptadosMN.Name = "tbValesAceptadosMN"
        Me.tbValesAceptadosMN.ReadOnly = True
        Me.tbValesAceptadosMN.Size = New System.Drawing.Size(167, 44)
        Me.tbValesAceptadosMN.TabIndex = 3
        Me.tbValesAceptadosMN.TabStop = False
        Me.tbValesAceptadosMN.Text = "0.00"
        Me.tbValesAceptadosMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbImporteEnVales
        '
        Me.tbImporteEnVales.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteEnVales.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbImporteEnVales.Location = New System.Drawing.Point(33, 34)
        Me.tbImporteEnVales.MaxLength = 12
        Me.tbImporteEnVales.Name = "tbImporteEnVales"
        Me.tbImporteEnVales.Size = New System.Drawing.Size(167, 44)
        Me.tbImporteEnVales.TabIndex = 1
        Me.tbImporteEnVales.Text = "0.00"
        Me.tbImporteEnVales.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbComisionPorVales
        '
        Me.tbComisionPorVales.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbComisionPorVales.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbComisionPorVales.Location = New System.Drawing.Point(404, 34)
        Me.tbComisionPorVales.Name = "tbComisionPorVales"
        Me.tbComisionPorVales.ReadOnly = True
        Me.tbComisionPorVales.Size = New System.Drawing.Size(167, 44)
        Me.tbComisionPorVales.TabIndex = 9
        Me.tbComisionPorVales.TabStop = False
        Me.tbComisionPorVales.Text = "0.00"
        Me.tbComisionPorVales.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSignoPorciento
        '
        Me.lblSignoPorciento.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignoPorciento.ForeColor = System.Drawing.Color.Blue
        Me.lblSignoPorciento.Location = New System.Drawing.Point(334, 36)
        Me.lblSignoPorciento.Name = "lblSignoPorciento"
        Me.lblSignoPorciento.Size = New System.Drawing.Size(81, 41)
        Me.lblSignoPorciento.TabIndex = 8
        Me.lblSignoPorciento.Text = "% ="
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(426, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "---------------------------------------------"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(253, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "---------------------------------------------"
        '
        'tpNotasDeCredito
        '
        Me.tpNotasDeCredito.BackColor = System.Drawing.Color.LightGreen
        Me.tpNotasDeCredito.Controls.Add(Me.tbSumaNDCMN)
        Me.tpNotasDeCredito.Controls.Add(Me.lblTotalNDCMN)
        Me.tpNotasDeCredito.Controls.Add(Me.tbSumaNDC)
        Me.tpNotasDeCredito.Controls.Add(Me.lblSumaNDC)
        Me.tpNotasDeCredito.Controls.Add(Me.btnBuscarNDC)
        Me.tpNotasDeCredito.Controls.Add(Me.dgvNotasDeCredito)
        Me.tpNotasDeCredito.Location = New System.Drawing.Point(4, ga_Saldo)
        Me.tpNotasDeCredito.Name = "tpNotasDeCredito"
        Me.tpNotasDeCredito.Size = New System.Drawing.Size(794, 294)
        Me.tpNotasDeCredito.TabIndex = 3
        Me.tpNotasDeCredito.Text = "Notas de Crédito"
        '
        'tbSumaNDCMN
        '
        Me.tbSumaNDCMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSumaNDCMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSumaNDCMN.ForeColor = System.Drawing.Color.Blue
        Me.tbSumaNDCMN.Location = New System.Drawing.Point(676, 264)
        Me.tbSumaNDCMN.Name = "tbSumaNDCMN"
        Me.tbSumaNDCMN.ReadOnly = True
        Me.tbSumaNDCMN.Size = New System.Drawing.Size(115, ga_ColorOriginal)
        Me.tbSumaNDCMN.TabIndex = 34
        Me.tbSumaNDCMN.TabStop = False
        Me.tbSumaNDCMN.Text = "0.00"
        Me.tbSumaNDCMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalNDCMN
        '
        Me.lblTotalNDCMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalNDCMN.AutoSize = True
        Me.lblTotalNDCMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNDCMN.Location = New System.Drawing.Point(540, 272)
        Me.lblTotalNDCMN.Name = "lblTotalNDCMN"
        Me.lblTotalNDCMN.Size = New System.Drawing.Size(133, 13)
        Me.lblTotalNDCMN.TabIndex = 33
        Me.lblTotalNDCMN.Text = "Total Notas de Crédito MN"
        '
        'tbSumaNDC
        '
        Me.tbSumaNDC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSumaNDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSumaNDC.ForeColor = System.Drawing.Color.Blue
        Me.tbSumaNDC.Location = New System.Drawing.Point(422, 264)
        Me.tbSumaNDC.Name = "tbSumaNDC"
        Me.tbSumaNDC.ReadOnly = True
        Me.tbSumaNDC.Size = New System.Drawing.Size(115, ga_ColorOriginal)
        Me.tbSumaNDC.TabIndex = 32
        Me.tbSumaNDC.TabStop = False
        Me.tbSumaNDC.Text = "0.00"
        Me.tbSumaNDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSumaNDC
        '
        Me.lblSumaNDC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumaNDC.AutoSize = True
        Me.lblSumaNDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumaNDC.Location = New System.Drawing.Point(306, 272)
        Me.lblSumaNDC.Name = "lblSumaNDC"
        Me.lblSumaNDC.Size = New System.Drawing.Size(113, 13)
        Me.lblSumaNDC.TabIndex = 31
        Me.lblSumaNDC.Text = "Total Notas de Crédito"
        '
        'btnBuscarNDC
        '
        Me.btnBuscarNDC.Image = CType(resources.GetObject("btnBuscarNDC.Image"), System.Drawing.Image)
        Me.btnBuscarNDC.Location = New System.Drawing.Point(3, 4)
        Me.btnBuscarNDC.Name = "btnBuscarNDC"
        Me.btnBuscarNDC.Size = New System.Drawing.Size(789, 42)
        Me.btnBuscarNDC.TabIndex = 29
        Me.btnBuscarNDC.Text = "Buscar Nota de Crédito"
        Me.btnBuscarNDC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscarNDC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscarNDC.UseVisualStyleBackColor = True
        '
        'dgvNotasDeCredito
        '
        Me.dgvNotasDeCredito.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvNotasDeCredito.AllowUserToAddRows = False
        Me.dgvNotasDeCredito.AllowUserToDeleteRows = False
        Me.dgvNotasDeCredito.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvNotasDeCredito.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNotasDeCredito.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNotasDeCredito.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvNotasDeCredito.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNotasDeCredito.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdNDC, Me.dgvNDC, Me.dgvFecha, Me.dgvCliente, Me.dgvNombre, Me.dgvIdVentaEO, Me.dgvNDCFormaDePago, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvValor, Me.dgvValorMN, Me.dgvDescripcion, Me.dgvUUID, Me.dgvImporteUtilizado, Me.dgvImporteUtilizadoMN, Me.dgvSobrante, Me.dgvBorrarNDC})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNotasDeCredito.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvNotasDeCredito.Location = New System.Drawing.Point(3, 52)
        Me.dgvNotasDeCredito.MultiSelect = False
        Me.dgvNotasDeCredito.Name = "dgvNotasDeCredito"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNotasDeCredito.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvNotasDeCredito.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNotasDeCredito.Size = New System.Drawing.Size(788, 207)
        Me.dgvNotasDeCredito.TabIndex = 30
        '
        'tpOtrasFormasDePago
        '
        Me.tpOtrasFormasDePago.BackColor = System.Drawing.Color.LightBlue
        Me.tpOtrasFormasDePago.Controls.Add(Me.tbValorMN)
        Me.tpOtrasFormasDePago.Controls.Add(Me.lblValorMN)
        Me.tpOtrasFormasDePago.Controls.Add(Me.tbSumaDocumentosMN)
        Me.tpOtrasFormasDePago.Controls.Add(Me.lblTotalEnDocumentosMN)
        Me.tpOtrasFormasDePago.Controls.Add(Me.tbSumaDocumentos)
        Me.tpOtrasFormasDePago.Controls.Add(Me.lblTotalEnDocumentos)
        Me.tpOtrasFormasDePago.Controls.Add(Me.dgvDocumentos)
        Me.tpOtrasFormasDePago.Controls.Add(Me.btnIngresarDocumento)
        Me.tpOtrasFormasDePago.Controls.Add(Me.tbValor)
        Me.tpOtrasFormasDePago.Controls.Add(Me.Label10)
        Me.tpOtrasFormasDePago.Controls.Add(Me.tbNumeroDeDocumento)
        Me.tpOtrasFormasDePago.Controls.Add(Me.Panel2)
        Me.tpOtrasFormasDePago.Controls.Add(Me.pbDocumentos)
        Me.tpOtrasFormasDePago.Controls.Add(Me.Panel1)
        Me.tpOtrasFormasDePago.Controls.Add(Me.Label11)
        Me.tpOtrasFormasDePago.Location = New System.Drawing.Point(4, ga_Saldo)
        Me.tpOtrasFormasDePago.Name = "tpOtrasFormasDePago"
        Me.tpOtrasFormasDePago.Size = New System.Drawing.Size(794, 294)
        Me.tpOtrasFormasDePago.TabIndex = 4
        Me.tpOtrasFormasDePago.Text = "Otras formas de pago"
        '
        'tbValorMN
        '
        Me.tbValorMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbValorMN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbValorMN.Location = New System.Drawing.Point(562, 65)
        Me.tbValorMN.MaxLength = 12
        Me.tbValorMN.Name = "tbValorMN"
        Me.tbValorMN.ReadOnly = True
        Me.tbValorMN.Size = New System.Drawing.Size(124, ga_ColorOriginal)
        Me.tbValorMN.TabIndex = 206
        Me.tbValorMN.TabStop = False
        Me.tbValorMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblValorMN
        '
        Me.lblValorMN.AutoSize = True
        Me.lblValorMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorMN.Location = New System.Drawing.Point(524, 68)
        Me.lblValorMN.Name = "lblValorMN"
        Me.lblValorMN.Size = New System.Drawing.Size(35, ga_BonificacionGC)
        Me.lblValorMN.TabIndex = 205
        Me.lblValorMN.Text = "MN"
        '
        'tbSumaDocumentosMN
        '
        Me.tbSumaDocumentosMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSumaDocumentosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSumaDocumentosMN.ForeColor = System.Drawing.Color.Blue
        Me.tbSumaDocumentosMN.Location = New System.Drawing.Point(677, 266)
        Me.tbSumaDocumentosMN.Name = "tbSumaDocumentosMN"
        Me.tbSumaDocumentosMN.ReadOnly = True
        Me.tbSumaDocumentosMN.Size = New System.Drawing.Size(115, ga_ColorOriginal)
        Me.tbSumaDocumentosMN.TabIndex = 204
        Me.tbSumaDocumentosMN.TabStop = False
        Me.tbSumaDocumentosMN.Text = "0.00"
        Me.tbSumaDocumentosMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalEnDocumentosMN
        '
        Me.lblTotalEnDocumentosMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalEnDocumentosMN.AutoSize = True
        Me.lblTotalEnDocumentosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalEnDocumentosMN.Location = New System.Drawing.Point(545, 274)
        Me.lblTotalEnDocumentosMN.Name = "lblTotalEnDocumentosMN"
        Me.lblTotalEnDocumentosMN.Size = New System.Drawing.Size(129, 13)
        Me.lblTotalEnDocumentosMN.TabIndex = 203
        Me.lblTotalEnDocumentosMN.Text = "Total en Documentos MN"
        '
        'tbSumaDocumentos
        '
        Me.tbSumaDocumentos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSumaDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSumaDocumentos.ForeColor = System.Drawing.Color.Blue
        Me.tbSumaDocumentos.Location = New System.Drawing.Point(423, 266)
        Me.tbSumaDocumentos.Name = "tbSumaDocumentos"
        Me.tbSumaDocumentos.ReadOnly = True
        Me.tbSumaDocumentos.Size = New System.Drawing.Size(115, ga_ColorOriginal)
        Me.tbSumaDocumentos.TabIndex = 202
        Me.tbSumaDocumentos.TabStop = False
        Me.tbSumaDocumentos.Text = "0.00"
        Me.tbSumaDocumentos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalEnDocumentos
        '
        Me.lblTotalEnDocumentos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalEnDocumentos.AutoSize = True
        Me.lblTotalEnDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalEnDocumentos.Location = New System.Drawing.Point(311, 274)
        Me.lblTotalEnDocumentos.Name = "lblTotalEnDocumentos"
        Me.lblTotalEnDocumentos.Size = New System.Drawing.Size(109, 13)
        Me.lblTotalEnDocumentos.TabIndex = 201
        Me.lblTotalEnDocumentos.Text = "Total en Documentos"
        '
        'dgvDocumentos
        '
        Me.dgvDocumentos.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvDocumentos.AllowUserToAddRows = False
        Me.dgvDocumentos.AllowUserToDeleteRows = False
        Me.dgvDocumentos.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvDocumentos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDocumentos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDocumentos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDocumentos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDocumentos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDocumentos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvFechaPagoD, Me.dgvFormaDePagoP, Me.dgvDescripcionFDP, Me.dgvMonedaPD, Me.dgvTipoCambioPD, Me.dgvMontoD, Me.dgvMontoMND, Me.dgvNumOperacionD, Me.dgvRFCEmisorCtaOrdD, Me.dgvNomBancoOrdExtD, Me.dgvCtaOrdentanteD, Me.dgvRFCEmisorCtaBenD, Me.dgvCtaBeneficiarioD, Me.dgvTipoCadPagoD, Me.dgvCertPagoD, Me.dgvCadPagoD, Me.dgvSelloPagoD, Me.dgvBorrarD})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDocumentos.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDocumentos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDocumentos.Location = New System.Drawing.Point(4, 97)
        Me.dgvDocumentos.MultiSelect = False
        Me.dgvDocumentos.Name = "dgvDocumentos"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDocumentos.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvDocumentos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDocumentos.Size = New System.Drawing.Size(788, 168)
        Me.dgvDocumentos.TabIndex = 200
        '
        'dgvFechaPagoD
        '
        Me.dgvFechaPagoD.HeaderText = "Fecha Pago"
        Me.dgvFechaPagoD.Name = "dgvFechaPagoD"
        Me.dgvFechaPagoD.ReadOnly = True
        Me.dgvFechaPagoD.Width = 90
        '
        'dgvFormaDePagoP
        '
        Me.dgvFormaDePagoP.HeaderText = "F.D.P."
        Me.dgvFormaDePagoP.Name = "dgvFormaDePagoP"
        Me.dgvFormaDePagoP.ReadOnly = True
        Me.dgvFormaDePagoP.Width = 62
        '
        'dgvDescripcionFDP
        '
        Me.dgvDescripcionFDP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvDescripcionFDP.HeaderText = "Forma de pago"
        Me.dgvDescripcionFDP.Name = "dgvDescripcionFDP"
        Me.dgvDescripcionFDP.ReadOnly = True
        Me.dgvDescripcionFDP.Width = 103
        '
        'dgvMonedaPD
        '
        Me.dgvMonedaPD.HeaderText = "Moneda P"
        Me.dgvMonedaPD.Name = "dgvMonedaPD"
        Me.dgvMonedaPD.ReadOnly = True
        Me.dgvMonedaPD.Width = 81
        '
        'dgvTipoCambioPD
        '
        Me.dgvTipoCambioPD.HeaderText = "Tipo Cambio P"
        Me.dgvTipoCambioPD.Name = "dgvTipoCambioPD"
        Me.dgvTipoCambioPD.ReadOnly = True
        Me.dgvTipoCambioPD.Width = 101
        '
        'dgvMontoD
        '
        Me.dgvMontoD.HeaderText = "Monto"
        Me.dgvMontoD.Name = "dgvMontoD"
        Me.dgvMontoD.ReadOnly = True
        Me.dgvMontoD.Width = 62
        '
        'dgvMontoMND
        '
        Me.dgvMontoMND.HeaderText = "Monto MN"
        Me.dgvMontoMND.Name = "dgvMontoMND"
        Me.dgvMontoMND.ReadOnly = True
        Me.dgvMontoMND.Width = 82
        '
        'dgvNumOperacionD
        '
        Me.dgvNumOperacionD.HeaderText = "Num. Operacion"
        Me.dgvNumOperacionD.Name = "dgvNumOperacionD"
        Me.dgvNumOperacionD.ReadOnly = True
        Me.dgvNumOperacionD.Width = 109
        '
        'dgvRFCEmisorCtaOrdD
        '
        Me.dgvRFCEmisorCtaOrdD.HeaderText = "RFC Emisor Cta Ord D"
        Me.dgvRFCEmisorCtaOrdD.Name = "dgvRFCEmisorCtaOrdD"
        Me.dgvRFCEmisorCtaOrdD.ReadOnly = True
        Me.dgvRFCEmisorCtaOrdD.Width = 137
        '
        'dgvNomBancoOrdExtD
        '
        Me.dgvNomBancoOrdExtD.HeaderText = "Nom. Banco Ord. Ext."
        Me.dgvNomBancoOrdExtD.Name = "dgvNomBancoOrdExtD"
        Me.dgvNomBancoOrdExtD.ReadOnly = True
        Me.dgvNomBancoOrdExtD.Width = 135
        '
        'dgvCtaOrdentanteD
        '
        Me.dgvCtaOrdentanteD.HeaderText = "Cta. Ordentante"
        Me.dgvCtaOrdentanteD.Name = "dgvCtaOrdentanteD"
        Me.dgvCtaOrdentanteD.ReadOnly = True
        Me.dgvCtaOrdentanteD.Width = 107
        '
        'dgvRFCEmisorCtaBenD
        '
        Me.dgvRFCEmisorCtaBenD.HeaderText = "RFC Emisor Cta. Ben."
        Me.dgvRFCEmisorCtaBenD.Name = "dgvRFCEmisorCtaBenD"
        Me.dgvRFCEmisorCtaBenD.ReadOnly = True
        Me.dgvRFCEmisorCtaBenD.Width = 134
        '
        'dgvCtaBeneficiarioD
        '
        Me.dgvCtaBeneficiarioD.HeaderText = "Cta. Beneficiario"
        Me.dgvCtaBeneficiarioD.Name = "dgvCtaBeneficiarioD"
        Me.dgvCtaBeneficiarioD.ReadOnly = True
        Me.dgvCtaBeneficiarioD.Width = 109
        '
        'dgvTipoCadPagoD
        '
        Me.dgvTipoCadPagoD.HeaderText = "Tipo Cad. Pago"
        Me.dgvTipoCadPagoD.Name = "dgvTipoCadPagoD"
        Me.dgvTipoCadPagoD.ReadOnly = True
        Me.dgvTipoCadPagoD.Width = 106
        '
        'dgvCertPagoD
        '
        Me.dgvCertPagoD.HeaderText = "Cert. Pago"
        Me.dgvCertPagoD.Name = "dgvCertPagoD"
        Me.dgvCertPagoD.ReadOnly = True
        Me.dgvCertPagoD.Width = 82
        '
        'dgvCadPagoD
        '
        Me.dgvCadPagoD.HeaderText = "Cad. Pago"
        Me.dgvCadPagoD.Name = "dgvCadPagoD"
        Me.dgvCadPagoD.ReadOnly = True
        Me.dgvCadPagoD.Width = 82
        '
        'dgvSelloPagoD
        '
        Me.dgvSelloPagoD.HeaderText = "Sello Pago"
        Me.dgvSelloPagoD.Name = "dgvSelloPagoD"
        Me.dgvSelloPagoD.ReadOnly = True
        Me.dgvSelloPagoD.Width = 83
        '
        'dgvBorrarD
        '
        Me.dgvBorrarD.HeaderText = "Borrar"
        Me.dgvBorrarD.Name = "dgvBorrarD"
        Me.dgvBorrarD.Width = 41
        '
        'btnIngresarDocumento
        '
        Me.btnIngresarDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIngresarDocumento.BackColor = System.Drawing.Color.PaleGreen
        Me.btnIngresarDocumento.BackgroundImage = CType(resources.GetObject("btnIngresarDocumento.BackgroundImage"), System.Drawing.Image)
        Me.btnIngresarDocumento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIngresarDocumento.Enabled = False
        Me.btnIngresarDocumento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnIngresarDocumento.Location = New System.Drawing.Point(692, 65)
        Me.btnIngresarDocumento.Name = "btnIngresarDocumento"
        Me.btnIngresarDocumento.Size = New System.Drawing.Size(99, ga_ColorOriginal)
        Me.btnIngresarDocumento.TabIndex = 199
        Me.btnIngresarDocumento.Text = "Agregar valor"
        Me.btnIngresarDocumento.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIngresarDocumento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIngresarDocumento.UseVisualStyleBackColor = False
        '
        'tbValor
        '
        Me.tbValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbValor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbValor.Location = New System.Drawing.Point(397, 65)
        Me.tbValor.MaxLength = 12
        Me.tbValor.Name = "tbValor"
        Me.tbValor.Size = New System.Drawing.Size(124, ga_ColorOriginal)
        Me.tbValor.TabIndex = 43
        Me.tbValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, ga_BonificacionGC)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Operación"
        '
        'tbNumeroDeDocumento
        '
        Me.tbNumeroDeDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNumeroDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNumeroDeDocumento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbNumeroDeDocumento.Location = New System.Drawing.Point(91, 65)
        Me.tbNumeroDeDocumento.MaxLength = 50
        Me.tbNumeroDeDocumento.Name = "tbNumeroDeDocumento"
        Me.tbNumeroDeDocumento.Size = New System.Drawing.Size(251, ga_ColorOriginal)
        Me.tbNumeroDeDocumento.TabIndex = 41
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tbTipoCambio)
        Me.Panel2.Controls.Add(Me.cmbFormaDePago)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lblTipoDeCambio)
        Me.Panel2.Controls.Add(Me.cmbMonedaD)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(5, 33)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(786, 29)
        Me.Panel2.TabIndex = 39
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Enabled = False
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbTipoCambio.Location = New System.Drawing.Point(712, 3)
        Me.tbTipoCambio.MaxLength = 12
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.Size = New System.Drawing.Size(69, ga_BonificacionGCMN)
        Me.tbTipoCambio.TabIndex = 19
        Me.tbTipoCambio.Text = "1.00"
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTipoDeCambio
        '
        Me.lblTipoDeCambio.AutoSize = True
        Me.lblTipoDeCambio.Location = New System.Drawing.Point(664, 7)
        Me.lblTipoDeCambio.Name = "lblTipoDeCambio"
        Me.lblTipoDeCambio.Size = New System.Drawing.Size(45, 13)
        Me.lblTipoDeCambio.TabIndex = 18
        Me.lblTipoDeCambio.Text = "T. de C."
        '
        'cmbMonedaD
        '
        Me.cmbMonedaD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMonedaD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMonedaD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonedaD.FormattingEnabled = True
        Me.cmbMonedaD.Location = New System.Drawing.Point(391, 3)
        Me.cmbMonedaD.Name = "cmbMonedaD"
        Me.cmbMonedaD.Size = New System.Drawing.Size(270, ga_BonificacionGCMN)
        Me.cmbMonedaD.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(342, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Moneda"
        '
        'pbDocumentos
        '
        Me.pbDocumentos.BackgroundImage = CType(resources.GetObject("pbDocumentos.BackgroundImage"), System.Drawing.Image)
        Me.pbDocumentos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbDocumentos.Enabled = False
        Me.pbDocumentos.Location = New System.Drawing.Point(140, 7)
        Me.pbDocumentos.Name = "pbDocumentos"
        Me.pbDocumentos.Size = New System.Drawing.Size(ga_BonificacionGC, ga_BonificacionGC)
        Me.pbDocumentos.TabIndex = 38
        Me.pbDocumentos.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnLeerCEP)
        Me.Panel1.Controls.Add(Me.btnSPEI)
        Me.Panel1.Location = New System.Drawing.Point(5, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(129, 29)
        Me.Panel1.TabIndex = 0
        '
        'btnLeerCEP
        '
        Me.btnLeerCEP.BackColor = System.Drawing.Color.Orange
        Me.btnLeerCEP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLeerCEP.Enabled = False
        Me.btnLeerCEP.Location = New System.Drawing.Point(64, 3)
        Me.btnLeerCEP.Name = "btnLeerCEP"
        Me.btnLeerCEP.Size = New System.Drawing.Size(60, ga_SaldoMN)
        Me.btnLeerCEP.TabIndex = 37
        Me.btnLeerCEP.Text = "Leer CEP"
        Me.btnLeerCEP.UseVisualStyleBackColor = False
        '
        'btnSPEI
        '
        Me.btnSPEI.BackgroundImage = CType(resources.GetObject("btnSPEI.BackgroundImage"), System.Drawing.Image)
        Me.btnSPEI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSPEI.Enabled = False
        Me.btnSPEI.Location = New System.Drawing.Point(3, 3)
        Me.btnSPEI.Name = "btnSPEI"
        Me.btnSPEI.Size = New System.Drawing.Size(60, ga_SaldoMN)
        Me.btnSPEI.TabIndex = 36
        Me.btnSPEI.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(343, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, ga_BonificacionGC)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Valor"
        '
        'tpCreditoLocal
        '
        Me.tpCreditoLocal.BackColor = System.Drawing.Color.LightGreen
        Me.tpCreditoLocal.Controls.Add(Me.lblSaldoACreditoMN)
        Me.tpCreditoLocal.Controls.Add(Me.tbSaldoACreditoMN)
        Me.tpCreditoLocal.Controls.Add(Me.chbApartado)
        Me.tpCreditoLocal.Controls.Add(Me.dtpAPartirDe)
        Me.tpCreditoLocal.Controls.Add(Me.Label21)
        Me.tpCreditoLocal.Controls.Add(Me.Label13)
        Me.tpCreditoLocal.Controls.Add(Me.dgvPagos)
        Me.tpCreditoLocal.Controls.Add(Me.tbObservaciones)
        Me.tpCreditoLocal.Controls.Add(Me.Label22)
        Me.tpCreditoLocal.Controls.Add(Me.cmbPeriodosDeTiempo)
        Me.tpCreditoLocal.Controls.Add(Me.Label20)
        Me.tpCreditoLocal.Controls.Add(Me.nudNumeroDePagos)
        Me.tpCreditoLocal.Controls.Add(Me.Label19)
        Me.tpCreditoLocal.Controls.Add(Me.lblSaldoACredito)
        Me.tpCreditoLocal.Controls.Add(Me.tbSaldoACredito)
        Me.tpCreditoLocal.Location = New System.Drawing.Point(4, ga_Saldo)
        Me.tpCreditoLocal.Name = "tpCreditoLocal"
        Me.tpCreditoLocal.Size = New System.Drawing.Size(794, 294)
        Me.tpCreditoLocal.TabIndex = 5
        Me.tpCreditoLocal.Text = "Crédito Local"
        '
        'lblSaldoACreditoMN
        '
        Me.lblSaldoACreditoMN.AutoSize = True
        Me.lblSaldoACreditoMN.Location = New System.Drawing.Point(6, 112)
        Me.lblSaldoACreditoMN.Name = "lblSaldoACreditoMN"
        Me.lblSaldoACreditoMN.Size = New System.Drawing.Size(98, 13)
        Me.lblSaldoACreditoMN.TabIndex = 34
        Me.lblSaldoACreditoMN.Text = "Saldo a crédito MN"
        '
        'tbSaldoACreditoMN
        '
        Me.tbSaldoACreditoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSaldoACreditoMN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbSaldoACreditoMN.Location = New System.Drawing.Point(123, 108)
        Me.tbSaldoACreditoMN.Name = "tbSaldoACreditoMN"
        Me.tbSaldoACreditoMN.ReadOnly = True
        Me.tbSaldoACreditoMN.Size = New System.Drawing.Size(120, ga_BonificacionGC)
        Me.tbSaldoACreditoMN.TabIndex = 35
        Me.tbSaldoACreditoMN.TabStop = False
        Me.tbSaldoACreditoMN.Text = "0.00"
        Me.tbSaldoACreditoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chbApartado
        '
        Me.chbApartado.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbApartado.BackColor = System.Drawing.Color.Orange
        Me.chbApartado.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbApartado.Location = New System.Drawing.Point(9, 212)
        Me.chbApartado.Name = "chbApartado"
        Me.chbApartado.Size = New System.Drawing.Size(238, 47)
        Me.chbApartado.TabIndex = 33
        Me.chbApartado.Text = "Marca de apartado"
        Me.chbApartado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbApartado.UseVisualStyleBackColor = False
        '
        'dtpAPartirDe
        '
        Me.dtpAPartirDe.CustomFormat = "yyyy-MM-dd"
        Me.dtpAPartirDe.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAPartirDe.Location = New System.Drawing.Point(123, 163)
        Me.dtpAPartirDe.Name = "dtpAPartirDe"
        Me.dtpAPartirDe.Size = New System.Drawing.Size(120, ga_BonificacionGC)
        Me.dtpAPartirDe.TabIndex = ga_Columnas
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 167)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(58, 13)
        Me.Label21.TabIndex = ga_ColorOriginal
        Me.Label21.Text = "A partir de:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(238, 48)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "La forma de pago se asigna a 99 automáticamente cuando no se registra ninguna form" &
    "a de pago en las pestañas."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvPagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPagos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvPago, Me.dgvFechaDePago, Me.dgvValorDePago})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPagos.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPagos.Location = New System.Drawing.Point(265, 87)
        Me.dgvPagos.MultiSelect = False
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPagos.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagos.Size = New System.Drawing.Size(497, 172)
        Me.dgvPagos.TabIndex = 31
        '
        'dgvPago
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.NullValue = "0"
        Me.dgvPago.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvPago.HeaderText = "Pago"
        Me.dgvPago.Name = "dgvPago"
        Me.dgvPago.ReadOnly = True
        '
        'dgvFechaDePago
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvFechaDePago.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvFechaDePago.HeaderText = "Fecha"
        Me.dgvFechaDePago.Name = "dgvFechaDePago"
        Me.dgvFechaDePago.ReadOnly = True
        Me.dgvFechaDePago.Width = 150
        '
        'dgvValorDePago
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.dgvValorDePago.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvValorDePago.HeaderText = "Valor"
        Me.dgvValorDePago.Name = "dgvValorDePago"
        Me.dgvValorDePago.ReadOnly = True
        '
        'tbObservaciones
        '
        Me.tbObservaciones.Location = New System.Drawing.Point(265, 29)
        Me.tbObservaciones.Name = "tbObservaciones"
        Me.tbObservaciones.Size = New System.Drawing.Size(497, 48)
        Me.tbObservaciones.TabIndex = 28
        Me.tbObservaciones.Text = ""
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(268, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(78, 13)
        Me.Label22.TabIndex = ga_SaldoMN
        Me.Label22.Text = "Observaciones"
        '
        'cmbPeriodosDeTiempo
        '
        Me.cmbPeriodosDeTiempo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPeriodosDeTiempo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPeriodosDeTiempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodosDeTiempo.FormattingEnabled = True
        Me.cmbPeriodosDeTiempo.Location = New System.Drawing.Point(123, 140)
        Me.cmbPeriodosDeTiempo.Name = "cmbPeriodosDeTiempo"
        Me.cmbPeriodosDeTiempo.Size = New System.Drawing.Size(121, ga_BonificacionGCMN)
        Me.cmbPeriodosDeTiempo.TabIndex = ga_Diferencia
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 144)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = ga_Seleccionado
        Me.Label20.Text = "Pagar cada:"
        '
        'nudNumeroDePagos
        '
        Me.nudNumeroDePagos.Location = New System.Drawing.Point(123, 186)
        Me.nudNumeroDePagos.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudNumeroDePagos.Name = "nudNumeroDePagos"
        Me.nudNumeroDePagos.Size = New System.Drawing.Size(120, ga_BonificacionGC)
        Me.nudNumeroDePagos.TabIndex = 30
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 190)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Número de abonos"
        '
        'lblSaldoACredito
        '
        Me.lblSaldoACredito.AutoSize = True
        Me.lblSaldoACredito.Location = New System.Drawing.Point(6, 91)
        Me.lblSaldoACredito.Name = "lblSaldoACredito"
        Me.lblSaldoACredito.Size = New System.Drawing.Size(78, 13)
        Me.lblSaldoACredito.TabIndex = ga_BonificacionGCMN
        Me.lblSaldoACredito.Text = "Saldo a crédito"
        '
        'tbSaldoACredito
        '
        Me.tbSaldoACredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSaldoACredito.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbSaldoACredito.Location = New System.Drawing.Point(123, 87)
        Me.tbSaldoACredito.Name = "tbSaldoACredito"
        Me.tbSaldoACredito.ReadOnly = True
        Me.tbSaldoACredito.Size = New System.Drawing.Size(120, ga_BonificacionGC)
        Me.tbSaldoACredito.TabIndex = ga_Saldo
        Me.tbSaldoACredito.TabStop = False
        Me.tbSaldoACredito.Text = "0.00"
        Me.tbSaldoACredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpACuentaDeTerceros
        '
        Me.tpACuentaDeTerceros.BackColor = System.Drawing.Color.LightGreen
        Me.tpACuentaDeTerceros.Controls.Add(Me.lblPersonaFMACT)
        Me.tpACuentaDeTerceros.Controls.Add(Me.btnValidarRFCACT)
        Me.tpACuentaDeTerceros.Controls.Add(Me.tbRegimenFiscalACT)
        Me.tpACuentaDeTerceros.Controls.Add(Me.tbRegimenACT)
        Me.tpACuentaDeTerceros.Controls.Add(Me.btnRegimenACT)
        Me.tpACuentaDeTerceros.Controls.Add(Me.tbNombreACT)
        Me.tpACuentaDeTerceros.Controls.Add(Me.Label14)
        Me.tpACuentaDeTerceros.Controls.Add(Me.tbRFCACT)
        Me.tpACuentaDeTerceros.Controls.Add(Me.Label15)
        Me.tpACuentaDeTerceros.Controls.Add(Me.tbCodigoPostalACT)
        Me.tpACuentaDeTerceros.Controls.Add(Me.Label16)
        Me.tpACuentaDeTerceros.Location = New System.Drawing.Point(4, ga_Saldo)
        Me.tpACuentaDeTerceros.Name = "tpACuentaDeTerceros"
        Me.tpACuentaDeTerceros.Size = New System.Drawing.Size(794, 294)
        Me.tpACuentaDeTerceros.TabIndex = 7
        Me.tpACuentaDeTerceros.Text = "A cuenta de terceros"
        '
        'lblPersonaFMACT
        '
        Me.lblPersonaFMACT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPersonaFMACT.Location = New System.Drawing.Point(267, 4)
        Me.lblPersonaFMACT.Name = "lblPersonaFMACT"
        Me.lblPersonaFMACT.Size = New System.Drawing.Size(169, ga_SaldoMN)
        Me.lblPersonaFMACT.TabIndex = 161
        '
        'btnValidarRFCACT
        '
        Me.btnValidarRFCACT.BackColor = System.Drawing.Color.Orange
        Me.btnValidarRFCACT.Location = New System.Drawing.Point(188, 4)
        Me.btnValidarRFCACT.Name = "btnValidarRFCACT"
        Me.btnValidarRFCACT.Size = New System.Drawing.Size(77, ga_SaldoMN)
        Me.btnValidarRFCACT.TabIndex = 160
        Me.btnValidarRFCACT.Text = "Validar RFC"
        Me.btnValidarRFCACT.UseVisualStyleBackColor = False
        '
        'tbRegimenFiscalACT
        '
        Me.tbRegimenFiscalACT.Location = New System.Drawing.Point(67, 52)
        Me.tbRegimenFiscalACT.MaxLength = 3
        Me.tbRegimenFiscalACT.Name = "tbRegimenFiscalACT"
        Me.tbRegimenFiscalACT.Size = New System.Drawing.Size(46, ga_BonificacionGC)
        Me.tbRegimenFiscalACT.TabIndex = 45
        '
        'tbRegimenACT
        '
        Me.tbRegimenACT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegimenACT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegimenACT.Location = New System.Drawing.Point(115, 52)
        Me.tbRegimenACT.MaxLength = 254
        Me.tbRegimenACT.Name = "tbRegimenACT"
        Me.tbRegimenACT.ReadOnly = True
        Me.tbRegimenACT.Size = New System.Drawing.Size(579, ga_BonificacionGC)
        Me.tbRegimenACT.TabIndex = 44
        Me.tbRegimenACT.TabStop = False
        '
        'btnRegimenACT
        '
        Me.btnRegimenACT.BackColor = System.Drawing.Color.Orange
        Me.btnRegimenACT.Location = New System.Drawing.Point(4, 51)
        Me.btnRegimenACT.Name = "btnRegimenACT"
        Me.btnRegimenACT.Size = New System.Drawing.Size(58, ga_SaldoMN)
        Me.btnRegimenACT.TabIndex = 43
        Me.btnRegimenACT.Text = "Regimen"
        Me.btnRegimenACT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRegimenACT.UseVisualStyleBackColor = False
        '
        'tbNombreACT
        '
        Me.tbNombreACT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbNombreACT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreACT.Location = New System.Drawing.Point(67, 29)
        Me.tbNombreACT.MaxLength = 254
        Me.tbNombreACT.Name = "tbNombreACT"
        Me.tbNombreACT.Size = New System.Drawing.Size(627, ga_BonificacionGC)
        Me.tbNombreACT.TabIndex = 40
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Nombre"
        '
        'tbRFCACT
        '
        Me.tbRFCACT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFCACT.Location = New System.Drawing.Point(67, 5)
        Me.tbRFCACT.MaxLength = 15
        Me.tbRFCACT.Name = "tbRFCACT"
        Me.tbRFCACT.Size = New System.Drawing.Size(119, ga_BonificacionGC)
        Me.tbRFCACT.TabIndex = 38
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(4, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 13)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "R.F.C."
        '
        'tbCodigoPostalACT
        '
        Me.tbCodigoPostalACT.Location = New System.Drawing.Point(67, 76)
        Me.tbCodigoPostalACT.MaxLength = 5
        Me.tbCodigoPostalACT.Name = "tbCodigoPostalACT"
        Me.tbCodigoPostalACT.Size = New System.Drawing.Size(46, ga_BonificacionGC)
        Me.tbCodigoPostalACT.TabIndex = 42
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 79)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(ga_Seleccionado, 13)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "C.P"
        '
        'gbCambioMN
        '
        Me.gbCambioMN.Controls.Add(Me.tbCambioMN)
        Me.gbCambioMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCambioMN.Location = New System.Drawing.Point(459, 422)
        Me.gbCambioMN.Name = "gbCambioMN"
        Me.gbCambioMN.Size = New System.Drawing.Size(223, 74)
        Me.gbCambioMN.TabIndex = 231
        Me.gbCambioMN.TabStop = False
        Me.gbCambioMN.Text = "SU CAMBIO MN"
        '
        'tbCambioMN
        '
        Me.tbCambioMN.BackColor = System.Drawing.SystemColors.Window
        Me.tbCambioMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCambioMN.ForeColor = System.Drawing.Color.Blue
        Me.tbCambioMN.Location = New System.Drawing.Point(7, 19)
        Me.tbCambioMN.Name = "tbCambioMN"
        Me.tbCambioMN.ReadOnly = True
        Me.tbCambioMN.Size = New System.Drawing.Size(212, 44)
        Me.tbCambioMN.TabIndex = 0
        Me.tbCambioMN.TabStop = False
        Me.tbCambioMN.Text = "0.00"
        Me.tbCambioMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvIdNDC
        '
        Me.dgvIdNDC.HeaderText = "IdNDC"
        Me.dgvIdNDC.Name = "dgvIdNDC"
        Me.dgvIdNDC.ReadOnly = True
        '
        'dgvNDC
        '
        Me.dgvNDC.HeaderText = "N. de C."
        Me.dgvNDC.Name = "dgvNDC"
        Me.dgvNDC.ReadOnly = True
        '
        'dgvFecha
        '
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        '
        'dgvCliente
        '
        Me.dgvCliente.HeaderText = "Cliente"
        Me.dgvCliente.Name = "dgvCliente"
        Me.dgvCliente.ReadOnly = True
        '
        'dgvNombre
        '
        Me.dgvNombre.HeaderText = "Nombre"
        Me.dgvNombre.Name = "dgvNombre"
        Me.dgvNombre.ReadOnly = True
        '
        'dgvIdVentaEO
        '
        Me.dgvIdVentaEO.HeaderText = "IdVentaEO"
        Me.dgvIdVentaEO.Name = "dgvIdVentaEO"
        Me.dgvIdVentaEO.ReadOnly = True
        '
        'dgvNDCFormaDePago
        '
        Me.dgvNDCFormaDePago.HeaderText = "FormaDePago"
        Me.dgvNDCFormaDePago.Name = "dgvNDCFormaDePago"
        Me.dgvNDCFormaDePago.ReadOnly = True
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        '
        'dgvTipoDeCambio
        '
        Me.dgvTipoDeCambio.HeaderText = "TipoDeCambio"
        Me.dgvTipoDeCambio.Name = "dgvTipoDeCambio"
        Me.dgvTipoDeCambio.ReadOnly = True
        '
        'dgvValor
        '
        Me.dgvValor.HeaderText = "Valor"
        Me.dgvValor.Name = "dgvValor"
        Me.dgvValor.ReadOnly = True
        '
        'dgvValorMN
        '
        Me.dgvValorMN.HeaderText = "ValorMN"
        Me.dgvValorMN.Name = "dgvValorMN"
        Me.dgvValorMN.ReadOnly = True
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        '
        'dgvUUID
        '
        Me.dgvUUID.HeaderText = "UUID"
        Me.dgvUUID.Name = "dgvUUID"
        Me.dgvUUID.ReadOnly = True
        '
        'dgvImporteUtilizado
        '
        Me.dgvImporteUtilizado.HeaderText = "Utilizado"
        Me.dgvImporteUtilizado.Name = "dgvImporteUtilizado"
        Me.dgvImporteUtilizado.ReadOnly = True
        Me.dgvImporteUtilizado.Visible = False
        '
        'dgvImporteUtilizadoMN
        '
        Me.dgvImporteUtilizadoMN.HeaderText = "UtilizadoMN"
        Me.dgvImporteUtilizadoMN.Name = "dgvImporteUtilizadoMN"
        Me.dgvImporteUtilizadoMN.ReadOnly = True
        '
        'dgvSobrante
        '
        Me.dgvSobrante.HeaderText = "Sobrante"
        Me.dgvSobrante.Name = "dgvSobrante"
        Me.dgvSobrante.ReadOnly = True
        Me.dgvSobrante.Visible = False
        '
        'dgvBorrarNDC
        '
        Me.dgvBorrarNDC.HeaderText = "Borrar"
        Me.dgvBorrarNDC.Name = "dgvBorrarNDC"
        '
        'ucCapturaDePagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbCambioMN)
        Me.Controls.Add(Me.tcFormasDePago)
        Me.Controls.Add(Me.tbBancarizado)
        Me.Controls.Add(Me.pbBELTAVEL)
        Me.Controls.Add(Me.lblVentaACredito)
        Me.Controls.Add(Me.lblFechaYHoraDePago)
        Me.Controls.Add(Me.dtpHoraDePago)
        Me.Controls.Add(Me.dtpFechaDePago)
        Me.Controls.Add(Me.imgBELTAVEL)
        Me.Controls.Add(Me.cmbMetodoDePago)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.gbTotalAPagar)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.gbCambio)
        Me.Controls.Add(Me.gbTotalDelPago)
        Me.Name = "ucCapturaDePagos"
        Me.Size = New System.Drawing.Size(810, 498)
        Me.gbCambio.ResumeLayout(False)
        Me.gbCambio.PerformLayout()
        Me.gbTotalDelPago.ResumeLayout(False)
        Me.gbTotalDelPago.PerformLayout()
        CType(Me.imgBELTAVEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTotalAPagar.ResumeLayout(False)
        Me.gbTotalAPagar.PerformLayout()
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcFormasDePago.ResumeLayout(False)
        Me.tpMonedaNacional.ResumeLayout(False)
        Me.gbImporte.ResumeLayout(False)
        Me.gbImporte.PerformLayout()
        Me.tpVales.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tpNotasDeCredito.ResumeLayout(False)
        Me.tpNotasDeCredito.PerformLayout()
        CType(Me.dgvNotasDeCredito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpOtrasFormasDePago.ResumeLayout(False)
        Me.tpOtrasFormasDePago.PerformLayout()
        CType(Me.dgvDocumentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pbDocumentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.tpCreditoLocal.ResumeLayout(False)
        Me.tpCreditoLocal.PerformLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNumeroDePagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpACuentaDeTerceros.ResumeLayout(False)
        Me.tpACuentaDeTerceros.PerformLayout()
        Me.gbCambioMN.ResumeLayout(False)
        Me.gbCambioMN.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
