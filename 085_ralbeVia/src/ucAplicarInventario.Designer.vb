<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAplicarInventario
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
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbInventario = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tbNaveDescripcion = New System.Windows.Forms.TextBox()
        Me.tbNave = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.proIdInventarioE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proIdInventarioD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proNave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proZona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proAnaquel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProExistenciaSistema = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proExistenciaCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proExistenciaVerificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proDiferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proPrecioCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proTotalCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proPrecioVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proTotalVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proUsuarioCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proFechaCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proUsuarioVerificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proFechaVerificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proUsuarioModifica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proFechaModifica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proIdCompraEO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proIdCompraDO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proAplicado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbZonaDescripcion = New System.Windows.Forms.TextBox()
        Me.tbZona = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tbAnaquelDescripcion = New System.Windows.Forms.TextBox()
        Me.tbAnaquel = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblProductos = New System.Windows.Forms.Label()
        Me.dgvCompras = New System.Windows.Forms.DataGridView()
        Me.comIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.comIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comSFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comNFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comRemision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comTipoDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasSurtidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasATraspasadas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasRTraspasadas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasAConvertidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasRConvertidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasDProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasVendidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasDCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasAInventario = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.comPiezasRInventario = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.comPiezasMerma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPiezasApartado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPrecioCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comPrecioVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comUtilidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsPorAplicar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsAplicados = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlEncabezado = New System.Windows.Forms.Panel()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlEncabezado.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(86, 2)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(639, 26)
        Me.tbAlmacenNombre.TabIndex = 17
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Almacen"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Inventario"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tbInventario)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(86, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(118, 26)
        Me.Panel2.TabIndex = 22
        '
        'tbInventario
        '
        Me.tbInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInventario.Location = New System.Drawing.Point(60, 2)
        Me.tbInventario.MaxLength = 7
        Me.tbInventario.Name = "tbInventario"
        Me.tbInventario.ReadOnly = True
        Me.tbInventario.Size = New System.Drawing.Size(47, 20)
        Me.tbInventario.TabIndex = 23
        Me.tbInventario.TabStop = False
        Me.tbInventario.Text = "0"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.tbNaveDescripcion)
        Me.Panel3.Controls.Add(Me.tbNave)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(207, 29)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(518, 26)
        Me.Panel3.TabIndex = 23
        '
        'tbNaveDescripcion
        '
        Me.tbNaveDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNaveDescripcion.Location = New System.Drawing.Point(102, 2)
        Me.tbNaveDescripcion.MaxLength = 7
        Me.tbNaveDescripcion.Name = "tbNaveDescripcion"
        Me.tbNaveDescripcion.ReadOnly = True
        Me.tbNaveDescripcion.Size = New System.Drawing.Size(411, 20)
        Me.tbNaveDescripcion.TabIndex = 25
        Me.tbNaveDescripcion.TabStop = False
        '
        'tbNave
        '
        Me.tbNave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNave.Location = New System.Drawing.Point(52, 2)
        Me.tbNave.MaxLength = 7
        Me.tbNave.Name = "tbNave"
        Me.tbNave.ReadOnly = True
        Me.tbNave.Size = New System.Drawing.Size(47, 20)
        Me.tbNave.TabIndex = 24
        Me.tbNave.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Nave"
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToResizeRows = False
        Me.dgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.proIdInventarioE, Me.proIdInventarioD, Me.proAlmacen, Me.proNave, Me.proZona, Me.proAnaquel, Me.proProducto, Me.proDescripcion, Me.ProExistenciaSistema, Me.proExistenciaCaptura, Me.proExistenciaVerificacion, Me.proDiferencia, Me.proPrecioCompra, Me.proTotalCompra, Me.proPrecioVenta, Me.proTotalVenta, Me.proUsuarioCaptura, Me.proFechaCaptura, Me.proUsuarioVerificacion, Me.proFechaVerificacion, Me.proUsuarioModifica, Me.proFechaModifica, Me.proIdCompraEO, Me.proIdCompraDO, Me.proAplicado})
        Me.dgvProductos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(0, 26)
        Me.dgvProductos.MultiSelect = False
        Me.dgvProductos.Name = "dgvProductos"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProductos.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.dgvProductos.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvProductos.Size = New System.Drawing.Size(865, 153)
        Me.dgvProductos.TabIndex = 25
        '
        'proIdInventarioE
        '
        Me.proIdInventarioE.HeaderText = "IdInventarioE"
        Me.proIdInventarioE.Name = "proIdInventarioE"
        Me.proIdInventarioE.ReadOnly = True
        Me.proIdInventarioE.Visible = False
        Me.proIdInventarioE.Width = 95
        '
        'proIdInventarioD
        '
        Me.proIdInventarioD.HeaderText = "IdInventarioD"
        Me.proIdInventarioD.Name = "proIdInventarioD"
        Me.proIdInventarioD.ReadOnly = True
        Me.proIdInventarioD.Width = 96
        '
        'proAlmacen
        '
        Me.proAlmacen.HeaderText = "Almacen"
        Me.proAlmacen.Name = "proAlmacen"
        Me.proAlmacen.ReadOnly = True
        Me.proAlmacen.Visible = False
        Me.proAlmacen.Width = 73
        '
        'proNave
        '
        Me.proNave.HeaderText = "Nave"
        Me.proNave.Name = "proNave"
        Me.proNave.ReadOnly = True
        Me.proNave.Visible = False
        Me.proNave.Width = 58
        '
        'proZona
        '
        Me.proZona.HeaderText = "Zona"
        Me.proZona.Name = "proZona"
        Me.proZona.ReadOnly = True
        Me.proZona.Visible = False
        Me.proZona.Width = 57
        '
        'proAnaquel
        '
        Me.proAnaquel.HeaderText = "Anaquel"
        Me.proAnaquel.Name = "proAnaquel"
        Me.proAnaquel.ReadOnly = True
        Me.proAnaquel.Visible = False
        Me.proAnaquel.Width = 71
        '
        'proProducto
        '
        Me.proProducto.HeaderText = "Producto"
        Me.proProducto.Name = "proProducto"
        Me.proProducto.ReadOnly = True
        Me.proProducto.Width = 75
        '
        'proDescripcion
        '
        Me.proDescripcion.HeaderText = "Descripcion"
        Me.proDescripcion.Name = "proDescripcion"
        Me.proDescripcion.ReadOnly = True
        Me.proDescripcion.Width = 88
        '
        'ProExistenciaSistema
        '
        Me.ProExistenciaSistema.HeaderText = "Existencia sistema"
        Me.ProExistenciaSistema.Name = "ProExistenciaSistema"
        Me.ProExistenciaSistema.ReadOnly = True
        Me.ProExistenciaSistema.Width = 118
        '
        'proExistenciaCaptura
        '
        Me.proExistenciaCaptura.HeaderText = "Existencia captura"
        Me.proExistenciaCaptura.Name = "proExistenciaCaptura"
        Me.proExistenciaCaptura.ReadOnly = True
        Me.proExistenciaCaptura.Width = 119
        '
        'proExistenciaVerificacion
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.NullValue = "0"
        Me.proExistenciaVerificacion.DefaultCellStyle = DataGridViewCellStyle3
        Me.proExistenciaVerificacion.HeaderText = "Existencia verficacion"
        Me.proExistenciaVerificacion.Name = "proExistenciaVerificacion"
        Me.proExistenciaVerificacion.ReadOnly = True
        Me.proExistenciaVerificacion.Width = 135
        '
        'proDiferencia
        '
        Me.proDiferencia.HeaderText = "Diferencia"
        Me.proDiferencia.Name = "proDiferencia"
        Me.proDiferencia.ReadOnly = True
        Me.proDiferencia.Width = 80
        '
        'proPrecioCompra
        '
        Me.proPrecioCompra.HeaderText = "Precio compra"
        Me.proPrecioCompra.Name = "proPrecioCompra"
        Me.proPrecioCompra.ReadOnly = True
        '
        'proTotalCompra
        '
        Me.proTotalCompra.HeaderText = "Total compra"
        Me.proTotalCompra.Name = "proTotalCompra"
        Me.proTotalCompra.ReadOnly = True
        Me.proTotalCompra.Width = 94
        '
        'proPrecioVenta
        '
        Me.proPrecioVenta.HeaderText = "Precio venta"
        Me.proPrecioVenta.Name = "proPrecioVenta"
        Me.proPrecioVenta.ReadOnly = True
        Me.proPrecioVenta.Width = 92
        '
        'proTotalVenta
        '
        Me.proTotalVenta.HeaderText = "Total venta"
        Me.proTotalVenta.Name = "proTotalVenta"
        Me.proTotalVenta.ReadOnly = True
        Me.proTotalVenta.Width = 86
        '
        'proUsuarioCaptura
        '
        Me.proUsuarioCaptura.HeaderText = "Usuario captura"
        Me.proUsuarioCaptura.Name = "proUsuarioCaptura"
        Me.proUsuarioCaptura.ReadOnly = True
        Me.proUsuarioCaptura.Width = 107
        '
        'proFechaCaptura
        '
        Me.proFechaCaptura.HeaderText = "Fecha captura"
        Me.proFechaCaptura.Name = "proFechaCaptura"
        Me.proFechaCaptura.ReadOnly = True
        Me.proFechaCaptura.Width = 101
        '
        'proUsuarioVerificacion
        '
        Me.proUsuarioVerificacion.HeaderText = "Usuario verificacion"
        Me.proUsuarioVerificacion.Name = "proUsuarioVerificacion"
        Me.proUsuarioVerificacion.ReadOnly = True
        Me.proUsuarioVerificacion.Width = 125
        '
        'proFechaVerificacion
        '
        Me.proFechaVerificacion.HeaderText = "Fecha verificacion"
        Me.proFechaVerificacion.Name = "proFechaVerificacion"
        Me.proFechaVerificacion.ReadOnly = True
        Me.proFechaVerificacion.Width = 119
        '
        'proUsuarioModifica
        '
        Me.proUsuarioModifica.HeaderText = "Usuario modifica"
        Me.proUsuarioModifica.Name = "proUsuarioModifica"
        Me.proUsuarioModifica.ReadOnly = True
        Me.proUsuarioModifica.Width = 110
        '
        'proFechaModifica
        '
        Me.proFechaModifica.HeaderText = "Fecha modifica"
        Me.proFechaModifica.Name = "proFechaModifica"
        Me.proFechaModifica.ReadOnly = True
        Me.proFechaModifica.Width = 104
        '
        'proIdCompraEO
        '
        Me.proIdCompraEO.HeaderText = "IdCompraEO"
        Me.proIdCompraEO.Name = "proIdCompraEO"
        Me.proIdCompraEO.ReadOnly = True
        Me.proIdCompraEO.Visible = False
        Me.proIdCompraEO.Width = 92
        '
        'proIdCompraDO
        '
        Me.proIdCompraDO.HeaderText = "IdCompraDO"
        Me.proIdCompraDO.Name = "proIdCompraDO"
        Me.proIdCompraDO.ReadOnly = True
        Me.proIdCompraDO.Visible = False
        Me.proIdCompraDO.Width = 93
        '
        'proAplicado
        '
        Me.proAplicado.HeaderText = "Aplicado"
        Me.proAplicado.Name = "proAplicado"
        Me.proAplicado.ReadOnly = True
        Me.proAplicado.Width = 73
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbZonaDescripcion)
        Me.Panel1.Controls.Add(Me.tbZona)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(207, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(518, 26)
        Me.Panel1.TabIndex = 26
        '
        'tbZonaDescripcion
        '
        Me.tbZonaDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbZonaDescripcion.Location = New System.Drawing.Point(102, 2)
        Me.tbZonaDescripcion.MaxLength = 7
        Me.tbZonaDescripcion.Name = "tbZonaDescripcion"
        Me.tbZonaDescripcion.ReadOnly = True
        Me.tbZonaDescripcion.Size = New System.Drawing.Size(411, 20)
        Me.tbZonaDescripcion.TabIndex = 26
        Me.tbZonaDescripcion.TabStop = False
        '
        'tbZona
        '
        Me.tbZona.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbZona.Location = New System.Drawing.Point(52, 2)
        Me.tbZona.MaxLength = 7
        Me.tbZona.Name = "tbZona"
        Me.tbZona.ReadOnly = True
        Me.tbZona.Size = New System.Drawing.Size(47, 20)
        Me.tbZona.TabIndex = 24
        Me.tbZona.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Zona"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.tbAnaquelDescripcion)
        Me.Panel4.Controls.Add(Me.tbAnaquel)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Location = New System.Drawing.Point(207, 83)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(518, 26)
        Me.Panel4.TabIndex = 27
        '
        'tbAnaquelDescripcion
        '
        Me.tbAnaquelDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnaquelDescripcion.Location = New System.Drawing.Point(102, 2)
        Me.tbAnaquelDescripcion.MaxLength = 7
        Me.tbAnaquelDescripcion.Name = "tbAnaquelDescripcion"
        Me.tbAnaquelDescripcion.ReadOnly = True
        Me.tbAnaquelDescripcion.Size = New System.Drawing.Size(411, 20)
        Me.tbAnaquelDescripcion.TabIndex = 26
        Me.tbAnaquelDescripcion.TabStop = False
        '
        'tbAnaquel
        '
        Me.tbAnaquel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnaquel.Location = New System.Drawing.Point(52, 2)
        Me.tbAnaquel.MaxLength = 7
        Me.tbAnaquel.Name = "tbAnaquel"
        Me.tbAnaquel.ReadOnly = True
        Me.tbAnaquel.Size = New System.Drawing.Size(47, 20)
        Me.tbAnaquel.TabIndex = 24
        Me.tbAnaquel.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Anaquel"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 122)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblProductos)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvProductos)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvCompras)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer1.Size = New System.Drawing.Size(865, 364)
        Me.SplitContainer1.SplitterDistance = 182
        Me.SplitContainer1.TabIndex = 28
        '
        'lblProductos
        '
        Me.lblProductos.BackColor = System.Drawing.Color.LightGreen
        Me.lblProductos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProductos.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductos.Location = New System.Drawing.Point(0, 0)
        Me.lblProductos.Name = "lblProductos"
        Me.lblProductos.Size = New System.Drawing.Size(865, 23)
        Me.lblProductos.TabIndex = 26
        Me.lblProductos.Text = "ARTICULOS/PRODUCTOS (Seleccione el producto a aplicar)"
        Me.lblProductos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvCompras
        '
        Me.dgvCompras.AllowUserToAddRows = False
        Me.dgvCompras.AllowUserToDeleteRows = False
        Me.dgvCompras.AllowUserToResizeRows = False
        Me.dgvCompras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCompras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.comIdCompraE, Me.comIdCompraD, Me.comSFactura, Me.comNFactura, Me.comRemision, Me.comFecha, Me.comProducto, Me.comDescripcion, Me.comMoneda, Me.comTipoDeCambio, Me.comPiezasSurtidas, Me.comPiezasATraspasadas, Me.comPiezasRTraspasadas, Me.comPiezasAConvertidas, Me.comPiezasRConvertidas, Me.comPiezasDProveedor, Me.comPiezasVendidas, Me.comPiezasDCliente, Me.comPiezasAInventario, Me.comPiezasRInventario, Me.comPiezasMerma, Me.comPiezasExistencia, Me.comPiezasApartado, Me.comPrecioCosto, Me.comPrecioVenta, Me.comUtilidad})
        Me.dgvCompras.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(0, 26)
        Me.dgvCompras.Name = "dgvCompras"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompras.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.dgvCompras.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCompras.Size = New System.Drawing.Size(865, 149)
        Me.dgvCompras.TabIndex = 28
        '
        'comIdCompraE
        '
        Me.comIdCompraE.HeaderText = "IdCompraE"
        Me.comIdCompraE.Name = "comIdCompraE"
        Me.comIdCompraE.ReadOnly = True
        Me.comIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.comIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.comIdCompraE.Width = 84
        '
        'comIdCompraD
        '
        Me.comIdCompraD.HeaderText = "IdCompraD"
        Me.comIdCompraD.Name = "comIdCompraD"
        Me.comIdCompraD.ReadOnly = True
        Me.comIdCompraD.Width = 85
        '
        'comSFactura
        '
        Me.comSFactura.HeaderText = "SFactura"
        Me.comSFactura.Name = "comSFactura"
        Me.comSFactura.ReadOnly = True
        Me.comSFactura.Visible = False
        Me.comSFactura.Width = 75
        '
        'comNFactura
        '
        Me.comNFactura.HeaderText = "NFactura"
        Me.comNFactura.Name = "comNFactura"
        Me.comNFactura.ReadOnly = True
        Me.comNFactura.Visible = False
        Me.comNFactura.Width = 76
        '
        'comRemision
        '
        Me.comRemision.HeaderText = "Remision"
        Me.comRemision.Name = "comRemision"
        Me.comRemision.ReadOnly = True
        Me.comRemision.Visible = False
        Me.comRemision.Width = 75
        '
        'comFecha
        '
        Me.comFecha.HeaderText = "Fecha"
        Me.comFecha.Name = "comFecha"
        Me.comFecha.ReadOnly = True
        Me.comFecha.Width = 62
        '
        'comProducto
        '
        Me.comProducto.HeaderText = "Producto"
        Me.comProducto.Name = "comProducto"
        Me.comProducto.ReadOnly = True
        Me.comProducto.Width = 75
        '
        'comDescripcion
        '
        Me.comDescripcion.HeaderText = "Descripcion"
        Me.comDescripcion.Name = "comDescripcion"
        Me.comDescripcion.ReadOnly = True
        Me.comDescripcion.Width = 88
        '
        'comMoneda
        '
        Me.comMoneda.HeaderText = "Moneda"
        Me.comMoneda.Name = "comMoneda"
        Me.comMoneda.ReadOnly = True
        Me.comMoneda.Width = 71
        '
        'comTipoDeCambio
        '
        Me.comTipoDeCambio.HeaderText = "T. de C."
        Me.comTipoDeCambio.Name = "comTipoDeCambio"
        Me.comTipoDeCambio.ReadOnly = True
        Me.comTipoDeCambio.Width = 70
        '
        'comPiezasSurtidas
        '
        Me.comPiezasSurtidas.HeaderText = "Piezas surtidas"
        Me.comPiezasSurtidas.Name = "comPiezasSurtidas"
        Me.comPiezasSurtidas.ReadOnly = True
        Me.comPiezasSurtidas.Width = 102
        '
        'comPiezasATraspasadas
        '
        Me.comPiezasATraspasadas.HeaderText = "Piezas Traspasadas+"
        Me.comPiezasATraspasadas.Name = "comPiezasATraspasadas"
        Me.comPiezasATraspasadas.ReadOnly = True
        Me.comPiezasATraspasadas.Width = 133
        '
        'comPiezasRTraspasadas
        '
        Me.comPiezasRTraspasadas.HeaderText = "Piezas Traspasadas-"
        Me.comPiezasRTraspasadas.Name = "comPiezasRTraspasadas"
        Me.comPiezasRTraspasadas.ReadOnly = True
        Me.comPiezasRTraspasadas.Width = 130
        '
        'comPiezasAConvertidas
        '
        Me.comPiezasAConvertidas.HeaderText = "Piezas Convertidas+"
        Me.comPiezasAConvertidas.Name = "comPiezasAConvertidas"
        Me.comPiezasAConvertidas.ReadOnly = True
        Me.comPiezasAConvertidas.Width = 128
        '
        'comPiezasRConvertidas
        '
        Me.comPiezasRConvertidas.HeaderText = "Piezas Convertidas-"
        Me.comPiezasRConvertidas.Name = "comPiezasRConvertidas"
        Me.comPiezasRConvertidas.ReadOnly = True
        Me.comPiezasRConvertidas.Width = 125
        '
        'comPiezasDProveedor
        '
        Me.comPiezasDProveedor.HeaderText = "Piezas Dev. Proveedor"
        Me.comPiezasDProveedor.Name = "comPiezasDProveedor"
        Me.comPiezasDProveedor.ReadOnly = True
        Me.comPiezasDProveedor.Width = 141
        '
        'comPiezasVendidas
        '
        Me.comPiezasVendidas.HeaderText = "Piezas vendidas"
        Me.comPiezasVendidas.Name = "comPiezasVendidas"
        Me.comPiezasVendidas.ReadOnly = True
        Me.comPiezasVendidas.Width = 109
        '
        'comPiezasDCliente
        '
        Me.comPiezasDCliente.HeaderText = "Piezas Dev. Cliente"
        Me.comPiezasDCliente.Name = "comPiezasDCliente"
        Me.comPiezasDCliente.ReadOnly = True
        Me.comPiezasDCliente.Width = 124
        '
        'comPiezasAInventario
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Blue
        Me.comPiezasAInventario.DefaultCellStyle = DataGridViewCellStyle6
        Me.comPiezasAInventario.HeaderText = "Piezas inventario+"
        Me.comPiezasAInventario.Name = "comPiezasAInventario"
        Me.comPiezasAInventario.ReadOnly = True
        Me.comPiezasAInventario.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.comPiezasAInventario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.comPiezasAInventario.Width = 118
        '
        'comPiezasRInventario
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.DarkRed
        Me.comPiezasRInventario.DefaultCellStyle = DataGridViewCellStyle7
        Me.comPiezasRInventario.HeaderText = "Piezas inventario-"
        Me.comPiezasRInventario.Name = "comPiezasRInventario"
        Me.comPiezasRInventario.ReadOnly = True
        Me.comPiezasRInventario.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.comPiezasRInventario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.comPiezasRInventario.Width = 115
        '
        'comPiezasMerma
        '
        Me.comPiezasMerma.HeaderText = "Piezas merma"
        Me.comPiezasMerma.Name = "comPiezasMerma"
        Me.comPiezasMerma.ReadOnly = True
        Me.comPiezasMerma.Width = 97
        '
        'comPiezasExistencia
        '
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comPiezasExistencia.DefaultCellStyle = DataGridViewCellStyle8
        Me.comPiezasExistencia.HeaderText = "Piezas existencia"
        Me.comPiezasExistencia.Name = "comPiezasExistencia"
        Me.comPiezasExistencia.ReadOnly = True
        Me.comPiezasExistencia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.comPiezasExistencia.Width = 113
        '
        'comPiezasApartado
        '
        Me.comPiezasApartado.HeaderText = "Piezas apartado"
        Me.comPiezasApartado.Name = "comPiezasApartado"
        Me.comPiezasApartado.ReadOnly = True
        Me.comPiezasApartado.Width = 108
        '
        'comPrecioCosto
        '
        Me.comPrecioCosto.HeaderText = "Costo MN"
        Me.comPrecioCosto.Name = "comPrecioCosto"
        Me.comPrecioCosto.ReadOnly = True
        Me.comPrecioCosto.Width = 79
        '
        'comPrecioVenta
        '
        Me.comPrecioVenta.HeaderText = "Precio venta L0"
        Me.comPrecioVenta.Name = "comPrecioVenta"
        Me.comPrecioVenta.ReadOnly = True
        Me.comPrecioVenta.Width = 107
        '
        'comUtilidad
        '
        Me.comUtilidad.HeaderText = "% Utilidad"
        Me.comUtilidad.Name = "comUtilidad"
        Me.comUtilidad.ReadOnly = True
        Me.comUtilidad.Width = 78
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(865, 23)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "FACTURAS/REMISIONES CONTENEDORAS (Seleccione el documento que será afectado por el" & _
    " producto)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPorAplicar, Me.tsAplicados})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 489)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(871, 22)
        Me.StatusStrip1.TabIndex = 34
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsPorAplicar
        '
        Me.tsPorAplicar.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.tsPorAplicar.Name = "tsPorAplicar"
        Me.tsPorAplicar.Size = New System.Drawing.Size(63, 17)
        Me.tsPorAplicar.Text = "Por aplicar"
        '
        'tsAplicados
        '
        Me.tsAplicados.BackColor = System.Drawing.Color.LightGreen
        Me.tsAplicados.Name = "tsAplicados"
        Me.tsAplicados.Size = New System.Drawing.Size(59, 17)
        Me.tsAplicados.Text = "Aplicados"
        '
        'pnlEncabezado
        '
        Me.pnlEncabezado.Controls.Add(Me.Panel2)
        Me.pnlEncabezado.Controls.Add(Me.Label1)
        Me.pnlEncabezado.Controls.Add(Me.tbAlmacenNombre)
        Me.pnlEncabezado.Controls.Add(Me.Panel4)
        Me.pnlEncabezado.Controls.Add(Me.Panel3)
        Me.pnlEncabezado.Controls.Add(Me.Panel1)
        Me.pnlEncabezado.Location = New System.Drawing.Point(55, 3)
        Me.pnlEncabezado.Name = "pnlEncabezado"
        Me.pnlEncabezado.Size = New System.Drawing.Size(728, 113)
        Me.pnlEncabezado.TabIndex = 35
        '
        'ucAplicarInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlEncabezado)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "ucAplicarInventario"
        Me.Size = New System.Drawing.Size(871, 511)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlEncabezado.ResumeLayout(False)
        Me.pnlEncabezado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbInventario As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbNave As System.Windows.Forms.TextBox
    Friend WithEvents tbNaveDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbZonaDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents tbZona As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents tbAnaquelDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents tbAnaquel As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblProductos As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dgvCompras As System.Windows.Forms.DataGridView
    Friend WithEvents proIdInventarioE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proIdInventarioD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proNave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proZona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proAnaquel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProExistenciaSistema As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proExistenciaCaptura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proExistenciaVerificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proDiferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proPrecioCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proTotalCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proPrecioVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proTotalVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proUsuarioCaptura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proFechaCaptura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proUsuarioVerificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proFechaVerificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proUsuarioModifica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proFechaModifica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proIdCompraEO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proIdCompraDO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proAplicado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comIdCompraE As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents comIdCompraD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comSFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comNFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comRemision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comTipoDeCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasSurtidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasATraspasadas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasRTraspasadas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasAConvertidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasRConvertidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasDProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasVendidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasDCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasAInventario As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents comPiezasRInventario As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents comPiezasMerma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasExistencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPiezasApartado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPrecioCosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comPrecioVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comUtilidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsPorAplicar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsAplicados As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pnlEncabezado As System.Windows.Forms.Panel

End Class
