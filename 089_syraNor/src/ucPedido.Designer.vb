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
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPedido))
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
        Me.tbProcesoDeCaptura = New System.Windows.Forms.TextBox()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.pnlTotales = New System.Windows.Forms.Panel()
        Me.lblME = New System.Windows.Forms.Label()
        Me.lblMN = New System.Windows.Forms.Label()
        Me.tbTotalMN = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.tbTotal = New System.Windows.Forms.TextBox()
        Me.pnlCaptura = New System.Windows.Forms.Panel()
        Me.tbPUMN = New System.Windows.Forms.TextBox()
        Me.lblCaptura = New System.Windows.Forms.Label()
        Me.tbPUME = New System.Windows.Forms.TextBox()
        Me.lblRegistros = New System.Windows.Forms.Label()
        Me.tbRegistros = New System.Windows.Forms.TextBox()
        Me.lblArticulos = New System.Windows.Forms.Label()
        Me.tbArticulos = New System.Windows.Forms.TextBox()
        Me.tbCaptura = New System.Windows.Forms.TextBox()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgvPedidos = New System.Windows.Forms.DataGridView()
        Me.pnlCliente = New System.Windows.Forms.Panel()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbClienteNombre = New System.Windows.Forms.TextBox()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.pnlVendedor = New System.Windows.Forms.Panel()
        Me.tbVendedor = New System.Windows.Forms.TextBox()
        Me.tbVendedorNombre = New System.Windows.Forms.TextBox()
        Me.btnVendedor = New System.Windows.Forms.Button()
        Me.pnlProveedor = New System.Windows.Forms.Panel()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.tbProveedorNombre = New System.Windows.Forms.TextBox()
        Me.btnProveedor = New System.Windows.Forms.Button()
        Me.pnlCotizacion = New System.Windows.Forms.Panel()
        Me.tbHoraPedido = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbIdPedidoE = New System.Windows.Forms.TextBox()
        Me.tbFechaPedido = New System.Windows.Forms.TextBox()
        Me.dgvIdPedidoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacenNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitarioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImportePedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImportePedidoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEstatus = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProductoSP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdVentaD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvModificar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotales.SuspendLayout()
        Me.pnlCaptura.SuspendLayout()
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCliente.SuspendLayout()
        Me.pnlVendedor.SuspendLayout()
        Me.pnlProveedor.SuspendLayout()
        Me.pnlCotizacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbProcesoDeCaptura
        '
        Me.tbProcesoDeCaptura.BackColor = System.Drawing.Color.Yellow
        Me.tbProcesoDeCaptura.Enabled = False
        Me.tbProcesoDeCaptura.Location = New System.Drawing.Point(716, 3)
        Me.tbProcesoDeCaptura.Name = "tbProcesoDeCaptura"
        Me.tbProcesoDeCaptura.Size = New System.Drawing.Size(17, 20)
        Me.tbProcesoDeCaptura.TabIndex = 190
        Me.tbProcesoDeCaptura.Text = "0"
        Me.tbProcesoDeCaptura.Visible = False
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(760, 3)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 189
        Me.pbVideoTutorial.TabStop = False
        '
        'pnlTotales
        '
        Me.pnlTotales.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTotales.Controls.Add(Me.lblME)
        Me.pnlTotales.Controls.Add(Me.lblMN)
        Me.pnlTotales.Controls.Add(Me.tbTotalMN)
        Me.pnlTotales.Controls.Add(Me.lblTotal)
        Me.pnlTotales.Controls.Add(Me.tbTotal)
        Me.pnlTotales.Location = New System.Drawing.Point(258, 403)
        Me.pnlTotales.Name = "pnlTotales"
        Me.pnlTotales.Size = New System.Drawing.Size(392, 57)
        Me.pnlTotales.TabIndex = 186
        '
        'lblME
        '
        Me.lblME.AutoSize = True
        Me.lblME.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblME.Location = New System.Drawing.Point(149, 1)
        Me.lblME.Name = "lblME"
        Me.lblME.Size = New System.Drawing.Size(40, 17)
        Me.lblME.TabIndex = 1
        Me.lblME.Text = "M.E."
        '
        'lblMN
        '
        Me.lblMN.AutoSize = True
        Me.lblMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMN.Location = New System.Drawing.Point(296, 1)
        Me.lblMN.Name = "lblMN"
        Me.lblMN.Size = New System.Drawing.Size(41, 17)
        Me.lblMN.TabIndex = 2
        Me.lblMN.Text = "M.N."
        '
        'tbTotalMN
        '
        Me.tbTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalMN.Location = New System.Drawing.Point(243, 21)
        Me.tbTotalMN.MaxLength = 7
        Me.tbTotalMN.Name = "tbTotalMN"
        Me.tbTotalMN.ReadOnly = True
        Me.tbTotalMN.Size = New System.Drawing.Size(144, 29)
        Me.tbTotalMN.TabIndex = 13
        Me.tbTotalMN.TabStop = False
        Me.tbTotalMN.Text = "0.00"
        Me.tbTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(5, 23)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(56, 24)
        Me.lblTotal.TabIndex = 11
        Me.lblTotal.Text = "Total"
        '
        'tbTotal
        '
        Me.tbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotal.Location = New System.Drawing.Point(93, 21)
        Me.tbTotal.MaxLength = 7
        Me.tbTotal.Name = "tbTotal"
        Me.tbTotal.ReadOnly = True
        Me.tbTotal.Size = New System.Drawing.Size(144, 29)
        Me.tbTotal.TabIndex = 12
        Me.tbTotal.TabStop = False
        Me.tbTotal.Text = "0.00"
        Me.tbTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlCaptura
        '
        Me.pnlCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCaptura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCaptura.Controls.Add(Me.tbPUMN)
        Me.pnlCaptura.Controls.Add(Me.lblCaptura)
        Me.pnlCaptura.Controls.Add(Me.tbPUME)
        Me.pnlCaptura.Controls.Add(Me.lblRegistros)
        Me.pnlCaptura.Controls.Add(Me.tbRegistros)
        Me.pnlCaptura.Controls.Add(Me.lblArticulos)
        Me.pnlCaptura.Controls.Add(Me.tbArticulos)
        Me.pnlCaptura.Controls.Add(Me.tbCaptura)
        Me.pnlCaptura.Location = New System.Drawing.Point(3, 347)
        Me.pnlCaptura.Name = "pnlCaptura"
        Me.pnlCaptura.Size = New System.Drawing.Size(782, 55)
        Me.pnlCaptura.TabIndex = 185
        '
        'tbPUMN
        '
        Me.tbPUMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPUMN.BackColor = System.Drawing.Color.Yellow
        Me.tbPUMN.Enabled = False
        Me.tbPUMN.Location = New System.Drawing.Point(24, 29)
        Me.tbPUMN.Name = "tbPUMN"
        Me.tbPUMN.Size = New System.Drawing.Size(17, 20)
        Me.tbPUMN.TabIndex = 3
        Me.tbPUMN.Text = "0"
        Me.tbPUMN.Visible = False
        '
        'lblCaptura
        '
        Me.lblCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCaptura.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptura.Location = New System.Drawing.Point(6, 4)
        Me.lblCaptura.Name = "lblCaptura"
        Me.lblCaptura.Size = New System.Drawing.Size(770, 17)
        Me.lblCaptura.TabIndex = 0
        '
        'tbPUME
        '
        Me.tbPUME.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPUME.BackColor = System.Drawing.Color.Yellow
        Me.tbPUME.Enabled = False
        Me.tbPUME.Location = New System.Drawing.Point(6, 29)
        Me.tbPUME.Name = "tbPUME"
        Me.tbPUME.Size = New System.Drawing.Size(17, 20)
        Me.tbPUME.TabIndex = 2
        Me.tbPUME.Text = "0"
        Me.tbPUME.Visible = False
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistros.Location = New System.Drawing.Point(660, 31)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(59, 15)
        Me.lblRegistros.TabIndex = 7
        Me.lblRegistros.Text = "Registros"
        '
        'tbRegistros
        '
        Me.tbRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRegistros.Location = New System.Drawing.Point(722, 28)
        Me.tbRegistros.MaxLength = 7
        Me.tbRegistros.Name = "tbRegistros"
        Me.tbRegistros.ReadOnly = True
        Me.tbRegistros.Size = New System.Drawing.Size(55, 21)
        Me.tbRegistros.TabIndex = 8
        Me.tbRegistros.TabStop = False
        '
        'lblArticulos
        '
        Me.lblArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArticulos.AutoSize = True
        Me.lblArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticulos.Location = New System.Drawing.Point(551, 31)
        Me.lblArticulos.Name = "lblArticulos"
        Me.lblArticulos.Size = New System.Drawing.Size(53, 15)
        Me.lblArticulos.TabIndex = 5
        Me.lblArticulos.Text = "Articulos"
        '
        'tbArticulos
        '
        Me.tbArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbArticulos.Location = New System.Drawing.Point(611, 28)
        Me.tbArticulos.MaxLength = 7
        Me.tbArticulos.Name = "tbArticulos"
        Me.tbArticulos.ReadOnly = True
        Me.tbArticulos.Size = New System.Drawing.Size(46, 21)
        Me.tbArticulos.TabIndex = 6
        Me.tbArticulos.TabStop = False
        '
        'tbCaptura
        '
        Me.tbCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCaptura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCaptura.Location = New System.Drawing.Point(6, 25)
        Me.tbCaptura.Name = "tbCaptura"
        Me.tbCaptura.Size = New System.Drawing.Size(542, 26)
        Me.tbCaptura.TabIndex = 1
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.BackgroundImage = CType(resources.GetObject("btnImprimir.BackgroundImage"), System.Drawing.Image)
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ForeColor = System.Drawing.Color.Blue
        Me.btnImprimir.Location = New System.Drawing.Point(656, 404)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(64, 55)
        Me.btnImprimir.TabIndex = 187
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(723, 404)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 55)
        Me.btnAceptar.TabIndex = 188
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dgvPedidos
        '
        Me.dgvPedidos.AllowUserToAddRows = False
        Me.dgvPedidos.AllowUserToDeleteRows = False
        Me.dgvPedidos.AllowUserToOrderColumns = True
        Me.dgvPedidos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPedidos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPedidos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPedidos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPedidos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPedidos.ColumnHeadersHeight = 29
        Me.dgvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdPedidoD, Me.dgvAlmacen, Me.dgvAlmacenNombre, Me.dgvClaveProdServ, Me.dgvProducto, Me.dgvDescripcion, Me.dgvClaveUnidad, Me.dgvMoneda, Me.dgvTipoDeCambio, Me.dgvCantidad, Me.dgvPrecioUnitario, Me.dgvPrecioUnitarioMN, Me.dgvImportePedido, Me.dgvImportePedidoMN, Me.dgvEstatus, Me.dgvProductoSP, Me.dgvIdVentaE, Me.dgvIdVentaD, Me.dgvModificar, Me.dgvBorrar})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPedidos.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPedidos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPedidos.Location = New System.Drawing.Point(3, 154)
        Me.dgvPedidos.Name = "dgvPedidos"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPedidos.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPedidos.RowHeadersWidth = 51
        Me.dgvPedidos.Size = New System.Drawing.Size(782, 187)
        Me.dgvPedidos.TabIndex = 184
        '
        'pnlCliente
        '
        Me.pnlCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCliente.Controls.Add(Me.tbCliente)
        Me.pnlCliente.Controls.Add(Me.tbClienteNombre)
        Me.pnlCliente.Controls.Add(Me.btnCliente)
        Me.pnlCliente.Location = New System.Drawing.Point(3, 77)
        Me.pnlCliente.Name = "pnlCliente"
        Me.pnlCliente.Size = New System.Drawing.Size(782, 37)
        Me.pnlCliente.TabIndex = 182
        '
        'tbCliente
        '
        Me.tbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCliente.Location = New System.Drawing.Point(82, 3)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(83, 26)
        Me.tbCliente.TabIndex = 1
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbClienteNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClienteNombre.Location = New System.Drawing.Point(167, 3)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.ReadOnly = True
        Me.tbClienteNombre.Size = New System.Drawing.Size(610, 26)
        Me.tbClienteNombre.TabIndex = 2
        Me.tbClienteNombre.TabStop = False
        '
        'btnCliente
        '
        Me.btnCliente.BackColor = System.Drawing.Color.Orange
        Me.btnCliente.Location = New System.Drawing.Point(1, 1)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(80, 31)
        Me.btnCliente.TabIndex = 0
        Me.btnCliente.Text = "Cliente"
        Me.btnCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCliente.UseVisualStyleBackColor = False
        '
        'pnlVendedor
        '
        Me.pnlVendedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlVendedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlVendedor.Controls.Add(Me.tbVendedor)
        Me.pnlVendedor.Controls.Add(Me.tbVendedorNombre)
        Me.pnlVendedor.Controls.Add(Me.btnVendedor)
        Me.pnlVendedor.Location = New System.Drawing.Point(3, 115)
        Me.pnlVendedor.Name = "pnlVendedor"
        Me.pnlVendedor.Size = New System.Drawing.Size(782, 37)
        Me.pnlVendedor.TabIndex = 183
        '
        'tbVendedor
        '
        Me.tbVendedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVendedor.Location = New System.Drawing.Point(82, 3)
        Me.tbVendedor.Name = "tbVendedor"
        Me.tbVendedor.Size = New System.Drawing.Size(83, 26)
        Me.tbVendedor.TabIndex = 1
        '
        'tbVendedorNombre
        '
        Me.tbVendedorNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbVendedorNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVendedorNombre.Location = New System.Drawing.Point(168, 3)
        Me.tbVendedorNombre.Name = "tbVendedorNombre"
        Me.tbVendedorNombre.ReadOnly = True
        Me.tbVendedorNombre.Size = New System.Drawing.Size(609, 26)
        Me.tbVendedorNombre.TabIndex = 2
        Me.tbVendedorNombre.TabStop = False
        '
        'btnVendedor
        '
        Me.btnVendedor.BackColor = System.Drawing.Color.Orange
        Me.btnVendedor.Enabled = False
        Me.btnVendedor.Location = New System.Drawing.Point(1, 1)
        Me.btnVendedor.Name = "btnVendedor"
        Me.btnVendedor.Size = New System.Drawing.Size(80, 31)
        Me.btnVendedor.TabIndex = 0
        Me.btnVendedor.Text = "Vendedor"
        Me.btnVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVendedor.UseVisualStyleBackColor = False
        '
        'pnlProveedor
        '
        Me.pnlProveedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProveedor.Controls.Add(Me.tbProveedor)
        Me.pnlProveedor.Controls.Add(Me.tbProveedorNombre)
        Me.pnlProveedor.Controls.Add(Me.btnProveedor)
        Me.pnlProveedor.Location = New System.Drawing.Point(3, 39)
        Me.pnlProveedor.Name = "pnlProveedor"
        Me.pnlProveedor.Size = New System.Drawing.Size(782, 37)
        Me.pnlProveedor.TabIndex = 181
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(82, 3)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(83, 26)
        Me.tbProveedor.TabIndex = 1
        '
        'tbProveedorNombre
        '
        Me.tbProveedorNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbProveedorNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProveedorNombre.Location = New System.Drawing.Point(168, 3)
        Me.tbProveedorNombre.Name = "tbProveedorNombre"
        Me.tbProveedorNombre.ReadOnly = True
        Me.tbProveedorNombre.Size = New System.Drawing.Size(609, 26)
        Me.tbProveedorNombre.TabIndex = 2
        Me.tbProveedorNombre.TabStop = False
        '
        'btnProveedor
        '
        Me.btnProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnProveedor.Location = New System.Drawing.Point(1, 1)
        Me.btnProveedor.Name = "btnProveedor"
        Me.btnProveedor.Size = New System.Drawing.Size(80, 31)
        Me.btnProveedor.TabIndex = 0
        Me.btnProveedor.Text = "Proveedor"
        Me.btnProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProveedor.UseVisualStyleBackColor = False
        '
        'pnlCotizacion
        '
        Me.pnlCotizacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCotizacion.Controls.Add(Me.tbHoraPedido)
        Me.pnlCotizacion.Controls.Add(Me.Label7)
        Me.pnlCotizacion.Controls.Add(Me.tbIdPedidoE)
        Me.pnlCotizacion.Controls.Add(Me.tbFechaPedido)
        Me.pnlCotizacion.Location = New System.Drawing.Point(3, 3)
        Me.pnlCotizacion.Name = "pnlCotizacion"
        Me.pnlCotizacion.Size = New System.Drawing.Size(369, 34)
        Me.pnlCotizacion.TabIndex = 180
        '
        'tbHoraPedido
        '
        Me.tbHoraPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbHoraPedido.Location = New System.Drawing.Point(263, 6)
        Me.tbHoraPedido.Name = "tbHoraPedido"
        Me.tbHoraPedido.ReadOnly = True
        Me.tbHoraPedido.Size = New System.Drawing.Size(95, 23)
        Me.tbHoraPedido.TabIndex = 3
        Me.tbHoraPedido.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Pedido"
        '
        'tbIdPedidoE
        '
        Me.tbIdPedidoE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdPedidoE.Location = New System.Drawing.Point(82, 3)
        Me.tbIdPedidoE.Name = "tbIdPedidoE"
        Me.tbIdPedidoE.ReadOnly = True
        Me.tbIdPedidoE.Size = New System.Drawing.Size(83, 26)
        Me.tbIdPedidoE.TabIndex = 1
        Me.tbIdPedidoE.TabStop = False
        '
        'tbFechaPedido
        '
        Me.tbFechaPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFechaPedido.Location = New System.Drawing.Point(167, 6)
        Me.tbFechaPedido.Name = "tbFechaPedido"
        Me.tbFechaPedido.ReadOnly = True
        Me.tbFechaPedido.Size = New System.Drawing.Size(95, 23)
        Me.tbFechaPedido.TabIndex = 2
        Me.tbFechaPedido.TabStop = False
        '
        'dgvIdPedidoD
        '
        Me.dgvIdPedidoD.HeaderText = "IdPedidoD"
        Me.dgvIdPedidoD.MinimumWidth = 6
        Me.dgvIdPedidoD.Name = "dgvIdPedidoD"
        Me.dgvIdPedidoD.ReadOnly = True
        Me.dgvIdPedidoD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdPedidoD.Width = 82
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.MinimumWidth = 6
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Visible = False
        Me.dgvAlmacen.Width = 73
        '
        'dgvAlmacenNombre
        '
        Me.dgvAlmacenNombre.HeaderText = "AlmacenNombre"
        Me.dgvAlmacenNombre.MinimumWidth = 6
        Me.dgvAlmacenNombre.Name = "dgvAlmacenNombre"
        Me.dgvAlmacenNombre.ReadOnly = True
        Me.dgvAlmacenNombre.Visible = False
        Me.dgvAlmacenNombre.Width = 110
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "ClaveProdServ"
        Me.dgvClaveProdServ.MinimumWidth = 6
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Width = 103
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.MinimumWidth = 6
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 75
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvClaveUnidad
        '
        Me.dgvClaveUnidad.HeaderText = "ClaveUnidad"
        Me.dgvClaveUnidad.MinimumWidth = 6
        Me.dgvClaveUnidad.Name = "dgvClaveUnidad"
        Me.dgvClaveUnidad.ReadOnly = True
        Me.dgvClaveUnidad.Width = 93
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.MinimumWidth = 6
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 71
        '
        'dgvTipoDeCambio
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvTipoDeCambio.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTipoDeCambio.HeaderText = "T.D.C."
        Me.dgvTipoDeCambio.MinimumWidth = 6
        Me.dgvTipoDeCambio.Name = "dgvTipoDeCambio"
        Me.dgvTipoDeCambio.ReadOnly = True
        Me.dgvTipoDeCambio.Width = 63
        '
        'dgvCantidad
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvCantidad.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.MinimumWidth = 6
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Width = 74
        '
        'dgvPrecioUnitario
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPrecioUnitario.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPrecioUnitario.HeaderText = "PrecioUnitario"
        Me.dgvPrecioUnitario.MinimumWidth = 6
        Me.dgvPrecioUnitario.Name = "dgvPrecioUnitario"
        Me.dgvPrecioUnitario.ReadOnly = True
        Me.dgvPrecioUnitario.Width = 98
        '
        'dgvPrecioUnitarioMN
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvPrecioUnitarioMN.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPrecioUnitarioMN.HeaderText = "PrecioUnitarioMN"
        Me.dgvPrecioUnitarioMN.MinimumWidth = 6
        Me.dgvPrecioUnitarioMN.Name = "dgvPrecioUnitarioMN"
        Me.dgvPrecioUnitarioMN.ReadOnly = True
        Me.dgvPrecioUnitarioMN.Width = 115
        '
        'dgvImportePedido
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvImportePedido.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvImportePedido.HeaderText = "ImportePedido"
        Me.dgvImportePedido.MinimumWidth = 6
        Me.dgvImportePedido.Name = "dgvImportePedido"
        Me.dgvImportePedido.ReadOnly = True
        '
        'dgvImportePedidoMN
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvImportePedidoMN.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvImportePedidoMN.HeaderText = "ImportePedidoMN"
        Me.dgvImportePedidoMN.MinimumWidth = 6
        Me.dgvImportePedidoMN.Name = "dgvImportePedidoMN"
        Me.dgvImportePedidoMN.ReadOnly = True
        Me.dgvImportePedidoMN.Width = 117
        '
        'dgvEstatus
        '
        Me.dgvEstatus.HeaderText = "Estatus"
        Me.dgvEstatus.MinimumWidth = 6
        Me.dgvEstatus.Name = "dgvEstatus"
        Me.dgvEstatus.ReadOnly = True
        Me.dgvEstatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEstatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvEstatus.Width = 67
        '
        'dgvProductoSP
        '
        Me.dgvProductoSP.HeaderText = "ProductoSobrePedido"
        Me.dgvProductoSP.MinimumWidth = 6
        Me.dgvProductoSP.Name = "dgvProductoSP"
        Me.dgvProductoSP.ReadOnly = True
        Me.dgvProductoSP.Width = 117
        '
        'dgvIdVentaE
        '
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.MinimumWidth = 6
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdVentaE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvIdVentaE.Width = 57
        '
        'dgvIdVentaD
        '
        Me.dgvIdVentaD.HeaderText = "IdVentaD"
        Me.dgvIdVentaD.MinimumWidth = 6
        Me.dgvIdVentaD.Name = "dgvIdVentaD"
        Me.dgvIdVentaD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdVentaD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvIdVentaD.Width = 58
        '
        'dgvModificar
        '
        Me.dgvModificar.HeaderText = "Modificar"
        Me.dgvModificar.MinimumWidth = 6
        Me.dgvModificar.Name = "dgvModificar"
        Me.dgvModificar.Width = 56
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.MinimumWidth = 6
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'ucPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbProcesoDeCaptura)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.pnlTotales)
        Me.Controls.Add(Me.pnlCaptura)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvPedidos)
        Me.Controls.Add(Me.pnlCliente)
        Me.Controls.Add(Me.pnlVendedor)
        Me.Controls.Add(Me.pnlProveedor)
        Me.Controls.Add(Me.pnlCotizacion)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "ucPedido"
        Me.Size = New System.Drawing.Size(788, 464)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotales.ResumeLayout(False)
        Me.pnlTotales.PerformLayout()
        Me.pnlCaptura.ResumeLayout(False)
        Me.pnlCaptura.PerformLayout()
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCliente.ResumeLayout(False)
        Me.pnlCliente.PerformLayout()
        Me.pnlVendedor.ResumeLayout(False)
        Me.pnlVendedor.PerformLayout()
        Me.pnlProveedor.ResumeLayout(False)
        Me.pnlProveedor.PerformLayout()
        Me.pnlCotizacion.ResumeLayout(False)
        Me.pnlCotizacion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbProcesoDeCaptura As System.Windows.Forms.TextBox
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox
    Friend WithEvents pnlTotales As System.Windows.Forms.Panel
    Friend WithEvents lblME As System.Windows.Forms.Label
    Friend WithEvents lblMN As System.Windows.Forms.Label
    Friend WithEvents tbTotalMN As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents tbTotal As System.Windows.Forms.TextBox
    Friend WithEvents pnlCaptura As System.Windows.Forms.Panel
    Friend WithEvents tbPUMN As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptura As System.Windows.Forms.Label
    Friend WithEvents tbPUME As System.Windows.Forms.TextBox
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents tbRegistros As System.Windows.Forms.TextBox
    Friend WithEvents lblArticulos As System.Windows.Forms.Label
    Friend WithEvents tbArticulos As System.Windows.Forms.TextBox
    Friend WithEvents tbCaptura As System.Windows.Forms.TextBox
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dgvPedidos As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCliente As System.Windows.Forms.Panel
    Friend WithEvents tbCliente As System.Windows.Forms.TextBox
    Friend WithEvents tbClienteNombre As System.Windows.Forms.TextBox
    Friend WithEvents btnCliente As System.Windows.Forms.Button
    Friend WithEvents pnlVendedor As System.Windows.Forms.Panel
    Friend WithEvents tbVendedor As System.Windows.Forms.TextBox
    Friend WithEvents tbVendedorNombre As System.Windows.Forms.TextBox
    Friend WithEvents btnVendedor As System.Windows.Forms.Button
    Friend WithEvents pnlProveedor As System.Windows.Forms.Panel
    Friend WithEvents tbProveedor As System.Windows.Forms.TextBox
    Friend WithEvents tbProveedorNombre As System.Windows.Forms.TextBox
    Friend WithEvents btnProveedor As System.Windows.Forms.Button
    Friend WithEvents pnlCotizacion As System.Windows.Forms.Panel
    Friend WithEvents tbHoraPedido As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbIdPedidoE As System.Windows.Forms.TextBox
    Friend WithEvents tbFechaPedido As System.Windows.Forms.TextBox
    Friend WithEvents dgvIdPedidoD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacenNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitarioMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImportePedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImportePedidoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEstatus As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvProductoSP As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvIdVentaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdVentaD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvModificar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvBorrar As System.Windows.Forms.DataGridViewButtonColumn

End Class
