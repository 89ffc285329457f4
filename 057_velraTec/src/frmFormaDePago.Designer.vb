<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormaDePago
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormaDePago))
        Me.lblImporteCompra = New System.Windows.Forms.Label()
        Me.tbImporteCompra = New System.Windows.Forms.TextBox()
        Me.cmbMDP = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbFDP = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbAnticipo = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbCreditoPorMN = New System.Windows.Forms.TextBox()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.dgvNPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaProgramada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteProgramado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFormaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNOperacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImportePagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvObservaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpAPartirDe = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbPeriodoDeTiempo = New System.Windows.Forms.ComboBox()
        Me.nudAbonos = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbCreditoPor = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbAnticipoMN = New System.Windows.Forms.TextBox()
        Me.lblAnticipoMN = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbFDPAnticipo = New System.Windows.Forms.ComboBox()
        Me.lblImporteCompraMN = New System.Windows.Forms.Label()
        Me.tbImporteCompraMN = New System.Windows.Forms.TextBox()
        Me.chbMarcarIngresado = New System.Windows.Forms.CheckBox()
        Me.ilImagenesDeIngresado = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAbonos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblImporteCompra
        '
        Me.lblImporteCompra.AutoSize = True
        Me.lblImporteCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporteCompra.Location = New System.Drawing.Point(87, 3)
        Me.lblImporteCompra.Name = "lblImporteCompra"
        Me.lblImporteCompra.Size = New System.Drawing.Size(95, 13)
        Me.lblImporteCompra.TabIndex = 0
        Me.lblImporteCompra.Text = "Importe Compra"
        '
        'tbImporteCompra
        '
        Me.tbImporteCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteCompra.Location = New System.Drawing.Point(71, 21)
        Me.tbImporteCompra.Name = "tbImporteCompra"
        Me.tbImporteCompra.ReadOnly = True
        Me.tbImporteCompra.Size = New System.Drawing.Size(135, 23)
        Me.tbImporteCompra.TabIndex = 1
        Me.tbImporteCompra.TabStop = False
        Me.tbImporteCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbMDP
        '
        Me.cmbMDP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMDP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMDP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMDP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMDP.FormattingEnabled = True
        Me.cmbMDP.Location = New System.Drawing.Point(70, 53)
        Me.cmbMDP.Name = "cmbMDP"
        Me.cmbMDP.Size = New System.Drawing.Size(624, 23)
        Me.cmbMDP.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "M. de P."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "F. de P."
        '
        'cmbFDP
        '
        Me.cmbFDP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFDP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFDP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFDP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFDP.FormattingEnabled = True
        Me.cmbFDP.Location = New System.Drawing.Point(70, 77)
        Me.cmbFDP.Name = "cmbFDP"
        Me.cmbFDP.Size = New System.Drawing.Size(624, 23)
        Me.cmbFDP.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(106, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Anticipo"
        '
        'tbAnticipo
        '
        Me.tbAnticipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnticipo.Location = New System.Drawing.Point(67, 21)
        Me.tbAnticipo.Name = "tbAnticipo"
        Me.tbAnticipo.ReadOnly = True
        Me.tbAnticipo.Size = New System.Drawing.Size(135, 23)
        Me.tbAnticipo.TabIndex = 1
        Me.tbAnticipo.TabStop = False
        Me.tbAnticipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.tbCreditoPorMN)
        Me.GroupBox1.Controls.Add(Me.dgvPagos)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.dtpAPartirDe)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbPeriodoDeTiempo)
        Me.GroupBox1.Controls.Add(Me.nudAbonos)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tbCreditoPor)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 206)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(699, 298)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(161, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Credito por MN:"
        '
        'tbCreditoPorMN
        '
        Me.tbCreditoPorMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCreditoPorMN.Location = New System.Drawing.Point(152, 41)
        Me.tbCreditoPorMN.Name = "tbCreditoPorMN"
        Me.tbCreditoPorMN.ReadOnly = True
        Me.tbCreditoPorMN.Size = New System.Drawing.Size(135, 23)
        Me.tbCreditoPorMN.TabIndex = 3
        Me.tbCreditoPorMN.TabStop = False
        Me.tbCreditoPorMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToOrderColumns = True
        Me.dgvPagos.AllowUserToResizeRows = False
        Me.dgvPagos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvPagos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvNPago, Me.dgvFechaProgramada, Me.dgvImporteProgramado, Me.dgvFormaDePago, Me.dgvBanco, Me.dgvNOperacion, Me.dgvFechaPago, Me.dgvImportePagado, Me.dgvObservaciones})
        Me.dgvPagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPagos.Location = New System.Drawing.Point(6, 73)
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.RowHeadersWidth = 51
        Me.dgvPagos.Size = New System.Drawing.Size(687, 219)
        Me.dgvPagos.TabIndex = 10
        '
        'dgvNPago
        '
        Me.dgvNPago.HeaderText = "Núm. Pago"
        Me.dgvNPago.MinimumWidth = 6
        Me.dgvNPago.Name = "dgvNPago"
        Me.dgvNPago.ReadOnly = True
        Me.dgvNPago.Width = 79
        '
        'dgvFechaProgramada
        '
        Me.dgvFechaProgramada.HeaderText = "Fecha programada"
        Me.dgvFechaProgramada.MinimumWidth = 6
        Me.dgvFechaProgramada.Name = "dgvFechaProgramada"
        Me.dgvFechaProgramada.ReadOnly = True
        Me.dgvFechaProgramada.Width = 111
        '
        'dgvImporteProgramado
        '
        Me.dgvImporteProgramado.HeaderText = "Importe programado"
        Me.dgvImporteProgramado.MinimumWidth = 6
        Me.dgvImporteProgramado.Name = "dgvImporteProgramado"
        Me.dgvImporteProgramado.ReadOnly = True
        Me.dgvImporteProgramado.Width = 115
        '
        'dgvFormaDePago
        '
        Me.dgvFormaDePago.HeaderText = "Forma de pago"
        Me.dgvFormaDePago.MinimumWidth = 6
        Me.dgvFormaDePago.Name = "dgvFormaDePago"
        Me.dgvFormaDePago.ReadOnly = True
        Me.dgvFormaDePago.Width = 73
        '
        'dgvBanco
        '
        Me.dgvBanco.HeaderText = "Banco"
        Me.dgvBanco.MinimumWidth = 6
        Me.dgvBanco.Name = "dgvBanco"
        Me.dgvBanco.ReadOnly = True
        Me.dgvBanco.Width = 63
        '
        'dgvNOperacion
        '
        Me.dgvNOperacion.HeaderText = "Número de operacion"
        Me.dgvNOperacion.MinimumWidth = 6
        Me.dgvNOperacion.Name = "dgvNOperacion"
        Me.dgvNOperacion.ReadOnly = True
        Me.dgvNOperacion.Width = 123
        '
        'dgvFechaPago
        '
        Me.dgvFechaPago.HeaderText = "Fecha de pago"
        Me.dgvFechaPago.MinimumWidth = 6
        Me.dgvFechaPago.Name = "dgvFechaPago"
        Me.dgvFechaPago.ReadOnly = True
        Me.dgvFechaPago.Width = 74
        '
        'dgvImportePagado
        '
        Me.dgvImportePagado.HeaderText = "Importe pagado"
        Me.dgvImportePagado.MinimumWidth = 6
        Me.dgvImportePagado.Name = "dgvImportePagado"
        Me.dgvImportePagado.ReadOnly = True
        Me.dgvImportePagado.Width = 97
        '
        'dgvObservaciones
        '
        Me.dgvObservaciones.HeaderText = "Observaciones"
        Me.dgvObservaciones.MinimumWidth = 6
        Me.dgvObservaciones.Name = "dgvObservaciones"
        Me.dgvObservaciones.ReadOnly = True
        Me.dgvObservaciones.Width = 103
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(594, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "A partir de:"
        '
        'dtpAPartirDe
        '
        Me.dtpAPartirDe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAPartirDe.Location = New System.Drawing.Point(591, 41)
        Me.dtpAPartirDe.Name = "dtpAPartirDe"
        Me.dtpAPartirDe.Size = New System.Drawing.Size(102, 20)
        Me.dtpAPartirDe.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(417, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Pagar cada:"
        '
        'cmbPeriodoDeTiempo
        '
        Me.cmbPeriodoDeTiempo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPeriodoDeTiempo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPeriodoDeTiempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodoDeTiempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodoDeTiempo.FormattingEnabled = True
        Me.cmbPeriodoDeTiempo.Location = New System.Drawing.Point(380, 40)
        Me.cmbPeriodoDeTiempo.Name = "cmbPeriodoDeTiempo"
        Me.cmbPeriodoDeTiempo.Size = New System.Drawing.Size(205, 23)
        Me.cmbPeriodoDeTiempo.TabIndex = 7
        '
        'nudAbonos
        '
        Me.nudAbonos.Location = New System.Drawing.Point(325, 41)
        Me.nudAbonos.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAbonos.Name = "nudAbonos"
        Me.nudAbonos.ReadOnly = True
        Me.nudAbonos.Size = New System.Drawing.Size(49, 20)
        Me.nudAbonos.TabIndex = 5
        Me.nudAbonos.TabStop = False
        Me.nudAbonos.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(320, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Abonos"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Crédito por:"
        '
        'tbCreditoPor
        '
        Me.tbCreditoPor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCreditoPor.Location = New System.Drawing.Point(11, 40)
        Me.tbCreditoPor.Name = "tbCreditoPor"
        Me.tbCreditoPor.ReadOnly = True
        Me.tbCreditoPor.Size = New System.Drawing.Size(135, 23)
        Me.tbCreditoPor.TabIndex = 1
        Me.tbCreditoPor.TabStop = False
        Me.tbCreditoPor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(639, 506)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(63, 63)
        Me.btnAceptar.TabIndex = 11
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(605, 528)
        Me.tbSalir.MaxLength = 7
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(19, 20)
        Me.tbSalir.TabIndex = 10
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbAnticipoMN)
        Me.Panel1.Controls.Add(Me.lblAnticipoMN)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbFDPAnticipo)
        Me.Panel1.Controls.Add(Me.tbAnticipo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(3, 108)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(699, 93)
        Me.Panel1.TabIndex = 8
        '
        'tbAnticipoMN
        '
        Me.tbAnticipoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnticipoMN.Location = New System.Drawing.Point(215, 21)
        Me.tbAnticipoMN.Name = "tbAnticipoMN"
        Me.tbAnticipoMN.ReadOnly = True
        Me.tbAnticipoMN.Size = New System.Drawing.Size(131, 23)
        Me.tbAnticipoMN.TabIndex = 3
        Me.tbAnticipoMN.TabStop = False
        Me.tbAnticipoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAnticipoMN
        '
        Me.lblAnticipoMN.AutoSize = True
        Me.lblAnticipoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnticipoMN.Location = New System.Drawing.Point(233, 5)
        Me.lblAnticipoMN.Name = "lblAnticipoMN"
        Me.lblAnticipoMN.Size = New System.Drawing.Size(76, 13)
        Me.lblAnticipoMN.TabIndex = 2
        Me.lblAnticipoMN.Text = "Anticipo MN"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "F. de P."
        '
        'cmbFDPAnticipo
        '
        Me.cmbFDPAnticipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFDPAnticipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFDPAnticipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFDPAnticipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFDPAnticipo.FormattingEnabled = True
        Me.cmbFDPAnticipo.Location = New System.Drawing.Point(67, 53)
        Me.cmbFDPAnticipo.Name = "cmbFDPAnticipo"
        Me.cmbFDPAnticipo.Size = New System.Drawing.Size(623, 23)
        Me.cmbFDPAnticipo.TabIndex = 5
        '
        'lblImporteCompraMN
        '
        Me.lblImporteCompraMN.AutoSize = True
        Me.lblImporteCompraMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporteCompraMN.Location = New System.Drawing.Point(216, 3)
        Me.lblImporteCompraMN.Name = "lblImporteCompraMN"
        Me.lblImporteCompraMN.Size = New System.Drawing.Size(118, 13)
        Me.lblImporteCompraMN.TabIndex = 2
        Me.lblImporteCompraMN.Text = "Importe Compra MN"
        '
        'tbImporteCompraMN
        '
        Me.tbImporteCompraMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteCompraMN.Location = New System.Drawing.Point(216, 21)
        Me.tbImporteCompraMN.Name = "tbImporteCompraMN"
        Me.tbImporteCompraMN.ReadOnly = True
        Me.tbImporteCompraMN.Size = New System.Drawing.Size(135, 23)
        Me.tbImporteCompraMN.TabIndex = 3
        Me.tbImporteCompraMN.TabStop = False
        Me.tbImporteCompraMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chbMarcarIngresado
        '
        Me.chbMarcarIngresado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbMarcarIngresado.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbMarcarIngresado.BackColor = System.Drawing.Color.OrangeRed
        Me.chbMarcarIngresado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chbMarcarIngresado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbMarcarIngresado.ImageIndex = 0
        Me.chbMarcarIngresado.ImageList = Me.ilImagenesDeIngresado
        Me.chbMarcarIngresado.Location = New System.Drawing.Point(9, 506)
        Me.chbMarcarIngresado.Name = "chbMarcarIngresado"
        Me.chbMarcarIngresado.Size = New System.Drawing.Size(197, 63)
        Me.chbMarcarIngresado.TabIndex = 12
        Me.chbMarcarIngresado.Text = "Marcar como ingresado"
        Me.chbMarcarIngresado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbMarcarIngresado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chbMarcarIngresado.UseVisualStyleBackColor = False
        '
        'ilImagenesDeIngresado
        '
        Me.ilImagenesDeIngresado.ImageStream = CType(resources.GetObject("ilImagenesDeIngresado.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilImagenesDeIngresado.TransparentColor = System.Drawing.Color.Transparent
        Me.ilImagenesDeIngresado.Images.SetKeyName(0, "CompraPorIngresar.png")
        Me.ilImagenesDeIngresado.Images.SetKeyName(1, "CompraIngresada.png")
        '
        'frmFormaDePago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 571)
        Me.Controls.Add(Me.chbMarcarIngresado)
        Me.Controls.Add(Me.lblImporteCompraMN)
        Me.Controls.Add(Me.tbImporteCompraMN)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbFDP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbMDP)
        Me.Controls.Add(Me.lblImporteCompra)
        Me.Controls.Add(Me.tbImporteCompra)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormaDePago"
        Me.Text = "Forma de Pago"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAbonos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblImporteCompra As System.Windows.Forms.Label
    Friend WithEvents tbImporteCompra As System.Windows.Forms.TextBox
    Friend WithEvents cmbMDP As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbFDP As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbAnticipo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudAbonos As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbCreditoPor As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbPeriodoDeTiempo As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpAPartirDe As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgvPagos As System.Windows.Forms.DataGridView
    Friend WithEvents dgvNPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaProgramada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteProgramado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFormaDePago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBanco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNOperacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImportePagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvObservaciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbFDPAnticipo As System.Windows.Forms.ComboBox
    Friend WithEvents lblImporteCompraMN As System.Windows.Forms.Label
    Friend WithEvents tbImporteCompraMN As System.Windows.Forms.TextBox
    Friend WithEvents tbAnticipoMN As System.Windows.Forms.TextBox
    Friend WithEvents lblAnticipoMN As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbCreditoPorMN As System.Windows.Forms.TextBox
    Friend WithEvents chbMarcarIngresado As System.Windows.Forms.CheckBox
    Friend WithEvents ilImagenesDeIngresado As System.Windows.Forms.ImageList
End Class
