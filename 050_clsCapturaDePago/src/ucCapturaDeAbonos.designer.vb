Partial Class ucCapturaDeAbonos
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCapturaDeAbonos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbCambioMN = New System.Windows.Forms.GroupBox()
        Me.tbCambioMN = New System.Windows.Forms.TextBox()
        Me.tcFormasDePago = New System.Windows.Forms.TabControl()
        Me.tpMonedaNacional = New System.Windows.Forms.TabPage()
        Me.gbImporte = New System.Windows.Forms.GroupBox()
        Me.tbImporteMN = New System.Windows.Forms.TextBox()
        Me.tpNotasDeCredito = New System.Windows.Forms.TabPage()
        Me.tbSumaNDCMN = New System.Windows.Forms.TextBox()
        Me.lblTotalNDCMN = New System.Windows.Forms.Label()
        Me.tbSumaNDC = New System.Windows.Forms.TextBox()
        Me.lblSumaNDC = New System.Windows.Forms.Label()
        Me.btnBuscarNDC = New System.Windows.Forms.Button()
        Me.dgvNotasDeCredito = New System.Windows.Forms.DataGridView()
        Me.dgvIdNDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNDCCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNDCFormaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteUtilizado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSobrante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrarNDC = New System.Windows.Forms.DataGridViewButtonColumn()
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
        Me.cmbFormaDePago = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTipoDeCambio = New System.Windows.Forms.Label()
        Me.cmbMonedaD = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pbDocumentos = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnLeerCEP = New System.Windows.Forms.Button()
        Me.btnSPEI = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbBancarizado = New System.Windows.Forms.TextBox()
        Me.pbBELTAVEL = New System.Windows.Forms.PictureBox()
        Me.lblFechaYHoraDePago = New System.Windows.Forms.Label()
        Me.dtpHoraDePago = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaDePago = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.gbTotalAPagar = New System.Windows.Forms.GroupBox()
        Me.tbTotalAPagarMN = New System.Windows.Forms.TextBox()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.tbTotalAPagar = New System.Windows.Forms.TextBox()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.gbCambio = New System.Windows.Forms.GroupBox()
        Me.tbCambio = New System.Windows.Forms.TextBox()
        Me.gbTotalDelPago = New System.Windows.Forms.GroupBox()
        Me.tbTotalDelPago = New System.Windows.Forms.TextBox()
        Me.tbTotalDelPagoMN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbCambioMN.SuspendLayout()
        Me.tcFormasDePago.SuspendLayout()
        Me.tpMonedaNacional.SuspendLayout()
        Me.gbImporte.SuspendLayout()
        Me.tpNotasDeCredito.SuspendLayout()
        CType(Me.dgvNotasDeCredito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpOtrasFormasDePago.SuspendLayout()
        CType(Me.dgvDocumentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.pbDocumentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTotalAPagar.SuspendLayout()
        Me.gbCambio.SuspendLayout()
        Me.gbTotalDelPago.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbCambioMN
        '
        Me.gbCambioMN.Controls.Add(Me.tbCambioMN)
        Me.gbCambioMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCambioMN.Location = New System.Drawing.Point(458, 422)
        Me.gbCambioMN.Name = "gbCambioMN"
        Me.gbCambioMN.Size = New System.Drawing.Size(223, 74)
        Me.gbCambioMN.TabIndex = 245
        Me.gbCambioMN.TabStop = False
        Me.gbCambioMN.Text = "SU CAMBIO MN"
        '
        'tbCambioMN
        '
        Me.tbCambioMN.BackColor = System.Drawing.SystemColors.Window
        Me.tbCambioMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCambioMN.ForeColor = System.Drawing.Color.Blue
        Me.tbCambioMN.Location = New System.Drawing.Point(7, ga_BonificacionIMMN)
        Me.tbCambioMN.Name = "tbCambioMN"
        Me.tbCambioMN.ReadOnly = True
        Me.tbCambioMN.Size = New System.Drawing.Size(212, 44)
        Me.tbCambioMN.TabIndex = 0
        Me.tbCambioMN.TabStop = False
        Me.tbCambioMN.Text = "0.00"
        Me.tbCambioMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tcFormasDePago
        '
        Me.tcFormasDePago.Controls.Add(Me.tpMonedaNacional)
        Me.tcFormasDePago.Controls.Add(Me.tpNotasDeCredito)
        Me.tcFormasDePago.Controls.Add(Me.tpOtrasFormasDePago)
        Me.tcFormasDePago.Location = New System.Drawing.Point(4, 96)
        Me.tcFormasDePago.Name = "tcFormasDePago"
        Me.tcFormasDePago.SelectedIndex = 0
        Me.tcFormasDePago.Size = New System.Drawing.Size(802, 320)
        Me.tcFormasDePago.TabIndex = 244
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
        Me.dgvNotasDeCredito.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdNDC, Me.dgvNDC, Me.dgvFecha, Me.dgvNDCCliente, Me.dgvNDCFormaDePago, Me.dgvValor, Me.dgvValorMN, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvUUID, Me.dgvImporteUtilizado, Me.dgvSobrante, Me.dgvBorrarNDC})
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
        'dgvNDCCliente
        '
        Me.dgvNDCCliente.HeaderText = "Cliente"
        Me.dgvNDCCliente.Name = "dgvNDCCliente"
        Me.dgvNDCCliente.ReadOnly = True
        '
        'dgvNDCFormaDePago
        '
        Me.dgvNDCFormaDePago.HeaderText = "FormaDePago"
        Me.dgvNDCFormaDePago.Name = "dgvNDCFormaDePago"
        Me.dgvNDCFormaDePago.ReadOnly = True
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
        'dgvUUID
        '
        Me.dgvUUID.HeaderText = "UUID"
        Me.dgvUUID.Name = "dgvUUID"
        Me.dgvUUID.ReadOnly = True
        '
        'dgvImporteUtilizado
        '
        Me.dgvImporteUtilizado.HeaderText = "ImporteUtilizado"
        Me.dgvImporteUtilizado.Name = "dgvImporteUtilizado"
        Me.dgvImporteUtilizado.ReadOnly = True
        Me.dgvImporteUtilizado.Visible = False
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
        Me.tbTipoCambio.TabIndex = ga_BonificacionIMMN
        Me.tbTipoCambio.Text = "1.00"
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'tbBancarizado
        '
        Me.tbBancarizado.BackColor = System.Drawing.Color.Yellow
        Me.tbBancarizado.Location = New System.Drawing.Point(744, 3)
        Me.tbBancarizado.Name = "tbBancarizado"
        Me.tbBancarizado.ReadOnly = True
        Me.tbBancarizado.Size = New System.Drawing.Size(17, ga_BonificacionGC)
        Me.tbBancarizado.TabIndex = 243
        Me.tbBancarizado.TabStop = False
        Me.tbBancarizado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbBancarizado.Visible = False
        '
        'pbBELTAVEL
        '
        Me.pbBELTAVEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbBELTAVEL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbBELTAVEL.Image = CType(resources.GetObject("pbBELTAVEL.Image"), System.Drawing.Image)
        Me.pbBELTAVEL.Location = New System.Drawing.Point(767, 3)
        Me.pbBELTAVEL.Name = "pbBELTAVEL"
        Me.pbBELTAVEL.Size = New System.Drawing.Size(39, 38)
        Me.pbBELTAVEL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbBELTAVEL.TabIndex = 242
        Me.pbBELTAVEL.TabStop = False
        '
        'lblFechaYHoraDePago
        '
        Me.lblFechaYHoraDePago.AutoSize = True
        Me.lblFechaYHoraDePago.Location = New System.Drawing.Point(622, 3)
        Me.lblFechaYHoraDePago.Name = "lblFechaYHoraDePago"
        Me.lblFechaYHoraDePago.Size = New System.Drawing.Size(116, 13)
        Me.lblFechaYHoraDePago.TabIndex = 240
        Me.lblFechaYHoraDePago.Text = "Fecha y Hora del Pago"
        '
        'dtpHoraDePago
        '
        Me.dtpHoraDePago.CustomFormat = ""
        Me.dtpHoraDePago.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpHoraDePago.Location = New System.Drawing.Point(632, 40)
        Me.dtpHoraDePago.Name = "dtpHoraDePago"
        Me.dtpHoraDePago.ShowUpDown = True
        Me.dtpHoraDePago.Size = New System.Drawing.Size(98, ga_BonificacionGC)
        Me.dtpHoraDePago.TabIndex = 239
        '
        'dtpFechaDePago
        '
        Me.dtpFechaDePago.CustomFormat = "yyyy-MM-dd"
        Me.dtpFechaDePago.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaDePago.Location = New System.Drawing.Point(632, ga_BonificacionIMMN)
        Me.dtpFechaDePago.Name = "dtpFechaDePago"
        Me.dtpFechaDePago.Size = New System.Drawing.Size(98, ga_BonificacionGC)
        Me.dtpFechaDePago.TabIndex = 238
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 73)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(86, 13)
        Me.Label29.TabIndex = 236
        Me.Label29.Text = "Metodo de Pago"
        '
        'gbTotalAPagar
        '
        Me.gbTotalAPagar.Controls.Add(Me.tbTotalAPagarMN)
        Me.gbTotalAPagar.Controls.Add(Me.tbMoneda)
        Me.gbTotalAPagar.Controls.Add(Me.tbTotalAPagar)
        Me.gbTotalAPagar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbTotalAPagar.Location = New System.Drawing.Point(4, 3)
        Me.gbTotalAPagar.Name = "gbTotalAPagar"
        Me.gbTotalAPagar.Size = New System.Drawing.Size(296, 64)
        Me.gbTotalAPagar.TabIndex = 235
        Me.gbTotalAPagar.TabStop = False
        Me.gbTotalAPagar.Text = "TOTAL A PAGAR:"
        '
        'tbTotalAPagarMN
        '
        Me.tbTotalAPagarMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagarMN.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalAPagarMN.Location = New System.Drawing.Point(4, 14)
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
        Me.tbMoneda.Location = New System.Drawing.Point(210, 14)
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
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Enabled = False
        Me.btnRegistrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegistrar.Location = New System.Drawing.Point(725, 422)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(81, 72)
        Me.btnRegistrar.TabIndex = 234
        Me.btnRegistrar.Text = "&Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'gbCambio
        '
        Me.gbCambio.Controls.Add(Me.tbCambio)
        Me.gbCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCambio.Location = New System.Drawing.Point(233, 422)
        Me.gbCambio.Name = "gbCambio"
        Me.gbCambio.Size = New System.Drawing.Size(223, 74)
        Me.gbCambio.TabIndex = 233
        Me.gbCambio.TabStop = False
        Me.gbCambio.Text = "SU CAMBIO"
        '
        'tbCambio
        '
        Me.tbCambio.BackColor = System.Drawing.SystemColors.Window
        Me.tbCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCambio.ForeColor = System.Drawing.Color.Blue
        Me.tbCambio.Location = New System.Drawing.Point(7, ga_BonificacionIMMN)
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
        Me.gbTotalDelPago.Location = New System.Drawing.Point(4, 422)
        Me.gbTotalDelPago.Name = "gbTotalDelPago"
        Me.gbTotalDelPago.Size = New System.Drawing.Size(227, 74)
        Me.gbTotalDelPago.TabIndex = 232
        Me.gbTotalDelPago.TabStop = False
        Me.gbTotalDelPago.Text = "TOTAL DEL PAGO"
        '
        'tbTotalDelPago
        '
        Me.tbTotalDelPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalDelPago.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalDelPago.Location = New System.Drawing.Point(7, ga_BonificacionIMMN)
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
        Me.tbTotalDelPagoMN.Location = New System.Drawing.Point(7, ga_BonificacionIMMN)
        Me.tbTotalDelPagoMN.Name = "tbTotalDelPagoMN"
        Me.tbTotalDelPagoMN.ReadOnly = True
        Me.tbTotalDelPagoMN.Size = New System.Drawing.Size(212, 44)
        Me.tbTotalDelPagoMN.TabIndex = 1
        Me.tbTotalDelPagoMN.TabStop = False
        Me.tbTotalDelPagoMN.Text = "0.00"
        Me.tbTotalDelPagoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(99, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(707, ga_BonificacionGC)
        Me.Label2.TabIndex = 246
        Me.Label2.Text = "Pago en una sola exhibición"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucCapturaDeAbonos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.gbCambioMN)
        Me.Controls.Add(Me.tcFormasDePago)
        Me.Controls.Add(Me.tbBancarizado)
        Me.Controls.Add(Me.pbBELTAVEL)
        Me.Controls.Add(Me.lblFechaYHoraDePago)
        Me.Controls.Add(Me.dtpHoraDePago)
        Me.Controls.Add(Me.dtpFechaDePago)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.gbTotalAPagar)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.gbCambio)
        Me.Controls.Add(Me.gbTotalDelPago)
        Me.Name = "ucCapturaDeAbonos"
        Me.Size = New System.Drawing.Size(810, 498)
        Me.gbCambioMN.ResumeLayout(False)
        Me.gbCambioMN.PerformLayout()
        Me.tcFormasDePago.ResumeLayout(False)
        Me.tpMonedaNacional.ResumeLayout(False)
        Me.gbImporte.ResumeLayout(False)
        Me.gbImporte.PerformLayout()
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
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTotalAPagar.ResumeLayout(False)
        Me.gbTotalAPagar.PerformLayout()
        Me.gbCambio.ResumeLayout(False)
        Me.gbCambio.PerformLayout()
        Me.gbTotalDelPago.ResumeLayout(False)
        Me.gbTotalDelPago.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
