<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPedido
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPedido))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnTipoDeMoneda = New System.Windows.Forms.Button()
        Me.btnBorraTodo = New System.Windows.Forms.Button()
        Me.btnAgregarProducto = New System.Windows.Forms.Button()
        Me.tbNombreProveedor = New System.Windows.Forms.TextBox()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.tbTotalPedido = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpFechaPedido = New System.Windows.Forms.DateTimePicker()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.tbIdPedidoE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.lblTotalesME = New System.Windows.Forms.Label()
        Me.tbTotalPedidoME = New System.Windows.Forms.TextBox()
        Me.lblTotalesMXN = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tbTotalPedidoMN = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbRegistros = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbTotalPiezas = New System.Windows.Forms.TextBox()
        Me.dgvIdPedidoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSecuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPresentacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvContenido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUltimoCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTipoDeMoneda
        '
        Me.btnTipoDeMoneda.BackColor = System.Drawing.Color.Orange
        Me.btnTipoDeMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTipoDeMoneda.Location = New System.Drawing.Point(4, 54)
        Me.btnTipoDeMoneda.Name = "btnTipoDeMoneda"
        Me.btnTipoDeMoneda.Size = New System.Drawing.Size(75, 23)
        Me.btnTipoDeMoneda.TabIndex = 81
        Me.btnTipoDeMoneda.Text = "Moneda"
        Me.btnTipoDeMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTipoDeMoneda.UseVisualStyleBackColor = False
        '
        'btnBorraTodo
        '
        Me.btnBorraTodo.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnBorraTodo.Image = CType(resources.GetObject("btnBorraTodo.Image"), System.Drawing.Image)
        Me.btnBorraTodo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBorraTodo.Location = New System.Drawing.Point(4, 215)
        Me.btnBorraTodo.Name = "btnBorraTodo"
        Me.btnBorraTodo.Size = New System.Drawing.Size(88, 49)
        Me.btnBorraTodo.TabIndex = 89
        Me.btnBorraTodo.Text = "Borra todo"
        Me.btnBorraTodo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBorraTodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBorraTodo.UseVisualStyleBackColor = False
        '
        'btnAgregarProducto
        '
        Me.btnAgregarProducto.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnAgregarProducto.Image = CType(resources.GetObject("btnAgregarProducto.Image"), System.Drawing.Image)
        Me.btnAgregarProducto.Location = New System.Drawing.Point(4, 167)
        Me.btnAgregarProducto.Name = "btnAgregarProducto"
        Me.btnAgregarProducto.Size = New System.Drawing.Size(88, 49)
        Me.btnAgregarProducto.TabIndex = 88
        Me.btnAgregarProducto.Text = "Agrega"
        Me.btnAgregarProducto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregarProducto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAgregarProducto.UseVisualStyleBackColor = False
        '
        'tbNombreProveedor
        '
        Me.tbNombreProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNombreProveedor.Location = New System.Drawing.Point(150, 30)
        Me.tbNombreProveedor.Name = "tbNombreProveedor"
        Me.tbNombreProveedor.ReadOnly = True
        Me.tbNombreProveedor.Size = New System.Drawing.Size(585, 21)
        Me.tbNombreProveedor.TabIndex = 70
        Me.tbNombreProveedor.TabStop = False
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(97, 30)
        Me.tbProveedor.MaxLength = 7
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(50, 21)
        Me.tbProveedor.TabIndex = 69
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdPedidoD, Me.dgvSecuencia, Me.dgvNID, Me.dgvCantidad, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPresentacion, Me.dgvContenido, Me.dgvCveUnidad, Me.dgvUltimoCosto, Me.dgvTotal, Me.dgvClaveProdServ, Me.dgvBorrar})
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(97, 111)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(745, 238)
        Me.dgvProductos.TabIndex = 0
        '
        'tbTotalPedido
        '
        Me.tbTotalPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPedido.Location = New System.Drawing.Point(237, 3)
        Me.tbTotalPedido.MaxLength = 20
        Me.tbTotalPedido.Name = "tbTotalPedido"
        Me.tbTotalPedido.ReadOnly = True
        Me.tbTotalPedido.Size = New System.Drawing.Size(91, 21)
        Me.tbTotalPedido.TabIndex = 3
        Me.tbTotalPedido.TabStop = False
        Me.tbTotalPedido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(157, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 15)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Total pedido"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 15)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Pedido"
        '
        'dtpFechaPedido
        '
        Me.dtpFechaPedido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaPedido.Location = New System.Drawing.Point(52, 3)
        Me.dtpFechaPedido.Name = "dtpFechaPedido"
        Me.dtpFechaPedido.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaPedido.TabIndex = 1
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(644, 55)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(91, 21)
        Me.tbTipoCambio.TabIndex = 84
        Me.tbTipoCambio.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(597, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "T.D.C."
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(97, 54)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(494, 23)
        Me.cmbMoneda.TabIndex = 82
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(771, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Fecha"
        '
        'dtpFecha
        '
        Me.dtpFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.Location = New System.Drawing.Point(740, 88)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(102, 20)
        Me.dtpFecha.TabIndex = 72
        '
        'tbIdPedidoE
        '
        Me.tbIdPedidoE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdPedidoE.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.tbIdPedidoE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdPedidoE.Location = New System.Drawing.Point(739, 28)
        Me.tbIdPedidoE.MaxLength = 7
        Me.tbIdPedidoE.Name = "tbIdPedidoE"
        Me.tbIdPedidoE.ReadOnly = True
        Me.tbIdPedidoE.Size = New System.Drawing.Size(105, 26)
        Me.tbIdPedidoE.TabIndex = 67
        Me.tbIdPedidoE.TabStop = False
        Me.tbIdPedidoE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(754, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 20)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "O. de C."
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(4, 30)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(75, 23)
        Me.btnBuscarProveedor.TabIndex = 68
        Me.btnBuscarProveedor.Text = "Proveedor"
        Me.btnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarProveedor.UseVisualStyleBackColor = False
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(97, 2)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(638, 26)
        Me.tbAlmacenNombre.TabIndex = 65
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Almacen"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(766, 355)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 73)
        Me.btnAceptar.TabIndex = 138
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'lblTotalesME
        '
        Me.lblTotalesME.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalesME.AutoSize = True
        Me.lblTotalesME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalesME.Location = New System.Drawing.Point(662, 372)
        Me.lblTotalesME.Name = "lblTotalesME"
        Me.lblTotalesME.Size = New System.Drawing.Size(33, 13)
        Me.lblTotalesME.TabIndex = 124
        Me.lblTotalesME.Text = "M.E."
        '
        'tbTotalPedidoME
        '
        Me.tbTotalPedidoME.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalPedidoME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPedidoME.Location = New System.Drawing.Point(664, 388)
        Me.tbTotalPedidoME.Name = "tbTotalPedidoME"
        Me.tbTotalPedidoME.ReadOnly = True
        Me.tbTotalPedidoME.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalPedidoME.TabIndex = 125
        Me.tbTotalPedidoME.TabStop = False
        Me.tbTotalPedidoME.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalesMXN
        '
        Me.lblTotalesMXN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalesMXN.AutoSize = True
        Me.lblTotalesMXN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalesMXN.Location = New System.Drawing.Point(568, 372)
        Me.lblTotalesMXN.Name = "lblTotalesMXN"
        Me.lblTotalesMXN.Size = New System.Drawing.Size(34, 13)
        Me.lblTotalesMXN.TabIndex = 122
        Me.lblTotalesMXN.Text = "MXN"
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(468, 391)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(99, 13)
        Me.Label29.TabIndex = 121
        Me.Label29.Text = "Costo registrado"
        '
        'tbTotalPedidoMN
        '
        Me.tbTotalPedidoMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalPedidoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPedidoMN.Location = New System.Drawing.Point(570, 388)
        Me.tbTotalPedidoMN.Name = "tbTotalPedidoMN"
        Me.tbTotalPedidoMN.ReadOnly = True
        Me.tbTotalPedidoMN.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalPedidoMN.TabIndex = 123
        Me.tbTotalPedidoMN.TabStop = False
        Me.tbTotalPedidoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbTotalPedido)
        Me.Panel1.Controls.Add(Me.dtpFechaPedido)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Location = New System.Drawing.Point(97, 80)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(638, 28)
        Me.Panel1.TabIndex = 139
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(170, 391)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Registros"
        '
        'tbRegistros
        '
        Me.tbRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRegistros.Location = New System.Drawing.Point(233, 388)
        Me.tbRegistros.Name = "tbRegistros"
        Me.tbRegistros.ReadOnly = True
        Me.tbRegistros.Size = New System.Drawing.Size(91, 20)
        Me.tbRegistros.TabIndex = 141
        Me.tbRegistros.TabStop = False
        Me.tbRegistros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(327, 391)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 143
        Me.Label5.Text = "Piezas"
        '
        'tbTotalPiezas
        '
        Me.tbTotalPiezas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalPiezas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalPiezas.Location = New System.Drawing.Point(374, 388)
        Me.tbTotalPiezas.Name = "tbTotalPiezas"
        Me.tbTotalPiezas.ReadOnly = True
        Me.tbTotalPiezas.Size = New System.Drawing.Size(91, 20)
        Me.tbTotalPiezas.TabIndex = 144
        Me.tbTotalPiezas.TabStop = False
        Me.tbTotalPiezas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvIdPedidoD
        '
        Me.dgvIdPedidoD.HeaderText = "IdPedidoD"
        Me.dgvIdPedidoD.Name = "dgvIdPedidoD"
        Me.dgvIdPedidoD.ReadOnly = True
        Me.dgvIdPedidoD.Visible = False
        Me.dgvIdPedidoD.Width = 82
        '
        'dgvSecuencia
        '
        Me.dgvSecuencia.HeaderText = "Secuencia"
        Me.dgvSecuencia.Name = "dgvSecuencia"
        Me.dgvSecuencia.ReadOnly = True
        Me.dgvSecuencia.Visible = False
        Me.dgvSecuencia.Width = 83
        '
        'dgvNID
        '
        Me.dgvNID.HeaderText = "NumeroDeIdentificacion"
        Me.dgvNID.Name = "dgvNID"
        Me.dgvNID.ReadOnly = True
        Me.dgvNID.Visible = False
        Me.dgvNID.Width = 146
        '
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvCantidad.Width = 74
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 75
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvPresentacion
        '
        Me.dgvPresentacion.HeaderText = "Presentacion"
        Me.dgvPresentacion.Name = "dgvPresentacion"
        Me.dgvPresentacion.ReadOnly = True
        Me.dgvPresentacion.Visible = False
        Me.dgvPresentacion.Width = 94
        '
        'dgvContenido
        '
        Me.dgvContenido.HeaderText = "Contenido"
        Me.dgvContenido.Name = "dgvContenido"
        Me.dgvContenido.ReadOnly = True
        Me.dgvContenido.Visible = False
        Me.dgvContenido.Width = 80
        '
        'dgvCveUnidad
        '
        Me.dgvCveUnidad.HeaderText = "Cve. Unidad"
        Me.dgvCveUnidad.Name = "dgvCveUnidad"
        Me.dgvCveUnidad.ReadOnly = True
        Me.dgvCveUnidad.Visible = False
        Me.dgvCveUnidad.Width = 91
        '
        'dgvUltimoCosto
        '
        Me.dgvUltimoCosto.HeaderText = "Ultimo costo"
        Me.dgvUltimoCosto.Name = "dgvUltimoCosto"
        Me.dgvUltimoCosto.ReadOnly = True
        Me.dgvUltimoCosto.Width = 90
        '
        'dgvTotal
        '
        Me.dgvTotal.HeaderText = "Total"
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.Width = 56
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "Clave SAT"
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Width = 83
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'ucPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbTotalPiezas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbRegistros)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblTotalesME)
        Me.Controls.Add(Me.tbTotalPedidoME)
        Me.Controls.Add(Me.lblTotalesMXN)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.tbTotalPedidoMN)
        Me.Controls.Add(Me.btnTipoDeMoneda)
        Me.Controls.Add(Me.btnBorraTodo)
        Me.Controls.Add(Me.btnAgregarProducto)
        Me.Controls.Add(Me.tbNombreProveedor)
        Me.Controls.Add(Me.tbProveedor)
        Me.Controls.Add(Me.dgvProductos)
        Me.Controls.Add(Me.tbTipoCambio)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmbMoneda)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.tbIdPedidoE)
        Me.Controls.Add(Me.btnBuscarProveedor)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucPedido"
        Me.Size = New System.Drawing.Size(847, 432)
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTipoDeMoneda As System.Windows.Forms.Button
    Friend WithEvents btnBorraTodo As System.Windows.Forms.Button
    Friend WithEvents btnAgregarProducto As System.Windows.Forms.Button
    Friend WithEvents tbNombreProveedor As System.Windows.Forms.TextBox
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents tbTotalPedido As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaPedido As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBuscarProveedor As System.Windows.Forms.Button
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTotalesME As System.Windows.Forms.Label
    Friend WithEvents tbTotalPedidoME As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalesMXN As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents tbTotalPedidoMN As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbTotalPiezas As System.Windows.Forms.TextBox
    Friend WithEvents dgvSecuencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPresentacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvContenido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCveUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUltimoCosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotal As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
