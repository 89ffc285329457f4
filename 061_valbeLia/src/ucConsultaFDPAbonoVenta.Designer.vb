<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConsultaFDPAbonoVenta
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tbCambio = New System.Windows.Forms.TextBox
        Me.lblCambio = New System.Windows.Forms.Label
        Me.lblCambioMN = New System.Windows.Forms.Label
        Me.tbCambioMN = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tbPagado = New System.Windows.Forms.TextBox
        Me.lblPagado = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbPagadoMN = New System.Windows.Forms.TextBox
        Me.pnlMonto = New System.Windows.Forms.Panel
        Me.tbMonto = New System.Windows.Forms.TextBox
        Me.lblMonto = New System.Windows.Forms.Label
        Me.lblMontoMN = New System.Windows.Forms.Label
        Me.tbMontoMN = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpFormaDePago = New System.Windows.Forms.TabPage
        Me.dgvPagos = New System.Windows.Forms.DataGridView
        Me.gdpIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgpIdAbonoE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgpIdPagoE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgpFormaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgpDescripcionFDP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgpMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgpMonedaDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgpTipoCambio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gdpPagado = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gdpPagadoMN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tpCuentaOrdenante = New System.Windows.Forms.TabPage
        Me.gbCtaOrdenante = New System.Windows.Forms.GroupBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tpCuentaBeneficiario = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tpCertPago = New System.Windows.Forms.TabPage
        Me.tbCertPago = New System.Windows.Forms.TextBox
        Me.tpCadPago = New System.Windows.Forms.TabPage
        Me.tbTipoCadPago = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbcadPago = New System.Windows.Forms.TextBox
        Me.tpSelloPago = New System.Windows.Forms.TabPage
        Me.tbSelloPago = New System.Windows.Forms.TextBox
        Me.tbNumOperacion = New System.Windows.Forms.TextBox
        Me.lblOperacion = New System.Windows.Forms.Label
        Me.lblFechaPago = New System.Windows.Forms.Label
        Me.dtpFechaPago = New System.Windows.Forms.DateTimePicker
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlMonto.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpFormaDePago.SuspendLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCuentaOrdenante.SuspendLayout()
        Me.gbCtaOrdenante.SuspendLayout()
        Me.tpCuentaBeneficiario.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpCertPago.SuspendLayout()
        Me.tpCadPago.SuspendLayout()
        Me.tpSelloPago.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tbCambio)
        Me.Panel2.Controls.Add(Me.lblCambio)
        Me.Panel2.Controls.Add(Me.lblCambioMN)
        Me.Panel2.Controls.Add(Me.tbCambioMN)
        Me.Panel2.Location = New System.Drawing.Point(352, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(172, 50)
        Me.Panel2.TabIndex = 20
        '
        'tbCambio
        '
        Me.tbCambio.Location = New System.Drawing.Point(67, 3)
        Me.tbCambio.Name = "tbCambio"
        Me.tbCambio.ReadOnly = True
        Me.tbCambio.Size = New System.Drawing.Size(100, 20)
        Me.tbCambio.TabIndex = 1
        Me.tbCambio.TabStop = False
        Me.tbCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCambio
        '
        Me.lblCambio.AutoSize = True
        Me.lblCambio.Location = New System.Drawing.Point(3, 7)
        Me.lblCambio.Name = "lblCambio"
        Me.lblCambio.Size = New System.Drawing.Size(42, 13)
        Me.lblCambio.TabIndex = 0
        Me.lblCambio.Text = "Cambio"
        '
        'lblCambioMN
        '
        Me.lblCambioMN.AutoSize = True
        Me.lblCambioMN.Location = New System.Drawing.Point(3, 29)
        Me.lblCambioMN.Name = "lblCambioMN"
        Me.lblCambioMN.Size = New System.Drawing.Size(59, 13)
        Me.lblCambioMN.TabIndex = 2
        Me.lblCambioMN.Text = "CambioMN"
        '
        'tbCambioMN
        '
        Me.tbCambioMN.Location = New System.Drawing.Point(67, 26)
        Me.tbCambioMN.Name = "tbCambioMN"
        Me.tbCambioMN.ReadOnly = True
        Me.tbCambioMN.Size = New System.Drawing.Size(100, 20)
        Me.tbCambioMN.TabIndex = 3
        Me.tbCambioMN.TabStop = False
        Me.tbCambioMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbPagado)
        Me.Panel1.Controls.Add(Me.lblPagado)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.tbPagadoMN)
        Me.Panel1.Location = New System.Drawing.Point(177, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(172, 50)
        Me.Panel1.TabIndex = 19
        '
        'tbPagado
        '
        Me.tbPagado.Location = New System.Drawing.Point(67, 3)
        Me.tbPagado.Name = "tbPagado"
        Me.tbPagado.ReadOnly = True
        Me.tbPagado.Size = New System.Drawing.Size(100, 20)
        Me.tbPagado.TabIndex = 1
        Me.tbPagado.TabStop = False
        Me.tbPagado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPagado
        '
        Me.lblPagado.AutoSize = True
        Me.lblPagado.Location = New System.Drawing.Point(3, 7)
        Me.lblPagado.Name = "lblPagado"
        Me.lblPagado.Size = New System.Drawing.Size(44, 13)
        Me.lblPagado.TabIndex = 0
        Me.lblPagado.Text = "Pagado"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "PagadoMN"
        '
        'tbPagadoMN
        '
        Me.tbPagadoMN.Location = New System.Drawing.Point(67, 26)
        Me.tbPagadoMN.Name = "tbPagadoMN"
        Me.tbPagadoMN.ReadOnly = True
        Me.tbPagadoMN.Size = New System.Drawing.Size(100, 20)
        Me.tbPagadoMN.TabIndex = 3
        Me.tbPagadoMN.TabStop = False
        Me.tbPagadoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlMonto
        '
        Me.pnlMonto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMonto.Controls.Add(Me.tbMonto)
        Me.pnlMonto.Controls.Add(Me.lblMonto)
        Me.pnlMonto.Controls.Add(Me.lblMontoMN)
        Me.pnlMonto.Controls.Add(Me.tbMontoMN)
        Me.pnlMonto.Location = New System.Drawing.Point(9, 44)
        Me.pnlMonto.Name = "pnlMonto"
        Me.pnlMonto.Size = New System.Drawing.Size(165, 50)
        Me.pnlMonto.TabIndex = 18
        '
        'tbMonto
        '
        Me.tbMonto.Location = New System.Drawing.Point(60, 3)
        Me.tbMonto.Name = "tbMonto"
        Me.tbMonto.ReadOnly = True
        Me.tbMonto.Size = New System.Drawing.Size(100, 20)
        Me.tbMonto.TabIndex = 1
        Me.tbMonto.TabStop = False
        Me.tbMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMonto
        '
        Me.lblMonto.AutoSize = True
        Me.lblMonto.Location = New System.Drawing.Point(3, 7)
        Me.lblMonto.Name = "lblMonto"
        Me.lblMonto.Size = New System.Drawing.Size(37, 13)
        Me.lblMonto.TabIndex = 0
        Me.lblMonto.Text = "Monto"
        '
        'lblMontoMN
        '
        Me.lblMontoMN.AutoSize = True
        Me.lblMontoMN.Location = New System.Drawing.Point(3, 29)
        Me.lblMontoMN.Name = "lblMontoMN"
        Me.lblMontoMN.Size = New System.Drawing.Size(54, 13)
        Me.lblMontoMN.TabIndex = 2
        Me.lblMontoMN.Text = "MontoMN"
        '
        'tbMontoMN
        '
        Me.tbMontoMN.Location = New System.Drawing.Point(60, 26)
        Me.tbMontoMN.Name = "tbMontoMN"
        Me.tbMontoMN.ReadOnly = True
        Me.tbMontoMN.Size = New System.Drawing.Size(100, 20)
        Me.tbMontoMN.TabIndex = 3
        Me.tbMontoMN.TabStop = False
        Me.tbMontoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpFormaDePago)
        Me.TabControl1.Controls.Add(Me.tpCuentaOrdenante)
        Me.TabControl1.Controls.Add(Me.tpCuentaBeneficiario)
        Me.TabControl1.Controls.Add(Me.tpCertPago)
        Me.TabControl1.Controls.Add(Me.tpCadPago)
        Me.TabControl1.Controls.Add(Me.tpSelloPago)
        Me.TabControl1.Location = New System.Drawing.Point(4, 97)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(664, 238)
        Me.TabControl1.TabIndex = 17
        '
        'tpFormaDePago
        '
        Me.tpFormaDePago.Controls.Add(Me.dgvPagos)
        Me.tpFormaDePago.Location = New System.Drawing.Point(4, 22)
        Me.tpFormaDePago.Name = "tpFormaDePago"
        Me.tpFormaDePago.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFormaDePago.Size = New System.Drawing.Size(656, 212)
        Me.tpFormaDePago.TabIndex = 0
        Me.tpFormaDePago.Text = "Forma de pago"
        Me.tpFormaDePago.UseVisualStyleBackColor = True
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPagos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPagos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gdpIdVentaE, Me.dgpIdAbonoE, Me.dgpIdPagoE, Me.dgpFormaDePago, Me.dgpDescripcionFDP, Me.dgpMoneda, Me.dgpMonedaDescripcion, Me.dgpTipoCambio, Me.gdpPagado, Me.gdpPagadoMN})
        Me.dgvPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPagos.Location = New System.Drawing.Point(3, 3)
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.ReadOnly = True
        Me.dgvPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvPagos.Size = New System.Drawing.Size(650, 206)
        Me.dgvPagos.TabIndex = 7
        '
        'gdpIdVentaE
        '
        Me.gdpIdVentaE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.NullValue = "0"
        Me.gdpIdVentaE.DefaultCellStyle = DataGridViewCellStyle2
        Me.gdpIdVentaE.HeaderText = "IdVentaE"
        Me.gdpIdVentaE.Name = "gdpIdVentaE"
        Me.gdpIdVentaE.ReadOnly = True
        Me.gdpIdVentaE.Visible = False
        '
        'dgpIdAbonoE
        '
        Me.dgpIdAbonoE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgpIdAbonoE.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgpIdAbonoE.HeaderText = "IdAbonoE"
        Me.dgpIdAbonoE.Name = "dgpIdAbonoE"
        Me.dgpIdAbonoE.ReadOnly = True
        Me.dgpIdAbonoE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgpIdAbonoE.Visible = False
        '
        'dgpIdPagoE
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgpIdPagoE.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgpIdPagoE.HeaderText = "IdPagoE"
        Me.dgpIdPagoE.Name = "dgpIdPagoE"
        Me.dgpIdPagoE.ReadOnly = True
        '
        'dgpFormaDePago
        '
        Me.dgpFormaDePago.HeaderText = "FormaDePago"
        Me.dgpFormaDePago.Name = "dgpFormaDePago"
        Me.dgpFormaDePago.ReadOnly = True
        '
        'dgpDescripcionFDP
        '
        Me.dgpDescripcionFDP.HeaderText = "DescripcionFDP"
        Me.dgpDescripcionFDP.Name = "dgpDescripcionFDP"
        Me.dgpDescripcionFDP.ReadOnly = True
        '
        'dgpMoneda
        '
        Me.dgpMoneda.HeaderText = "Moneda"
        Me.dgpMoneda.Name = "dgpMoneda"
        Me.dgpMoneda.ReadOnly = True
        '
        'dgpMonedaDescripcion
        '
        Me.dgpMonedaDescripcion.HeaderText = "Descripcion"
        Me.dgpMonedaDescripcion.Name = "dgpMonedaDescripcion"
        Me.dgpMonedaDescripcion.ReadOnly = True
        '
        'dgpTipoCambio
        '
        Me.dgpTipoCambio.HeaderText = "TipoCambio"
        Me.dgpTipoCambio.Name = "dgpTipoCambio"
        Me.dgpTipoCambio.ReadOnly = True
        '
        'gdpPagado
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.gdpPagado.DefaultCellStyle = DataGridViewCellStyle5
        Me.gdpPagado.HeaderText = "Pagado"
        Me.gdpPagado.Name = "gdpPagado"
        Me.gdpPagado.ReadOnly = True
        '
        'gdpPagadoMN
        '
        Me.gdpPagadoMN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.gdpPagadoMN.DefaultCellStyle = DataGridViewCellStyle6
        Me.gdpPagadoMN.HeaderText = "PagadoMN"
        Me.gdpPagadoMN.Name = "gdpPagadoMN"
        Me.gdpPagadoMN.ReadOnly = True
        Me.gdpPagadoMN.Width = 86
        '
        'tpCuentaOrdenante
        '
        Me.tpCuentaOrdenante.Controls.Add(Me.gbCtaOrdenante)
        Me.tpCuentaOrdenante.Location = New System.Drawing.Point(4, 22)
        Me.tpCuentaOrdenante.Name = "tpCuentaOrdenante"
        Me.tpCuentaOrdenante.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCuentaOrdenante.Size = New System.Drawing.Size(656, 212)
        Me.tpCuentaOrdenante.TabIndex = 1
        Me.tpCuentaOrdenante.Text = "Cuenta Ordenante"
        Me.tpCuentaOrdenante.UseVisualStyleBackColor = True
        '
        'gbCtaOrdenante
        '
        Me.gbCtaOrdenante.Controls.Add(Me.TextBox4)
        Me.gbCtaOrdenante.Controls.Add(Me.Label3)
        Me.gbCtaOrdenante.Controls.Add(Me.TextBox3)
        Me.gbCtaOrdenante.Controls.Add(Me.Label2)
        Me.gbCtaOrdenante.Controls.Add(Me.TextBox2)
        Me.gbCtaOrdenante.Controls.Add(Me.Label1)
        Me.gbCtaOrdenante.Location = New System.Drawing.Point(6, 6)
        Me.gbCtaOrdenante.Name = "gbCtaOrdenante"
        Me.gbCtaOrdenante.Size = New System.Drawing.Size(644, 85)
        Me.gbCtaOrdenante.TabIndex = 4
        Me.gbCtaOrdenante.TabStop = False
        Me.gbCtaOrdenante.Text = "Cuenta Ordenante"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(78, 61)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox4.TabIndex = 7
        Me.TextBox4.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Cuenta"
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.Location = New System.Drawing.Point(78, 40)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(561, 20)
        Me.TextBox3.TabIndex = 5
        Me.TextBox3.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Banco Ext"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(78, 19)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 3
        Me.TextBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "RFC Emisor"
        '
        'tpCuentaBeneficiario
        '
        Me.tpCuentaBeneficiario.Controls.Add(Me.GroupBox1)
        Me.tpCuentaBeneficiario.Location = New System.Drawing.Point(4, 22)
        Me.tpCuentaBeneficiario.Name = "tpCuentaBeneficiario"
        Me.tpCuentaBeneficiario.Size = New System.Drawing.Size(656, 212)
        Me.tpCuentaBeneficiario.TabIndex = 2
        Me.tpCuentaBeneficiario.Text = "Cuenta Beneficiario"
        Me.tpCuentaBeneficiario.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBox6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(644, 85)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cuenta Ordenante"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(78, 61)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(100, 20)
        Me.TextBox5.TabIndex = 7
        Me.TextBox5.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Cuenta"
        '
        'TextBox6
        '
        Me.TextBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox6.Location = New System.Drawing.Point(78, 40)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(561, 20)
        Me.TextBox6.TabIndex = 5
        Me.TextBox6.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Banco Ext"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(78, 19)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(100, 20)
        Me.TextBox7.TabIndex = 3
        Me.TextBox7.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "RFC Emisor"
        '
        'tpCertPago
        '
        Me.tpCertPago.Controls.Add(Me.tbCertPago)
        Me.tpCertPago.Location = New System.Drawing.Point(4, 22)
        Me.tpCertPago.Name = "tpCertPago"
        Me.tpCertPago.Size = New System.Drawing.Size(656, 212)
        Me.tpCertPago.TabIndex = 3
        Me.tpCertPago.Text = "Cert. Pago"
        Me.tpCertPago.UseVisualStyleBackColor = True
        '
        'tbCertPago
        '
        Me.tbCertPago.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCertPago.Location = New System.Drawing.Point(3, 3)
        Me.tbCertPago.Multiline = True
        Me.tbCertPago.Name = "tbCertPago"
        Me.tbCertPago.ReadOnly = True
        Me.tbCertPago.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbCertPago.Size = New System.Drawing.Size(650, 180)
        Me.tbCertPago.TabIndex = 5
        Me.tbCertPago.TabStop = False
        '
        'tpCadPago
        '
        Me.tpCadPago.Controls.Add(Me.tbTipoCadPago)
        Me.tpCadPago.Controls.Add(Me.Label7)
        Me.tpCadPago.Controls.Add(Me.tbcadPago)
        Me.tpCadPago.Location = New System.Drawing.Point(4, 22)
        Me.tpCadPago.Name = "tpCadPago"
        Me.tpCadPago.Size = New System.Drawing.Size(656, 212)
        Me.tpCadPago.TabIndex = 4
        Me.tpCadPago.Text = "Cad. Pago"
        Me.tpCadPago.UseVisualStyleBackColor = True
        '
        'tbTipoCadPago
        '
        Me.tbTipoCadPago.Location = New System.Drawing.Point(91, 5)
        Me.tbTipoCadPago.Name = "tbTipoCadPago"
        Me.tbTipoCadPago.ReadOnly = True
        Me.tbTipoCadPago.Size = New System.Drawing.Size(100, 20)
        Me.tbTipoCadPago.TabIndex = 8
        Me.tbTipoCadPago.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Tipo Cad. Pago"
        '
        'tbcadPago
        '
        Me.tbcadPago.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcadPago.Location = New System.Drawing.Point(3, 28)
        Me.tbcadPago.Multiline = True
        Me.tbcadPago.Name = "tbcadPago"
        Me.tbcadPago.ReadOnly = True
        Me.tbcadPago.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbcadPago.Size = New System.Drawing.Size(650, 155)
        Me.tbcadPago.TabIndex = 6
        Me.tbcadPago.TabStop = False
        '
        'tpSelloPago
        '
        Me.tpSelloPago.Controls.Add(Me.tbSelloPago)
        Me.tpSelloPago.Location = New System.Drawing.Point(4, 22)
        Me.tpSelloPago.Name = "tpSelloPago"
        Me.tpSelloPago.Size = New System.Drawing.Size(656, 212)
        Me.tpSelloPago.TabIndex = 5
        Me.tpSelloPago.Text = "Sello Pago"
        Me.tpSelloPago.UseVisualStyleBackColor = True
        '
        'tbSelloPago
        '
        Me.tbSelloPago.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSelloPago.Location = New System.Drawing.Point(3, 3)
        Me.tbSelloPago.Multiline = True
        Me.tbSelloPago.Name = "tbSelloPago"
        Me.tbSelloPago.ReadOnly = True
        Me.tbSelloPago.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbSelloPago.Size = New System.Drawing.Size(650, 180)
        Me.tbSelloPago.TabIndex = 6
        Me.tbSelloPago.TabStop = False
        '
        'tbNumOperacion
        '
        Me.tbNumOperacion.Location = New System.Drawing.Point(114, 18)
        Me.tbNumOperacion.Name = "tbNumOperacion"
        Me.tbNumOperacion.ReadOnly = True
        Me.tbNumOperacion.Size = New System.Drawing.Size(235, 20)
        Me.tbNumOperacion.TabIndex = 16
        Me.tbNumOperacion.TabStop = False
        '
        'lblOperacion
        '
        Me.lblOperacion.AutoSize = True
        Me.lblOperacion.Location = New System.Drawing.Point(114, 2)
        Me.lblOperacion.Name = "lblOperacion"
        Me.lblOperacion.Size = New System.Drawing.Size(76, 13)
        Me.lblOperacion.TabIndex = 15
        Me.lblOperacion.Text = "No. Operacion"
        '
        'lblFechaPago
        '
        Me.lblFechaPago.AutoSize = True
        Me.lblFechaPago.Location = New System.Drawing.Point(9, 2)
        Me.lblFechaPago.Name = "lblFechaPago"
        Me.lblFechaPago.Size = New System.Drawing.Size(65, 13)
        Me.lblFechaPago.TabIndex = 14
        Me.lblFechaPago.Text = "Fecha Pago"
        '
        'dtpFechaPago
        '
        Me.dtpFechaPago.Enabled = False
        Me.dtpFechaPago.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaPago.Location = New System.Drawing.Point(9, 18)
        Me.dtpFechaPago.Name = "dtpFechaPago"
        Me.dtpFechaPago.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaPago.TabIndex = 13
        '
        'ucConsultaFDPAbonoVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlMonto)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tbNumOperacion)
        Me.Controls.Add(Me.lblOperacion)
        Me.Controls.Add(Me.lblFechaPago)
        Me.Controls.Add(Me.dtpFechaPago)
        Me.Name = "ucConsultaFDPAbonoVenta"
        Me.Size = New System.Drawing.Size(673, 337)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMonto.ResumeLayout(False)
        Me.pnlMonto.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpFormaDePago.ResumeLayout(False)
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCuentaOrdenante.ResumeLayout(False)
        Me.gbCtaOrdenante.ResumeLayout(False)
        Me.gbCtaOrdenante.PerformLayout()
        Me.tpCuentaBeneficiario.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpCertPago.ResumeLayout(False)
        Me.tpCertPago.PerformLayout()
        Me.tpCadPago.ResumeLayout(False)
        Me.tpCadPago.PerformLayout()
        Me.tpSelloPago.ResumeLayout(False)
        Me.tpSelloPago.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbCambio As System.Windows.Forms.TextBox
    Friend WithEvents lblCambio As System.Windows.Forms.Label
    Friend WithEvents lblCambioMN As System.Windows.Forms.Label
    Friend WithEvents tbCambioMN As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbPagado As System.Windows.Forms.TextBox
    Friend WithEvents lblPagado As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbPagadoMN As System.Windows.Forms.TextBox
    Friend WithEvents pnlMonto As System.Windows.Forms.Panel
    Friend WithEvents tbMonto As System.Windows.Forms.TextBox
    Friend WithEvents lblMonto As System.Windows.Forms.Label
    Friend WithEvents lblMontoMN As System.Windows.Forms.Label
    Friend WithEvents tbMontoMN As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpFormaDePago As System.Windows.Forms.TabPage
    Friend WithEvents dgvPagos As System.Windows.Forms.DataGridView
    Friend WithEvents gdpIdVentaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgpIdAbonoE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgpIdPagoE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgpFormaDePago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgpDescripcionFDP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgpMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgpMonedaDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgpTipoCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpPagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gdpPagadoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tpCuentaOrdenante As System.Windows.Forms.TabPage
    Friend WithEvents gbCtaOrdenante As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tpCuentaBeneficiario As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tpCertPago As System.Windows.Forms.TabPage
    Friend WithEvents tbCertPago As System.Windows.Forms.TextBox
    Friend WithEvents tpCadPago As System.Windows.Forms.TabPage
    Friend WithEvents tbTipoCadPago As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbcadPago As System.Windows.Forms.TextBox
    Friend WithEvents tpSelloPago As System.Windows.Forms.TabPage
    Friend WithEvents tbSelloPago As System.Windows.Forms.TextBox
    Friend WithEvents tbNumOperacion As System.Windows.Forms.TextBox
    Friend WithEvents lblOperacion As System.Windows.Forms.Label
    Friend WithEvents lblFechaPago As System.Windows.Forms.Label
    Friend WithEvents dtpFechaPago As System.Windows.Forms.DateTimePicker

End Class
