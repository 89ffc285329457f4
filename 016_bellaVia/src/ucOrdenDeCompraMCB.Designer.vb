<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOrdenDeCompraMCB
    Inherits System.Windows.Forms.UserControl

    'Control reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucOrdenDeCompraMCB))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTotales = New System.Windows.Forms.Panel()
        Me.lblNCantidad = New System.Windows.Forms.Label()
        Me.lblCantidad = New System.Windows.Forms.Label()
        Me.lblMN = New System.Windows.Forms.Label()
        Me.lblME = New System.Windows.Forms.Label()
        Me.lblNTotalAPagarMN = New System.Windows.Forms.Label()
        Me.lblNTotalAPagar = New System.Windows.Forms.Label()
        Me.lblTTotalAPagar = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnTipoDeCambio = New System.Windows.Forms.ToolStripButton()
        Me.cmbTiposDeCambio = New System.Windows.Forms.ToolStripComboBox()
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.lblTipoCambio = New System.Windows.Forms.Label()
        Me.lblMoneda = New System.Windows.Forms.Label()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.chbMismoProveedor = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.lblNOrdenDeCompra = New System.Windows.Forms.Label()
        Me.lblOrdenDeCompra = New System.Windows.Forms.Label()
        Me.dgvArticulosS = New System.Windows.Forms.DataGridView()
        Me.lblVentas = New System.Windows.Forms.Label()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.dgvIdPedidoE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdPedidoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedorNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitarioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalAPagarMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdVentaD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCostoAsignado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClienteNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTotales.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlMoneda.SuspendLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvArticulosS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTotales
        '
        Me.pnlTotales.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTotales.Controls.Add(Me.lblNCantidad)
        Me.pnlTotales.Controls.Add(Me.lblCantidad)
        Me.pnlTotales.Controls.Add(Me.lblMN)
        Me.pnlTotales.Controls.Add(Me.lblME)
        Me.pnlTotales.Controls.Add(Me.lblNTotalAPagarMN)
        Me.pnlTotales.Controls.Add(Me.lblNTotalAPagar)
        Me.pnlTotales.Controls.Add(Me.lblTTotalAPagar)
        Me.pnlTotales.Location = New System.Drawing.Point(323, 459)
        Me.pnlTotales.Name = "pnlTotales"
        Me.pnlTotales.Size = New System.Drawing.Size(517, 48)
        Me.pnlTotales.TabIndex = 130
        '
        'lblNCantidad
        '
        Me.lblNCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCantidad.Location = New System.Drawing.Point(62, 23)
        Me.lblNCantidad.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNCantidad.Name = "lblNCantidad"
        Me.lblNCantidad.Size = New System.Drawing.Size(90, 20)
        Me.lblNCantidad.TabIndex = 122
        Me.lblNCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCantidad
        '
        Me.lblCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCantidad.AutoSize = True
        Me.lblCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCantidad.Location = New System.Drawing.Point(3, 26)
        Me.lblCantidad.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCantidad.Name = "lblCantidad"
        Me.lblCantidad.Size = New System.Drawing.Size(56, 15)
        Me.lblCantidad.TabIndex = 121
        Me.lblCantidad.Text = "Cantidad"
        '
        'lblMN
        '
        Me.lblMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMN.AutoSize = True
        Me.lblMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMN.Location = New System.Drawing.Point(402, 5)
        Me.lblMN.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMN.Name = "lblMN"
        Me.lblMN.Size = New System.Drawing.Size(33, 15)
        Me.lblMN.TabIndex = 120
        Me.lblMN.Text = "M.N."
        '
        'lblME
        '
        Me.lblME.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblME.AutoSize = True
        Me.lblME.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblME.Location = New System.Drawing.Point(293, 5)
        Me.lblME.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblME.Name = "lblME"
        Me.lblME.Size = New System.Drawing.Size(32, 15)
        Me.lblME.TabIndex = 119
        Me.lblME.Text = "M.E."
        '
        'lblNTotalAPagarMN
        '
        Me.lblNTotalAPagarMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNTotalAPagarMN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNTotalAPagarMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNTotalAPagarMN.Location = New System.Drawing.Point(367, 23)
        Me.lblNTotalAPagarMN.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNTotalAPagarMN.Name = "lblNTotalAPagarMN"
        Me.lblNTotalAPagarMN.Size = New System.Drawing.Size(104, 20)
        Me.lblNTotalAPagarMN.TabIndex = 118
        Me.lblNTotalAPagarMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNTotalAPagar
        '
        Me.lblNTotalAPagar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNTotalAPagar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNTotalAPagar.Location = New System.Drawing.Point(259, 23)
        Me.lblNTotalAPagar.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNTotalAPagar.Name = "lblNTotalAPagar"
        Me.lblNTotalAPagar.Size = New System.Drawing.Size(104, 20)
        Me.lblNTotalAPagar.TabIndex = 117
        Me.lblNTotalAPagar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTTotalAPagar
        '
        Me.lblTTotalAPagar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTTotalAPagar.AutoSize = True
        Me.lblTTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTotalAPagar.Location = New System.Drawing.Point(174, 26)
        Me.lblTTotalAPagar.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTTotalAPagar.Name = "lblTTotalAPagar"
        Me.lblTTotalAPagar.Size = New System.Drawing.Size(79, 15)
        Me.lblTTotalAPagar.TabIndex = 116
        Me.lblTTotalAPagar.Text = "Total a pagar"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTipoDeCambio, Me.cmbTiposDeCambio})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 529)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(935, 25)
        Me.ToolStrip1.TabIndex = 129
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
        Me.pnlMoneda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.tbTipoCambio)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.lblTipoCambio)
        Me.pnlMoneda.Controls.Add(Me.lblMoneda)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Location = New System.Drawing.Point(248, 3)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(592, 27)
        Me.pnlMoneda.TabIndex = 128
        '
        'chbMonedaNacional
        '
        Me.chbMonedaNacional.AutoSize = True
        Me.chbMonedaNacional.Checked = True
        Me.chbMonedaNacional.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbMonedaNacional.Location = New System.Drawing.Point(116, 6)
        Me.chbMonedaNacional.Name = "chbMonedaNacional"
        Me.chbMonedaNacional.Size = New System.Drawing.Size(15, 14)
        Me.chbMonedaNacional.TabIndex = 6
        Me.chbMonedaNacional.UseVisualStyleBackColor = True
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Enabled = False
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(302, 2)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(78, 21)
        Me.tbTipoCambio.TabIndex = 5
        Me.tbTipoCambio.TabStop = False
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbMonedaNacional
        '
        Me.tbMonedaNacional.Enabled = False
        Me.tbMonedaNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMonedaNacional.Location = New System.Drawing.Point(139, 2)
        Me.tbMonedaNacional.Name = "tbMonedaNacional"
        Me.tbMonedaNacional.ReadOnly = True
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, 21)
        Me.tbMonedaNacional.TabIndex = 3
        Me.tbMonedaNacional.TabStop = False
        Me.tbMonedaNacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTipoCambio
        '
        Me.lblTipoCambio.AutoSize = True
        Me.lblTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoCambio.Location = New System.Drawing.Point(222, 5)
        Me.lblTipoCambio.Name = "lblTipoCambio"
        Me.lblTipoCambio.Size = New System.Drawing.Size(74, 15)
        Me.lblTipoCambio.TabIndex = 2
        Me.lblTipoCambio.Text = "TipoCambio"
        '
        'lblMoneda
        '
        Me.lblMoneda.AutoSize = True
        Me.lblMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoneda.Location = New System.Drawing.Point(4, 5)
        Me.lblMoneda.Name = "lblMoneda"
        Me.lblMoneda.Size = New System.Drawing.Size(105, 15)
        Me.lblMoneda.TabIndex = 0
        Me.lblMoneda.Text = "Moneda Nacional"
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(139, 2)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(78, 21)
        Me.cmbMoneda.TabIndex = 4
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.BackgroundImage = CType(resources.GetObject("btnImprimir.BackgroundImage"), System.Drawing.Image)
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImprimir.Location = New System.Drawing.Point(861, 459)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(71, 66)
        Me.btnImprimir.TabIndex = 127
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'chbMismoProveedor
        '
        Me.chbMismoProveedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbMismoProveedor.AutoSize = True
        Me.chbMismoProveedor.Location = New System.Drawing.Point(245, 462)
        Me.chbMismoProveedor.Margin = New System.Windows.Forms.Padding(2)
        Me.chbMismoProveedor.Name = "chbMismoProveedor"
        Me.chbMismoProveedor.Size = New System.Drawing.Size(40, 17)
        Me.chbMismoProveedor.TabIndex = 124
        Me.chbMismoProveedor.Text = "No"
        Me.chbMismoProveedor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 463)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 13)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "Asignar el mismo proveedor a todos los registros"
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(907, 2)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 125
        Me.pbVideoTutorial.TabStop = False
        '
        'lblNOrdenDeCompra
        '
        Me.lblNOrdenDeCompra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNOrdenDeCompra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNOrdenDeCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOrdenDeCompra.Location = New System.Drawing.Point(153, 7)
        Me.lblNOrdenDeCompra.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNOrdenDeCompra.Name = "lblNOrdenDeCompra"
        Me.lblNOrdenDeCompra.Size = New System.Drawing.Size(90, 20)
        Me.lblNOrdenDeCompra.TabIndex = 132
        Me.lblNOrdenDeCompra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrdenDeCompra
        '
        Me.lblOrdenDeCompra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOrdenDeCompra.AutoSize = True
        Me.lblOrdenDeCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrdenDeCompra.Location = New System.Drawing.Point(10, 10)
        Me.lblOrdenDeCompra.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOrdenDeCompra.Name = "lblOrdenDeCompra"
        Me.lblOrdenDeCompra.Size = New System.Drawing.Size(134, 17)
        Me.lblOrdenDeCompra.TabIndex = 131
        Me.lblOrdenDeCompra.Text = "Orden de compra"
        '
        'dgvArticulosS
        '
        Me.dgvArticulosS.AllowUserToAddRows = False
        Me.dgvArticulosS.AllowUserToDeleteRows = False
        Me.dgvArticulosS.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvArticulosS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvArticulosS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArticulosS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvArticulosS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulosS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdPedidoE, Me.dgvIdPedidoD, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvClaveProdServ, Me.dgvProducto, Me.dgvDescripcion, Me.dgvCantidad, Me.dgvClaveUnidad, Me.dgvMoneda, Me.dgvTipoCambio, Me.dgvPrecioUnitario, Me.dgvPrecioUnitarioMN, Me.dgvTotalAPagar, Me.dgvTotalAPagarMN, Me.dgvIdVentaE, Me.dgvIdVentaD, Me.dgvCostoAsignado, Me.dgvCliente, Me.dgvClienteNombre})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvArticulosS.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvArticulosS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvArticulosS.Location = New System.Drawing.Point(2, 59)
        Me.dgvArticulosS.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvArticulosS.Name = "dgvArticulosS"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArticulosS.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvArticulosS.RowHeadersWidth = 51
        Me.dgvArticulosS.RowTemplate.Height = 24
        Me.dgvArticulosS.Size = New System.Drawing.Size(930, 395)
        Me.dgvArticulosS.TabIndex = 134
        '
        'lblVentas
        '
        Me.lblVentas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVentas.BackColor = System.Drawing.Color.LightSeaGreen
        Me.lblVentas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentas.Location = New System.Drawing.Point(3, 33)
        Me.lblVentas.Name = "lblVentas"
        Me.lblVentas.Size = New System.Drawing.Size(929, 23)
        Me.lblVentas.TabIndex = 133
        Me.lblVentas.Text = "ARTICULOS SOLICITADOS"
        Me.lblVentas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackgroundImage = CType(resources.GetObject("btnEliminar.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminar.Location = New System.Drawing.Point(861, 459)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(71, 66)
        Me.btnEliminar.TabIndex = 135
        Me.btnEliminar.Text = "Borra"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'dgvIdPedidoE
        '
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvIdPedidoE.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvIdPedidoE.HeaderText = "IdPedidoE"
        Me.dgvIdPedidoE.MinimumWidth = 6
        Me.dgvIdPedidoE.Name = "dgvIdPedidoE"
        Me.dgvIdPedidoE.ReadOnly = True
        Me.dgvIdPedidoE.Width = 125
        '
        'dgvIdPedidoD
        '
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvIdPedidoD.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvIdPedidoD.HeaderText = "IdPedidoD"
        Me.dgvIdPedidoD.MinimumWidth = 6
        Me.dgvIdPedidoD.Name = "dgvIdPedidoD"
        Me.dgvIdPedidoD.ReadOnly = True
        Me.dgvIdPedidoD.Width = 125
        '
        'dgvProveedor
        '
        Me.dgvProveedor.HeaderText = "Proveedor"
        Me.dgvProveedor.MinimumWidth = 6
        Me.dgvProveedor.Name = "dgvProveedor"
        Me.dgvProveedor.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProveedor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvProveedor.Width = 125
        '
        'dgvProveedorNombre
        '
        Me.dgvProveedorNombre.HeaderText = "Nombre"
        Me.dgvProveedorNombre.MinimumWidth = 6
        Me.dgvProveedorNombre.Name = "dgvProveedorNombre"
        Me.dgvProveedorNombre.ReadOnly = True
        Me.dgvProveedorNombre.Width = 125
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "ClaveSAT"
        Me.dgvClaveProdServ.MinimumWidth = 6
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Visible = False
        Me.dgvClaveProdServ.Width = 125
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.MinimumWidth = 6
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 125
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 125
        '
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.MinimumWidth = 6
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCantidad.Width = 125
        '
        'dgvClaveUnidad
        '
        Me.dgvClaveUnidad.HeaderText = "ClaveUnidad"
        Me.dgvClaveUnidad.MinimumWidth = 6
        Me.dgvClaveUnidad.Name = "dgvClaveUnidad"
        Me.dgvClaveUnidad.ReadOnly = True
        Me.dgvClaveUnidad.Width = 125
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
        'dgvPrecioUnitario
        '
        Me.dgvPrecioUnitario.HeaderText = "PrecioUnitario"
        Me.dgvPrecioUnitario.MinimumWidth = 6
        Me.dgvPrecioUnitario.Name = "dgvPrecioUnitario"
        Me.dgvPrecioUnitario.ReadOnly = True
        Me.dgvPrecioUnitario.Visible = False
        Me.dgvPrecioUnitario.Width = 125
        '
        'dgvPrecioUnitarioMN
        '
        Me.dgvPrecioUnitarioMN.HeaderText = "PrecioUnitarioMN"
        Me.dgvPrecioUnitarioMN.MinimumWidth = 6
        Me.dgvPrecioUnitarioMN.Name = "dgvPrecioUnitarioMN"
        Me.dgvPrecioUnitarioMN.ReadOnly = True
        Me.dgvPrecioUnitarioMN.Visible = False
        Me.dgvPrecioUnitarioMN.Width = 125
        '
        'dgvTotalAPagar
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgvTotalAPagar.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvTotalAPagar.HeaderText = "TotalAPagar"
        Me.dgvTotalAPagar.MinimumWidth = 6
        Me.dgvTotalAPagar.Name = "dgvTotalAPagar"
        Me.dgvTotalAPagar.ReadOnly = True
        Me.dgvTotalAPagar.Visible = False
        Me.dgvTotalAPagar.Width = 125
        '
        'dgvTotalAPagarMN
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgvTotalAPagarMN.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvTotalAPagarMN.HeaderText = "TotalAPagarMN"
        Me.dgvTotalAPagarMN.MinimumWidth = 6
        Me.dgvTotalAPagarMN.Name = "dgvTotalAPagarMN"
        Me.dgvTotalAPagarMN.ReadOnly = True
        Me.dgvTotalAPagarMN.Width = 125
        '
        'dgvIdVentaE
        '
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.MinimumWidth = 6
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        Me.dgvIdVentaE.Visible = False
        Me.dgvIdVentaE.Width = 125
        '
        'dgvIdVentaD
        '
        Me.dgvIdVentaD.HeaderText = "IdVentaD"
        Me.dgvIdVentaD.MinimumWidth = 6
        Me.dgvIdVentaD.Name = "dgvIdVentaD"
        Me.dgvIdVentaD.ReadOnly = True
        Me.dgvIdVentaD.Visible = False
        Me.dgvIdVentaD.Width = 125
        '
        'dgvCostoAsignado
        '
        Me.dgvCostoAsignado.HeaderText = "CostoAsignado"
        Me.dgvCostoAsignado.MinimumWidth = 6
        Me.dgvCostoAsignado.Name = "dgvCostoAsignado"
        Me.dgvCostoAsignado.ReadOnly = True
        Me.dgvCostoAsignado.Width = 125
        '
        'dgvCliente
        '
        Me.dgvCliente.HeaderText = "Cliente"
        Me.dgvCliente.Name = "dgvCliente"
        Me.dgvCliente.ReadOnly = True
        '
        'dgvClienteNombre
        '
        Me.dgvClienteNombre.HeaderText = "ClienteNombre"
        Me.dgvClienteNombre.Name = "dgvClienteNombre"
        Me.dgvClienteNombre.ReadOnly = True
        '
        'ucOrdenDeCompraMCB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.dgvArticulosS)
        Me.Controls.Add(Me.lblVentas)
        Me.Controls.Add(Me.lblNOrdenDeCompra)
        Me.Controls.Add(Me.lblOrdenDeCompra)
        Me.Controls.Add(Me.pnlTotales)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.pnlMoneda)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.chbMismoProveedor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Name = "ucOrdenDeCompraMCB"
        Me.Size = New System.Drawing.Size(935, 554)
        Me.pnlTotales.ResumeLayout(False)
        Me.pnlTotales.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvArticulosS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlTotales As System.Windows.Forms.Panel
    Friend WithEvents lblNCantidad As System.Windows.Forms.Label
    Friend WithEvents lblCantidad As System.Windows.Forms.Label
    Friend WithEvents lblMN As System.Windows.Forms.Label
    Friend WithEvents lblME As System.Windows.Forms.Label
    Friend WithEvents lblNTotalAPagarMN As System.Windows.Forms.Label
    Friend WithEvents lblNTotalAPagar As System.Windows.Forms.Label
    Friend WithEvents lblTTotalAPagar As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnTipoDeCambio As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbTiposDeCambio As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents pnlMoneda As System.Windows.Forms.Panel
    Friend WithEvents chbMonedaNacional As System.Windows.Forms.CheckBox
    Friend WithEvents tbTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents tbMonedaNacional As System.Windows.Forms.TextBox
    Friend WithEvents lblTipoCambio As System.Windows.Forms.Label
    Friend WithEvents lblMoneda As System.Windows.Forms.Label
    Friend WithEvents cmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents chbMismoProveedor As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox
    Friend WithEvents lblNOrdenDeCompra As System.Windows.Forms.Label
    Friend WithEvents lblOrdenDeCompra As System.Windows.Forms.Label
    Friend WithEvents dgvArticulosS As System.Windows.Forms.DataGridView
    Friend WithEvents lblVentas As System.Windows.Forms.Label
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents dgvIdPedidoE As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdPedidoD As DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedor As DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedorNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServ As DataGridViewTextBoxColumn
    Friend WithEvents dgvProducto As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveUnidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoCambio As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitario As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitarioMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalAPagar As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalAPagarMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdVentaE As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdVentaD As DataGridViewTextBoxColumn
    Friend WithEvents dgvCostoAsignado As DataGridViewCheckBoxColumn
    Friend WithEvents dgvCliente As DataGridViewTextBoxColumn
    Friend WithEvents dgvClienteNombre As DataGridViewTextBoxColumn
End Class
