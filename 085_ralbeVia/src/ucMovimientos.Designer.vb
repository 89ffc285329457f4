<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMovimientos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMovimientos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlPaginar = New System.Windows.Forms.Panel()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvMovimientos = New System.Windows.Forms.DataGridView()
        Me.dgvIdInventarioE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvInventarioD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvExistenciaSistema = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvExistenciaCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvExistenciaVerificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidadAgregada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMotivoAgregar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantRestada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMotivoRestar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvZona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAnaquel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chbUsarFechas = New System.Windows.Forms.CheckBox()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pbMsgInventarios = New System.Windows.Forms.PictureBox()
        Me.tbInventarios = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlPaginar.SuspendLayout()
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pbMsgInventarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPaginar
        '
        Me.pnlPaginar.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlPaginar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPaginar.Controls.Add(Me.tbPaginas)
        Me.pnlPaginar.Controls.Add(Me.btnAtras)
        Me.pnlPaginar.Controls.Add(Me.tbPagina)
        Me.pnlPaginar.Controls.Add(Me.Label3)
        Me.pnlPaginar.Controls.Add(Me.btnFinal)
        Me.pnlPaginar.Controls.Add(Me.btnInicio)
        Me.pnlPaginar.Controls.Add(Me.btnAdelante)
        Me.pnlPaginar.Location = New System.Drawing.Point(107, 61)
        Me.pnlPaginar.Name = "pnlPaginar"
        Me.pnlPaginar.Size = New System.Drawing.Size(261, 39)
        Me.pnlPaginar.TabIndex = 2
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(140, 9)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 20)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(35, 2)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(33, 34)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(70, 9)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 20)
        Me.tbPagina.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(119, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "de"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(224, 2)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(33, 34)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(2, 2)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(33, 34)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(191, 2)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(33, 34)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(107, 3)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(622, 26)
        Me.tbAlmacenNombre.TabIndex = 4
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Almacen"
        '
        'dgvMovimientos
        '
        Me.dgvMovimientos.AllowUserToAddRows = False
        Me.dgvMovimientos.AllowUserToDeleteRows = False
        Me.dgvMovimientos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMovimientos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMovimientos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMovimientos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMovimientos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMovimientos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdInventarioE, Me.dgvInventarioD, Me.dgvIdCompraE, Me.dgvIdCompraD, Me.dgvProducto, Me.dgvDescripcion, Me.dgvExistenciaSistema, Me.dgvExistenciaCaptura, Me.dgvExistenciaVerificacion, Me.dgvFecha, Me.dgvCantidadAgregada, Me.dgvMotivoAgregar, Me.dgvCantRestada, Me.dgvMotivoRestar, Me.dgvPrecioCompra, Me.dgvTotalCompra, Me.dgvTotalVenta, Me.dgvPrecioVenta, Me.dgvAlmacen, Me.dgvNave, Me.dgvZona, Me.dgvAnaquel, Me.dgvEliminar})
        Me.dgvMovimientos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvMovimientos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMovimientos.Location = New System.Drawing.Point(3, 104)
        Me.dgvMovimientos.Name = "dgvMovimientos"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMovimientos.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMovimientos.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvMovimientos.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMovimientos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMovimientos.Size = New System.Drawing.Size(726, 295)
        Me.dgvMovimientos.TabIndex = 15
        '
        'dgvIdInventarioE
        '
        Me.dgvIdInventarioE.HeaderText = "IdInventarioE"
        Me.dgvIdInventarioE.Name = "dgvIdInventarioE"
        Me.dgvIdInventarioE.ReadOnly = True
        Me.dgvIdInventarioE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdInventarioE.Width = 95
        '
        'dgvInventarioD
        '
        Me.dgvInventarioD.HeaderText = "IdInventarioD"
        Me.dgvInventarioD.Name = "dgvInventarioD"
        Me.dgvInventarioD.ReadOnly = True
        Me.dgvInventarioD.Width = 96
        '
        'dgvIdCompraE
        '
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdCompraE.Width = 84
        '
        'dgvIdCompraD
        '
        Me.dgvIdCompraD.HeaderText = "IdCompraD"
        Me.dgvIdCompraD.Name = "dgvIdCompraD"
        Me.dgvIdCompraD.ReadOnly = True
        Me.dgvIdCompraD.Width = 85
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
        'dgvExistenciaSistema
        '
        Me.dgvExistenciaSistema.HeaderText = "Existencia sistema"
        Me.dgvExistenciaSistema.Name = "dgvExistenciaSistema"
        Me.dgvExistenciaSistema.ReadOnly = True
        Me.dgvExistenciaSistema.Width = 118
        '
        'dgvExistenciaCaptura
        '
        Me.dgvExistenciaCaptura.HeaderText = "Existencia captura"
        Me.dgvExistenciaCaptura.Name = "dgvExistenciaCaptura"
        Me.dgvExistenciaCaptura.ReadOnly = True
        Me.dgvExistenciaCaptura.Width = 119
        '
        'dgvExistenciaVerificacion
        '
        Me.dgvExistenciaVerificacion.HeaderText = "Existencia verificacion"
        Me.dgvExistenciaVerificacion.Name = "dgvExistenciaVerificacion"
        Me.dgvExistenciaVerificacion.ReadOnly = True
        Me.dgvExistenciaVerificacion.Width = 137
        '
        'dgvFecha
        '
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 62
        '
        'dgvCantidadAgregada
        '
        Me.dgvCantidadAgregada.HeaderText = "Cant. Agregada"
        Me.dgvCantidadAgregada.Name = "dgvCantidadAgregada"
        Me.dgvCantidadAgregada.ReadOnly = True
        Me.dgvCantidadAgregada.Width = 106
        '
        'dgvMotivoAgregar
        '
        Me.dgvMotivoAgregar.HeaderText = "Motivo agregar"
        Me.dgvMotivoAgregar.Name = "dgvMotivoAgregar"
        Me.dgvMotivoAgregar.ReadOnly = True
        Me.dgvMotivoAgregar.Width = 103
        '
        'dgvCantRestada
        '
        Me.dgvCantRestada.HeaderText = "Cant. Restada"
        Me.dgvCantRestada.Name = "dgvCantRestada"
        Me.dgvCantRestada.ReadOnly = True
        '
        'dgvMotivoRestar
        '
        Me.dgvMotivoRestar.HeaderText = "Motivo restar"
        Me.dgvMotivoRestar.Name = "dgvMotivoRestar"
        Me.dgvMotivoRestar.ReadOnly = True
        Me.dgvMotivoRestar.Width = 93
        '
        'dgvPrecioCompra
        '
        Me.dgvPrecioCompra.HeaderText = "Precio compra"
        Me.dgvPrecioCompra.Name = "dgvPrecioCompra"
        Me.dgvPrecioCompra.ReadOnly = True
        '
        'dgvTotalCompra
        '
        Me.dgvTotalCompra.HeaderText = "Total compra"
        Me.dgvTotalCompra.Name = "dgvTotalCompra"
        Me.dgvTotalCompra.ReadOnly = True
        Me.dgvTotalCompra.Width = 94
        '
        'dgvTotalVenta
        '
        Me.dgvTotalVenta.HeaderText = "Total venta"
        Me.dgvTotalVenta.Name = "dgvTotalVenta"
        Me.dgvTotalVenta.ReadOnly = True
        Me.dgvTotalVenta.Width = 86
        '
        'dgvPrecioVenta
        '
        Me.dgvPrecioVenta.HeaderText = "Precio venta"
        Me.dgvPrecioVenta.Name = "dgvPrecioVenta"
        Me.dgvPrecioVenta.ReadOnly = True
        Me.dgvPrecioVenta.Width = 92
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 73
        '
        'dgvNave
        '
        Me.dgvNave.HeaderText = "Nave"
        Me.dgvNave.Name = "dgvNave"
        Me.dgvNave.ReadOnly = True
        Me.dgvNave.Width = 58
        '
        'dgvZona
        '
        Me.dgvZona.HeaderText = "Zona"
        Me.dgvZona.Name = "dgvZona"
        Me.dgvZona.ReadOnly = True
        Me.dgvZona.Width = 57
        '
        'dgvAnaquel
        '
        Me.dgvAnaquel.HeaderText = "Anaquel"
        Me.dgvAnaquel.Name = "dgvAnaquel"
        Me.dgvAnaquel.ReadOnly = True
        Me.dgvAnaquel.Width = 71
        '
        'dgvEliminar
        '
        Me.dgvEliminar.HeaderText = "Eliminar"
        Me.dgvEliminar.Name = "dgvEliminar"
        Me.dgvEliminar.Width = 49
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chbUsarFechas)
        Me.Panel1.Controls.Add(Me.dtpFechaDesde)
        Me.Panel1.Controls.Add(Me.dtpFechaHasta)
        Me.Panel1.Location = New System.Drawing.Point(331, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 28)
        Me.Panel1.TabIndex = 16
        '
        'chbUsarFechas
        '
        Me.chbUsarFechas.AutoSize = True
        Me.chbUsarFechas.Checked = True
        Me.chbUsarFechas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbUsarFechas.Location = New System.Drawing.Point(3, 5)
        Me.chbUsarFechas.Name = "chbUsarFechas"
        Me.chbUsarFechas.Size = New System.Drawing.Size(83, 17)
        Me.chbUsarFechas.TabIndex = 0
        Me.chbUsarFechas.Text = "Usar fechas"
        Me.chbUsarFechas.UseVisualStyleBackColor = True
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDesde.Location = New System.Drawing.Point(89, 3)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(96, 20)
        Me.dtpFechaDesde.TabIndex = 1
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHasta.Location = New System.Drawing.Point(189, 3)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(96, 20)
        Me.dtpFechaHasta.TabIndex = 2
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(624, 31)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(61, 55)
        Me.btnBuscar.TabIndex = 17
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.pbMsgInventarios)
        Me.Panel2.Controls.Add(Me.tbInventarios)
        Me.Panel2.Location = New System.Drawing.Point(107, 31)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(221, 28)
        Me.Panel2.TabIndex = 18
        '
        'pbMsgInventarios
        '
        Me.pbMsgInventarios.BackgroundImage = CType(resources.GetObject("pbMsgInventarios.BackgroundImage"), System.Drawing.Image)
        Me.pbMsgInventarios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbMsgInventarios.Location = New System.Drawing.Point(195, 3)
        Me.pbMsgInventarios.Name = "pbMsgInventarios"
        Me.pbMsgInventarios.Size = New System.Drawing.Size(18, 20)
        Me.pbMsgInventarios.TabIndex = 11
        Me.pbMsgInventarios.TabStop = False
        '
        'tbInventarios
        '
        Me.tbInventarios.Location = New System.Drawing.Point(2, 3)
        Me.tbInventarios.Name = "tbInventarios"
        Me.tbInventarios.Size = New System.Drawing.Size(188, 20)
        Me.tbInventarios.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Inventario(s)"
        '
        'ucMovimientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgvMovimientos)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.pnlPaginar)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucMovimientos"
        Me.Size = New System.Drawing.Size(731, 402)
        Me.pnlPaginar.ResumeLayout(False)
        Me.pnlPaginar.PerformLayout()
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pbMsgInventarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlPaginar As System.Windows.Forms.Panel
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvMovimientos As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chbUsarFechas As System.Windows.Forms.CheckBox
    Friend WithEvents dtpFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbInventarios As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbMsgInventarios As System.Windows.Forms.PictureBox
    Friend WithEvents dgvIdInventarioE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvInventarioD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraE As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvIdCompraD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvExistenciaSistema As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvExistenciaCaptura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvExistenciaVerificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidadAgregada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMotivoAgregar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantRestada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMotivoRestar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvZona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAnaquel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEliminar As System.Windows.Forms.DataGridViewButtonColumn

End Class
