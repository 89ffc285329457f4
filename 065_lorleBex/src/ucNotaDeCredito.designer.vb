<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNotaDeCredito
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucNotaDeCredito))
        Me.tbCliente = New System.Windows.Forms.TextBox
        Me.tbClienteNombre = New System.Windows.Forms.TextBox
        Me.btnBuscarCliente = New System.Windows.Forms.Button
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker
        Me.lblFechaNDC = New System.Windows.Forms.Label
        Me.lblIdNDC = New System.Windows.Forms.Label
        Me.tbNDC = New System.Windows.Forms.TextBox
        Me.tbNDCDescripcion = New System.Windows.Forms.TextBox
        Me.lblVentaAplicada = New System.Windows.Forms.Label
        Me.btnVerVentaDeAplicacion = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.dgvProductos = New System.Windows.Forms.DataGridView
        Me.dgvIdNDCDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewButtonColumn
        Me.dgvIdVentaD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvCantidadNDC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvCveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvPrecioFinal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvPrecioFinalMN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvPorcentajeDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvImporteVenta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvImporteVentaMN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvListaDePrecios = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvNumeroDeSerie = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvCuentaPredial = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnAgregarProducto = New System.Windows.Forms.Button
        Me.tbIdNDC = New System.Windows.Forms.TextBox
        Me.tbImporteDeLaNota = New System.Windows.Forms.TextBox
        Me.lblImporteDeLaNota = New System.Windows.Forms.Label
        Me.tbUsuario = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.btnNDCTimbrada = New System.Windows.Forms.Button
        Me.tbImpuestosRetenidos = New System.Windows.Forms.TextBox
        Me.tbImpuestosTrasladados = New System.Windows.Forms.TextBox
        Me.tbVentasFacturadas = New System.Windows.Forms.TextBox
        Me.tbVentasNormales = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbImporteDeLaNotaMN = New System.Windows.Forms.TextBox
        Me.lblImporteDeLaNotaMN = New System.Windows.Forms.Label
        Me.tbMoneda = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbTipoCambio = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnNDCSimple = New System.Windows.Forms.Button
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbCliente
        '
        Me.tbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCliente.Location = New System.Drawing.Point(75, 75)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(58, 20)
        Me.tbCliente.TabIndex = 13
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClienteNombre.Location = New System.Drawing.Point(136, 75)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.ReadOnly = True
        Me.tbClienteNombre.Size = New System.Drawing.Size(603, 20)
        Me.tbClienteNombre.TabIndex = 14
        Me.tbClienteNombre.TabStop = False
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarCliente.Location = New System.Drawing.Point(3, 73)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(71, 24)
        Me.btnBuscarCliente.TabIndex = 12
        Me.btnBuscarCliente.Text = "Cliente"
        Me.btnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarCliente.UseVisualStyleBackColor = False
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "yyyy/MM/dd"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(75, 52)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(96, 20)
        Me.dtpFecha.TabIndex = 5
        '
        'lblFechaNDC
        '
        Me.lblFechaNDC.AutoSize = True
        Me.lblFechaNDC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFechaNDC.Location = New System.Drawing.Point(6, 56)
        Me.lblFechaNDC.Name = "lblFechaNDC"
        Me.lblFechaNDC.Size = New System.Drawing.Size(37, 13)
        Me.lblFechaNDC.TabIndex = 4
        Me.lblFechaNDC.Text = "Fecha"
        '
        'lblIdNDC
        '
        Me.lblIdNDC.AutoSize = True
        Me.lblIdNDC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIdNDC.Location = New System.Drawing.Point(6, 10)
        Me.lblIdNDC.Name = "lblIdNDC"
        Me.lblIdNDC.Size = New System.Drawing.Size(46, 13)
        Me.lblIdNDC.TabIndex = 0
        Me.lblIdNDC.Text = "N. de C."
        '
        'tbNDC
        '
        Me.tbNDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNDC.Location = New System.Drawing.Point(75, 7)
        Me.tbNDC.Name = "tbNDC"
        Me.tbNDC.ReadOnly = True
        Me.tbNDC.Size = New System.Drawing.Size(58, 20)
        Me.tbNDC.TabIndex = 1
        Me.tbNDC.TabStop = False
        '
        'tbNDCDescripcion
        '
        Me.tbNDCDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNDCDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNDCDescripcion.Location = New System.Drawing.Point(75, 29)
        Me.tbNDCDescripcion.Name = "tbNDCDescripcion"
        Me.tbNDCDescripcion.Size = New System.Drawing.Size(664, 20)
        Me.tbNDCDescripcion.TabIndex = 3
        '
        'lblVentaAplicada
        '
        Me.lblVentaAplicada.AutoSize = True
        Me.lblVentaAplicada.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentaAplicada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVentaAplicada.Location = New System.Drawing.Point(174, 54)
        Me.lblVentaAplicada.Name = "lblVentaAplicada"
        Me.lblVentaAplicada.Size = New System.Drawing.Size(98, 17)
        Me.lblVentaAplicada.TabIndex = 6
        Me.lblVentaAplicada.Text = "Aplicada en:"
        '
        'btnVerVentaDeAplicacion
        '
        Me.btnVerVentaDeAplicacion.BackColor = System.Drawing.Color.Orange
        Me.btnVerVentaDeAplicacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerVentaDeAplicacion.Location = New System.Drawing.Point(274, 50)
        Me.btnVerVentaDeAplicacion.Name = "btnVerVentaDeAplicacion"
        Me.btnVerVentaDeAplicacion.Size = New System.Drawing.Size(80, 24)
        Me.btnVerVentaDeAplicacion.TabIndex = 7
        Me.btnVerVentaDeAplicacion.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(75, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(664, 19)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "ARTICULOS/PRODUCTOS (POR VENTA) DEVUELTOS PARA NOTA DE CRÉDITO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdNDCDetalle, Me.dgvIdVentaE, Me.dgvIdVentaD, Me.dgvClaveProdServ, Me.dgvProducto, Me.dgvDescripcion, Me.dgvCantidad, Me.dgvCantidadNDC, Me.dgvCveUnidad, Me.dgvMoneda, Me.dgvPrecioFinal, Me.dgvPrecioFinalMN, Me.dgvPorcentajeDescuento, Me.dgvImporteVenta, Me.dgvImporteVentaMN, Me.dgvListaDePrecios, Me.dgvNumeroDeSerie, Me.dgvCuentaPredial})
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(75, 118)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(664, 247)
        Me.dgvProductos.TabIndex = 17
        '
        'dgvIdNDCDetalle
        '
        Me.dgvIdNDCDetalle.HeaderText = "NDC Detalle"
        Me.dgvIdNDCDetalle.Name = "dgvIdNDCDetalle"
        Me.dgvIdNDCDetalle.ReadOnly = True
        Me.dgvIdNDCDetalle.Visible = False
        Me.dgvIdNDCDetalle.Width = 91
        '
        'dgvIdVentaE
        '
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        Me.dgvIdVentaE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdVentaE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdVentaE.Width = 76
        '
        'dgvIdVentaD
        '
        Me.dgvIdVentaD.HeaderText = "IdVentaD"
        Me.dgvIdVentaD.Name = "dgvIdVentaD"
        Me.dgvIdVentaD.ReadOnly = True
        Me.dgvIdVentaD.Width = 77
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "Clave SAT"
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Width = 83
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
        'dgvCantidad
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n3"
        Me.dgvCantidad.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Width = 74
        '
        'dgvCantidadNDC
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n3"
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgvCantidadNDC.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCantidadNDC.HeaderText = "Cantidad NDC"
        Me.dgvCantidadNDC.Name = "dgvCantidadNDC"
        Me.dgvCantidadNDC.ReadOnly = True
        '
        'dgvCveUnidad
        '
        Me.dgvCveUnidad.HeaderText = "Clave Unidad"
        Me.dgvCveUnidad.Name = "dgvCveUnidad"
        Me.dgvCveUnidad.ReadOnly = True
        Me.dgvCveUnidad.Width = 96
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 71
        '
        'dgvPrecioFinal
        '
        Me.dgvPrecioFinal.HeaderText = "Precio"
        Me.dgvPrecioFinal.Name = "dgvPrecioFinal"
        Me.dgvPrecioFinal.ReadOnly = True
        Me.dgvPrecioFinal.Visible = False
        Me.dgvPrecioFinal.Width = 62
        '
        'dgvPrecioFinalMN
        '
        Me.dgvPrecioFinalMN.HeaderText = "PrecioMN"
        Me.dgvPrecioFinalMN.Name = "dgvPrecioFinalMN"
        Me.dgvPrecioFinalMN.ReadOnly = True
        Me.dgvPrecioFinalMN.Width = 79
        '
        'dgvPorcentajeDescuento
        '
        Me.dgvPorcentajeDescuento.HeaderText = "% Descuento"
        Me.dgvPorcentajeDescuento.Name = "dgvPorcentajeDescuento"
        Me.dgvPorcentajeDescuento.ReadOnly = True
        Me.dgvPorcentajeDescuento.Width = 95
        '
        'dgvImporteVenta
        '
        Me.dgvImporteVenta.HeaderText = "ImporteVenta"
        Me.dgvImporteVenta.Name = "dgvImporteVenta"
        Me.dgvImporteVenta.ReadOnly = True
        Me.dgvImporteVenta.Visible = False
        Me.dgvImporteVenta.Width = 95
        '
        'dgvImporteVentaMN
        '
        Me.dgvImporteVentaMN.HeaderText = "ImporteVentaMN"
        Me.dgvImporteVentaMN.Name = "dgvImporteVentaMN"
        Me.dgvImporteVentaMN.ReadOnly = True
        Me.dgvImporteVentaMN.Width = 112
        '
        'dgvListaDePrecios
        '
        Me.dgvListaDePrecios.HeaderText = "Lista de Precios"
        Me.dgvListaDePrecios.Name = "dgvListaDePrecios"
        Me.dgvListaDePrecios.ReadOnly = True
        Me.dgvListaDePrecios.Width = 107
        '
        'dgvNumeroDeSerie
        '
        Me.dgvNumeroDeSerie.HeaderText = "Numero de Serie"
        Me.dgvNumeroDeSerie.Name = "dgvNumeroDeSerie"
        Me.dgvNumeroDeSerie.ReadOnly = True
        Me.dgvNumeroDeSerie.Width = 111
        '
        'dgvCuentaPredial
        '
        Me.dgvCuentaPredial.HeaderText = "Cuenta Predial"
        Me.dgvCuentaPredial.Name = "dgvCuentaPredial"
        Me.dgvCuentaPredial.ReadOnly = True
        Me.dgvCuentaPredial.Visible = False
        Me.dgvCuentaPredial.Width = 101
        '
        'btnAgregarProducto
        '
        Me.btnAgregarProducto.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnAgregarProducto.Image = CType(resources.GetObject("btnAgregarProducto.Image"), System.Drawing.Image)
        Me.btnAgregarProducto.Location = New System.Drawing.Point(3, 118)
        Me.btnAgregarProducto.Name = "btnAgregarProducto"
        Me.btnAgregarProducto.Size = New System.Drawing.Size(71, 78)
        Me.btnAgregarProducto.TabIndex = 16
        Me.btnAgregarProducto.Text = "Agrega articulo o producto"
        Me.btnAgregarProducto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAgregarProducto.UseVisualStyleBackColor = False
        '
        'tbIdNDC
        '
        Me.tbIdNDC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbIdNDC.BackColor = System.Drawing.Color.Yellow
        Me.tbIdNDC.Enabled = False
        Me.tbIdNDC.Location = New System.Drawing.Point(337, 417)
        Me.tbIdNDC.Name = "tbIdNDC"
        Me.tbIdNDC.Size = New System.Drawing.Size(17, 20)
        Me.tbIdNDC.TabIndex = 22
        Me.tbIdNDC.Text = "0"
        Me.tbIdNDC.Visible = False
        '
        'tbImporteDeLaNota
        '
        Me.tbImporteDeLaNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbImporteDeLaNota.Enabled = False
        Me.tbImporteDeLaNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteDeLaNota.Location = New System.Drawing.Point(208, 371)
        Me.tbImporteDeLaNota.MaxLength = 50
        Me.tbImporteDeLaNota.Name = "tbImporteDeLaNota"
        Me.tbImporteDeLaNota.ReadOnly = True
        Me.tbImporteDeLaNota.Size = New System.Drawing.Size(105, 20)
        Me.tbImporteDeLaNota.TabIndex = 21
        Me.tbImporteDeLaNota.TabStop = False
        Me.tbImporteDeLaNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImporteDeLaNota
        '
        Me.lblImporteDeLaNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImporteDeLaNota.AutoSize = True
        Me.lblImporteDeLaNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporteDeLaNota.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblImporteDeLaNota.Location = New System.Drawing.Point(72, 375)
        Me.lblImporteDeLaNota.Name = "lblImporteDeLaNota"
        Me.lblImporteDeLaNota.Size = New System.Drawing.Size(110, 13)
        Me.lblImporteDeLaNota.TabIndex = 20
        Me.lblImporteDeLaNota.Text = "Importe de la nota"
        '
        'tbUsuario
        '
        Me.tbUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbUsuario.Enabled = False
        Me.tbUsuario.Location = New System.Drawing.Point(362, 392)
        Me.tbUsuario.MaxLength = 50
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(114, 20)
        Me.tbUsuario.TabIndex = 19
        Me.tbUsuario.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(316, 396)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Usuario"
        '
        'btnNDCTimbrada
        '
        Me.btnNDCTimbrada.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNDCTimbrada.BackColor = System.Drawing.SystemColors.Control
        Me.btnNDCTimbrada.BackgroundImage = CType(resources.GetObject("btnNDCTimbrada.BackgroundImage"), System.Drawing.Image)
        Me.btnNDCTimbrada.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNDCTimbrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNDCTimbrada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNDCTimbrada.Location = New System.Drawing.Point(642, 371)
        Me.btnNDCTimbrada.Name = "btnNDCTimbrada"
        Me.btnNDCTimbrada.Size = New System.Drawing.Size(97, 62)
        Me.btnNDCTimbrada.TabIndex = 23
        Me.btnNDCTimbrada.Text = "NDC Timbrada"
        Me.btnNDCTimbrada.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNDCTimbrada.UseVisualStyleBackColor = False
        '
        'tbImpuestosRetenidos
        '
        Me.tbImpuestosRetenidos.BackColor = System.Drawing.Color.Yellow
        Me.tbImpuestosRetenidos.Enabled = False
        Me.tbImpuestosRetenidos.Location = New System.Drawing.Point(653, 3)
        Me.tbImpuestosRetenidos.Name = "tbImpuestosRetenidos"
        Me.tbImpuestosRetenidos.Size = New System.Drawing.Size(17, 20)
        Me.tbImpuestosRetenidos.TabIndex = 8
        Me.tbImpuestosRetenidos.Text = "0"
        Me.tbImpuestosRetenidos.Visible = False
        '
        'tbImpuestosTrasladados
        '
        Me.tbImpuestosTrasladados.BackColor = System.Drawing.Color.Yellow
        Me.tbImpuestosTrasladados.Enabled = False
        Me.tbImpuestosTrasladados.Location = New System.Drawing.Point(676, 3)
        Me.tbImpuestosTrasladados.Name = "tbImpuestosTrasladados"
        Me.tbImpuestosTrasladados.Size = New System.Drawing.Size(17, 20)
        Me.tbImpuestosTrasladados.TabIndex = 9
        Me.tbImpuestosTrasladados.Text = "0"
        Me.tbImpuestosTrasladados.Visible = False
        '
        'tbVentasFacturadas
        '
        Me.tbVentasFacturadas.BackColor = System.Drawing.Color.Yellow
        Me.tbVentasFacturadas.Enabled = False
        Me.tbVentasFacturadas.Location = New System.Drawing.Point(699, 3)
        Me.tbVentasFacturadas.Name = "tbVentasFacturadas"
        Me.tbVentasFacturadas.Size = New System.Drawing.Size(17, 20)
        Me.tbVentasFacturadas.TabIndex = 10
        Me.tbVentasFacturadas.Text = "0"
        Me.tbVentasFacturadas.Visible = False
        '
        'tbVentasNormales
        '
        Me.tbVentasNormales.BackColor = System.Drawing.Color.Yellow
        Me.tbVentasNormales.Enabled = False
        Me.tbVentasNormales.Location = New System.Drawing.Point(722, 3)
        Me.tbVentasNormales.Name = "tbVentasNormales"
        Me.tbVentasNormales.Size = New System.Drawing.Size(17, 20)
        Me.tbVentasNormales.TabIndex = 11
        Me.tbVentasNormales.Text = "0"
        Me.tbVentasNormales.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descripción"
        '
        'tbImporteDeLaNotaMN
        '
        Me.tbImporteDeLaNotaMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbImporteDeLaNotaMN.Enabled = False
        Me.tbImporteDeLaNotaMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteDeLaNotaMN.Location = New System.Drawing.Point(208, 392)
        Me.tbImporteDeLaNotaMN.MaxLength = 50
        Me.tbImporteDeLaNotaMN.Name = "tbImporteDeLaNotaMN"
        Me.tbImporteDeLaNotaMN.ReadOnly = True
        Me.tbImporteDeLaNotaMN.Size = New System.Drawing.Size(105, 20)
        Me.tbImporteDeLaNotaMN.TabIndex = 25
        Me.tbImporteDeLaNotaMN.TabStop = False
        Me.tbImporteDeLaNotaMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImporteDeLaNotaMN
        '
        Me.lblImporteDeLaNotaMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImporteDeLaNotaMN.AutoSize = True
        Me.lblImporteDeLaNotaMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporteDeLaNotaMN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblImporteDeLaNotaMN.Location = New System.Drawing.Point(72, 396)
        Me.lblImporteDeLaNotaMN.Name = "lblImporteDeLaNotaMN"
        Me.lblImporteDeLaNotaMN.Size = New System.Drawing.Size(133, 13)
        Me.lblImporteDeLaNotaMN.TabIndex = 24
        Me.lblImporteDeLaNotaMN.Text = "Importe de la nota MN"
        '
        'tbMoneda
        '
        Me.tbMoneda.Enabled = False
        Me.tbMoneda.Location = New System.Drawing.Point(405, 52)
        Me.tbMoneda.MaxLength = 50
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(34, 20)
        Me.tbMoneda.TabIndex = 27
        Me.tbMoneda.TabStop = False
        Me.tbMoneda.Text = "MXN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(356, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Moneda"
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Enabled = False
        Me.tbTipoCambio.Location = New System.Drawing.Point(508, 52)
        Me.tbTipoCambio.MaxLength = 50
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(81, 20)
        Me.tbTipoCambio.TabIndex = 29
        Me.tbTipoCambio.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(442, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "TipoCambio"
        '
        'btnNDCSimple
        '
        Me.btnNDCSimple.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNDCSimple.BackColor = System.Drawing.SystemColors.Control
        Me.btnNDCSimple.BackgroundImage = CType(resources.GetObject("btnNDCSimple.BackgroundImage"), System.Drawing.Image)
        Me.btnNDCSimple.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNDCSimple.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNDCSimple.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNDCSimple.Location = New System.Drawing.Point(542, 371)
        Me.btnNDCSimple.Name = "btnNDCSimple"
        Me.btnNDCSimple.Size = New System.Drawing.Size(97, 62)
        Me.btnNDCSimple.TabIndex = 30
        Me.btnNDCSimple.Text = "NDC Simple"
        Me.btnNDCSimple.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNDCSimple.UseVisualStyleBackColor = True
        '
        'ucNotaDeCredito
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnNDCSimple)
        Me.Controls.Add(Me.tbTipoCambio)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbMoneda)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbImporteDeLaNotaMN)
        Me.Controls.Add(Me.lblImporteDeLaNotaMN)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbVentasNormales)
        Me.Controls.Add(Me.tbVentasFacturadas)
        Me.Controls.Add(Me.tbImpuestosTrasladados)
        Me.Controls.Add(Me.tbImpuestosRetenidos)
        Me.Controls.Add(Me.btnNDCTimbrada)
        Me.Controls.Add(Me.tbImporteDeLaNota)
        Me.Controls.Add(Me.lblImporteDeLaNota)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.tbIdNDC)
        Me.Controls.Add(Me.btnAgregarProducto)
        Me.Controls.Add(Me.dgvProductos)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnVerVentaDeAplicacion)
        Me.Controls.Add(Me.lblVentaAplicada)
        Me.Controls.Add(Me.tbNDC)
        Me.Controls.Add(Me.tbNDCDescripcion)
        Me.Controls.Add(Me.lblIdNDC)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.lblFechaNDC)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.tbClienteNombre)
        Me.Controls.Add(Me.btnBuscarCliente)
        Me.Name = "ucNotaDeCredito"
        Me.Size = New System.Drawing.Size(743, 437)
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbCliente As System.Windows.Forms.TextBox
    Friend WithEvents tbClienteNombre As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFechaNDC As System.Windows.Forms.Label
    Friend WithEvents lblIdNDC As System.Windows.Forms.Label
    Friend WithEvents tbNDC As System.Windows.Forms.TextBox
    Friend WithEvents tbNDCDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblVentaAplicada As System.Windows.Forms.Label
    Friend WithEvents btnVerVentaDeAplicacion As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents btnAgregarProducto As System.Windows.Forms.Button
    Friend WithEvents tbIdNDC As System.Windows.Forms.TextBox
    Friend WithEvents tbImporteDeLaNota As System.Windows.Forms.TextBox
    Friend WithEvents lblImporteDeLaNota As System.Windows.Forms.Label
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnNDCTimbrada As System.Windows.Forms.Button
    Friend WithEvents tbImpuestosRetenidos As System.Windows.Forms.TextBox
    Friend WithEvents tbImpuestosTrasladados As System.Windows.Forms.TextBox
    Friend WithEvents tbVentasFacturadas As System.Windows.Forms.TextBox
    Friend WithEvents tbVentasNormales As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbImporteDeLaNotaMN As System.Windows.Forms.TextBox
    Friend WithEvents lblImporteDeLaNotaMN As System.Windows.Forms.Label
    Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnNDCSimple As System.Windows.Forms.Button
    Friend WithEvents dgvIdNDCDetalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdVentaE As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvIdVentaD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidadNDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCveUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinalMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPorcentajeDescuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteVentaMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvListaDePrecios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNumeroDeSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCuentaPredial As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
