<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSeleccionarProducto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSeleccionarProducto))
        Dim dgvCantidadCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvPrecioFinalCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvPrecioFinalMNCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvImporteVentaCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvImporteVentaMNCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbIdVentaD = New System.Windows.Forms.TextBox()
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdVentaD = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioFinalMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteVentaMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdPedidoE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdPedidoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblIdVentaE = New System.Windows.Forms.Label()
        Me.tbIdVentaE = New System.Windows.Forms.TextBox()
        Me.tbFechaDeVenta = New System.Windows.Forms.TextBox()
        Me.lblFechaDeVenta = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.tbAnticipo = New System.Windows.Forms.TextBox()
        Me.lblAnticipo = New System.Windows.Forms.Label()
        Me.tbImporteVenta = New System.Windows.Forms.TextBox()
        Me.lblImporteVenta = New System.Windows.Forms.Label()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProductos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvProductos.ColumnHeadersHeight = 29
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdVentaE, Me.dgvIdVentaD, Me.dgvProducto, Me.dgvDescripcion, Me.dgvCantidad, Me.dgvPrecioFinal, Me.dgvPrecioFinalMN, Me.dgvImporteVenta, Me.dgvImporteVentaMN, Me.dgvIdPedidoE, Me.dgvIdPedidoD, Me.dgvIdCompraE, Me.dgvIdCompraD})
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(3, 96)
        Me.dgvProductos.MultiSelect = False
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.RowHeadersWidth = 51
        Me.dgvProductos.Size = New System.Drawing.Size(794, 354)
        Me.dgvProductos.TabIndex = 17
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(721, 456)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 73)
        Me.btnAceptar.TabIndex = 79
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbIdVentaD
        '
        Me.tbIdVentaD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdVentaD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdVentaD.Location = New System.Drawing.Point(695, 456)
        Me.tbIdVentaD.Name = "tbIdVentaD"
        Me.tbIdVentaD.ReadOnly = True
        Me.tbIdVentaD.Size = New System.Drawing.Size(20, 20)
        Me.tbIdVentaD.TabIndex = 80
        Me.tbIdVentaD.TabStop = False
        Me.tbIdVentaD.Text = "0"
        Me.tbIdVentaD.Visible = False
        '
        'dgvIdVentaE
        '
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        Me.dgvIdVentaE.Visible = False
        Me.dgvIdVentaE.Width = 76
        '
        'dgvIdVentaD
        '
        Me.dgvIdVentaD.HeaderText = "IdVentaD"
        Me.dgvIdVentaD.MinimumWidth = 6
        Me.dgvIdVentaD.Name = "dgvIdVentaD"
        Me.dgvIdVentaD.ReadOnly = True
        Me.dgvIdVentaD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdVentaD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdVentaD.Width = 77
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
        dgvCantidadCellStyle2.NullValue = "0"
        Me.dgvCantidad.DefaultCellStyle = dgvCantidadCellStyle2
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Width = 74
        '
        'dgvPrecioFinal
        '
        dgvPrecioFinalCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dgvPrecioFinalCellStyle1.NullValue = "0"
        Me.dgvPrecioFinal.DefaultCellStyle = dgvPrecioFinalCellStyle1
        Me.dgvPrecioFinal.HeaderText = "PrecioFinal"
        Me.dgvPrecioFinal.Name = "dgvPrecioFinal"
        Me.dgvPrecioFinal.ReadOnly = True
        Me.dgvPrecioFinal.Width = 84
        '
        'dgvPrecioFinalMN
        '
        dgvPrecioFinalMNCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dgvPrecioFinalMNCellStyle1.NullValue = "0"
        Me.dgvPrecioFinalMN.DefaultCellStyle = dgvPrecioFinalMNCellStyle1
        Me.dgvPrecioFinalMN.HeaderText = "PrecioFinalMN"
        Me.dgvPrecioFinalMN.Name = "dgvPrecioFinalMN"
        Me.dgvPrecioFinalMN.ReadOnly = True
        Me.dgvPrecioFinalMN.Width = 101
        '
        'dgvImporteVenta
        '
        dgvImporteVentaCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dgvImporteVentaCellStyle1.NullValue = "0"
        Me.dgvImporteVenta.DefaultCellStyle = dgvImporteVentaCellStyle1
        Me.dgvImporteVenta.HeaderText = "ImporteVenta"
        Me.dgvImporteVenta.Name = "dgvImporteVenta"
        Me.dgvImporteVenta.ReadOnly = True
        Me.dgvImporteVenta.Width = 95
        '
        'dgvImporteVentaMN
        '
        dgvImporteVentaMNCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dgvImporteVentaMNCellStyle1.NullValue = "0"
        Me.dgvImporteVentaMN.DefaultCellStyle = dgvImporteVentaMNCellStyle1
        Me.dgvImporteVentaMN.HeaderText = "ImporteVentaMN"
        Me.dgvImporteVentaMN.Name = "dgvImporteVentaMN"
        Me.dgvImporteVentaMN.ReadOnly = True
        Me.dgvImporteVentaMN.Width = 112
        '
        'dgvIdPedidoE
        '
        Me.dgvIdPedidoE.HeaderText = "IdPedidoE"
        Me.dgvIdPedidoE.Name = "dgvIdPedidoE"
        Me.dgvIdPedidoE.ReadOnly = True
        Me.dgvIdPedidoE.Width = 81
        '
        'dgvIdPedidoD
        '
        Me.dgvIdPedidoD.HeaderText = "IdPedidoD"
        Me.dgvIdPedidoD.Name = "dgvIdPedidoD"
        Me.dgvIdPedidoD.ReadOnly = True
        Me.dgvIdPedidoD.Width = 82
        '
        'dgvIdCompraE
        '
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Visible = False
        Me.dgvIdCompraE.Width = 84
        '
        'dgvIdCompraD
        '
        Me.dgvIdCompraD.HeaderText = "IdCompraD"
        Me.dgvIdCompraD.Name = "dgvIdCompraD"
        Me.dgvIdCompraD.ReadOnly = True
        Me.dgvIdCompraD.Visible = False
        Me.dgvIdCompraD.Width = 85
        '
        'lblIdVentaE
        '
        Me.lblIdVentaE.AutoSize = True
        Me.lblIdVentaE.Location = New System.Drawing.Point(3, 11)
        Me.lblIdVentaE.Name = "lblIdVentaE"
        Me.lblIdVentaE.Size = New System.Drawing.Size(51, 13)
        Me.lblIdVentaE.TabIndex = 81
        Me.lblIdVentaE.Text = "IdVentaE"
        '
        'tbIdVentaE
        '
        Me.tbIdVentaE.Location = New System.Drawing.Point(66, 8)
        Me.tbIdVentaE.Name = "tbIdVentaE"
        Me.tbIdVentaE.ReadOnly = True
        Me.tbIdVentaE.Size = New System.Drawing.Size(100, 20)
        Me.tbIdVentaE.TabIndex = 82
        Me.tbIdVentaE.TabStop = False
        '
        'tbFechaDeVenta
        '
        Me.tbFechaDeVenta.Location = New System.Drawing.Point(66, 31)
        Me.tbFechaDeVenta.Name = "tbFechaDeVenta"
        Me.tbFechaDeVenta.ReadOnly = True
        Me.tbFechaDeVenta.Size = New System.Drawing.Size(100, 20)
        Me.tbFechaDeVenta.TabIndex = 84
        Me.tbFechaDeVenta.TabStop = False
        '
        'lblFechaDeVenta
        '
        Me.lblFechaDeVenta.AutoSize = True
        Me.lblFechaDeVenta.Location = New System.Drawing.Point(3, 34)
        Me.lblFechaDeVenta.Name = "lblFechaDeVenta"
        Me.lblFechaDeVenta.Size = New System.Drawing.Size(37, 13)
        Me.lblFechaDeVenta.TabIndex = 83
        Me.lblFechaDeVenta.Text = "Fecha"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(66, 57)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 86
        Me.TextBox1.TabStop = False
        '
        'lblCliente
        '
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Location = New System.Drawing.Point(3, 60)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(39, 13)
        Me.lblCliente.TabIndex = 85
        Me.lblCliente.Text = "Cliente"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(172, 57)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(625, 20)
        Me.TextBox2.TabIndex = 87
        Me.TextBox2.TabStop = False
        '
        'tbAnticipo
        '
        Me.tbAnticipo.Location = New System.Drawing.Point(465, 8)
        Me.tbAnticipo.Name = "tbAnticipo"
        Me.tbAnticipo.ReadOnly = True
        Me.tbAnticipo.Size = New System.Drawing.Size(100, 20)
        Me.tbAnticipo.TabIndex = 89
        Me.tbAnticipo.TabStop = False
        Me.tbAnticipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAnticipo
        '
        Me.lblAnticipo.AutoSize = True
        Me.lblAnticipo.Location = New System.Drawing.Point(402, 11)
        Me.lblAnticipo.Name = "lblAnticipo"
        Me.lblAnticipo.Size = New System.Drawing.Size(45, 13)
        Me.lblAnticipo.TabIndex = 88
        Me.lblAnticipo.Text = "Anticipo"
        '
        'tbImporteVenta
        '
        Me.tbImporteVenta.Location = New System.Drawing.Point(465, 34)
        Me.tbImporteVenta.Name = "tbImporteVenta"
        Me.tbImporteVenta.ReadOnly = True
        Me.tbImporteVenta.Size = New System.Drawing.Size(100, 20)
        Me.tbImporteVenta.TabIndex = 91
        Me.tbImporteVenta.TabStop = False
        Me.tbImporteVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImporteVenta
        '
        Me.lblImporteVenta.AutoSize = True
        Me.lblImporteVenta.Location = New System.Drawing.Point(402, 37)
        Me.lblImporteVenta.Name = "lblImporteVenta"
        Me.lblImporteVenta.Size = New System.Drawing.Size(31, 13)
        Me.lblImporteVenta.TabIndex = 90
        Me.lblImporteVenta.Text = "Total"
        '
        'ucSeleccionarProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbImporteVenta)
        Me.Controls.Add(Me.lblImporteVenta)
        Me.Controls.Add(Me.tbAnticipo)
        Me.Controls.Add(Me.lblAnticipo)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblCliente)
        Me.Controls.Add(Me.tbFechaDeVenta)
        Me.Controls.Add(Me.lblFechaDeVenta)
        Me.Controls.Add(Me.tbIdVentaE)
        Me.Controls.Add(Me.lblIdVentaE)
        Me.Controls.Add(Me.tbIdVentaD)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvProductos)
        Me.Name = "ucSeleccionarProducto"
        Me.Size = New System.Drawing.Size(800, 532)
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbIdVentaD As System.Windows.Forms.TextBox
    Friend WithEvents dgvIdVentaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdVentaD As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinalMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteVentaMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdPedidoE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdPedidoD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblIdVentaE As Label
    Friend WithEvents tbIdVentaE As TextBox
    Friend WithEvents tbFechaDeVenta As TextBox
    Friend WithEvents lblFechaDeVenta As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents lblCliente As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents tbAnticipo As TextBox
    Friend WithEvents lblAnticipo As Label
    Friend WithEvents tbImporteVenta As TextBox
    Friend WithEvents lblImporteVenta As Label
End Class
