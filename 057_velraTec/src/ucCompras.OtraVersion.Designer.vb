<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCompras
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCompras))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.chbPorFecha = New System.Windows.Forms.CheckBox()
        Me.cmbPagos = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbEstadoRoF = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBorrarDocumento = New System.Windows.Forms.Button()
        Me.cmbTipoDeDocumento = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.dgvCompras = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompra = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedorNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDDDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvRemision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOrdenDeCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaSurtido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalSurtido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAnticipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvACredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPorcDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPlazo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPeriodoDeTiempo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTSurtidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasATraspasadas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasRTraspasadas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTDProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTVendidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTDCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTAInventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTRInventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTMerma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasTApartado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTCostoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAPartirD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEquivalenciaEnDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlFechas = New System.Windows.Forms.Panel()
        Me.rbtnFechaSurtido = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rbtnFechaCaptura = New System.Windows.Forms.RadioButton()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnIngresarCompra = New System.Windows.Forms.Button()
        Me.tbNombreProveedor = New System.Windows.Forms.TextBox()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlFechas.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(67, 6)
        Me.dtpFechaDesde.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(135, 22)
        Me.dtpFechaDesde.TabIndex = 1
        '
        'chbPorFecha
        '
        Me.chbPorFecha.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbPorFecha.AutoSize = True
        Me.chbPorFecha.BackColor = System.Drawing.Color.Orange
        Me.chbPorFecha.Location = New System.Drawing.Point(9, 138)
        Me.chbPorFecha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chbPorFecha.Name = "chbPorFecha"
        Me.chbPorFecha.Size = New System.Drawing.Size(74, 26)
        Me.chbPorFecha.TabIndex = 12
        Me.chbPorFecha.Text = "Por fecha"
        Me.chbPorFecha.UseVisualStyleBackColor = False
        '
        'cmbPagos
        '
        Me.cmbPagos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPagos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPagos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPagos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPagos.FormattingEnabled = True
        Me.cmbPagos.Items.AddRange(New Object() {"Todos", "No pagados", "Pago parcial", "Pagados"})
        Me.cmbPagos.Location = New System.Drawing.Point(119, 101)
        Me.cmbPagos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbPagos.Name = "cmbPagos"
        Me.cmbPagos.Size = New System.Drawing.Size(197, 26)
        Me.cmbPagos.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 106)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 18)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Pagados"
        '
        'cmbEstadoRoF
        '
        Me.cmbEstadoRoF.AutoCompleteCustomSource.AddRange(New String() {"Todo", "Ingresado a existencia", "Por ingresar"})
        Me.cmbEstadoRoF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEstadoRoF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstadoRoF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstadoRoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstadoRoF.FormattingEnabled = True
        Me.cmbEstadoRoF.Items.AddRange(New Object() {"Todo", "Ingresado a existencia", "Por ingresar"})
        Me.cmbEstadoRoF.Location = New System.Drawing.Point(407, 101)
        Me.cmbEstadoRoF.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbEstadoRoF.Name = "cmbEstadoRoF"
        Me.cmbEstadoRoF.Size = New System.Drawing.Size(300, 26)
        Me.cmbEstadoRoF.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(321, 106)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 18)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Situación"
        '
        'btnBorrarDocumento
        '
        Me.btnBorrarDocumento.BackgroundImage = CType(resources.GetObject("btnBorrarDocumento.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarDocumento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrarDocumento.Location = New System.Drawing.Point(665, 68)
        Me.btnBorrarDocumento.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnBorrarDocumento.Name = "btnBorrarDocumento"
        Me.btnBorrarDocumento.Size = New System.Drawing.Size(43, 31)
        Me.btnBorrarDocumento.TabIndex = 7
        Me.btnBorrarDocumento.UseVisualStyleBackColor = True
        '
        'cmbTipoDeDocumento
        '
        Me.cmbTipoDeDocumento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeDocumento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeDocumento.FormattingEnabled = True
        Me.cmbTipoDeDocumento.Location = New System.Drawing.Point(119, 69)
        Me.cmbTipoDeDocumento.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbTipoDeDocumento.Name = "cmbTipoDeDocumento"
        Me.cmbTipoDeDocumento.Size = New System.Drawing.Size(537, 26)
        Me.cmbTipoDeDocumento.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 74)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 18)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Documento"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(119, 5)
        Me.tbAlmacenNombre.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(1034, 30)
        Me.tbAlmacenNombre.TabIndex = 1
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 7)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 25)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Almacen"
        '
        'btnProcesar
        '
        Me.btnProcesar.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(716, 39)
        Me.btnProcesar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(95, 90)
        Me.btnProcesar.TabIndex = 14
        Me.btnProcesar.Text = "Buscar"
        Me.btnProcesar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackgroundImage = CType(resources.GetObject("btnEliminar.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminar.Location = New System.Drawing.Point(287, 485)
        Me.btnEliminar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(92, 68)
        Me.btnEliminar.TabIndex = 20
        Me.btnEliminar.Text = "Borrar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(101, 485)
        Me.btnModificar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(92, 68)
        Me.btnModificar.TabIndex = 18
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnAgregar
        '
        Me.btnAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAgregar.BackgroundImage = CType(resources.GetObject("btnAgregar.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAgregar.Location = New System.Drawing.Point(1, 485)
        Me.btnAgregar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(99, 68)
        Me.btnAgregar.TabIndex = 17
        Me.btnAgregar.Text = "Agregar documento"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'dgvCompras
        '
        Me.dgvCompras.AllowUserToAddRows = False
        Me.dgvCompras.AllowUserToDeleteRows = False
        Me.dgvCompras.AllowUserToOrderColumns = True
        Me.dgvCompras.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCompras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvCompras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCompras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCompras.ColumnHeadersHeight = 29
        Me.dgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompra, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvFecha, Me.dgvTDDocumento, Me.dgvTDDDescripcion, Me.dgvSFactura, Me.dgvNFactura, Me.dgvRemision, Me.dgvOrdenDeCompra, Me.dgvFechaSurtido, Me.dgvTotalSurtido, Me.dgvAnticipo, Me.dgvACredito, Me.dgvTotalPagado, Me.dgvPorcDescuento, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvPlazo, Me.dgvPeriodoDeTiempo, Me.dgvPiezasTSurtidas, Me.dgvPiezasATraspasadas, Me.dgvPiezasRTraspasadas, Me.dgvPiezasTDProveedor, Me.dgvPiezasTVendidas, Me.dgvPiezasTDCliente, Me.dgvPiezasTAInventario, Me.dgvPiezasTRInventario, Me.dgvPiezasTMerma, Me.dgvPiezasTExistencia, Me.dgvPiezasTApartado, Me.dgvValorTCosto, Me.dgvValorTCostoMN, Me.dgvSituacion, Me.dgvFechaIngreso, Me.dgvUsuarioIngreso, Me.dgvAPartirD, Me.dgvEquivalenciaEnDias})
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(1, 178)
        Me.dgvCompras.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvCompras.Name = "dgvCompras"
        Me.dgvCompras.RowHeadersWidth = 51
        Me.dgvCompras.Size = New System.Drawing.Size(1188, 299)
        Me.dgvCompras.TabIndex = 16
        '
        'dgvIdCompra
        '
        Me.dgvIdCompra.HeaderText = "Id Compra"
        Me.dgvIdCompra.MinimumWidth = 6
        Me.dgvIdCompra.Name = "dgvIdCompra"
        Me.dgvIdCompra.ReadOnly = True
        Me.dgvIdCompra.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdCompra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdCompra.Width = 98
        '
        'dgvProveedor
        '
        Me.dgvProveedor.HeaderText = "Proveedor"
        Me.dgvProveedor.MinimumWidth = 6
        Me.dgvProveedor.Name = "dgvProveedor"
        Me.dgvProveedor.ReadOnly = True
        '
        'dgvProveedorNombre
        '
        Me.dgvProveedorNombre.HeaderText = "Nombre"
        Me.dgvProveedorNombre.MinimumWidth = 6
        Me.dgvProveedorNombre.Name = "dgvProveedorNombre"
        Me.dgvProveedorNombre.ReadOnly = True
        Me.dgvProveedorNombre.Width = 85
        '
        'dgvFecha
        '
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.MinimumWidth = 6
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 74
        '
        'dgvTDDocumento
        '
        Me.dgvTDDocumento.HeaderText = "TDD"
        Me.dgvTDDocumento.MinimumWidth = 6
        Me.dgvTDDocumento.Name = "dgvTDDocumento"
        Me.dgvTDDocumento.ReadOnly = True
        Me.dgvTDDocumento.Width = 65
        '
        'dgvTDDDescripcion
        '
        Me.dgvTDDDescripcion.HeaderText = "Documento"
        Me.dgvTDDDescripcion.MinimumWidth = 6
        Me.dgvTDDDescripcion.Name = "dgvTDDDescripcion"
        Me.dgvTDDDescripcion.ReadOnly = True
        Me.dgvTDDDescripcion.Width = 105
        '
        'dgvSFactura
        '
        Me.dgvSFactura.HeaderText = "DFactura"
        Me.dgvSFactura.MinimumWidth = 6
        Me.dgvSFactura.Name = "dgvSFactura"
        Me.dgvSFactura.ReadOnly = True
        Me.dgvSFactura.Width = 91
        '
        'dgvNFactura
        '
        Me.dgvNFactura.HeaderText = "NFactura"
        Me.dgvNFactura.MinimumWidth = 6
        Me.dgvNFactura.Name = "dgvNFactura"
        Me.dgvNFactura.ReadOnly = True
        Me.dgvNFactura.Width = 91
        '
        'dgvRemision
        '
        Me.dgvRemision.HeaderText = "Remision"
        Me.dgvRemision.MinimumWidth = 6
        Me.dgvRemision.Name = "dgvRemision"
        Me.dgvRemision.ReadOnly = True
        Me.dgvRemision.Width = 93
        '
        'dgvOrdenDeCompra
        '
        Me.dgvOrdenDeCompra.HeaderText = "O.D.C."
        Me.dgvOrdenDeCompra.MinimumWidth = 6
        Me.dgvOrdenDeCompra.Name = "dgvOrdenDeCompra"
        Me.dgvOrdenDeCompra.ReadOnly = True
        Me.dgvOrdenDeCompra.Width = 74
        '
        'dgvFechaSurtido
        '
        Me.dgvFechaSurtido.HeaderText = "FechaSurtido"
        Me.dgvFechaSurtido.MinimumWidth = 6
        Me.dgvFechaSurtido.Name = "dgvFechaSurtido"
        Me.dgvFechaSurtido.ReadOnly = True
        Me.dgvFechaSurtido.Width = 116
        '
        'dgvTotalSurtido
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.NullValue = "0"
        Me.dgvTotalSurtido.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTotalSurtido.HeaderText = "TotalSurtido"
        Me.dgvTotalSurtido.MinimumWidth = 6
        Me.dgvTotalSurtido.Name = "dgvTotalSurtido"
        Me.dgvTotalSurtido.ReadOnly = True
        Me.dgvTotalSurtido.Width = 109
        '
        'dgvAnticipo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvAnticipo.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAnticipo.HeaderText = "Anticipo"
        Me.dgvAnticipo.MinimumWidth = 6
        Me.dgvAnticipo.Name = "dgvAnticipo"
        Me.dgvAnticipo.ReadOnly = True
        Me.dgvAnticipo.Visible = False
        Me.dgvAnticipo.Width = 70
        '
        'dgvACredito
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgvACredito.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvACredito.HeaderText = "A Crédito"
        Me.dgvACredito.MinimumWidth = 6
        Me.dgvACredito.Name = "dgvACredito"
        Me.dgvACredito.ReadOnly = True
        Me.dgvACredito.Width = 91
        '
        'dgvTotalPagado
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.NullValue = "0"
        Me.dgvTotalPagado.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvTotalPagado.HeaderText = "Total pagado"
        Me.dgvTotalPagado.MinimumWidth = 6
        Me.dgvTotalPagado.Name = "dgvTotalPagado"
        Me.dgvTotalPagado.ReadOnly = True
        Me.dgvTotalPagado.Width = 118
        '
        'dgvPorcDescuento
        '
        Me.dgvPorcDescuento.HeaderText = "% Dcto."
        Me.dgvPorcDescuento.MinimumWidth = 6
        Me.dgvPorcDescuento.Name = "dgvPorcDescuento"
        Me.dgvPorcDescuento.ReadOnly = True
        Me.dgvPorcDescuento.Width = 82
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.MinimumWidth = 6
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 86
        '
        'dgvTipoDeCambio
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvTipoDeCambio.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTipoDeCambio.HeaderText = "T.D.C."
        Me.dgvTipoDeCambio.MinimumWidth = 6
        Me.dgvTipoDeCambio.Name = "dgvTipoDeCambio"
        Me.dgvTipoDeCambio.ReadOnly = True
        Me.dgvTipoDeCambio.Width = 73
        '
        'dgvPlazo
        '
        Me.dgvPlazo.HeaderText = "Plazo"
        Me.dgvPlazo.MinimumWidth = 6
        Me.dgvPlazo.Name = "dgvPlazo"
        Me.dgvPlazo.ReadOnly = True
        Me.dgvPlazo.Width = 70
        '
        'dgvPeriodoDeTiempo
        '
        Me.dgvPeriodoDeTiempo.HeaderText = "Periodo de tiempo"
        Me.dgvPeriodoDeTiempo.MinimumWidth = 6
        Me.dgvPeriodoDeTiempo.Name = "dgvPeriodoDeTiempo"
        Me.dgvPeriodoDeTiempo.ReadOnly = True
        Me.dgvPeriodoDeTiempo.Width = 147
        '
        'dgvPiezasTSurtidas
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTSurtidas.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvPiezasTSurtidas.HeaderText = "Piezas Surtidas"
        Me.dgvPiezasTSurtidas.MinimumWidth = 6
        Me.dgvPiezasTSurtidas.Name = "dgvPiezasTSurtidas"
        Me.dgvPiezasTSurtidas.ReadOnly = True
        Me.dgvPiezasTSurtidas.Width = 129
        '
        'dgvPiezasATraspasadas
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasATraspasadas.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPiezasATraspasadas.HeaderText = "Piezas Agr. Traspasadas"
        Me.dgvPiezasATraspasadas.MinimumWidth = 6
        Me.dgvPiezasATraspasadas.Name = "dgvPiezasATraspasadas"
        Me.dgvPiezasATraspasadas.ReadOnly = True
        Me.dgvPiezasATraspasadas.Width = 189
        '
        'dgvPiezasRTraspasadas
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasRTraspasadas.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPiezasRTraspasadas.HeaderText = "Piezas Res. Traspasadas"
        Me.dgvPiezasRTraspasadas.MinimumWidth = 6
        Me.dgvPiezasRTraspasadas.Name = "dgvPiezasRTraspasadas"
        Me.dgvPiezasRTraspasadas.ReadOnly = True
        Me.dgvPiezasRTraspasadas.Width = 193
        '
        'dgvPiezasTDProveedor
        '
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTDProveedor.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvPiezasTDProveedor.HeaderText = "Piezas Dev. Proveedor"
        Me.dgvPiezasTDProveedor.MinimumWidth = 6
        Me.dgvPiezasTDProveedor.Name = "dgvPiezasTDProveedor"
        Me.dgvPiezasTDProveedor.ReadOnly = True
        Me.dgvPiezasTDProveedor.Width = 175
        '
        'dgvPiezasTVendidas
        '
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTVendidas.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPiezasTVendidas.HeaderText = "Piezas Vendidas"
        Me.dgvPiezasTVendidas.MinimumWidth = 6
        Me.dgvPiezasTVendidas.Name = "dgvPiezasTVendidas"
        Me.dgvPiezasTVendidas.ReadOnly = True
        Me.dgvPiezasTVendidas.Width = 138
        '
        'dgvPiezasTDCliente
        '
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTDCliente.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvPiezasTDCliente.HeaderText = "Piezas Dev. Cliente"
        Me.dgvPiezasTDCliente.MinimumWidth = 6
        Me.dgvPiezasTDCliente.Name = "dgvPiezasTDCliente"
        Me.dgvPiezasTDCliente.ReadOnly = True
        Me.dgvPiezasTDCliente.Width = 152
        '
        'dgvPiezasTAInventario
        '
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTAInventario.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvPiezasTAInventario.HeaderText = "Piezas Agr. Inventario"
        Me.dgvPiezasTAInventario.MinimumWidth = 6
        Me.dgvPiezasTAInventario.Name = "dgvPiezasTAInventario"
        Me.dgvPiezasTAInventario.ReadOnly = True
        Me.dgvPiezasTAInventario.Width = 165
        '
        'dgvPiezasTRInventario
        '
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTRInventario.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvPiezasTRInventario.HeaderText = "Piezas Res. Inventario"
        Me.dgvPiezasTRInventario.MinimumWidth = 6
        Me.dgvPiezasTRInventario.Name = "dgvPiezasTRInventario"
        Me.dgvPiezasTRInventario.ReadOnly = True
        Me.dgvPiezasTRInventario.Width = 169
        '
        'dgvPiezasTMerma
        '
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTMerma.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvPiezasTMerma.HeaderText = "PiezasMerma"
        Me.dgvPiezasTMerma.MinimumWidth = 6
        Me.dgvPiezasTMerma.Name = "dgvPiezasTMerma"
        Me.dgvPiezasTMerma.ReadOnly = True
        Me.dgvPiezasTMerma.Width = 119
        '
        'dgvPiezasTExistencia
        '
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTExistencia.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvPiezasTExistencia.HeaderText = "Piezas Existencia"
        Me.dgvPiezasTExistencia.MinimumWidth = 6
        Me.dgvPiezasTExistencia.Name = "dgvPiezasTExistencia"
        Me.dgvPiezasTExistencia.ReadOnly = True
        Me.dgvPiezasTExistencia.Width = 141
        '
        'dgvPiezasTApartado
        '
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPiezasTApartado.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvPiezasTApartado.HeaderText = "Piezas Apartado"
        Me.dgvPiezasTApartado.MinimumWidth = 6
        Me.dgvPiezasTApartado.Name = "dgvPiezasTApartado"
        Me.dgvPiezasTApartado.ReadOnly = True
        Me.dgvPiezasTApartado.Width = 136
        '
        'dgvValorTCosto
        '
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.NullValue = "0"
        Me.dgvValorTCosto.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvValorTCosto.HeaderText = "Valor Costo"
        Me.dgvValorTCosto.MinimumWidth = 6
        Me.dgvValorTCosto.Name = "dgvValorTCosto"
        Me.dgvValorTCosto.ReadOnly = True
        Me.dgvValorTCosto.Width = 106
        '
        'dgvValorTCostoMN
        '
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.NullValue = "0"
        Me.dgvValorTCostoMN.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvValorTCostoMN.HeaderText = "Valor Costo MN"
        Me.dgvValorTCostoMN.MinimumWidth = 6
        Me.dgvValorTCostoMN.Name = "dgvValorTCostoMN"
        Me.dgvValorTCostoMN.ReadOnly = True
        Me.dgvValorTCostoMN.Width = 130
        '
        'dgvSituacion
        '
        Me.dgvSituacion.HeaderText = "Situacion"
        Me.dgvSituacion.MinimumWidth = 6
        Me.dgvSituacion.Name = "dgvSituacion"
        Me.dgvSituacion.ReadOnly = True
        Me.dgvSituacion.Width = 91
        '
        'dgvFechaIngreso
        '
        Me.dgvFechaIngreso.HeaderText = "Fecha Ingreso"
        Me.dgvFechaIngreso.MinimumWidth = 6
        Me.dgvFechaIngreso.Name = "dgvFechaIngreso"
        Me.dgvFechaIngreso.ReadOnly = True
        Me.dgvFechaIngreso.Width = 122
        '
        'dgvUsuarioIngreso
        '
        Me.dgvUsuarioIngreso.HeaderText = "Usuario Ingreso"
        Me.dgvUsuarioIngreso.MinimumWidth = 6
        Me.dgvUsuarioIngreso.Name = "dgvUsuarioIngreso"
        Me.dgvUsuarioIngreso.ReadOnly = True
        Me.dgvUsuarioIngreso.Width = 131
        '
        'dgvAPartirD
        '
        Me.dgvAPartirD.HeaderText = " A Partir De"
        Me.dgvAPartirD.MinimumWidth = 6
        Me.dgvAPartirD.Name = "dgvAPartirD"
        Me.dgvAPartirD.ReadOnly = True
        Me.dgvAPartirD.Width = 103
        '
        'dgvEquivalenciaEnDias
        '
        Me.dgvEquivalenciaEnDias.HeaderText = "Equivalencia en dias"
        Me.dgvEquivalenciaEnDias.MinimumWidth = 6
        Me.dgvEquivalenciaEnDias.Name = "dgvEquivalenciaEnDias"
        Me.dgvEquivalenciaEnDias.ReadOnly = True
        Me.dgvEquivalenciaEnDias.Width = 161
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbPaginas)
        Me.GroupBox1.Controls.Add(Me.tbPagina)
        Me.GroupBox1.Controls.Add(Me.btnFinal)
        Me.GroupBox1.Controls.Add(Me.btnAdelante)
        Me.GroupBox1.Controls.Add(Me.btnAtras)
        Me.GroupBox1.Controls.Add(Me.btnInicio)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(817, 65)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(375, 62)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(208, 15)
        Me.tbPaginas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(61, 34)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(97, 15)
        Me.tbPagina.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(61, 34)
        Me.tbPagina.TabIndex = 2
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(324, 11)
        Me.btnFinal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(44, 43)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(276, 11)
        Me.btnAdelante.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(44, 43)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(51, 11)
        Me.btnAtras.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(44, 43)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(7, 11)
        Me.btnInicio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(44, 43)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(163, 17)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 29)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFechas
        '
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.rbtnFechaSurtido)
        Me.pnlFechas.Controls.Add(Me.Label7)
        Me.pnlFechas.Controls.Add(Me.rbtnFechaCaptura)
        Me.pnlFechas.Controls.Add(Me.dtpFechaHasta)
        Me.pnlFechas.Controls.Add(Me.Label1)
        Me.pnlFechas.Controls.Add(Me.dtpFechaDesde)
        Me.pnlFechas.Location = New System.Drawing.Point(120, 133)
        Me.pnlFechas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(690, 38)
        Me.pnlFechas.TabIndex = 13
        '
        'rbtnFechaSurtido
        '
        Me.rbtnFechaSurtido.AutoSize = True
        Me.rbtnFechaSurtido.Location = New System.Drawing.Point(563, 7)
        Me.rbtnFechaSurtido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtnFechaSurtido.Name = "rbtnFechaSurtido"
        Me.rbtnFechaSurtido.Size = New System.Drawing.Size(109, 20)
        Me.rbtnFechaSurtido.TabIndex = 5
        Me.rbtnFechaSurtido.TabStop = True
        Me.rbtnFechaSurtido.Text = "Fecha surtido"
        Me.rbtnFechaSurtido.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(207, 10)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 18)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Hasta"
        '
        'rbtnFechaCaptura
        '
        Me.rbtnFechaCaptura.AutoSize = True
        Me.rbtnFechaCaptura.Location = New System.Drawing.Point(429, 7)
        Me.rbtnFechaCaptura.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbtnFechaCaptura.Name = "rbtnFechaCaptura"
        Me.rbtnFechaCaptura.Size = New System.Drawing.Size(114, 20)
        Me.rbtnFechaCaptura.TabIndex = 4
        Me.rbtnFechaCaptura.TabStop = True
        Me.rbtnFechaCaptura.Text = "Fecha captura"
        Me.rbtnFechaCaptura.UseVisualStyleBackColor = True
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(263, 6)
        Me.dtpFechaHasta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(135, 22)
        Me.dtpFechaHasta.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Desde"
        '
        'btnIngresarCompra
        '
        Me.btnIngresarCompra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnIngresarCompra.BackgroundImage = CType(resources.GetObject("btnIngresarCompra.BackgroundImage"), System.Drawing.Image)
        Me.btnIngresarCompra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIngresarCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIngresarCompra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnIngresarCompra.Location = New System.Drawing.Point(380, 485)
        Me.btnIngresarCompra.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnIngresarCompra.Name = "btnIngresarCompra"
        Me.btnIngresarCompra.Size = New System.Drawing.Size(92, 68)
        Me.btnIngresarCompra.TabIndex = 21
        Me.btnIngresarCompra.Text = "Ingresar"
        Me.btnIngresarCompra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIngresarCompra.UseVisualStyleBackColor = True
        '
        'tbNombreProveedor
        '
        Me.tbNombreProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNombreProveedor.Location = New System.Drawing.Point(189, 39)
        Me.tbNombreProveedor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbNombreProveedor.Name = "tbNombreProveedor"
        Me.tbNombreProveedor.ReadOnly = True
        Me.tbNombreProveedor.Size = New System.Drawing.Size(517, 24)
        Me.tbNombreProveedor.TabIndex = 4
        Me.tbNombreProveedor.TabStop = False
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(119, 39)
        Me.tbProveedor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(65, 24)
        Me.tbProveedor.TabIndex = 3
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(9, 39)
        Me.btnBuscarProveedor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(100, 28)
        Me.btnBuscarProveedor.TabIndex = 2
        Me.btnBuscarProveedor.Text = "Proveedor"
        Me.btnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarProveedor.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 555)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1197, 26)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Gold
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(87, 20)
        Me.ToolStripStatusLabel1.Text = "Por Ingresar"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.LightGreen
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(81, 20)
        Me.ToolStripStatusLabel2.Text = "Ingresados"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Green
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.Gold
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(59, 20)
        Me.ToolStripStatusLabel3.Text = "Pagado"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(91, 20)
        Me.ToolStripStatusLabel4.Text = "Pago parcial"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BackColor = System.Drawing.Color.Orange
        Me.ToolStripStatusLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(62, 20)
        Me.ToolStripStatusLabel5.Text = "Vencido"
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(193, 485)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(92, 68)
        Me.btnConsultar.TabIndex = 19
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(1159, 5)
        Me.pbVideoTutorial.Margin = New System.Windows.Forms.Padding(4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(33, 31)
        Me.pbVideoTutorial.TabIndex = 80
        Me.pbVideoTutorial.TabStop = False
        '
        'ucCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnBuscarProveedor)
        Me.Controls.Add(Me.tbNombreProveedor)
        Me.Controls.Add(Me.tbProveedor)
        Me.Controls.Add(Me.btnIngresarCompra)
        Me.Controls.Add(Me.pnlFechas)
        Me.Controls.Add(Me.chbPorFecha)
        Me.Controls.Add(Me.cmbPagos)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbEstadoRoF)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnBorrarDocumento)
        Me.Controls.Add(Me.cmbTipoDeDocumento)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnProcesar)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnAgregar)
        Me.Controls.Add(Me.dgvCompras)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucCompras"
        Me.Size = New System.Drawing.Size(1197, 581)
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvIdCompra As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvPiezasATraspasadas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasRTraspasadas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTDProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTVendidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTDCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTAInventario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTRInventario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTMerma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasTApartado As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
