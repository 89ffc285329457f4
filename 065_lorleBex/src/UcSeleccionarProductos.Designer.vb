<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucSeleccionarProductos
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSeleccionarProductos))
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.cmbAlmacen = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbCaja = New System.Windows.Forms.ComboBox()
        Me.btnLimpiarAlmacen = New System.Windows.Forms.Button()
        Me.btnLimpiarCaja = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtnMes = New System.Windows.Forms.RadioButton()
        Me.rbtnRango = New System.Windows.Forms.RadioButton()
        Me.rbtnDia = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbtnMDPPPD = New System.Windows.Forms.RadioButton()
        Me.rbtnMDPPUE = New System.Windows.Forms.RadioButton()
        Me.rbtnMDPTodo = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlFechas = New System.Windows.Forms.Panel()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.lblFechaHasta = New System.Windows.Forms.Label()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.lblFechaDesde = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rbtnFACNo = New System.Windows.Forms.RadioButton()
        Me.rbtnFACSi = New System.Windows.Forms.RadioButton()
        Me.rbtnFACTodo = New System.Windows.Forms.RadioButton()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbClienteNombre = New System.Windows.Forms.TextBox()
        Me.btnBuscarCliente = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvVentas = New System.Windows.Forms.DataGridView()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbArticulos = New System.Windows.Forms.TextBox()
        Me.tbCantidad = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbImporteSeleccionado = New System.Windows.Forms.TextBox()
        Me.tbImportePagado = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbDiferencia = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbAplicar = New System.Windows.Forms.TextBox()
        Me.pnlMes = New System.Windows.Forms.Panel()
        Me.dtpMes = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlFechas.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlMes.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Location = New System.Drawing.Point(3, 7)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(48, 13)
        Me.lblAlmacen.TabIndex = 2
        Me.lblAlmacen.Text = "Almacen"
        Me.lblAlmacen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAlmacen
        '
        Me.cmbAlmacen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmacen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacen.FormattingEnabled = True
        Me.cmbAlmacen.Location = New System.Drawing.Point(56, 3)
        Me.cmbAlmacen.Name = "cmbAlmacen"
        Me.cmbAlmacen.Size = New System.Drawing.Size(686, 21)
        Me.cmbAlmacen.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Caja"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCaja
        '
        Me.cmbCaja.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCaja.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCaja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaja.FormattingEnabled = True
        Me.cmbCaja.Location = New System.Drawing.Point(56, 27)
        Me.cmbCaja.Name = "cmbCaja"
        Me.cmbCaja.Size = New System.Drawing.Size(122, 21)
        Me.cmbCaja.TabIndex = 5
        '
        'btnLimpiarAlmacen
        '
        Me.btnLimpiarAlmacen.BackgroundImage = CType(resources.GetObject("btnLimpiarAlmacen.BackgroundImage"), System.Drawing.Image)
        Me.btnLimpiarAlmacen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLimpiarAlmacen.Location = New System.Drawing.Point(748, 1)
        Me.btnLimpiarAlmacen.Name = "btnLimpiarAlmacen"
        Me.btnLimpiarAlmacen.Size = New System.Drawing.Size(32, 25)
        Me.btnLimpiarAlmacen.TabIndex = 6
        Me.btnLimpiarAlmacen.UseVisualStyleBackColor = True
        '
        'btnLimpiarCaja
        '
        Me.btnLimpiarCaja.BackgroundImage = CType(resources.GetObject("btnLimpiarCaja.BackgroundImage"), System.Drawing.Image)
        Me.btnLimpiarCaja.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLimpiarCaja.Location = New System.Drawing.Point(179, 25)
        Me.btnLimpiarCaja.Name = "btnLimpiarCaja"
        Me.btnLimpiarCaja.Size = New System.Drawing.Size(32, 25)
        Me.btnLimpiarCaja.TabIndex = 7
        Me.btnLimpiarCaja.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(217, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Información por:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbtnMes)
        Me.Panel1.Controls.Add(Me.rbtnRango)
        Me.Panel1.Controls.Add(Me.rbtnDia)
        Me.Panel1.Location = New System.Drawing.Point(306, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(175, 25)
        Me.Panel1.TabIndex = 9
        '
        'rbtnMes
        '
        Me.rbtnMes.AutoSize = True
        Me.rbtnMes.Location = New System.Drawing.Point(126, 3)
        Me.rbtnMes.Name = "rbtnMes"
        Me.rbtnMes.Size = New System.Drawing.Size(45, 17)
        Me.rbtnMes.TabIndex = 12
        Me.rbtnMes.TabStop = True
        Me.rbtnMes.Text = "Mes"
        Me.rbtnMes.UseVisualStyleBackColor = True
        '
        'rbtnRango
        '
        Me.rbtnRango.AutoSize = True
        Me.rbtnRango.Location = New System.Drawing.Point(60, 3)
        Me.rbtnRango.Name = "rbtnRango"
        Me.rbtnRango.Size = New System.Drawing.Size(57, 17)
        Me.rbtnRango.TabIndex = 11
        Me.rbtnRango.TabStop = True
        Me.rbtnRango.Text = "Rango"
        Me.rbtnRango.UseVisualStyleBackColor = True
        '
        'rbtnDia
        '
        Me.rbtnDia.AutoSize = True
        Me.rbtnDia.Location = New System.Drawing.Point(3, 3)
        Me.rbtnDia.Name = "rbtnDia"
        Me.rbtnDia.Size = New System.Drawing.Size(43, 17)
        Me.rbtnDia.TabIndex = 10
        Me.rbtnDia.TabStop = True
        Me.rbtnDia.Text = "Día"
        Me.rbtnDia.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rbtnMDPPPD)
        Me.Panel2.Controls.Add(Me.rbtnMDPPUE)
        Me.Panel2.Controls.Add(Me.rbtnMDPTodo)
        Me.Panel2.Location = New System.Drawing.Point(306, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(175, 25)
        Me.Panel2.TabIndex = 10
        '
        'rbtnMDPPPD
        '
        Me.rbtnMDPPPD.AutoSize = True
        Me.rbtnMDPPPD.Location = New System.Drawing.Point(126, 3)
        Me.rbtnMDPPPD.Name = "rbtnMDPPPD"
        Me.rbtnMDPPPD.Size = New System.Drawing.Size(47, 17)
        Me.rbtnMDPPPD.TabIndex = 12
        Me.rbtnMDPPPD.TabStop = True
        Me.rbtnMDPPPD.Text = "PPD"
        Me.rbtnMDPPPD.UseVisualStyleBackColor = True
        '
        'rbtnMDPPUE
        '
        Me.rbtnMDPPUE.AutoSize = True
        Me.rbtnMDPPUE.Location = New System.Drawing.Point(60, 3)
        Me.rbtnMDPPUE.Name = "rbtnMDPPUE"
        Me.rbtnMDPPUE.Size = New System.Drawing.Size(47, 17)
        Me.rbtnMDPPUE.TabIndex = 11
        Me.rbtnMDPPUE.TabStop = True
        Me.rbtnMDPPUE.Text = "PUE"
        Me.rbtnMDPPUE.UseVisualStyleBackColor = True
        '
        'rbtnMDPTodo
        '
        Me.rbtnMDPTodo.AutoSize = True
        Me.rbtnMDPTodo.Location = New System.Drawing.Point(3, 3)
        Me.rbtnMDPTodo.Name = "rbtnMDPTodo"
        Me.rbtnMDPTodo.Size = New System.Drawing.Size(50, 17)
        Me.rbtnMDPTodo.TabIndex = 10
        Me.rbtnMDPTodo.TabStop = True
        Me.rbtnMDPTodo.Text = "Todo"
        Me.rbtnMDPTodo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(217, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Metodo de pago"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFechas
        '
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.dtpFechaHasta)
        Me.pnlFechas.Controls.Add(Me.lblFechaHasta)
        Me.pnlFechas.Controls.Add(Me.dtpFechaDesde)
        Me.pnlFechas.Controls.Add(Me.lblFechaDesde)
        Me.pnlFechas.Location = New System.Drawing.Point(484, 27)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(295, 25)
        Me.pnlFechas.TabIndex = 12
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaHasta.Location = New System.Drawing.Point(186, 1)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaHasta.TabIndex = 39
        '
        'lblFechaHasta
        '
        Me.lblFechaHasta.AutoSize = True
        Me.lblFechaHasta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFechaHasta.Location = New System.Drawing.Point(148, 5)
        Me.lblFechaHasta.Name = "lblFechaHasta"
        Me.lblFechaHasta.Size = New System.Drawing.Size(35, 13)
        Me.lblFechaHasta.TabIndex = 38
        Me.lblFechaHasta.Text = "Hasta"
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaDesde.Location = New System.Drawing.Point(43, 1)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaDesde.TabIndex = 37
        '
        'lblFechaDesde
        '
        Me.lblFechaDesde.AutoSize = True
        Me.lblFechaDesde.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFechaDesde.Location = New System.Drawing.Point(3, 5)
        Me.lblFechaDesde.Name = "lblFechaDesde"
        Me.lblFechaDesde.Size = New System.Drawing.Size(37, 13)
        Me.lblFechaDesde.TabIndex = 36
        Me.lblFechaDesde.Text = "Fecha"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.rbtnFACNo)
        Me.Panel4.Controls.Add(Me.rbtnFACSi)
        Me.Panel4.Controls.Add(Me.rbtnFACTodo)
        Me.Panel4.Location = New System.Drawing.Point(484, 53)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(295, 25)
        Me.Panel4.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Facturado"
        '
        'rbtnFACNo
        '
        Me.rbtnFACNo.AutoSize = True
        Me.rbtnFACNo.Location = New System.Drawing.Point(176, 3)
        Me.rbtnFACNo.Name = "rbtnFACNo"
        Me.rbtnFACNo.Size = New System.Drawing.Size(39, 17)
        Me.rbtnFACNo.TabIndex = 12
        Me.rbtnFACNo.TabStop = True
        Me.rbtnFACNo.Text = "No"
        Me.rbtnFACNo.UseVisualStyleBackColor = True
        '
        'rbtnFACSi
        '
        Me.rbtnFACSi.AutoSize = True
        Me.rbtnFACSi.Location = New System.Drawing.Point(132, 3)
        Me.rbtnFACSi.Name = "rbtnFACSi"
        Me.rbtnFACSi.Size = New System.Drawing.Size(34, 17)
        Me.rbtnFACSi.TabIndex = 11
        Me.rbtnFACSi.TabStop = True
        Me.rbtnFACSi.Text = "Si"
        Me.rbtnFACSi.UseVisualStyleBackColor = True
        '
        'rbtnFACTodo
        '
        Me.rbtnFACTodo.AutoSize = True
        Me.rbtnFACTodo.Location = New System.Drawing.Point(75, 3)
        Me.rbtnFACTodo.Name = "rbtnFACTodo"
        Me.rbtnFACTodo.Size = New System.Drawing.Size(50, 17)
        Me.rbtnFACTodo.TabIndex = 10
        Me.rbtnFACTodo.TabStop = True
        Me.rbtnFACTodo.Text = "Todo"
        Me.rbtnFACTodo.UseVisualStyleBackColor = True
        '
        'tbCliente
        '
        Me.tbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCliente.Location = New System.Drawing.Point(56, 80)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(58, 20)
        Me.tbCliente.TabIndex = 36
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClienteNombre.Location = New System.Drawing.Point(117, 80)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.ReadOnly = True
        Me.tbClienteNombre.Size = New System.Drawing.Size(662, 20)
        Me.tbClienteNombre.TabIndex = 35
        Me.tbClienteNombre.TabStop = False
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarCliente.Location = New System.Drawing.Point(3, 78)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(52, 24)
        Me.btnBuscarCliente.TabIndex = 34
        Me.btnBuscarCliente.Text = "Cliente"
        Me.btnBuscarCliente.UseVisualStyleBackColor = False
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(783, 39)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(64, 61)
        Me.btnBuscar.TabIndex = 37
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 106)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvVentas)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvProductos)
        Me.SplitContainer1.Size = New System.Drawing.Size(844, 200)
        Me.SplitContainer1.SplitterDistance = 108
        Me.SplitContainer1.TabIndex = 38
        '
        'dgvVentas
        '
        Me.dgvVentas.AllowUserToAddRows = False
        Me.dgvVentas.AllowUserToDeleteRows = False
        Me.dgvVentas.AllowUserToOrderColumns = True
        Me.dgvVentas.AllowUserToResizeRows = False
        Me.dgvVentas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvVentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvVentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvVentas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVentas.Location = New System.Drawing.Point(0, 0)
        Me.dgvVentas.Name = "dgvVentas"
        Me.dgvVentas.Size = New System.Drawing.Size(844, 108)
        Me.dgvVentas.TabIndex = 65
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(0, 0)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(844, 88)
        Me.dgvProductos.TabIndex = 66
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.DarkRed
        Me.Label6.Location = New System.Drawing.Point(3, 316)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "DEVOLUCIÓN:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 399)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(853, 22)
        Me.StatusStrip1.TabIndex = 40
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.OrangeRed
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(104, 17)
        Me.ToolStripStatusLabel1.Text = "Producto utilizado"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.Green
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.Yellow
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(117, 17)
        Me.ToolStripStatusLabel2.Text = "Producto en proceso"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.LightSalmon
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(184, 17)
        Me.ToolStripStatusLabel3.Text = "Productos con devolución parcial"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(783, 334)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(64, 62)
        Me.btnAceptar.TabIndex = 75
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.DarkRed
        Me.Label7.Location = New System.Drawing.Point(85, 316)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 76
        Me.Label7.Text = "Articulos"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbArticulos
        '
        Me.tbArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbArticulos.Location = New System.Drawing.Point(135, 312)
        Me.tbArticulos.Name = "tbArticulos"
        Me.tbArticulos.ReadOnly = True
        Me.tbArticulos.Size = New System.Drawing.Size(58, 20)
        Me.tbArticulos.TabIndex = 77
        Me.tbArticulos.TabStop = False
        Me.tbArticulos.Text = "0"
        Me.tbArticulos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbCantidad
        '
        Me.tbCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbCantidad.Location = New System.Drawing.Point(244, 312)
        Me.tbCantidad.Name = "tbCantidad"
        Me.tbCantidad.ReadOnly = True
        Me.tbCantidad.Size = New System.Drawing.Size(58, 20)
        Me.tbCantidad.TabIndex = 79
        Me.tbCantidad.TabStop = False
        Me.tbCantidad.Text = "0.000"
        Me.tbCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.DarkRed
        Me.Label8.Location = New System.Drawing.Point(194, 316)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 78
        Me.Label8.Text = "Cantidad"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.DarkRed
        Me.Label9.Location = New System.Drawing.Point(305, 316)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 13)
        Me.Label9.TabIndex = 80
        Me.Label9.Text = "Importe seleccionado"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbImporteSeleccionado
        '
        Me.tbImporteSeleccionado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbImporteSeleccionado.Location = New System.Drawing.Point(415, 312)
        Me.tbImporteSeleccionado.Name = "tbImporteSeleccionado"
        Me.tbImporteSeleccionado.ReadOnly = True
        Me.tbImporteSeleccionado.Size = New System.Drawing.Size(88, 20)
        Me.tbImporteSeleccionado.TabIndex = 81
        Me.tbImporteSeleccionado.TabStop = False
        Me.tbImporteSeleccionado.Text = "0.00"
        Me.tbImporteSeleccionado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbImportePagado
        '
        Me.tbImportePagado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbImportePagado.Location = New System.Drawing.Point(590, 312)
        Me.tbImportePagado.Name = "tbImportePagado"
        Me.tbImportePagado.ReadOnly = True
        Me.tbImportePagado.Size = New System.Drawing.Size(88, 20)
        Me.tbImportePagado.TabIndex = 83
        Me.tbImportePagado.TabStop = False
        Me.tbImportePagado.Text = "0.00"
        Me.tbImportePagado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.DarkRed
        Me.Label10.Location = New System.Drawing.Point(506, 316)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "Importe pagado"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbDiferencia
        '
        Me.tbDiferencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbDiferencia.Location = New System.Drawing.Point(739, 312)
        Me.tbDiferencia.Name = "tbDiferencia"
        Me.tbDiferencia.ReadOnly = True
        Me.tbDiferencia.Size = New System.Drawing.Size(88, 20)
        Me.tbDiferencia.TabIndex = 85
        Me.tbDiferencia.TabStop = False
        Me.tbDiferencia.Text = "0.00"
        Me.tbDiferencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.DarkRed
        Me.Label11.Location = New System.Drawing.Point(681, 316)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 84
        Me.Label11.Text = "Diferencia"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbAplicar
        '
        Me.tbAplicar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAplicar.BackColor = System.Drawing.Color.Yellow
        Me.tbAplicar.Enabled = False
        Me.tbAplicar.Location = New System.Drawing.Point(763, 356)
        Me.tbAplicar.Name = "tbAplicar"
        Me.tbAplicar.Size = New System.Drawing.Size(17, 20)
        Me.tbAplicar.TabIndex = 86
        Me.tbAplicar.Text = "0"
        Me.tbAplicar.Visible = False
        '
        'pnlMes
        '
        Me.pnlMes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMes.Controls.Add(Me.dtpMes)
        Me.pnlMes.Controls.Add(Me.Label13)
        Me.pnlMes.Location = New System.Drawing.Point(484, 27)
        Me.pnlMes.Name = "pnlMes"
        Me.pnlMes.Size = New System.Drawing.Size(295, 25)
        Me.pnlMes.TabIndex = 87
        '
        'dtpMes
        '
        Me.dtpMes.CustomFormat = "yyyy/MM"
        Me.dtpMes.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMes.Location = New System.Drawing.Point(43, 1)
        Me.dtpMes.Name = "dtpMes"
        Me.dtpMes.Size = New System.Drawing.Size(80, 20)
        Me.dtpMes.TabIndex = 37
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(3, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Mes"
        '
        'ucSeleccionarProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbAplicar)
        Me.Controls.Add(Me.tbDiferencia)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbImportePagado)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbImporteSeleccionado)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbCantidad)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbArticulos)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.tbClienteNombre)
        Me.Controls.Add(Me.btnBuscarCliente)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.pnlFechas)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnLimpiarCaja)
        Me.Controls.Add(Me.btnLimpiarAlmacen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbCaja)
        Me.Controls.Add(Me.lblAlmacen)
        Me.Controls.Add(Me.cmbAlmacen)
        Me.Controls.Add(Me.pnlMes)
        Me.Name = "ucSeleccionarProductos"
        Me.Size = New System.Drawing.Size(853, 421)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlMes.ResumeLayout(False)
        Me.pnlMes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAlmacen As Label
    Friend WithEvents cmbAlmacen As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbCaja As ComboBox
    Friend WithEvents btnLimpiarAlmacen As Button
    Friend WithEvents btnLimpiarCaja As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents rbtnDia As RadioButton
    Friend WithEvents rbtnMes As RadioButton
    Friend WithEvents rbtnRango As RadioButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents rbtnMDPPPD As RadioButton
    Friend WithEvents rbtnMDPPUE As RadioButton
    Friend WithEvents rbtnMDPTodo As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents pnlFechas As Panel
    Friend WithEvents dtpFechaHasta As DateTimePicker
    Friend WithEvents lblFechaHasta As Label
    Friend WithEvents dtpFechaDesde As DateTimePicker
    Friend WithEvents lblFechaDesde As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents rbtnFACNo As RadioButton
    Friend WithEvents rbtnFACSi As RadioButton
    Friend WithEvents rbtnFACTodo As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents tbCliente As TextBox
    Friend WithEvents tbClienteNombre As TextBox
    Friend WithEvents btnBuscarCliente As Button
    Friend WithEvents btnBuscar As Button
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents dgvVentas As DataGridView
    Friend WithEvents dgvProductos As DataGridView
    Friend WithEvents Label6 As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents btnAceptar As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents tbArticulos As TextBox
    Friend WithEvents tbCantidad As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents tbImporteSeleccionado As TextBox
    Friend WithEvents tbImportePagado As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents tbDiferencia As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents tbAplicar As TextBox
    Friend WithEvents pnlMes As Panel
    Friend WithEvents dtpMes As DateTimePicker
    Friend WithEvents Label13 As Label
End Class
