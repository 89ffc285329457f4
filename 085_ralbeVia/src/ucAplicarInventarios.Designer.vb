<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAplicarInventarios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAplicarInventarios))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsPorAplicar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsAplicados = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlPaginarI = New System.Windows.Forms.Panel()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.dgvInventariosE = New System.Windows.Forms.DataGridView()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacenNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdInventarioE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeInventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDIDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvExistenciaSistema = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvExistenciaCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvExistenciaVerificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioApertura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAplicado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvFechaAplicacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioAplicacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAplicarAnaquel = New System.Windows.Forms.Button()
        Me.dgvInventariosA = New System.Windows.Forms.DataGridView()
        Me.anaAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAlmacenNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaIdInventarioE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaNave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaNaveDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaZona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaZonaDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAnaquel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAnaquelDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaArticulos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaExistenciaSistema = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaExistenciaCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaExistenciaVerificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaTotalCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaTotalVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAplicado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pnlPaginarA = New System.Windows.Forms.Panel()
        Me.tbPaginasA = New System.Windows.Forms.TextBox()
        Me.btnAtrasA = New System.Windows.Forms.Button()
        Me.tbPaginaA = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnFinalA = New System.Windows.Forms.Button()
        Me.btnInicioA = New System.Windows.Forms.Button()
        Me.btnAdelanteA = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbEstatus = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbInventario = New System.Windows.Forms.TextBox()
        Me.cmbMIM = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chbUsarFechas = New System.Windows.Forms.CheckBox()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbAdvertencia = New System.Windows.Forms.TextBox()
        Me.pnlEncabezado = New System.Windows.Forms.Panel()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlPaginarI.SuspendLayout()
        CType(Me.dgvInventariosE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInventariosA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPaginarA.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlEncabezado.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPorAplicar, Me.tsAplicados})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 489)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(871, 22)
        Me.StatusStrip1.TabIndex = 33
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
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 94)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlPaginarI)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvInventariosE)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnAplicarAnaquel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvInventariosA)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlPaginarA)
        Me.SplitContainer1.Size = New System.Drawing.Size(865, 392)
        Me.SplitContainer1.SplitterDistance = 169
        Me.SplitContainer1.TabIndex = 32
        '
        'pnlPaginarI
        '
        Me.pnlPaginarI.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlPaginarI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPaginarI.Controls.Add(Me.tbPaginas)
        Me.pnlPaginarI.Controls.Add(Me.btnAtras)
        Me.pnlPaginarI.Controls.Add(Me.tbPagina)
        Me.pnlPaginarI.Controls.Add(Me.Label3)
        Me.pnlPaginarI.Controls.Add(Me.btnFinal)
        Me.pnlPaginarI.Controls.Add(Me.btnInicio)
        Me.pnlPaginarI.Controls.Add(Me.btnAdelante)
        Me.pnlPaginarI.Location = New System.Drawing.Point(310, 3)
        Me.pnlPaginarI.Name = "pnlPaginarI"
        Me.pnlPaginarI.Size = New System.Drawing.Size(261, 39)
        Me.pnlPaginarI.TabIndex = 16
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
        Me.Label3.Size = New System.Drawing.Size(19, 13)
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
        'dgvInventariosE
        '
        Me.dgvInventariosE.AllowUserToAddRows = False
        Me.dgvInventariosE.AllowUserToDeleteRows = False
        Me.dgvInventariosE.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvInventariosE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInventariosE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInventariosE.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvInventariosE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvInventariosE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAlmacen, Me.dgvAlmacenNombre, Me.dgvIdInventarioE, Me.dgvFecha, Me.dgvDescripcion, Me.dgvTipoDeInventario, Me.dgvTDIDescripcion, Me.dgvExistenciaSistema, Me.dgvExistenciaCaptura, Me.dgvExistenciaVerificacion, Me.dgvTotalCompra, Me.dgvTotalVenta, Me.dgvUsuarioApertura, Me.dgvAplicado, Me.dgvFechaAplicacion, Me.dgvUsuarioAplicacion})
        Me.dgvInventariosE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvInventariosE.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvInventariosE.Location = New System.Drawing.Point(0, 49)
        Me.dgvInventariosE.Name = "dgvInventariosE"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInventariosE.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvInventariosE.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvInventariosE.Size = New System.Drawing.Size(865, 120)
        Me.dgvInventariosE.TabIndex = 20
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Visible = False
        Me.dgvAlmacen.Width = 73
        '
        'dgvAlmacenNombre
        '
        Me.dgvAlmacenNombre.HeaderText = "Almacen nombre"
        Me.dgvAlmacenNombre.Name = "dgvAlmacenNombre"
        Me.dgvAlmacenNombre.ReadOnly = True
        Me.dgvAlmacenNombre.Width = 111
        '
        'dgvIdInventarioE
        '
        Me.dgvIdInventarioE.HeaderText = "IdInventarioE"
        Me.dgvIdInventarioE.Name = "dgvIdInventarioE"
        Me.dgvIdInventarioE.ReadOnly = True
        Me.dgvIdInventarioE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdInventarioE.Width = 95
        '
        'dgvFecha
        '
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 62
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvTipoDeInventario
        '
        Me.dgvTipoDeInventario.HeaderText = "Tipo de inventario"
        Me.dgvTipoDeInventario.Name = "dgvTipoDeInventario"
        Me.dgvTipoDeInventario.ReadOnly = True
        Me.dgvTipoDeInventario.Width = 117
        '
        'dgvTDIDescripcion
        '
        Me.dgvTDIDescripcion.HeaderText = "TDI Descripcion"
        Me.dgvTDIDescripcion.Name = "dgvTDIDescripcion"
        Me.dgvTDIDescripcion.ReadOnly = True
        Me.dgvTDIDescripcion.Width = 109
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
        'dgvUsuarioApertura
        '
        Me.dgvUsuarioApertura.HeaderText = "Usuario apertura"
        Me.dgvUsuarioApertura.Name = "dgvUsuarioApertura"
        Me.dgvUsuarioApertura.ReadOnly = True
        Me.dgvUsuarioApertura.Width = 110
        '
        'dgvAplicado
        '
        Me.dgvAplicado.HeaderText = "Aplicado"
        Me.dgvAplicado.Name = "dgvAplicado"
        Me.dgvAplicado.ReadOnly = True
        Me.dgvAplicado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAplicado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvAplicado.Width = 73
        '
        'dgvFechaAplicacion
        '
        Me.dgvFechaAplicacion.HeaderText = "Fecha aplicación"
        Me.dgvFechaAplicacion.Name = "dgvFechaAplicacion"
        Me.dgvFechaAplicacion.ReadOnly = True
        Me.dgvFechaAplicacion.Width = 113
        '
        'dgvUsuarioAplicacion
        '
        Me.dgvUsuarioAplicacion.HeaderText = "Usuario aplicacion"
        Me.dgvUsuarioAplicacion.Name = "dgvUsuarioAplicacion"
        Me.dgvUsuarioAplicacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUsuarioAplicacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnAplicarAnaquel
        '
        Me.btnAplicarAnaquel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAplicarAnaquel.BackColor = System.Drawing.Color.LightGreen
        Me.btnAplicarAnaquel.BackgroundImage = CType(resources.GetObject("btnAplicarAnaquel.BackgroundImage"), System.Drawing.Image)
        Me.btnAplicarAnaquel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAplicarAnaquel.Location = New System.Drawing.Point(3, 157)
        Me.btnAplicarAnaquel.Name = "btnAplicarAnaquel"
        Me.btnAplicarAnaquel.Size = New System.Drawing.Size(859, 58)
        Me.btnAplicarAnaquel.TabIndex = 22
        Me.btnAplicarAnaquel.Text = "Aplicar"
        Me.btnAplicarAnaquel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAplicarAnaquel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAplicarAnaquel.UseVisualStyleBackColor = False
        '
        'dgvInventariosA
        '
        Me.dgvInventariosA.AllowUserToAddRows = False
        Me.dgvInventariosA.AllowUserToDeleteRows = False
        Me.dgvInventariosA.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvInventariosA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvInventariosA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInventariosA.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvInventariosA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvInventariosA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.anaAlmacen, Me.anaAlmacenNombre, Me.anaIdInventarioE, Me.anaNave, Me.anaNaveDescripcion, Me.anaZona, Me.anaZonaDescripcion, Me.anaAnaquel, Me.anaAnaquelDescripcion, Me.anaArticulos, Me.anaExistenciaSistema, Me.anaExistenciaCaptura, Me.anaExistenciaVerificacion, Me.anaTotalCompra, Me.anaTotalVenta, Me.anaAplicado})
        Me.dgvInventariosA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvInventariosA.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvInventariosA.Location = New System.Drawing.Point(0, 46)
        Me.dgvInventariosA.Name = "dgvInventariosA"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInventariosA.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvInventariosA.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvInventariosA.Size = New System.Drawing.Size(865, 108)
        Me.dgvInventariosA.TabIndex = 21
        '
        'anaAlmacen
        '
        Me.anaAlmacen.HeaderText = "Almacen"
        Me.anaAlmacen.Name = "anaAlmacen"
        Me.anaAlmacen.ReadOnly = True
        Me.anaAlmacen.Visible = False
        Me.anaAlmacen.Width = 73
        '
        'anaAlmacenNombre
        '
        Me.anaAlmacenNombre.HeaderText = "Almacen nombre"
        Me.anaAlmacenNombre.Name = "anaAlmacenNombre"
        Me.anaAlmacenNombre.ReadOnly = True
        Me.anaAlmacenNombre.Visible = False
        Me.anaAlmacenNombre.Width = 111
        '
        'anaIdInventarioE
        '
        Me.anaIdInventarioE.HeaderText = "IdInventarioE"
        Me.anaIdInventarioE.Name = "anaIdInventarioE"
        Me.anaIdInventarioE.ReadOnly = True
        Me.anaIdInventarioE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.anaIdInventarioE.Visible = False
        Me.anaIdInventarioE.Width = 95
        '
        'anaNave
        '
        Me.anaNave.HeaderText = "Nave"
        Me.anaNave.Name = "anaNave"
        Me.anaNave.ReadOnly = True
        Me.anaNave.Width = 58
        '
        'anaNaveDescripcion
        '
        Me.anaNaveDescripcion.HeaderText = "Nave descripcion"
        Me.anaNaveDescripcion.Name = "anaNaveDescripcion"
        Me.anaNaveDescripcion.ReadOnly = True
        Me.anaNaveDescripcion.Width = 115
        '
        'anaZona
        '
        Me.anaZona.HeaderText = "Zona"
        Me.anaZona.Name = "anaZona"
        Me.anaZona.ReadOnly = True
        Me.anaZona.Width = 57
        '
        'anaZonaDescripcion
        '
        Me.anaZonaDescripcion.HeaderText = "Zona descripcion"
        Me.anaZonaDescripcion.Name = "anaZonaDescripcion"
        Me.anaZonaDescripcion.ReadOnly = True
        Me.anaZonaDescripcion.Width = 114
        '
        'anaAnaquel
        '
        Me.anaAnaquel.HeaderText = "Anaquel"
        Me.anaAnaquel.Name = "anaAnaquel"
        Me.anaAnaquel.ReadOnly = True
        Me.anaAnaquel.Width = 71
        '
        'anaAnaquelDescripcion
        '
        Me.anaAnaquelDescripcion.HeaderText = "Anaquel descripcion"
        Me.anaAnaquelDescripcion.Name = "anaAnaquelDescripcion"
        Me.anaAnaquelDescripcion.ReadOnly = True
        Me.anaAnaquelDescripcion.Width = 128
        '
        'anaArticulos
        '
        Me.anaArticulos.HeaderText = "Articulos"
        Me.anaArticulos.Name = "anaArticulos"
        Me.anaArticulos.ReadOnly = True
        Me.anaArticulos.Width = 72
        '
        'anaExistenciaSistema
        '
        Me.anaExistenciaSistema.HeaderText = "Existencia sistema"
        Me.anaExistenciaSistema.Name = "anaExistenciaSistema"
        Me.anaExistenciaSistema.ReadOnly = True
        Me.anaExistenciaSistema.Width = 118
        '
        'anaExistenciaCaptura
        '
        Me.anaExistenciaCaptura.HeaderText = "Existencia captura"
        Me.anaExistenciaCaptura.Name = "anaExistenciaCaptura"
        Me.anaExistenciaCaptura.ReadOnly = True
        Me.anaExistenciaCaptura.Width = 119
        '
        'anaExistenciaVerificacion
        '
        Me.anaExistenciaVerificacion.HeaderText = "Existencia verificacion"
        Me.anaExistenciaVerificacion.Name = "anaExistenciaVerificacion"
        Me.anaExistenciaVerificacion.ReadOnly = True
        Me.anaExistenciaVerificacion.Width = 137
        '
        'anaTotalCompra
        '
        Me.anaTotalCompra.HeaderText = "Total compra"
        Me.anaTotalCompra.Name = "anaTotalCompra"
        Me.anaTotalCompra.ReadOnly = True
        Me.anaTotalCompra.Width = 94
        '
        'anaTotalVenta
        '
        Me.anaTotalVenta.HeaderText = "Total venta"
        Me.anaTotalVenta.Name = "anaTotalVenta"
        Me.anaTotalVenta.ReadOnly = True
        Me.anaTotalVenta.Width = 86
        '
        'anaAplicado
        '
        Me.anaAplicado.HeaderText = "Aplicado"
        Me.anaAplicado.Name = "anaAplicado"
        Me.anaAplicado.ReadOnly = True
        Me.anaAplicado.Width = 54
        '
        'pnlPaginarA
        '
        Me.pnlPaginarA.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlPaginarA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPaginarA.Controls.Add(Me.tbPaginasA)
        Me.pnlPaginarA.Controls.Add(Me.btnAtrasA)
        Me.pnlPaginarA.Controls.Add(Me.tbPaginaA)
        Me.pnlPaginarA.Controls.Add(Me.Label5)
        Me.pnlPaginarA.Controls.Add(Me.btnFinalA)
        Me.pnlPaginarA.Controls.Add(Me.btnInicioA)
        Me.pnlPaginarA.Controls.Add(Me.btnAdelanteA)
        Me.pnlPaginarA.Location = New System.Drawing.Point(313, 3)
        Me.pnlPaginarA.Name = "pnlPaginarA"
        Me.pnlPaginarA.Size = New System.Drawing.Size(261, 39)
        Me.pnlPaginarA.TabIndex = 17
        '
        'tbPaginasA
        '
        Me.tbPaginasA.Enabled = False
        Me.tbPaginasA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginasA.Location = New System.Drawing.Point(140, 9)
        Me.tbPaginasA.Name = "tbPaginasA"
        Me.tbPaginasA.ReadOnly = True
        Me.tbPaginasA.Size = New System.Drawing.Size(47, 20)
        Me.tbPaginasA.TabIndex = 4
        Me.tbPaginasA.TabStop = False
        '
        'btnAtrasA
        '
        Me.btnAtrasA.BackgroundImage = CType(resources.GetObject("btnAtrasA.BackgroundImage"), System.Drawing.Image)
        Me.btnAtrasA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtrasA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtrasA.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtrasA.Location = New System.Drawing.Point(35, 2)
        Me.btnAtrasA.Name = "btnAtrasA"
        Me.btnAtrasA.Size = New System.Drawing.Size(33, 34)
        Me.btnAtrasA.TabIndex = 1
        Me.btnAtrasA.UseVisualStyleBackColor = True
        '
        'tbPaginaA
        '
        Me.tbPaginaA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginaA.Location = New System.Drawing.Point(70, 9)
        Me.tbPaginaA.MaxLength = 7
        Me.tbPaginaA.Name = "tbPaginaA"
        Me.tbPaginaA.Size = New System.Drawing.Size(47, 20)
        Me.tbPaginaA.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(119, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "de"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFinalA
        '
        Me.btnFinalA.BackgroundImage = CType(resources.GetObject("btnFinalA.BackgroundImage"), System.Drawing.Image)
        Me.btnFinalA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinalA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinalA.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinalA.Location = New System.Drawing.Point(224, 2)
        Me.btnFinalA.Name = "btnFinalA"
        Me.btnFinalA.Size = New System.Drawing.Size(33, 34)
        Me.btnFinalA.TabIndex = 6
        Me.btnFinalA.UseVisualStyleBackColor = True
        '
        'btnInicioA
        '
        Me.btnInicioA.BackgroundImage = CType(resources.GetObject("btnInicioA.BackgroundImage"), System.Drawing.Image)
        Me.btnInicioA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicioA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInicioA.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicioA.Location = New System.Drawing.Point(2, 2)
        Me.btnInicioA.Name = "btnInicioA"
        Me.btnInicioA.Size = New System.Drawing.Size(33, 34)
        Me.btnInicioA.TabIndex = 0
        Me.btnInicioA.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicioA.UseVisualStyleBackColor = True
        '
        'btnAdelanteA
        '
        Me.btnAdelanteA.BackgroundImage = CType(resources.GetObject("btnAdelanteA.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelanteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelanteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdelanteA.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelanteA.Location = New System.Drawing.Point(191, 2)
        Me.btnAdelanteA.Name = "btnAdelanteA"
        Me.btnAdelanteA.Size = New System.Drawing.Size(33, 34)
        Me.btnAdelanteA.TabIndex = 5
        Me.btnAdelanteA.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbEstatus)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(258, 30)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(177, 31)
        Me.Panel3.TabIndex = 31
        '
        'cmbEstatus
        '
        Me.cmbEstatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEstatus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstatus.FormattingEnabled = True
        Me.cmbEstatus.Items.AddRange(New Object() {"Todos", "Por aplicar", "Aplicados"})
        Me.cmbEstatus.Location = New System.Drawing.Point(49, 3)
        Me.cmbEstatus.Name = "cmbEstatus"
        Me.cmbEstatus.Size = New System.Drawing.Size(122, 23)
        Me.cmbEstatus.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Estado"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tbInventario)
        Me.Panel2.Controls.Add(Me.cmbMIM)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(88, 30)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(167, 31)
        Me.Panel2.TabIndex = 30
        '
        'tbInventario
        '
        Me.tbInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInventario.Location = New System.Drawing.Point(116, 5)
        Me.tbInventario.MaxLength = 7
        Me.tbInventario.Name = "tbInventario"
        Me.tbInventario.Size = New System.Drawing.Size(47, 20)
        Me.tbInventario.TabIndex = 23
        Me.tbInventario.Text = "0"
        '
        'cmbMIM
        '
        Me.cmbMIM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMIM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMIM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMIM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMIM.FormattingEnabled = True
        Me.cmbMIM.Items.AddRange(New Object() {"<", "<=", "=", ">=", ">"})
        Me.cmbMIM.Location = New System.Drawing.Point(63, 3)
        Me.cmbMIM.Name = "cmbMIM"
        Me.cmbMIM.Size = New System.Drawing.Size(47, 23)
        Me.cmbMIM.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Inventario"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chbUsarFechas)
        Me.Panel1.Controls.Add(Me.dtpFechaDesde)
        Me.Panel1.Controls.Add(Me.dtpFechaHasta)
        Me.Panel1.Location = New System.Drawing.Point(437, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 31)
        Me.Panel1.TabIndex = 28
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
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(88, 3)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(639, 26)
        Me.tbAlmacenNombre.TabIndex = 27
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 20)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Almacen"
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(731, 3)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(61, 58)
        Me.btnBuscar.TabIndex = 29
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbAdvertencia
        '
        Me.tbAdvertencia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAdvertencia.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.tbAdvertencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAdvertencia.ForeColor = System.Drawing.Color.Firebrick
        Me.tbAdvertencia.Location = New System.Drawing.Point(3, 70)
        Me.tbAdvertencia.Name = "tbAdvertencia"
        Me.tbAdvertencia.ReadOnly = True
        Me.tbAdvertencia.Size = New System.Drawing.Size(865, 23)
        Me.tbAdvertencia.TabIndex = 34
        Me.tbAdvertencia.TabStop = False
        Me.tbAdvertencia.Text = "IMPORTANTE.!!!  Asegurese de que los anaqueles que va a aplicar no tengan movimie" & _
            "nto durante éste proceso."
        Me.tbAdvertencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlEncabezado
        '
        Me.pnlEncabezado.Controls.Add(Me.tbAlmacenNombre)
        Me.pnlEncabezado.Controls.Add(Me.btnBuscar)
        Me.pnlEncabezado.Controls.Add(Me.Label1)
        Me.pnlEncabezado.Controls.Add(Me.Panel1)
        Me.pnlEncabezado.Controls.Add(Me.Panel3)
        Me.pnlEncabezado.Controls.Add(Me.Panel2)
        Me.pnlEncabezado.Location = New System.Drawing.Point(3, 3)
        Me.pnlEncabezado.Name = "pnlEncabezado"
        Me.pnlEncabezado.Size = New System.Drawing.Size(795, 64)
        Me.pnlEncabezado.TabIndex = 35
        '
        'ucAplicarInventarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlEncabezado)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tbAdvertencia)
        Me.Name = "ucAplicarInventarios"
        Me.Size = New System.Drawing.Size(871, 511)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlPaginarI.ResumeLayout(False)
        Me.pnlPaginarI.PerformLayout()
        CType(Me.dgvInventariosE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInventariosA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPaginarA.ResumeLayout(False)
        Me.pnlPaginarA.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlEncabezado.ResumeLayout(False)
        Me.pnlEncabezado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsPorAplicar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsAplicados As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlPaginarI As System.Windows.Forms.Panel
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents dgvInventariosE As System.Windows.Forms.DataGridView
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacenNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdInventarioE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeInventario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTDIDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvExistenciaSistema As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvExistenciaCaptura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvExistenciaVerificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioApertura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAplicado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvFechaAplicacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioAplicacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAplicarAnaquel As System.Windows.Forms.Button
    Friend WithEvents dgvInventariosA As System.Windows.Forms.DataGridView
    Friend WithEvents pnlPaginarA As System.Windows.Forms.Panel
    Friend WithEvents tbPaginasA As System.Windows.Forms.TextBox
    Friend WithEvents btnAtrasA As System.Windows.Forms.Button
    Friend WithEvents tbPaginaA As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnFinalA As System.Windows.Forms.Button
    Friend WithEvents btnInicioA As System.Windows.Forms.Button
    Friend WithEvents btnAdelanteA As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbEstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbInventario As System.Windows.Forms.TextBox
    Friend WithEvents cmbMIM As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chbUsarFechas As System.Windows.Forms.CheckBox
    Friend WithEvents dtpFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents tbAdvertencia As System.Windows.Forms.TextBox
    Friend WithEvents anaAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAlmacenNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaIdInventarioE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaNave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaNaveDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaZona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaZonaDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAnaquel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAnaquelDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaArticulos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaExistenciaSistema As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaExistenciaCaptura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaExistenciaVerificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaTotalCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaTotalVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAplicado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents pnlEncabezado As System.Windows.Forms.Panel

End Class
