<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDevolucionDetalle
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDevolucionDetalle))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbPrecioFinalD = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tbPrecioFinalC = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbDescuentoD = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbDescuentoC = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbCostoD = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbCostoC = New System.Windows.Forms.TextBox()
        Me.lblProveedor = New System.Windows.Forms.Label()
        Me.btnImprimirOE = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbMotivo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblProveedorNombre = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtpFechaDevolucion = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblTFolioDevolucion = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbTotalD = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbPiezasD = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbTotalC = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbPiezasC = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.dgvCompras = New System.Windows.Forms.DataGridView()
        Me.dgvIdDevolucionD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasSurtidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasDProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCostoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPorcDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioFinalMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDevolver = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbNFactura = New System.Windows.Forms.TextBox()
        Me.tbRemision = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tbSFactura = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnIdCompraE = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tbDescuento = New System.Windows.Forms.TextBox()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tbIdDevolucionE = New System.Windows.Forms.TextBox()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblTipoDeProceso = New System.Windows.Forms.Label()
        Me.btnEliminar = New System.Windows.Forms.Button()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(40, 2)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 13)
        Me.Label21.TabIndex = 121
        Me.Label21.Text = "Id CompraE"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(129, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 13)
        Me.Label25.TabIndex = 115
        Me.Label25.Text = "Tipo Cambio"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(73, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 13)
        Me.Label23.TabIndex = 113
        Me.Label23.Text = "Moneda"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkRed
        Me.Label17.Location = New System.Drawing.Point(530, 400)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 13)
        Me.Label17.TabIndex = 105
        Me.Label17.Text = "Precio Final:"
        '
        'tbPrecioFinalD
        '
        Me.tbPrecioFinalD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPrecioFinalD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPrecioFinalD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioFinalD.ForeColor = System.Drawing.Color.DarkRed
        Me.tbPrecioFinalD.Location = New System.Drawing.Point(611, 396)
        Me.tbPrecioFinalD.Name = "tbPrecioFinalD"
        Me.tbPrecioFinalD.ReadOnly = True
        Me.tbPrecioFinalD.Size = New System.Drawing.Size(89, 20)
        Me.tbPrecioFinalD.TabIndex = 106
        Me.tbPrecioFinalD.TabStop = False
        Me.tbPrecioFinalD.Text = "0"
        Me.tbPrecioFinalD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label18.Location = New System.Drawing.Point(530, 376)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(78, 13)
        Me.Label18.TabIndex = 103
        Me.Label18.Text = "Precio Final:"
        '
        'tbPrecioFinalC
        '
        Me.tbPrecioFinalC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPrecioFinalC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPrecioFinalC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioFinalC.ForeColor = System.Drawing.Color.DarkBlue
        Me.tbPrecioFinalC.Location = New System.Drawing.Point(611, 372)
        Me.tbPrecioFinalC.Name = "tbPrecioFinalC"
        Me.tbPrecioFinalC.ReadOnly = True
        Me.tbPrecioFinalC.Size = New System.Drawing.Size(89, 20)
        Me.tbPrecioFinalC.TabIndex = 104
        Me.tbPrecioFinalC.TabStop = False
        Me.tbPrecioFinalC.Text = "0"
        Me.tbPrecioFinalC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkRed
        Me.Label15.Location = New System.Drawing.Point(400, 400)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 101
        Me.Label15.Text = "Dcto."
        '
        'tbDescuentoD
        '
        Me.tbDescuentoD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbDescuentoD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescuentoD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuentoD.ForeColor = System.Drawing.Color.DarkRed
        Me.tbDescuentoD.Location = New System.Drawing.Point(438, 396)
        Me.tbDescuentoD.Name = "tbDescuentoD"
        Me.tbDescuentoD.ReadOnly = True
        Me.tbDescuentoD.Size = New System.Drawing.Size(89, 20)
        Me.tbDescuentoD.TabIndex = 102
        Me.tbDescuentoD.TabStop = False
        Me.tbDescuentoD.Text = "0"
        Me.tbDescuentoD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label16.Location = New System.Drawing.Point(400, 376)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 99
        Me.Label16.Text = "Dcto."
        '
        'tbDescuentoC
        '
        Me.tbDescuentoC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbDescuentoC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescuentoC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuentoC.ForeColor = System.Drawing.Color.DarkBlue
        Me.tbDescuentoC.Location = New System.Drawing.Point(438, 372)
        Me.tbDescuentoC.Name = "tbDescuentoC"
        Me.tbDescuentoC.ReadOnly = True
        Me.tbDescuentoC.Size = New System.Drawing.Size(89, 20)
        Me.tbDescuentoC.TabIndex = 100
        Me.tbDescuentoC.TabStop = False
        Me.tbDescuentoC.Text = "0"
        Me.tbDescuentoC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkRed
        Me.Label13.Location = New System.Drawing.Point(262, 400)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 97
        Me.Label13.Text = "Costo:"
        '
        'tbCostoD
        '
        Me.tbCostoD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbCostoD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCostoD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCostoD.ForeColor = System.Drawing.Color.DarkRed
        Me.tbCostoD.Location = New System.Drawing.Point(307, 396)
        Me.tbCostoD.Name = "tbCostoD"
        Me.tbCostoD.ReadOnly = True
        Me.tbCostoD.Size = New System.Drawing.Size(89, 20)
        Me.tbCostoD.TabIndex = 98
        Me.tbCostoD.TabStop = False
        Me.tbCostoD.Text = "0"
        Me.tbCostoD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label14.Location = New System.Drawing.Point(262, 376)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "Costo:"
        '
        'tbCostoC
        '
        Me.tbCostoC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbCostoC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCostoC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCostoC.ForeColor = System.Drawing.Color.DarkBlue
        Me.tbCostoC.Location = New System.Drawing.Point(307, 372)
        Me.tbCostoC.Name = "tbCostoC"
        Me.tbCostoC.ReadOnly = True
        Me.tbCostoC.Size = New System.Drawing.Size(89, 20)
        Me.tbCostoC.TabIndex = 96
        Me.tbCostoC.TabStop = False
        Me.tbCostoC.Text = "0"
        Me.tbCostoC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblProveedor
        '
        Me.lblProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProveedor.Location = New System.Drawing.Point(125, 80)
        Me.lblProveedor.Name = "lblProveedor"
        Me.lblProveedor.Size = New System.Drawing.Size(56, 20)
        Me.lblProveedor.TabIndex = 94
        Me.lblProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnImprimirOE
        '
        Me.btnImprimirOE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimirOE.BackgroundImage = CType(resources.GetObject("btnImprimirOE.BackgroundImage"), System.Drawing.Image)
        Me.btnImprimirOE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImprimirOE.Enabled = False
        Me.btnImprimirOE.Location = New System.Drawing.Point(805, 421)
        Me.btnImprimirOE.Name = "btnImprimirOE"
        Me.btnImprimirOE.Size = New System.Drawing.Size(75, 71)
        Me.btnImprimirOE.TabIndex = 93
        Me.btnImprimirOE.Text = "Imprime &O.E."
        Me.btnImprimirOE.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimirOE.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.BackgroundImage = CType(resources.GetObject("btnImprimir.BackgroundImage"), System.Drawing.Image)
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImprimir.Enabled = False
        Me.btnImprimir.Location = New System.Drawing.Point(730, 421)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(75, 71)
        Me.btnImprimir.TabIndex = 92
        Me.btnImprimir.Text = "&Imprimir"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "Motivo"
        '
        'tbMotivo
        '
        Me.tbMotivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMotivo.Location = New System.Drawing.Point(4, 119)
        Me.tbMotivo.Multiline = True
        Me.tbMotivo.Name = "tbMotivo"
        Me.tbMotivo.Size = New System.Drawing.Size(656, 43)
        Me.tbMotivo.TabIndex = 74
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "% Dcto."
        '
        'lblProveedorNombre
        '
        Me.lblProveedorNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProveedorNombre.Location = New System.Drawing.Point(186, 80)
        Me.lblProveedorNombre.Name = "lblProveedorNombre"
        Me.lblProveedorNombre.Size = New System.Drawing.Size(474, 20)
        Me.lblProveedorNombre.TabIndex = 68
        Me.lblProveedorNombre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(125, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 67
        Me.Label11.Text = "Proveedor"
        '
        'dtpFechaDevolucion
        '
        Me.dtpFechaDevolucion.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDevolucion.Location = New System.Drawing.Point(4, 80)
        Me.dtpFechaDevolucion.Name = "dtpFechaDevolucion"
        Me.dtpFechaDevolucion.Size = New System.Drawing.Size(99, 20)
        Me.dtpFechaDevolucion.TabIndex = 66
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 13)
        Me.Label12.TabIndex = 65
        Me.Label12.Text = "Fecha Devolución"
        '
        'lblTFolioDevolucion
        '
        Me.lblTFolioDevolucion.AutoSize = True
        Me.lblTFolioDevolucion.BackColor = System.Drawing.SystemColors.Control
        Me.lblTFolioDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTFolioDevolucion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTFolioDevolucion.Location = New System.Drawing.Point(3, 3)
        Me.lblTFolioDevolucion.Name = "lblTFolioDevolucion"
        Me.lblTFolioDevolucion.Size = New System.Drawing.Size(116, 20)
        Me.lblTFolioDevolucion.TabIndex = 62
        Me.lblTFolioDevolucion.Text = "IdDevolucionE:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkRed
        Me.Label6.Location = New System.Drawing.Point(4, 400)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "DEVOLUCION"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label5.Location = New System.Drawing.Point(4, 376)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "COMPRA"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkRed
        Me.Label2.Location = New System.Drawing.Point(703, 400)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "Total:"
        '
        'tbTotalD
        '
        Me.tbTotalD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTotalD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTotalD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalD.ForeColor = System.Drawing.Color.DarkRed
        Me.tbTotalD.Location = New System.Drawing.Point(743, 396)
        Me.tbTotalD.Name = "tbTotalD"
        Me.tbTotalD.ReadOnly = True
        Me.tbTotalD.Size = New System.Drawing.Size(89, 20)
        Me.tbTotalD.TabIndex = 90
        Me.tbTotalD.TabStop = False
        Me.tbTotalD.Text = "0"
        Me.tbTotalD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkRed
        Me.Label3.Location = New System.Drawing.Point(148, 400)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "Piezas:"
        '
        'tbPiezasD
        '
        Me.tbPiezasD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPiezasD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasD.ForeColor = System.Drawing.Color.DarkRed
        Me.tbPiezasD.Location = New System.Drawing.Point(196, 396)
        Me.tbPiezasD.Name = "tbPiezasD"
        Me.tbPiezasD.ReadOnly = True
        Me.tbPiezasD.Size = New System.Drawing.Size(57, 20)
        Me.tbPiezasD.TabIndex = 88
        Me.tbPiezasD.TabStop = False
        Me.tbPiezasD.Text = "0"
        Me.tbPiezasD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkRed
        Me.Label4.Location = New System.Drawing.Point(95, 400)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Totales."
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(703, 376)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Total:"
        '
        'tbTotalC
        '
        Me.tbTotalC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTotalC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTotalC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalC.ForeColor = System.Drawing.Color.DarkBlue
        Me.tbTotalC.Location = New System.Drawing.Point(743, 372)
        Me.tbTotalC.Name = "tbTotalC"
        Me.tbTotalC.ReadOnly = True
        Me.tbTotalC.Size = New System.Drawing.Size(89, 20)
        Me.tbTotalC.TabIndex = 83
        Me.tbTotalC.TabStop = False
        Me.tbTotalC.Text = "0"
        Me.tbTotalC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label10.Location = New System.Drawing.Point(148, 376)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 80
        Me.Label10.Text = "Piezas:"
        '
        'tbPiezasC
        '
        Me.tbPiezasC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPiezasC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPiezasC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPiezasC.ForeColor = System.Drawing.Color.DarkBlue
        Me.tbPiezasC.Location = New System.Drawing.Point(196, 372)
        Me.tbPiezasC.Name = "tbPiezasC"
        Me.tbPiezasC.ReadOnly = True
        Me.tbPiezasC.Size = New System.Drawing.Size(57, 20)
        Me.tbPiezasC.TabIndex = 81
        Me.tbPiezasC.TabStop = False
        Me.tbPiezasC.Text = "0"
        Me.tbPiezasC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label9.Location = New System.Drawing.Point(95, 376)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 78
        Me.Label9.Text = "Totales."
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRegistrar.Location = New System.Drawing.Point(655, 421)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(75, 71)
        Me.btnRegistrar.TabIndex = 91
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'dgvCompras
        '
        Me.dgvCompras.AllowUserToAddRows = False
        Me.dgvCompras.AllowUserToDeleteRows = False
        Me.dgvCompras.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCompras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCompras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCompras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdDevolucionD, Me.dgvIdCompraE, Me.dgvIdCompraD, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPiezasSurtidas, Me.dgvPiezasDProveedor, Me.dgvPiezasExistencia, Me.dgvCostoMN, Me.dgvPorcDescuento, Me.dgvImpDescuento, Me.dgvPrecioFinalMN, Me.dgvTotal, Me.dgvDevolver})
        Me.dgvCompras.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(4, 166)
        Me.dgvCompras.Name = "dgvCompras"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompras.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCompras.RowHeadersVisible = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.dgvCompras.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCompras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCompras.Size = New System.Drawing.Size(874, 200)
        Me.dgvCompras.TabIndex = 76
        '
        'dgvIdDevolucionD
        '
        Me.dgvIdDevolucionD.HeaderText = "IdDevolucionD"
        Me.dgvIdDevolucionD.Name = "dgvIdDevolucionD"
        Me.dgvIdDevolucionD.ReadOnly = True
        Me.dgvIdDevolucionD.Visible = False
        Me.dgvIdDevolucionD.Width = 103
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
        'dgvPiezasSurtidas
        '
        Me.dgvPiezasSurtidas.HeaderText = "Piezas surtidas"
        Me.dgvPiezasSurtidas.Name = "dgvPiezasSurtidas"
        Me.dgvPiezasSurtidas.ReadOnly = True
        Me.dgvPiezasSurtidas.Width = 102
        '
        'dgvPiezasDProveedor
        '
        Me.dgvPiezasDProveedor.HeaderText = "Piezas devueltas"
        Me.dgvPiezasDProveedor.Name = "dgvPiezasDProveedor"
        Me.dgvPiezasDProveedor.ReadOnly = True
        Me.dgvPiezasDProveedor.Width = 112
        '
        'dgvPiezasExistencia
        '
        Me.dgvPiezasExistencia.HeaderText = "Piezas existencia"
        Me.dgvPiezasExistencia.Name = "dgvPiezasExistencia"
        Me.dgvPiezasExistencia.ReadOnly = True
        Me.dgvPiezasExistencia.Width = 113
        '
        'dgvCostoMN
        '
        Me.dgvCostoMN.HeaderText = "Costo"
        Me.dgvCostoMN.Name = "dgvCostoMN"
        Me.dgvCostoMN.ReadOnly = True
        Me.dgvCostoMN.Width = 59
        '
        'dgvPorcDescuento
        '
        Me.dgvPorcDescuento.HeaderText = "% Dcto."
        Me.dgvPorcDescuento.Name = "dgvPorcDescuento"
        Me.dgvPorcDescuento.ReadOnly = True
        Me.dgvPorcDescuento.Width = 69
        '
        'dgvImpDescuento
        '
        Me.dgvImpDescuento.HeaderText = "$ Dcto."
        Me.dgvImpDescuento.Name = "dgvImpDescuento"
        Me.dgvImpDescuento.ReadOnly = True
        Me.dgvImpDescuento.Width = 67
        '
        'dgvPrecioFinalMN
        '
        Me.dgvPrecioFinalMN.HeaderText = "Precio final"
        Me.dgvPrecioFinalMN.Name = "dgvPrecioFinalMN"
        Me.dgvPrecioFinalMN.ReadOnly = True
        Me.dgvPrecioFinalMN.Width = 84
        '
        'dgvTotal
        '
        Me.dgvTotal.HeaderText = "Total"
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        Me.dgvTotal.Width = 56
        '
        'dgvDevolver
        '
        Me.dgvDevolver.HeaderText = "Devolver"
        Me.dgvDevolver.Name = "dgvDevolver"
        Me.dgvDevolver.Width = 56
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Remision"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(191, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Folio"
        '
        'tbNFactura
        '
        Me.tbNFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNFactura.Location = New System.Drawing.Point(191, 18)
        Me.tbNFactura.MaxLength = 20
        Me.tbNFactura.Name = "tbNFactura"
        Me.tbNFactura.ReadOnly = True
        Me.tbNFactura.Size = New System.Drawing.Size(91, 21)
        Me.tbNFactura.TabIndex = 5
        Me.tbNFactura.TabStop = False
        '
        'tbRemision
        '
        Me.tbRemision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRemision.Location = New System.Drawing.Point(3, 18)
        Me.tbRemision.Name = "tbRemision"
        Me.tbRemision.ReadOnly = True
        Me.tbRemision.Size = New System.Drawing.Size(91, 21)
        Me.tbRemision.TabIndex = 1
        Me.tbRemision.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(97, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Serie"
        '
        'tbSFactura
        '
        Me.tbSFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSFactura.Location = New System.Drawing.Point(97, 18)
        Me.tbSFactura.MaxLength = 20
        Me.tbSFactura.Name = "tbSFactura"
        Me.tbSFactura.ReadOnly = True
        Me.tbSFactura.Size = New System.Drawing.Size(91, 21)
        Me.tbSFactura.TabIndex = 3
        Me.tbSFactura.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.tbRemision)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.tbSFactura)
        Me.Panel1.Controls.Add(Me.tbNFactura)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Location = New System.Drawing.Point(226, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(287, 43)
        Me.Panel1.TabIndex = 123
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnIdCompraE)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Location = New System.Drawing.Point(516, 34)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(144, 43)
        Me.Panel2.TabIndex = 124
        '
        'btnIdCompraE
        '
        Me.btnIdCompraE.BackColor = System.Drawing.Color.Orange
        Me.btnIdCompraE.Location = New System.Drawing.Point(3, 18)
        Me.btnIdCompraE.Name = "btnIdCompraE"
        Me.btnIdCompraE.Size = New System.Drawing.Size(137, 23)
        Me.btnIdCompraE.TabIndex = 122
        Me.btnIdCompraE.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.tbDescuento)
        Me.Panel3.Controls.Add(Me.tbMoneda)
        Me.Panel3.Controls.Add(Me.tbTipoCambio)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Location = New System.Drawing.Point(673, 119)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(205, 43)
        Me.Panel3.TabIndex = 125
        '
        'tbDescuento
        '
        Me.tbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuento.Location = New System.Drawing.Point(3, 19)
        Me.tbDescuento.Name = "tbDescuento"
        Me.tbDescuento.ReadOnly = True
        Me.tbDescuento.Size = New System.Drawing.Size(63, 21)
        Me.tbDescuento.TabIndex = 116
        Me.tbDescuento.TabStop = False
        '
        'tbMoneda
        '
        Me.tbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMoneda.Location = New System.Drawing.Point(69, 19)
        Me.tbMoneda.MaxLength = 20
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(54, 21)
        Me.tbMoneda.TabIndex = 117
        Me.tbMoneda.TabStop = False
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(126, 19)
        Me.tbTipoCambio.MaxLength = 20
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(72, 21)
        Me.tbTipoCambio.TabIndex = 118
        Me.tbTipoCambio.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.tbIdDevolucionE)
        Me.Panel4.Controls.Add(Me.lblTFolioDevolucion)
        Me.Panel4.Location = New System.Drawing.Point(4, 34)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(219, 28)
        Me.Panel4.TabIndex = 126
        '
        'tbIdDevolucionE
        '
        Me.tbIdDevolucionE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdDevolucionE.Location = New System.Drawing.Point(122, 3)
        Me.tbIdDevolucionE.MaxLength = 20
        Me.tbIdDevolucionE.Name = "tbIdDevolucionE"
        Me.tbIdDevolucionE.ReadOnly = True
        Me.tbIdDevolucionE.Size = New System.Drawing.Size(91, 21)
        Me.tbIdDevolucionE.TabIndex = 5
        Me.tbIdDevolucionE.TabStop = False
        Me.tbIdDevolucionE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(84, 4)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(796, 26)
        Me.tbAlmacenNombre.TabIndex = 128
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(4, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(78, 20)
        Me.Label22.TabIndex = 127
        Me.Label22.Text = "Almacen"
        '
        'lblTipoDeProceso
        '
        Me.lblTipoDeProceso.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoDeProceso.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblTipoDeProceso.Location = New System.Drawing.Point(673, 34)
        Me.lblTipoDeProceso.Name = "lblTipoDeProceso"
        Me.lblTipoDeProceso.Size = New System.Drawing.Size(207, 43)
        Me.lblTipoDeProceso.TabIndex = 129
        Me.lblTipoDeProceso.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackgroundImage = CType(resources.GetObject("btnEliminar.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.Color.Gold
        Me.btnEliminar.Location = New System.Drawing.Point(655, 421)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(75, 71)
        Me.btnEliminar.TabIndex = 130
        Me.btnEliminar.Text = "Borrar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'ucDevolucionDetalle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblTipoDeProceso)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.tbPrecioFinalD)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.tbPrecioFinalC)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.tbDescuentoD)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.tbDescuentoC)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.tbCostoD)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.tbCostoC)
        Me.Controls.Add(Me.lblProveedor)
        Me.Controls.Add(Me.btnImprimirOE)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbMotivo)
        Me.Controls.Add(Me.lblProveedorNombre)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.dtpFechaDevolucion)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbTotalD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbPiezasD)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbTotalC)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbPiezasC)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dgvCompras)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.btnEliminar)
        Me.Name = "ucDevolucionDetalle"
        Me.Size = New System.Drawing.Size(884, 495)
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tbPrecioFinalD As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tbPrecioFinalC As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tbDescuentoD As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbDescuentoC As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tbCostoD As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tbCostoC As System.Windows.Forms.TextBox
    Friend WithEvents lblProveedor As System.Windows.Forms.Label
    Friend WithEvents btnImprimirOE As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbMotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblProveedorNombre As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaDevolucion As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblTFolioDevolucion As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbTotalD As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbPiezasD As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbTotalC As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbPiezasC As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnRegistrar As System.Windows.Forms.Button
    Friend WithEvents dgvCompras As System.Windows.Forms.DataGridView
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbNFactura As System.Windows.Forms.TextBox
    Friend WithEvents tbRemision As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tbSFactura As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tbDescuento As System.Windows.Forms.TextBox
    Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
    Friend WithEvents tbTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents tbIdDevolucionE As System.Windows.Forms.TextBox
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblTipoDeProceso As System.Windows.Forms.Label
    Friend WithEvents dgvIdDevolucionD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasSurtidas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasDProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasExistencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCostoMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPorcDescuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImpDescuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinalMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDevolver As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnIdCompraE As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
End Class
