<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVenta
    Inherits System.Windows.Forms.UserControl

    'UserControl invalida el método Dispose para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblObservaciones = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtVendedor = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNombreDelVendedor = New System.Windows.Forms.TextBox()
        Me.gbTotales = New System.Windows.Forms.GroupBox()
        Me.txtAportacionExcenta = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTotalAPagar = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtImpuestos = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDescuentoPorCliente = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbProductos = New System.Windows.Forms.GroupBox()
        Me.dgvCaja = New System.Windows.Forms.DataGridView()
        Me.Secuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Producto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrecioPorUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrecioPorUnidadCImpuestos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAPagarCImp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroDeSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImpuestosRetenidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImpuestosTrasladados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AportacionLibre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValorSignificativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ListaSeleccionada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValorEnPuntos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PermitirFracciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSubCliente = New System.Windows.Forms.TextBox()
        Me.txtEmpresa = New System.Windows.Forms.TextBox()
        Me.txtAlarma = New System.Windows.Forms.TextBox()
        Me.txtListaDePrecios = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbFotografiaCliente = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.txtNombreDelCliente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox6.SuspendLayout()
        Me.gbTotales.SuspendLayout()
        Me.gbProductos.SuspendLayout()
        CType(Me.dgvCaja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbFotografiaCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblObservaciones
        '
        Me.lblObservaciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblObservaciones.AutoSize = True
        Me.lblObservaciones.Font = New System.Drawing.Font("Calibri Light", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservaciones.Location = New System.Drawing.Point(236, 315)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Size = New System.Drawing.Size(222, 13)
        Me.lblObservaciones.TabIndex = 47
        Me.lblObservaciones.Text = "Observaciones (Solo para impresion en la factura)"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.AcceptsReturn = True
        Me.txtObservaciones.AcceptsTab = True
        Me.txtObservaciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservaciones.Font = New System.Drawing.Font("Calibri Light", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(182, 337)
        Me.txtObservaciones.MaxLength = 254
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(323, 89)
        Me.txtObservaciones.TabIndex = 46
        Me.txtObservaciones.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.txtVendedor)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.txtNombreDelVendedor)
        Me.GroupBox6.Font = New System.Drawing.Font("Calibri Light", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(645, 38)
        Me.GroupBox6.TabIndex = 42
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Vendedor"
        '
        'txtVendedor
        '
        Me.txtVendedor.Location = New System.Drawing.Point(60, 14)
        Me.txtVendedor.MaxLength = 7
        Me.txtVendedor.Name = "txtVendedor"
        Me.txtVendedor.ReadOnly = True
        Me.txtVendedor.Size = New System.Drawing.Size(36, 20)
        Me.txtVendedor.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Número"
        '
        'txtNombreDelVendedor
        '
        Me.txtNombreDelVendedor.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreDelVendedor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtNombreDelVendedor.Location = New System.Drawing.Point(97, 14)
        Me.txtNombreDelVendedor.MaxLength = 60
        Me.txtNombreDelVendedor.Name = "txtNombreDelVendedor"
        Me.txtNombreDelVendedor.ReadOnly = True
        Me.txtNombreDelVendedor.Size = New System.Drawing.Size(428, 20)
        Me.txtNombreDelVendedor.TabIndex = 3
        Me.txtNombreDelVendedor.TabStop = False
        '
        'gbTotales
        '
        Me.gbTotales.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTotales.Controls.Add(Me.txtAportacionExcenta)
        Me.gbTotales.Controls.Add(Me.Label13)
        Me.gbTotales.Controls.Add(Me.txtTotalAPagar)
        Me.gbTotales.Controls.Add(Me.Label8)
        Me.gbTotales.Controls.Add(Me.txtImpuestos)
        Me.gbTotales.Controls.Add(Me.Label7)
        Me.gbTotales.Controls.Add(Me.txtDescuentoPorCliente)
        Me.gbTotales.Controls.Add(Me.Label6)
        Me.gbTotales.Controls.Add(Me.txtSubTotal)
        Me.gbTotales.Controls.Add(Me.Label5)
        Me.gbTotales.Font = New System.Drawing.Font("Calibri Light", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTotales.Location = New System.Drawing.Point(560, 311)
        Me.gbTotales.Name = "gbTotales"
        Me.gbTotales.Size = New System.Drawing.Size(182, 119)
        Me.gbTotales.TabIndex = 45
        Me.gbTotales.TabStop = False
        '
        'txtAportacionExcenta
        '
        Me.txtAportacionExcenta.BackColor = System.Drawing.SystemColors.Window
        Me.txtAportacionExcenta.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAportacionExcenta.Location = New System.Drawing.Point(68, 72)
        Me.txtAportacionExcenta.Name = "txtAportacionExcenta"
        Me.txtAportacionExcenta.ReadOnly = True
        Me.txtAportacionExcenta.Size = New System.Drawing.Size(107, 20)
        Me.txtAportacionExcenta.TabIndex = 8
        Me.txtAportacionExcenta.TabStop = False
        Me.txtAportacionExcenta.Text = "0.00"
        Me.txtAportacionExcenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Apo. Exc."
        '
        'txtTotalAPagar
        '
        Me.txtTotalAPagar.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalAPagar.Font = New System.Drawing.Font("Calibri", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAPagar.Location = New System.Drawing.Point(68, 92)
        Me.txtTotalAPagar.Name = "txtTotalAPagar"
        Me.txtTotalAPagar.ReadOnly = True
        Me.txtTotalAPagar.Size = New System.Drawing.Size(107, 24)
        Me.txtTotalAPagar.TabIndex = 10
        Me.txtTotalAPagar.TabStop = False
        Me.txtTotalAPagar.Text = "0.00"
        Me.txtTotalAPagar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 17)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Total"
        '
        'txtImpuestos
        '
        Me.txtImpuestos.BackColor = System.Drawing.SystemColors.Window
        Me.txtImpuestos.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpuestos.Location = New System.Drawing.Point(68, 53)
        Me.txtImpuestos.Name = "txtImpuestos"
        Me.txtImpuestos.ReadOnly = True
        Me.txtImpuestos.Size = New System.Drawing.Size(107, 20)
        Me.txtImpuestos.TabIndex = 6
        Me.txtImpuestos.TabStop = False
        Me.txtImpuestos.Text = "0.00"
        Me.txtImpuestos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Impuesto"
        '
        'txtDescuentoPorCliente
        '
        Me.txtDescuentoPorCliente.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescuentoPorCliente.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescuentoPorCliente.ForeColor = System.Drawing.Color.Red
        Me.txtDescuentoPorCliente.Location = New System.Drawing.Point(68, 33)
        Me.txtDescuentoPorCliente.Name = "txtDescuentoPorCliente"
        Me.txtDescuentoPorCliente.ReadOnly = True
        Me.txtDescuentoPorCliente.Size = New System.Drawing.Size(107, 20)
        Me.txtDescuentoPorCliente.TabIndex = 4
        Me.txtDescuentoPorCliente.TabStop = False
        Me.txtDescuentoPorCliente.Text = "0.00"
        Me.txtDescuentoPorCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Descuento"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubTotal.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.Location = New System.Drawing.Point(68, 14)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.ReadOnly = True
        Me.txtSubTotal.Size = New System.Drawing.Size(107, 20)
        Me.txtSubTotal.TabIndex = 2
        Me.txtSubTotal.TabStop = False
        Me.txtSubTotal.Text = "0.00"
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Sub Total"
        '
        'gbProductos
        '
        Me.gbProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbProductos.Controls.Add(Me.dgvCaja)
        Me.gbProductos.Font = New System.Drawing.Font("Calibri Light", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbProductos.Location = New System.Drawing.Point(3, 132)
        Me.gbProductos.Name = "gbProductos"
        Me.gbProductos.Size = New System.Drawing.Size(739, 180)
        Me.gbProductos.TabIndex = 44
        Me.gbProductos.TabStop = False
        Me.gbProductos.Text = "Articulos"
        '
        'dgvCaja
        '
        Me.dgvCaja.AllowUserToAddRows = False
        Me.dgvCaja.AllowUserToDeleteRows = False
        Me.dgvCaja.AllowUserToOrderColumns = True
        Me.dgvCaja.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvCaja.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCaja.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCaja.BackgroundColor = System.Drawing.Color.White
        Me.dgvCaja.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvCaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCaja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Secuencia, Me.Producto, Me.Descripcion, Me.Cantidad, Me.Unidad, Me.PrecioPorUnidad, Me.PrecioPorUnidadCImpuestos, Me.TotalAPagar, Me.TotalAPagarCImp, Me.Descuento, Me.NumeroDeSerie, Me.ImpuestosRetenidos, Me.ImpuestosTrasladados, Me.AportacionLibre, Me.ValorSignificativo, Me.ListaSeleccionada, Me.ValorEnPuntos, Me.PermitirFracciones})
        Me.dgvCaja.Location = New System.Drawing.Point(6, 14)
        Me.dgvCaja.Name = "dgvCaja"
        Me.dgvCaja.Size = New System.Drawing.Size(727, 159)
        Me.dgvCaja.TabIndex = 0
        '
        'Secuencia
        '
        Me.Secuencia.HeaderText = "Secuencia"
        Me.Secuencia.Name = "Secuencia"
        Me.Secuencia.ReadOnly = True
        Me.Secuencia.Visible = False
        '
        'Producto
        '
        Me.Producto.HeaderText = "Producto"
        Me.Producto.MaxInputLength = 50
        Me.Producto.Name = "Producto"
        Me.Producto.ReadOnly = True
        Me.Producto.Width = 150
        '
        'Descripcion
        '
        Me.Descripcion.HeaderText = "Descripcion"
        Me.Descripcion.MaxInputLength = 254
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.ToolTipText = "Descripcion o nombre del producto"
        Me.Descripcion.Width = 380
        '
        'Cantidad
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle2
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        '
        'Unidad
        '
        Me.Unidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Unidad.HeaderText = "Unidad"
        Me.Unidad.Name = "Unidad"
        Me.Unidad.ReadOnly = True
        Me.Unidad.ToolTipText = "Unidad de medida o de servicio"
        Me.Unidad.Width = 64
        '
        'PrecioPorUnidad
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.PrecioPorUnidad.DefaultCellStyle = DataGridViewCellStyle3
        Me.PrecioPorUnidad.HeaderText = "Precio por Unidad"
        Me.PrecioPorUnidad.MaxInputLength = 17
        Me.PrecioPorUnidad.Name = "PrecioPorUnidad"
        Me.PrecioPorUnidad.ReadOnly = True
        Me.PrecioPorUnidad.ToolTipText = "P. U."
        Me.PrecioPorUnidad.Visible = False
        '
        'PrecioPorUnidadCImpuestos
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "C2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.PrecioPorUnidadCImpuestos.DefaultCellStyle = DataGridViewCellStyle4
        Me.PrecioPorUnidadCImpuestos.HeaderText = "P. x U."
        Me.PrecioPorUnidadCImpuestos.Name = "PrecioPorUnidadCImpuestos"
        Me.PrecioPorUnidadCImpuestos.ReadOnly = True
        '
        'TotalAPagar
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "C2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.TotalAPagar.DefaultCellStyle = DataGridViewCellStyle5
        Me.TotalAPagar.HeaderText = "Total"
        Me.TotalAPagar.MaxInputLength = 17
        Me.TotalAPagar.Name = "TotalAPagar"
        Me.TotalAPagar.ReadOnly = True
        Me.TotalAPagar.ToolTipText = "Total"
        Me.TotalAPagar.Visible = False
        '
        'TotalAPagarCImp
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "C2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.TotalAPagarCImp.DefaultCellStyle = DataGridViewCellStyle6
        Me.TotalAPagarCImp.HeaderText = "Total"
        Me.TotalAPagarCImp.Name = "TotalAPagarCImp"
        Me.TotalAPagarCImp.ReadOnly = True
        '
        'Descuento
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "C2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.Descuento.DefaultCellStyle = DataGridViewCellStyle7
        Me.Descuento.HeaderText = "Dcto."
        Me.Descuento.MaxInputLength = 10
        Me.Descuento.Name = "Descuento"
        Me.Descuento.ReadOnly = True
        Me.Descuento.ToolTipText = "Descuento del producto"
        Me.Descuento.Width = 60
        '
        'NumeroDeSerie
        '
        Me.NumeroDeSerie.HeaderText = "Numero de Serie"
        Me.NumeroDeSerie.Name = "NumeroDeSerie"
        Me.NumeroDeSerie.ReadOnly = True
        Me.NumeroDeSerie.Visible = False
        '
        'ImpuestosRetenidos
        '
        Me.ImpuestosRetenidos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.ImpuestosRetenidos.DefaultCellStyle = DataGridViewCellStyle8
        Me.ImpuestosRetenidos.HeaderText = "Imp. Ret."
        Me.ImpuestosRetenidos.Name = "ImpuestosRetenidos"
        Me.ImpuestosRetenidos.ReadOnly = True
        Me.ImpuestosRetenidos.Visible = False
        '
        'ImpuestosTrasladados
        '
        Me.ImpuestosTrasladados.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "C2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.ImpuestosTrasladados.DefaultCellStyle = DataGridViewCellStyle9
        Me.ImpuestosTrasladados.HeaderText = "Imp. Tra."
        Me.ImpuestosTrasladados.Name = "ImpuestosTrasladados"
        Me.ImpuestosTrasladados.ReadOnly = True
        Me.ImpuestosTrasladados.Width = 71
        '
        'AportacionLibre
        '
        Me.AportacionLibre.HeaderText = "Aportacion Libre"
        Me.AportacionLibre.Name = "AportacionLibre"
        Me.AportacionLibre.ReadOnly = True
        Me.AportacionLibre.Visible = False
        '
        'ValorSignificativo
        '
        Me.ValorSignificativo.HeaderText = "Valor Significativo"
        Me.ValorSignificativo.Name = "ValorSignificativo"
        Me.ValorSignificativo.ReadOnly = True
        Me.ValorSignificativo.Visible = False
        '
        'ListaSeleccionada
        '
        Me.ListaSeleccionada.HeaderText = "Lista Seleccionada"
        Me.ListaSeleccionada.Name = "ListaSeleccionada"
        Me.ListaSeleccionada.ReadOnly = True
        Me.ListaSeleccionada.Visible = False
        '
        'ValorEnPuntos
        '
        Me.ValorEnPuntos.HeaderText = "Valor en puntos"
        Me.ValorEnPuntos.Name = "ValorEnPuntos"
        Me.ValorEnPuntos.ReadOnly = True
        Me.ValorEnPuntos.Visible = False
        '
        'PermitirFracciones
        '
        Me.PermitirFracciones.HeaderText = "PermitirFracciones"
        Me.PermitirFracciones.Name = "PermitirFracciones"
        Me.PermitirFracciones.ReadOnly = True
        Me.PermitirFracciones.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.txtSubCliente)
        Me.GroupBox2.Controls.Add(Me.txtEmpresa)
        Me.GroupBox2.Controls.Add(Me.txtAlarma)
        Me.GroupBox2.Controls.Add(Me.txtListaDePrecios)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.pbFotografiaCliente)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtCliente)
        Me.GroupBox2.Controls.Add(Me.txtNombreDelCliente)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri Light", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 45)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(645, 90)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cliente"
        '
        'txtSubCliente
        '
        Me.txtSubCliente.BackColor = System.Drawing.SystemColors.Control
        Me.txtSubCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtSubCliente.Location = New System.Drawing.Point(61, 37)
        Me.txtSubCliente.MaxLength = 254
        Me.txtSubCliente.Name = "txtSubCliente"
        Me.txtSubCliente.ReadOnly = True
        Me.txtSubCliente.Size = New System.Drawing.Size(490, 20)
        Me.txtSubCliente.TabIndex = 32
        Me.txtSubCliente.TabStop = False
        '
        'txtEmpresa
        '
        Me.txtEmpresa.BackColor = System.Drawing.Color.Yellow
        Me.txtEmpresa.Location = New System.Drawing.Point(98, 14)
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.ReadOnly = True
        Me.txtEmpresa.Size = New System.Drawing.Size(34, 20)
        Me.txtEmpresa.TabIndex = 31
        Me.txtEmpresa.TabStop = False
        Me.txtEmpresa.Visible = False
        '
        'txtAlarma
        '
        Me.txtAlarma.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlarma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAlarma.Location = New System.Drawing.Point(524, 14)
        Me.txtAlarma.Name = "txtAlarma"
        Me.txtAlarma.ReadOnly = True
        Me.txtAlarma.Size = New System.Drawing.Size(26, 20)
        Me.txtAlarma.TabIndex = 4
        Me.txtAlarma.TabStop = False
        '
        'txtListaDePrecios
        '
        Me.txtListaDePrecios.BackColor = System.Drawing.SystemColors.Control
        Me.txtListaDePrecios.Location = New System.Drawing.Point(61, 62)
        Me.txtListaDePrecios.MaxLength = 4
        Me.txtListaDePrecios.Name = "txtListaDePrecios"
        Me.txtListaDePrecios.ReadOnly = True
        Me.txtListaDePrecios.Size = New System.Drawing.Size(36, 20)
        Me.txtListaDePrecios.TabIndex = 8
        Me.txtListaDePrecios.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Lista de P."
        '
        'pbFotografiaCliente
        '
        Me.pbFotografiaCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbFotografiaCliente.Location = New System.Drawing.Point(555, 12)
        Me.pbFotografiaCliente.Name = "pbFotografiaCliente"
        Me.pbFotografiaCliente.Size = New System.Drawing.Size(82, 69)
        Me.pbFotografiaCliente.TabIndex = 8
        Me.pbFotografiaCliente.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Sub-Cliente"
        '
        'txtCliente
        '
        Me.txtCliente.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCliente.Location = New System.Drawing.Point(61, 14)
        Me.txtCliente.MaxLength = 7
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.Size = New System.Drawing.Size(36, 20)
        Me.txtCliente.TabIndex = 1
        '
        'txtNombreDelCliente
        '
        Me.txtNombreDelCliente.BackColor = System.Drawing.SystemColors.Control
        Me.txtNombreDelCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtNombreDelCliente.Location = New System.Drawing.Point(98, 14)
        Me.txtNombreDelCliente.MaxLength = 254
        Me.txtNombreDelCliente.Name = "txtNombreDelCliente"
        Me.txtNombreDelCliente.ReadOnly = True
        Me.txtNombreDelCliente.Size = New System.Drawing.Size(427, 20)
        Me.txtNombreDelCliente.TabIndex = 3
        Me.txtNombreDelCliente.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Número"
        '
        'ucVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblObservaciones)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.gbTotales)
        Me.Controls.Add(Me.gbProductos)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "ucVenta"
        Me.Size = New System.Drawing.Size(745, 434)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.gbTotales.ResumeLayout(False)
        Me.gbTotales.PerformLayout()
        Me.gbProductos.ResumeLayout(False)
        CType(Me.dgvCaja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pbFotografiaCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblObservaciones As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtVendedor As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNombreDelVendedor As System.Windows.Forms.TextBox
    Friend WithEvents gbTotales As System.Windows.Forms.GroupBox
    Friend WithEvents txtAportacionExcenta As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAPagar As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtImpuestos As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDescuentoPorCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbProductos As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCaja As System.Windows.Forms.DataGridView
    Friend WithEvents Secuencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Producto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrecioPorUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrecioPorUnidadCImpuestos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAPagar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAPagarCImp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumeroDeSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImpuestosRetenidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImpuestosTrasladados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AportacionLibre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValorSignificativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ListaSeleccionada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValorEnPuntos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PermitirFracciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSubCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents txtAlarma As System.Windows.Forms.TextBox
    Friend WithEvents txtListaDePrecios As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbFotografiaCliente As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtNombreDelCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
