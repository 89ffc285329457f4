<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaVenta
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaVenta))
        Me.lblODC = New System.Windows.Forms.Label()
        Me.tbODC = New System.Windows.Forms.TextBox()
        Me.pnlCliente = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbFacturaFecha = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbSFactura = New System.Windows.Forms.TextBox()
        Me.tbNFactura = New System.Windows.Forms.TextBox()
        Me.btnVoC = New System.Windows.Forms.Button()
        Me.tbClienteNombre = New System.Windows.Forms.TextBox()
        Me.tbVendedorNombre = New System.Windows.Forms.TextBox()
        Me.pnlCotizacion = New System.Windows.Forms.Panel()
        Me.btnVendedor = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnCotizacion = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbFecha = New System.Windows.Forms.TextBox()
        Me.tbHora = New System.Windows.Forms.TextBox()
        Me.dgvArticulos = New System.Windows.Forms.DataGridView()
        Me.dgvDIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDIdVentad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDProducto = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvDDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDCantidadDevuelta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDPrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDPrecioUnitarioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDImporteDeVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDImporteVentaMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvListaDePrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnMetodoDePago = New System.Windows.Forms.Button()
        Me.btnFormaDePago = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbValorVentaMN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbValorVenta = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlACOVFH = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbOperacion = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbCaja = New System.Windows.Forms.TextBox()
        Me.tbIdVentaE = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.pnlCliente.SuspendLayout()
        Me.pnlCotizacion.SuspendLayout()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlACOVFH.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblODC
        '
        Me.lblODC.AutoSize = True
        Me.lblODC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblODC.Location = New System.Drawing.Point(253, 5)
        Me.lblODC.Name = "lblODC"
        Me.lblODC.Size = New System.Drawing.Size(105, 15)
        Me.lblODC.TabIndex = 2
        Me.lblODC.Text = "Orden de Compra"
        '
        'tbODC
        '
        Me.tbODC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbODC.Location = New System.Drawing.Point(361, 2)
        Me.tbODC.Name = "tbODC"
        Me.tbODC.ReadOnly = True
        Me.tbODC.Size = New System.Drawing.Size(132, 21)
        Me.tbODC.TabIndex = 3
        Me.tbODC.TabStop = False
        '
        'pnlCliente
        '
        Me.pnlCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCliente.Controls.Add(Me.Label3)
        Me.pnlCliente.Controls.Add(Me.tbFacturaFecha)
        Me.pnlCliente.Controls.Add(Me.Label14)
        Me.pnlCliente.Controls.Add(Me.tbSFactura)
        Me.pnlCliente.Controls.Add(Me.tbNFactura)
        Me.pnlCliente.Controls.Add(Me.btnVoC)
        Me.pnlCliente.Location = New System.Drawing.Point(3, 114)
        Me.pnlCliente.Name = "pnlCliente"
        Me.pnlCliente.Size = New System.Drawing.Size(769, 32)
        Me.pnlCliente.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(389, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Fecha"
        '
        'tbFacturaFecha
        '
        Me.tbFacturaFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbFacturaFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFacturaFecha.Location = New System.Drawing.Point(433, 5)
        Me.tbFacturaFecha.Name = "tbFacturaFecha"
        Me.tbFacturaFecha.ReadOnly = True
        Me.tbFacturaFecha.Size = New System.Drawing.Size(102, 21)
        Me.tbFacturaFecha.TabIndex = 5
        Me.tbFacturaFecha.TabStop = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(155, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 15)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Factura"
        '
        'tbSFactura
        '
        Me.tbSFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSFactura.Location = New System.Drawing.Point(206, 5)
        Me.tbSFactura.Name = "tbSFactura"
        Me.tbSFactura.ReadOnly = True
        Me.tbSFactura.Size = New System.Drawing.Size(83, 21)
        Me.tbSFactura.TabIndex = 2
        Me.tbSFactura.TabStop = False
        '
        'tbNFactura
        '
        Me.tbNFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbNFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNFactura.Location = New System.Drawing.Point(291, 5)
        Me.tbNFactura.Name = "tbNFactura"
        Me.tbNFactura.ReadOnly = True
        Me.tbNFactura.Size = New System.Drawing.Size(95, 21)
        Me.tbNFactura.TabIndex = 3
        Me.tbNFactura.TabStop = False
        '
        'btnVoC
        '
        Me.btnVoC.BackColor = System.Drawing.Color.LimeGreen
        Me.btnVoC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoC.Location = New System.Drawing.Point(2, 1)
        Me.btnVoC.Name = "btnVoC"
        Me.btnVoC.Size = New System.Drawing.Size(151, 28)
        Me.btnVoC.TabIndex = 0
        Me.btnVoC.Text = "VIGENTE"
        Me.btnVoC.UseVisualStyleBackColor = False
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClienteNombre.Location = New System.Drawing.Point(155, 53)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.ReadOnly = True
        Me.tbClienteNombre.Size = New System.Drawing.Size(610, 21)
        Me.tbClienteNombre.TabIndex = 13
        Me.tbClienteNombre.TabStop = False
        '
        'tbVendedorNombre
        '
        Me.tbVendedorNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVendedorNombre.Location = New System.Drawing.Point(155, 28)
        Me.tbVendedorNombre.Name = "tbVendedorNombre"
        Me.tbVendedorNombre.ReadOnly = True
        Me.tbVendedorNombre.Size = New System.Drawing.Size(610, 21)
        Me.tbVendedorNombre.TabIndex = 10
        Me.tbVendedorNombre.TabStop = False
        '
        'pnlCotizacion
        '
        Me.pnlCotizacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCotizacion.Controls.Add(Me.btnVendedor)
        Me.pnlCotizacion.Controls.Add(Me.Label15)
        Me.pnlCotizacion.Controls.Add(Me.btnCotizacion)
        Me.pnlCotizacion.Controls.Add(Me.Label13)
        Me.pnlCotizacion.Controls.Add(Me.tbTipoCambio)
        Me.pnlCotizacion.Controls.Add(Me.Label12)
        Me.pnlCotizacion.Controls.Add(Me.tbMoneda)
        Me.pnlCotizacion.Controls.Add(Me.btnCliente)
        Me.pnlCotizacion.Controls.Add(Me.lblODC)
        Me.pnlCotizacion.Controls.Add(Me.Label1)
        Me.pnlCotizacion.Controls.Add(Me.Label2)
        Me.pnlCotizacion.Controls.Add(Me.tbODC)
        Me.pnlCotizacion.Controls.Add(Me.tbClienteNombre)
        Me.pnlCotizacion.Controls.Add(Me.tbVendedorNombre)
        Me.pnlCotizacion.Location = New System.Drawing.Point(3, 31)
        Me.pnlCotizacion.Name = "pnlCotizacion"
        Me.pnlCotizacion.Size = New System.Drawing.Size(769, 80)
        Me.pnlCotizacion.TabIndex = 1
        '
        'btnVendedor
        '
        Me.btnVendedor.BackColor = System.Drawing.Color.Orange
        Me.btnVendedor.Location = New System.Drawing.Point(70, 26)
        Me.btnVendedor.Name = "btnVendedor"
        Me.btnVendedor.Size = New System.Drawing.Size(83, 25)
        Me.btnVendedor.TabIndex = 15
        Me.btnVendedor.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 15)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Cliente"
        '
        'btnCotizacion
        '
        Me.btnCotizacion.BackColor = System.Drawing.Color.Orange
        Me.btnCotizacion.Location = New System.Drawing.Point(70, 1)
        Me.btnCotizacion.Name = "btnCotizacion"
        Me.btnCotizacion.Size = New System.Drawing.Size(83, 25)
        Me.btnCotizacion.TabIndex = 1
        Me.btnCotizacion.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(652, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 15)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "T.C."
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(683, 2)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(82, 21)
        Me.tbTipoCambio.TabIndex = 7
        Me.tbTipoCambio.TabStop = False
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(549, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 15)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Moneda"
        '
        'tbMoneda
        '
        Me.tbMoneda.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMoneda.Location = New System.Drawing.Point(605, 2)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(44, 21)
        Me.tbMoneda.TabIndex = 5
        Me.tbMoneda.TabStop = False
        '
        'btnCliente
        '
        Me.btnCliente.BackColor = System.Drawing.Color.Orange
        Me.btnCliente.Location = New System.Drawing.Point(70, 51)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(83, 25)
        Me.btnCliente.TabIndex = 11
        Me.btnCliente.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cotización"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Vendedor"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(596, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Fecha"
        '
        'tbFecha
        '
        Me.tbFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFecha.Location = New System.Drawing.Point(640, 2)
        Me.tbFecha.Name = "tbFecha"
        Me.tbFecha.ReadOnly = True
        Me.tbFecha.Size = New System.Drawing.Size(70, 21)
        Me.tbFecha.TabIndex = 9
        Me.tbFecha.TabStop = False
        '
        'tbHora
        '
        Me.tbHora.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbHora.Location = New System.Drawing.Point(711, 2)
        Me.tbHora.Name = "tbHora"
        Me.tbHora.ReadOnly = True
        Me.tbHora.Size = New System.Drawing.Size(56, 21)
        Me.tbHora.TabIndex = 10
        Me.tbHora.TabStop = False
        '
        'dgvArticulos
        '
        Me.dgvArticulos.AllowUserToAddRows = False
        Me.dgvArticulos.AllowUserToDeleteRows = False
        Me.dgvArticulos.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvArticulos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvArticulos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArticulos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvArticulos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvDIdVentaE, Me.dgvDIdVentad, Me.dgvDClaveProdServ, Me.dgvDProducto, Me.dgvDDescripcion, Me.dgvDCantidad, Me.dgvDCantidadDevuelta, Me.dgvDMoneda, Me.dgvDPrecioUnitario, Me.dgvDPrecioUnitarioMN, Me.dgvDImporteDeVenta, Me.dgvDImporteVentaMN, Me.dgvListaDePrecio, Me.dgvIdCompraE, Me.dgvIdCompraD})
        Me.dgvArticulos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvArticulos.Location = New System.Drawing.Point(3, 150)
        Me.dgvArticulos.Name = "dgvArticulos"
        Me.dgvArticulos.ReadOnly = True
        Me.dgvArticulos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvArticulos.Size = New System.Drawing.Size(769, 255)
        Me.dgvArticulos.TabIndex = 3
        '
        'dgvDIdVentaE
        '
        Me.dgvDIdVentaE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvDIdVentaE.HeaderText = "IdVentaE"
        Me.dgvDIdVentaE.Name = "dgvDIdVentaE"
        Me.dgvDIdVentaE.ReadOnly = True
        Me.dgvDIdVentaE.Visible = False
        '
        'dgvDIdVentad
        '
        Me.dgvDIdVentad.HeaderText = "IdVentaD"
        Me.dgvDIdVentad.Name = "dgvDIdVentad"
        Me.dgvDIdVentad.ReadOnly = True
        '
        'dgvDClaveProdServ
        '
        Me.dgvDClaveProdServ.HeaderText = "ClaveProdServ"
        Me.dgvDClaveProdServ.Name = "dgvDClaveProdServ"
        Me.dgvDClaveProdServ.ReadOnly = True
        '
        'dgvDProducto
        '
        Me.dgvDProducto.HeaderText = "Producto"
        Me.dgvDProducto.Name = "dgvDProducto"
        Me.dgvDProducto.ReadOnly = True
        '
        'dgvDDescripcion
        '
        Me.dgvDDescripcion.HeaderText = "Descripcion"
        Me.dgvDDescripcion.Name = "dgvDDescripcion"
        Me.dgvDDescripcion.ReadOnly = True
        Me.dgvDDescripcion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDDescripcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvDCantidad
        '
        Me.dgvDCantidad.HeaderText = "Cantidad"
        Me.dgvDCantidad.Name = "dgvDCantidad"
        Me.dgvDCantidad.ReadOnly = True
        Me.dgvDCantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDCantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvDCantidadDevuelta
        '
        Me.dgvDCantidadDevuelta.HeaderText = "Cantidad devuelta"
        Me.dgvDCantidadDevuelta.Name = "dgvDCantidadDevuelta"
        Me.dgvDCantidadDevuelta.ReadOnly = True
        '
        'dgvDMoneda
        '
        Me.dgvDMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvDMoneda.HeaderText = "Moneda"
        Me.dgvDMoneda.Name = "dgvDMoneda"
        Me.dgvDMoneda.ReadOnly = True
        Me.dgvDMoneda.Visible = False
        '
        'dgvDPrecioUnitario
        '
        Me.dgvDPrecioUnitario.HeaderText = "Precio"
        Me.dgvDPrecioUnitario.Name = "dgvDPrecioUnitario"
        Me.dgvDPrecioUnitario.ReadOnly = True
        '
        'dgvDPrecioUnitarioMN
        '
        Me.dgvDPrecioUnitarioMN.HeaderText = "PrecioMN"
        Me.dgvDPrecioUnitarioMN.Name = "dgvDPrecioUnitarioMN"
        Me.dgvDPrecioUnitarioMN.ReadOnly = True
        '
        'dgvDImporteDeVenta
        '
        Me.dgvDImporteDeVenta.HeaderText = "ImporteVenta"
        Me.dgvDImporteDeVenta.Name = "dgvDImporteDeVenta"
        Me.dgvDImporteDeVenta.ReadOnly = True
        '
        'dgvDImporteVentaMN
        '
        Me.dgvDImporteVentaMN.HeaderText = "ImporteVentaMN"
        Me.dgvDImporteVentaMN.Name = "dgvDImporteVentaMN"
        Me.dgvDImporteVentaMN.ReadOnly = True
        '
        'dgvListaDePrecio
        '
        Me.dgvListaDePrecio.HeaderText = "L.D.P."
        Me.dgvListaDePrecio.Name = "dgvListaDePrecio"
        Me.dgvListaDePrecio.ReadOnly = True
        '
        'dgvIdCompraE
        '
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdCompraE.Visible = False
        '
        'dgvIdCompraD
        '
        Me.dgvIdCompraD.HeaderText = "IdCompraD"
        Me.dgvIdCompraD.Name = "dgvIdCompraD"
        Me.dgvIdCompraD.ReadOnly = True
        Me.dgvIdCompraD.Visible = False
        '
        'btnMetodoDePago
        '
        Me.btnMetodoDePago.BackColor = System.Drawing.Color.Orange
        Me.btnMetodoDePago.Location = New System.Drawing.Point(1, 1)
        Me.btnMetodoDePago.Name = "btnMetodoDePago"
        Me.btnMetodoDePago.Size = New System.Drawing.Size(65, 28)
        Me.btnMetodoDePago.TabIndex = 0
        Me.btnMetodoDePago.Text = "M. de P."
        Me.btnMetodoDePago.UseVisualStyleBackColor = False
        '
        'btnFormaDePago
        '
        Me.btnFormaDePago.BackColor = System.Drawing.Color.Orange
        Me.btnFormaDePago.Location = New System.Drawing.Point(66, 1)
        Me.btnFormaDePago.Name = "btnFormaDePago"
        Me.btnFormaDePago.Size = New System.Drawing.Size(65, 28)
        Me.btnFormaDePago.TabIndex = 1
        Me.btnFormaDePago.Text = "F. de P."
        Me.btnFormaDePago.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.tbValorVentaMN)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.btnFormaDePago)
        Me.Panel1.Controls.Add(Me.btnMetodoDePago)
        Me.Panel1.Controls.Add(Me.tbValorVenta)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 411)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(769, 32)
        Me.Panel1.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(593, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 15)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "M.N."
        '
        'tbValorVentaMN
        '
        Me.tbValorVentaMN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbValorVentaMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbValorVentaMN.Location = New System.Drawing.Point(633, 5)
        Me.tbValorVentaMN.Name = "tbValorVentaMN"
        Me.tbValorVentaMN.ReadOnly = True
        Me.tbValorVentaMN.Size = New System.Drawing.Size(130, 21)
        Me.tbValorVentaMN.TabIndex = 6
        Me.tbValorVentaMN.TabStop = False
        Me.tbValorVentaMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(421, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 15)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "M.E."
        '
        'tbValorVenta
        '
        Me.tbValorVenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbValorVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbValorVenta.Location = New System.Drawing.Point(460, 5)
        Me.tbValorVenta.Name = "tbValorVenta"
        Me.tbValorVenta.ReadOnly = True
        Me.tbValorVenta.Size = New System.Drawing.Size(130, 21)
        Me.tbValorVenta.TabIndex = 4
        Me.tbValorVenta.TabStop = False
        Me.tbValorVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(293, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 15)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Valor de la venta"
        '
        'pnlACOVFH
        '
        Me.pnlACOVFH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlACOVFH.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlACOVFH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlACOVFH.Controls.Add(Me.Label8)
        Me.pnlACOVFH.Controls.Add(Me.tbOperacion)
        Me.pnlACOVFH.Controls.Add(Me.Label7)
        Me.pnlACOVFH.Controls.Add(Me.tbHora)
        Me.pnlACOVFH.Controls.Add(Me.tbCaja)
        Me.pnlACOVFH.Controls.Add(Me.tbIdVentaE)
        Me.pnlACOVFH.Controls.Add(Me.Label6)
        Me.pnlACOVFH.Controls.Add(Me.Label4)
        Me.pnlACOVFH.Controls.Add(Me.tbFecha)
        Me.pnlACOVFH.Controls.Add(Me.Label5)
        Me.pnlACOVFH.Controls.Add(Me.tbAlmacen)
        Me.pnlACOVFH.Location = New System.Drawing.Point(3, 1)
        Me.pnlACOVFH.Name = "pnlACOVFH"
        Me.pnlACOVFH.Size = New System.Drawing.Size(769, 27)
        Me.pnlACOVFH.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(172, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Operacion"
        '
        'tbOperacion
        '
        Me.tbOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOperacion.Location = New System.Drawing.Point(239, 2)
        Me.tbOperacion.Name = "tbOperacion"
        Me.tbOperacion.ReadOnly = True
        Me.tbOperacion.Size = New System.Drawing.Size(99, 21)
        Me.tbOperacion.TabIndex = 5
        Me.tbOperacion.TabStop = False
        Me.tbOperacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(99, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Caja"
        '
        'tbCaja
        '
        Me.tbCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCaja.Location = New System.Drawing.Point(134, 2)
        Me.tbCaja.Name = "tbCaja"
        Me.tbCaja.ReadOnly = True
        Me.tbCaja.Size = New System.Drawing.Size(35, 21)
        Me.tbCaja.TabIndex = 3
        Me.tbCaja.TabStop = False
        Me.tbCaja.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbIdVentaE
        '
        Me.tbIdVentaE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdVentaE.Location = New System.Drawing.Point(400, 2)
        Me.tbIdVentaE.Name = "tbIdVentaE"
        Me.tbIdVentaE.ReadOnly = True
        Me.tbIdVentaE.Size = New System.Drawing.Size(99, 21)
        Me.tbIdVentaE.TabIndex = 7
        Me.tbIdVentaE.TabStop = False
        Me.tbIdVentaE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(341, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 15)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "IdVentaE"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Almacen"
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacen.Location = New System.Drawing.Point(61, 2)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(35, 21)
        Me.tbAlmacen.TabIndex = 1
        Me.tbAlmacen.TabStop = False
        Me.tbAlmacen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmConsultaVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 450)
        Me.Controls.Add(Me.pnlACOVFH)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgvArticulos)
        Me.Controls.Add(Me.pnlCliente)
        Me.Controls.Add(Me.pnlCotizacion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConsultaVenta"
        Me.Text = "Consulta Venta"
        Me.pnlCliente.ResumeLayout(False)
        Me.pnlCliente.PerformLayout()
        Me.pnlCotizacion.ResumeLayout(False)
        Me.pnlCotizacion.PerformLayout()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlACOVFH.ResumeLayout(False)
        Me.pnlACOVFH.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblODC As System.Windows.Forms.Label
    Friend WithEvents tbODC As System.Windows.Forms.TextBox
    Friend WithEvents pnlCliente As System.Windows.Forms.Panel
    Friend WithEvents tbClienteNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbVendedorNombre As System.Windows.Forms.TextBox
    Friend WithEvents pnlCotizacion As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbHora As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbFecha As System.Windows.Forms.TextBox
    Friend WithEvents dgvArticulos As System.Windows.Forms.DataGridView
    Friend WithEvents btnFormaDePago As System.Windows.Forms.Button
    Friend WithEvents btnMetodoDePago As System.Windows.Forms.Button
    Friend WithEvents btnCliente As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnVoC As System.Windows.Forms.Button
    Friend WithEvents pnlACOVFH As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbIdVentaE As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbCaja As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbOperacion As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbValorVentaMN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbValorVenta As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tbTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tbSFactura As System.Windows.Forms.TextBox
    Friend WithEvents tbNFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbFacturaFecha As System.Windows.Forms.TextBox
    Friend WithEvents btnCotizacion As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnVendedor As System.Windows.Forms.Button
    Friend WithEvents dgvDIdVentaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDIdVentad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDClaveProdServ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDProducto As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvDDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDCantidadDevuelta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDPrecioUnitario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDPrecioUnitarioMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDImporteDeVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDImporteVentaMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvListaDePrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraE As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvIdCompraD As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
