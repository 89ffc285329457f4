<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConversiones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucConversiones))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.chbUsarFechas = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlFechas = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbActualizar = New System.Windows.Forms.TextBox()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.tbBuscar = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvRegistros = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacenReceptor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacenProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeDocumento = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNumeroDeConversion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalCostoFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgrTotalCostoFinalMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorTotalVentaL0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMonedaDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasSurtidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraEO = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaActualizacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.pnlFechas.SuspendLayout()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbPaginas)
        Me.Panel1.Controls.Add(Me.btnAtras)
        Me.Panel1.Controls.Add(Me.tbPagina)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnFinal)
        Me.Panel1.Controls.Add(Me.btnInicio)
        Me.Panel1.Controls.Add(Me.btnAdelante)
        Me.Panel1.Location = New System.Drawing.Point(466, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(280, 41)
        Me.Panel1.TabIndex = 19
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(155, 5)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 29)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(37, 2)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(33, 35)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(72, 5)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 29)
        Me.tbPagina.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(121, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(242, 2)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(33, 35)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(4, 2)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(33, 35)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(206, 2)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(33, 35)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(135, 387)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(69, 55)
        Me.btnConsultar.TabIndex = 23
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'chbUsarFechas
        '
        Me.chbUsarFechas.AutoSize = True
        Me.chbUsarFechas.Location = New System.Drawing.Point(87, 50)
        Me.chbUsarFechas.Name = "chbUsarFechas"
        Me.chbUsarFechas.Size = New System.Drawing.Size(40, 17)
        Me.chbUsarFechas.TabIndex = 16
        Me.chbUsarFechas.Text = "No"
        Me.chbUsarFechas.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Usar fechas"
        '
        'pnlFechas
        '
        Me.pnlFechas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.Label3)
        Me.pnlFechas.Controls.Add(Me.Label13)
        Me.pnlFechas.Controls.Add(Me.dtpFechaHasta)
        Me.pnlFechas.Controls.Add(Me.dtpFechaDesde)
        Me.pnlFechas.Enabled = False
        Me.pnlFechas.Location = New System.Drawing.Point(127, 43)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(281, 28)
        Me.pnlFechas.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(142, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Hasta"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(3, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Desde"
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaHasta.Location = New System.Drawing.Point(180, 3)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(95, 20)
        Me.dtpFechaHasta.TabIndex = 3
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaDesde.Location = New System.Drawing.Point(44, 3)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(95, 20)
        Me.dtpFechaDesde.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(414, 6)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(47, 42)
        Me.btnBuscar.TabIndex = 18
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbActualizar
        '
        Me.tbActualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbActualizar.BackColor = System.Drawing.Color.Yellow
        Me.tbActualizar.Enabled = False
        Me.tbActualizar.Location = New System.Drawing.Point(363, 387)
        Me.tbActualizar.Name = "tbActualizar"
        Me.tbActualizar.Size = New System.Drawing.Size(17, 20)
        Me.tbActualizar.TabIndex = 25
        Me.tbActualizar.Visible = False
        '
        'btnBorrar
        '
        Me.btnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBorrar.BackgroundImage = CType(resources.GetObject("btnBorrar.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Location = New System.Drawing.Point(204, 387)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(69, 55)
        Me.btnBorrar.TabIndex = 24
        Me.btnBorrar.Text = "&Borrar"
        Me.btnBorrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Enabled = False
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(66, 387)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(69, 55)
        Me.btnModificar.TabIndex = 22
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.BackgroundImage = CType(resources.GetObject("btnNuevo.BackgroundImage"), System.Drawing.Image)
        Me.btnNuevo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNuevo.Location = New System.Drawing.Point(4, 387)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 55)
        Me.btnNuevo.TabIndex = 21
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'tbBuscar
        '
        Me.tbBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBuscar.Location = New System.Drawing.Point(87, 12)
        Me.tbBuscar.Name = "tbBuscar"
        Me.tbBuscar.Size = New System.Drawing.Size(321, 29)
        Me.tbBuscar.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 24)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Buscar"
        '
        'dgvRegistros
        '
        Me.dgvRegistros.AllowUserToAddRows = False
        Me.dgvRegistros.AllowUserToDeleteRows = False
        Me.dgvRegistros.AllowUserToOrderColumns = True
        Me.dgvRegistros.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvRegistros.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRegistros.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRegistros.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRegistros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRegistros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraE, Me.dgvAlmacen, Me.dgvAlmacenReceptor, Me.dgvProveedor, Me.dgvAlmacenProveedor, Me.dgvTipoDeDocumento, Me.dgvFecha, Me.dgvNumeroDeConversion, Me.dgvFechaPedido, Me.dgvTotalCostoFinal, Me.dgrTotalCostoFinalMN, Me.dgvValorTotalVentaL0, Me.dgvMoneda, Me.dgvMonedaDescripcion, Me.dgvTipoCambio, Me.dgvPiezasSurtidas, Me.dgvSituacion, Me.dgvUsuarioIngreso, Me.dgvFechaIngreso, Me.dgvIdCompraEO, Me.dgvUsuario, Me.dgvFechaActualizacion})
        Me.dgvRegistros.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRegistros.Location = New System.Drawing.Point(4, 77)
        Me.dgvRegistros.Name = "dgvRegistros"
        Me.dgvRegistros.Size = New System.Drawing.Size(742, 304)
        Me.dgvRegistros.TabIndex = 20
        '
        'dgvIdCompraE
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvIdCompraE.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdCompraE.Width = 84
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 73
        '
        'dgvAlmacenReceptor
        '
        Me.dgvAlmacenReceptor.HeaderText = "Almacen receptor"
        Me.dgvAlmacenReceptor.Name = "dgvAlmacenReceptor"
        Me.dgvAlmacenReceptor.ReadOnly = True
        Me.dgvAlmacenReceptor.Width = 115
        '
        'dgvProveedor
        '
        Me.dgvProveedor.HeaderText = "Proveedor"
        Me.dgvProveedor.Name = "dgvProveedor"
        Me.dgvProveedor.ReadOnly = True
        Me.dgvProveedor.Width = 81
        '
        'dgvAlmacenProveedor
        '
        Me.dgvAlmacenProveedor.HeaderText = "Almacen proveedor"
        Me.dgvAlmacenProveedor.Name = "dgvAlmacenProveedor"
        Me.dgvAlmacenProveedor.ReadOnly = True
        Me.dgvAlmacenProveedor.Width = 124
        '
        'dgvTipoDeDocumento
        '
        Me.dgvTipoDeDocumento.HeaderText = "T. de D."
        Me.dgvTipoDeDocumento.Name = "dgvTipoDeDocumento"
        Me.dgvTipoDeDocumento.ReadOnly = True
        Me.dgvTipoDeDocumento.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTipoDeDocumento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvTipoDeDocumento.Width = 71
        '
        'dgvFecha
        '
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.dgvFecha.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 62
        '
        'dgvNumeroDeConversion
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.NullValue = "0"
        Me.dgvNumeroDeConversion.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvNumeroDeConversion.HeaderText = "Num. Conversion"
        Me.dgvNumeroDeConversion.Name = "dgvNumeroDeConversion"
        Me.dgvNumeroDeConversion.ReadOnly = True
        Me.dgvNumeroDeConversion.Width = 113
        '
        'dgvFechaPedido
        '
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.dgvFechaPedido.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvFechaPedido.HeaderText = "Fecha pedido"
        Me.dgvFechaPedido.Name = "dgvFechaPedido"
        Me.dgvFechaPedido.ReadOnly = True
        Me.dgvFechaPedido.Width = 97
        '
        'dgvTotalCostoFinal
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvTotalCostoFinal.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTotalCostoFinal.HeaderText = "TotalCostoFinal"
        Me.dgvTotalCostoFinal.Name = "dgvTotalCostoFinal"
        Me.dgvTotalCostoFinal.ReadOnly = True
        Me.dgvTotalCostoFinal.Width = 105
        '
        'dgrTotalCostoFinalMN
        '
        Me.dgrTotalCostoFinalMN.HeaderText = "TotalCostoFinalMN"
        Me.dgrTotalCostoFinalMN.Name = "dgrTotalCostoFinalMN"
        Me.dgrTotalCostoFinalMN.ReadOnly = True
        Me.dgrTotalCostoFinalMN.Width = 122
        '
        'dgvValorTotalVentaL0
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgvValorTotalVentaL0.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvValorTotalVentaL0.HeaderText = "VentaEstimada"
        Me.dgvValorTotalVentaL0.Name = "dgvValorTotalVentaL0"
        Me.dgvValorTotalVentaL0.ReadOnly = True
        Me.dgvValorTotalVentaL0.Width = 103
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 71
        '
        'dgvMonedaDescripcion
        '
        Me.dgvMonedaDescripcion.HeaderText = "Moneda descripcion"
        Me.dgvMonedaDescripcion.Name = "dgvMonedaDescripcion"
        Me.dgvMonedaDescripcion.ReadOnly = True
        Me.dgvMonedaDescripcion.Width = 128
        '
        'dgvTipoCambio
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "n2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgvTipoCambio.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvTipoCambio.HeaderText = "Tipo Cambio"
        Me.dgvTipoCambio.Name = "dgvTipoCambio"
        Me.dgvTipoCambio.ReadOnly = True
        Me.dgvTipoCambio.Width = 91
        '
        'dgvPiezasSurtidas
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n3"
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvPiezasSurtidas.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvPiezasSurtidas.HeaderText = "Piezas Surtidas"
        Me.dgvPiezasSurtidas.Name = "dgvPiezasSurtidas"
        Me.dgvPiezasSurtidas.ReadOnly = True
        Me.dgvPiezasSurtidas.Width = 104
        '
        'dgvSituacion
        '
        Me.dgvSituacion.HeaderText = "Situación"
        Me.dgvSituacion.Name = "dgvSituacion"
        Me.dgvSituacion.ReadOnly = True
        Me.dgvSituacion.Width = 76
        '
        'dgvUsuarioIngreso
        '
        Me.dgvUsuarioIngreso.HeaderText = "Usuario Ingreso"
        Me.dgvUsuarioIngreso.Name = "dgvUsuarioIngreso"
        Me.dgvUsuarioIngreso.ReadOnly = True
        Me.dgvUsuarioIngreso.Width = 106
        '
        'dgvFechaIngreso
        '
        DataGridViewCellStyle10.Format = "d"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.dgvFechaIngreso.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvFechaIngreso.HeaderText = "Fecha Ingreso"
        Me.dgvFechaIngreso.Name = "dgvFechaIngreso"
        Me.dgvFechaIngreso.ReadOnly = True
        '
        'dgvIdCompraEO
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.NullValue = "0"
        Me.dgvIdCompraEO.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvIdCompraEO.HeaderText = "IdCompraEO"
        Me.dgvIdCompraEO.Name = "dgvIdCompraEO"
        Me.dgvIdCompraEO.Width = 73
        '
        'dgvUsuario
        '
        Me.dgvUsuario.HeaderText = "Usuario"
        Me.dgvUsuario.Name = "dgvUsuario"
        Me.dgvUsuario.ReadOnly = True
        Me.dgvUsuario.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUsuario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvUsuario.Width = 49
        '
        'dgvFechaActualizacion
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.Format = "d"
        Me.dgvFechaActualizacion.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvFechaActualizacion.HeaderText = "Fecha actualizacion"
        Me.dgvFechaActualizacion.Name = "dgvFechaActualizacion"
        Me.dgvFechaActualizacion.ReadOnly = True
        Me.dgvFechaActualizacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFechaActualizacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvFechaActualizacion.Width = 108
        '
        'ucConversiones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.chbUsarFechas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlFechas)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbActualizar)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.tbBuscar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvRegistros)
        Me.Name = "ucConversiones"
        Me.Size = New System.Drawing.Size(750, 448)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents chbUsarFechas As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlFechas As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents tbActualizar As System.Windows.Forms.TextBox
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents tbBuscar As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvRegistros As System.Windows.Forms.DataGridView
    Friend WithEvents dgvIdCompraE As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacenReceptor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacenProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeDocumento As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNumeroDeConversion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaPedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalCostoFinal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgrTotalCostoFinalMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorTotalVentaL0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMonedaDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasSurtidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSituacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraEO As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaActualizacion As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
