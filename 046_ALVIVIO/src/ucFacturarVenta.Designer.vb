<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFacturarVenta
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblVenta = New System.Windows.Forms.Label()
        Me.tbVenta = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.tbFecha = New System.Windows.Forms.TextBox()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.lblRFC = New System.Windows.Forms.Label()
        Me.tbRFC = New System.Windows.Forms.TextBox()
        Me.lblRegimenFiscal = New System.Windows.Forms.Label()
        Me.tbRegimenFiscal = New System.Windows.Forms.TextBox()
        Me.lblCodigoPostal = New System.Windows.Forms.Label()
        Me.tbCodigoPostal = New System.Windows.Forms.TextBox()
        Me.lblUsoCFDI = New System.Windows.Forms.Label()
        Me.tbUsoCFDI = New System.Windows.Forms.TextBox()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.tbTotal = New System.Windows.Forms.TextBox()
        Me.btnFacturar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.Producto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVenta
        '
        Me.lblVenta.AutoSize = True
        Me.lblVenta.Location = New System.Drawing.Point(12, 15)
        Me.lblVenta.Text = "Venta:"
        Me.lblVenta.Name = "lblVenta"
        Me.lblVenta.TabIndex = 0
        '
        'tbVenta
        '
        Me.tbVenta.Location = New System.Drawing.Point(110, 12)
        Me.tbVenta.Size = New System.Drawing.Size(100, 20)
        Me.tbVenta.Name = "tbVenta"
        Me.tbVenta.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.Location = New System.Drawing.Point(220, 11)
        Me.btnBuscar.Size = New System.Drawing.Size(90, 23)
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.TabIndex = 2
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Location = New System.Drawing.Point(330, 15)
        Me.lblFecha.Text = "Fecha:"
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.TabIndex = 3
        '
        'tbFecha
        '
        Me.tbFecha.Location = New System.Drawing.Point(380, 12)
        Me.tbFecha.Size = New System.Drawing.Size(140, 20)
        Me.tbFecha.ReadOnly = True
        Me.tbFecha.Name = "tbFecha"
        Me.tbFecha.TabIndex = 4
        '
        'lblCliente
        '
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Location = New System.Drawing.Point(12, 47)
        Me.lblCliente.Text = "Cliente:"
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.TabIndex = 5
        '
        'tbCliente
        '
        Me.tbCliente.Location = New System.Drawing.Point(110, 44)
        Me.tbCliente.Size = New System.Drawing.Size(100, 20)
        Me.tbCliente.ReadOnly = True
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.TabIndex = 6
        '
        'tbNombre
        '
        Me.tbNombre.Location = New System.Drawing.Point(220, 44)
        Me.tbNombre.Size = New System.Drawing.Size(300, 20)
        Me.tbNombre.ReadOnly = True
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.TabIndex = 7
        '
        'lblRFC
        '
        Me.lblRFC.AutoSize = True
        Me.lblRFC.Location = New System.Drawing.Point(12, 73)
        Me.lblRFC.Text = "RFC:"
        Me.lblRFC.Name = "lblRFC"
        Me.lblRFC.TabIndex = 8
        '
        'tbRFC
        '
        Me.tbRFC.Location = New System.Drawing.Point(110, 70)
        Me.tbRFC.Size = New System.Drawing.Size(130, 20)
        Me.tbRFC.ReadOnly = True
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.TabIndex = 9
        '
        'lblRegimenFiscal
        '
        Me.lblRegimenFiscal.AutoSize = True
        Me.lblRegimenFiscal.Location = New System.Drawing.Point(250, 73)
        Me.lblRegimenFiscal.Text = "Régimen fiscal:"
        Me.lblRegimenFiscal.Name = "lblRegimenFiscal"
        Me.lblRegimenFiscal.TabIndex = 10
        '
        'tbRegimenFiscal
        '
        Me.tbRegimenFiscal.Location = New System.Drawing.Point(350, 70)
        Me.tbRegimenFiscal.Size = New System.Drawing.Size(60, 20)
        Me.tbRegimenFiscal.ReadOnly = True
        Me.tbRegimenFiscal.Name = "tbRegimenFiscal"
        Me.tbRegimenFiscal.TabIndex = 11
        '
        'lblCodigoPostal
        '
        Me.lblCodigoPostal.AutoSize = True
        Me.lblCodigoPostal.Location = New System.Drawing.Point(420, 73)
        Me.lblCodigoPostal.Text = "C.P.:"
        Me.lblCodigoPostal.Name = "lblCodigoPostal"
        Me.lblCodigoPostal.TabIndex = 12
        '
        'tbCodigoPostal
        '
        Me.tbCodigoPostal.Location = New System.Drawing.Point(460, 70)
        Me.tbCodigoPostal.Size = New System.Drawing.Size(60, 20)
        Me.tbCodigoPostal.ReadOnly = True
        Me.tbCodigoPostal.Name = "tbCodigoPostal"
        Me.tbCodigoPostal.TabIndex = 13
        '
        'lblUsoCFDI
        '
        Me.lblUsoCFDI.AutoSize = True
        Me.lblUsoCFDI.Location = New System.Drawing.Point(12, 99)
        Me.lblUsoCFDI.Text = "Uso CFDI:"
        Me.lblUsoCFDI.Name = "lblUsoCFDI"
        Me.lblUsoCFDI.TabIndex = 14
        '
        'tbUsoCFDI
        '
        Me.tbUsoCFDI.Location = New System.Drawing.Point(110, 96)
        Me.tbUsoCFDI.Size = New System.Drawing.Size(60, 20)
        Me.tbUsoCFDI.ReadOnly = True
        Me.tbUsoCFDI.Name = "tbUsoCFDI"
        Me.tbUsoCFDI.TabIndex = 15
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.ReadOnly = True
        Me.dgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Producto, Me.Descripcion, Me.Cantidad, Me.Precio, Me.Importe})
        Me.dgvProductos.Location = New System.Drawing.Point(12, 126)
        Me.dgvProductos.Size = New System.Drawing.Size(776, 300)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.TabIndex = 16
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(560, 441)
        Me.lblTotal.Text = "Total:"
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.TabIndex = 17
        '
        'tbTotal
        '
        Me.tbTotal.Location = New System.Drawing.Point(610, 438)
        Me.tbTotal.Size = New System.Drawing.Size(178, 20)
        Me.tbTotal.ReadOnly = True
        Me.tbTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotal.Name = "tbTotal"
        Me.tbTotal.TabIndex = 18
        '
        'btnFacturar
        '
        Me.btnFacturar.Location = New System.Drawing.Point(600, 466)
        Me.btnFacturar.Size = New System.Drawing.Size(90, 23)
        Me.btnFacturar.Text = "Facturar"
        Me.btnFacturar.UseVisualStyleBackColor = True
        Me.btnFacturar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFacturar.Name = "btnFacturar"
        Me.btnFacturar.TabIndex = 19
        '
        'btnSalir
        '
        Me.btnSalir.Location = New System.Drawing.Point(698, 466)
        Me.btnSalir.Size = New System.Drawing.Size(90, 23)
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.UseVisualStyleBackColor = True
        Me.btnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.TabIndex = 20
        '
        'Producto
        '
        Me.Producto.HeaderText = "Producto"
        Me.Producto.Name = "Producto"
        Me.Producto.ReadOnly = True
        Me.Producto.Width = 90
        '
        'Descripcion
        '
        Me.Descripcion.HeaderText = "Descripción"
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 300
        '
        'Cantidad
        '
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Width = 80
        '
        'Precio
        '
        Me.Precio.HeaderText = "Precio"
        Me.Precio.Name = "Precio"
        Me.Precio.ReadOnly = True
        Me.Precio.Width = 90
        '
        'Importe
        '
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        Me.Importe.Width = 100
        '
        'ucFacturarVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblVenta)
        Me.Controls.Add(Me.tbVenta)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.tbFecha)
        Me.Controls.Add(Me.lblCliente)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.tbNombre)
        Me.Controls.Add(Me.lblRFC)
        Me.Controls.Add(Me.tbRFC)
        Me.Controls.Add(Me.lblRegimenFiscal)
        Me.Controls.Add(Me.tbRegimenFiscal)
        Me.Controls.Add(Me.lblCodigoPostal)
        Me.Controls.Add(Me.tbCodigoPostal)
        Me.Controls.Add(Me.lblUsoCFDI)
        Me.Controls.Add(Me.tbUsoCFDI)
        Me.Controls.Add(Me.dgvProductos)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.tbTotal)
        Me.Controls.Add(Me.btnFacturar)
        Me.Controls.Add(Me.btnSalir)
        Me.Name = "ucFacturarVenta"
        Me.Size = New System.Drawing.Size(800, 500)
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblVenta As System.Windows.Forms.Label
    Friend WithEvents tbVenta As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents tbFecha As System.Windows.Forms.TextBox
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents tbCliente As System.Windows.Forms.TextBox
    Friend WithEvents tbNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblRFC As System.Windows.Forms.Label
    Friend WithEvents tbRFC As System.Windows.Forms.TextBox
    Friend WithEvents lblRegimenFiscal As System.Windows.Forms.Label
    Friend WithEvents tbRegimenFiscal As System.Windows.Forms.TextBox
    Friend WithEvents lblCodigoPostal As System.Windows.Forms.Label
    Friend WithEvents tbCodigoPostal As System.Windows.Forms.TextBox
    Friend WithEvents lblUsoCFDI As System.Windows.Forms.Label
    Friend WithEvents tbUsoCFDI As System.Windows.Forms.TextBox
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents tbTotal As System.Windows.Forms.TextBox
    Friend WithEvents btnFacturar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents Producto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
