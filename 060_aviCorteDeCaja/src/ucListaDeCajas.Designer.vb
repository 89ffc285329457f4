<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucListaDeCajas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucListaDeCajas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbCajaSeleccionada = New System.Windows.Forms.TextBox()
        Me.btnMovimientosDeCaja = New System.Windows.Forms.Button()
        Me.btnCorteDeCaja = New System.Windows.Forms.Button()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvCajas = New System.Windows.Forms.DataGridView()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCaja = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMostrarCodigoDeProducto = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvFolioVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFolioPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsarConsecutivoGeneral = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLetraFacturas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCFacturas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLComplementosPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCComplementosPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLNotasCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCNotasCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLTraslados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCTraslados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLRetenciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCRetenciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMostrarImpresion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvImpresoraT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoImpresoraTT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcionTT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMembreteTT = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvLeyendaTT = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvEAITT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITT48 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITT58 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITT80 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITTMAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoImpresoraMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcionMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMembreteMT = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvLeyendaMT = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvImprimirEtiquetasMT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvEAIMT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMT48 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMT58 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMT80 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMTMAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoImpresoraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcionD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIDMAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsarBascula = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvPuerto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvVendorId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProductId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBaudRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDatos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvStopBits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvParidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHandShake = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaDeActualizacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCajas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.tbCajaSeleccionada)
        Me.Panel1.Controls.Add(Me.btnMovimientosDeCaja)
        Me.Panel1.Controls.Add(Me.btnCorteDeCaja)
        Me.Panel1.Location = New System.Drawing.Point(3, 309)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(695, 68)
        Me.Panel1.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Caja Seleccionada"
        '
        'tbCajaSeleccionada
        '
        Me.tbCajaSeleccionada.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCajaSeleccionada.Location = New System.Drawing.Point(28, 26)
        Me.tbCajaSeleccionada.Name = "tbCajaSeleccionada"
        Me.tbCajaSeleccionada.ReadOnly = True
        Me.tbCajaSeleccionada.Size = New System.Drawing.Size(37, 26)
        Me.tbCajaSeleccionada.TabIndex = 1
        Me.tbCajaSeleccionada.TabStop = False
        '
        'btnMovimientosDeCaja
        '
        Me.btnMovimientosDeCaja.BackColor = System.Drawing.SystemColors.Control
        Me.btnMovimientosDeCaja.BackgroundImage = CType(resources.GetObject("btnMovimientosDeCaja.BackgroundImage"), System.Drawing.Image)
        Me.btnMovimientosDeCaja.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnMovimientosDeCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovimientosDeCaja.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMovimientosDeCaja.Location = New System.Drawing.Point(114, 7)
        Me.btnMovimientosDeCaja.Name = "btnMovimientosDeCaja"
        Me.btnMovimientosDeCaja.Size = New System.Drawing.Size(74, 56)
        Me.btnMovimientosDeCaja.TabIndex = 12
        Me.btnMovimientosDeCaja.Text = "Movimientos"
        Me.btnMovimientosDeCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMovimientosDeCaja.UseVisualStyleBackColor = False
        '
        'btnCorteDeCaja
        '
        Me.btnCorteDeCaja.BackColor = System.Drawing.SystemColors.Control
        Me.btnCorteDeCaja.BackgroundImage = CType(resources.GetObject("btnCorteDeCaja.BackgroundImage"), System.Drawing.Image)
        Me.btnCorteDeCaja.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCorteDeCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCorteDeCaja.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCorteDeCaja.Location = New System.Drawing.Point(113, 7)
        Me.btnCorteDeCaja.Name = "btnCorteDeCaja"
        Me.btnCorteDeCaja.Size = New System.Drawing.Size(74, 56)
        Me.btnCorteDeCaja.TabIndex = 11
        Me.btnCorteDeCaja.Text = "Corte de caja"
        Me.btnCorteDeCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCorteDeCaja.UseVisualStyleBackColor = False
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
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(614, 26)
        Me.tbAlmacenNombre.TabIndex = 17
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Almacen"
        '
        'dgvCajas
        '
        Me.dgvCajas.AllowUserToAddRows = False
        Me.dgvCajas.AllowUserToDeleteRows = False
        Me.dgvCajas.AllowUserToOrderColumns = True
        Me.dgvCajas.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCajas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCajas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCajas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCajas.ColumnHeadersHeight = 29
        Me.dgvCajas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCajas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAlmacen, Me.dgvCaja, Me.dgvDescripcion, Me.dgvMostrarCodigoDeProducto, Me.dgvFolioVenta, Me.dgvFolioPago, Me.dgvUsarConsecutivoGeneral, Me.dgvLetraFacturas, Me.dgvCFacturas, Me.dgvLComplementosPago, Me.dgvCComplementosPago, Me.dgvLNotasCredito, Me.dgvCNotasCredito, Me.dgvLTraslados, Me.dgvCTraslados, Me.dgvLRetenciones, Me.dgvCRetenciones, Me.dgvMostrarImpresion, Me.dgvImpresoraT1, Me.dgvTipoImpresoraTT, Me.dgvDescripcionTT, Me.dgvMembreteTT, Me.dgvLeyendaTT, Me.dgvEAITT, Me.dgvITT48, Me.dgvITT58, Me.dgvITT80, Me.dgvITTMAC, Me.dgvImpresoraT2, Me.dgvTipoImpresoraMT, Me.dgvDescripcionMT, Me.dgvMembreteMT, Me.dgvLeyendaMT, Me.dgvImprimirEtiquetasMT, Me.dgvEAIMT, Me.dgvIMT48, Me.dgvIMT58, Me.dgvIMT80, Me.dgvIMTMAC, Me.dgvImpresoraD, Me.dgvTipoImpresoraD, Me.dgvDescripcionD, Me.dgvIDMAC, Me.dgvUsarBascula, Me.dgvPuerto, Me.dgvVendorId, Me.dgvProductId, Me.dgvBaudRate, Me.dgvDatos, Me.dgvStopBits, Me.dgvParidad, Me.dgvHandShake, Me.dgvUsuario, Me.dgvFechaDeActualizacion})
        Me.dgvCajas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCajas.Location = New System.Drawing.Point(3, 36)
        Me.dgvCajas.Name = "dgvCajas"
        Me.dgvCajas.RowHeadersWidth = 51
        Me.dgvCajas.Size = New System.Drawing.Size(695, 266)
        Me.dgvCajas.TabIndex = 15
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.MinimumWidth = 6
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 73
        '
        'dgvCaja
        '
        Me.dgvCaja.HeaderText = "Caja"
        Me.dgvCaja.MinimumWidth = 6
        Me.dgvCaja.Name = "dgvCaja"
        Me.dgvCaja.ReadOnly = True
        Me.dgvCaja.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCaja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvCaja.Width = 53
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvMostrarCodigoDeProducto
        '
        Me.dgvMostrarCodigoDeProducto.HeaderText = "M.C.P."
        Me.dgvMostrarCodigoDeProducto.MinimumWidth = 6
        Me.dgvMostrarCodigoDeProducto.Name = "dgvMostrarCodigoDeProducto"
        Me.dgvMostrarCodigoDeProducto.ReadOnly = True
        Me.dgvMostrarCodigoDeProducto.Width = 45
        '
        'dgvFolioVenta
        '
        Me.dgvFolioVenta.HeaderText = "Folio venta"
        Me.dgvFolioVenta.MinimumWidth = 6
        Me.dgvFolioVenta.Name = "dgvFolioVenta"
        Me.dgvFolioVenta.ReadOnly = True
        Me.dgvFolioVenta.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFolioVenta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvFolioVenta.Width = 65
        '
        'dgvFolioPago
        '
        Me.dgvFolioPago.HeaderText = "FolioPago"
        Me.dgvFolioPago.MinimumWidth = 6
        Me.dgvFolioPago.Name = "dgvFolioPago"
        Me.dgvFolioPago.ReadOnly = True
        Me.dgvFolioPago.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFolioPago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvFolioPago.Width = 60
        '
        'dgvUsarConsecutivoGeneral
        '
        Me.dgvUsarConsecutivoGeneral.HeaderText = "ConsecutivoGral"
        Me.dgvUsarConsecutivoGeneral.MinimumWidth = 6
        Me.dgvUsarConsecutivoGeneral.Name = "dgvUsarConsecutivoGeneral"
        Me.dgvUsarConsecutivoGeneral.ReadOnly = True
        Me.dgvUsarConsecutivoGeneral.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUsarConsecutivoGeneral.Width = 110
        '
        'dgvLetraFacturas
        '
        Me.dgvLetraFacturas.HeaderText = "LFacturas"
        Me.dgvLetraFacturas.Name = "dgvLetraFacturas"
        Me.dgvLetraFacturas.ReadOnly = True
        Me.dgvLetraFacturas.Width = 79
        '
        'dgvCFacturas
        '
        Me.dgvCFacturas.HeaderText = "C.Facturas"
        Me.dgvCFacturas.Name = "dgvCFacturas"
        Me.dgvCFacturas.ReadOnly = True
        Me.dgvCFacturas.Width = 83
        '
        'dgvLComplementosPago
        '
        Me.dgvLComplementosPago.HeaderText = "LCompPago"
        Me.dgvLComplementosPago.Name = "dgvLComplementosPago"
        Me.dgvLComplementosPago.ReadOnly = True
        Me.dgvLComplementosPago.Width = 90
        '
        'dgvCComplementosPago
        '
        Me.dgvCComplementosPago.HeaderText = "C.CompPago"
        Me.dgvCComplementosPago.Name = "dgvCComplementosPago"
        Me.dgvCComplementosPago.ReadOnly = True
        Me.dgvCComplementosPago.Width = 94
        '
        'dgvLNotasCredito
        '
        Me.dgvLNotasCredito.HeaderText = "LNotasCredito"
        Me.dgvLNotasCredito.Name = "dgvLNotasCredito"
        Me.dgvLNotasCredito.ReadOnly = True
        Me.dgvLNotasCredito.Width = 99
        '
        'dgvCNotasCredito
        '
        Me.dgvCNotasCredito.HeaderText = "CNotasCredito"
        Me.dgvCNotasCredito.Name = "dgvCNotasCredito"
        Me.dgvCNotasCredito.ReadOnly = True
        '
        'dgvLTraslados
        '
        Me.dgvLTraslados.HeaderText = "LTraslados"
        Me.dgvLTraslados.Name = "dgvLTraslados"
        Me.dgvLTraslados.ReadOnly = True
        Me.dgvLTraslados.Width = 84
        '
        'dgvCTraslados
        '
        Me.dgvCTraslados.HeaderText = "CTraslados"
        Me.dgvCTraslados.Name = "dgvCTraslados"
        Me.dgvCTraslados.ReadOnly = True
        Me.dgvCTraslados.Width = 85
        '
        'dgvLRetenciones
        '
        Me.dgvLRetenciones.HeaderText = "LRetenciones"
        Me.dgvLRetenciones.Name = "dgvLRetenciones"
        Me.dgvLRetenciones.ReadOnly = True
        Me.dgvLRetenciones.Width = 98
        '
        'dgvCRetenciones
        '
        Me.dgvCRetenciones.HeaderText = "CRetenciones"
        Me.dgvCRetenciones.Name = "dgvCRetenciones"
        Me.dgvCRetenciones.ReadOnly = True
        Me.dgvCRetenciones.Width = 99
        '
        'dgvMostrarImpresion
        '
        Me.dgvMostrarImpresion.HeaderText = "Mostrar impresion"
        Me.dgvMostrarImpresion.MinimumWidth = 6
        Me.dgvMostrarImpresion.Name = "dgvMostrarImpresion"
        Me.dgvMostrarImpresion.ReadOnly = True
        Me.dgvMostrarImpresion.Width = 95
        '
        'dgvImpresoraT1
        '
        Me.dgvImpresoraT1.HeaderText = "Impresora tickets 1"
        Me.dgvImpresoraT1.MinimumWidth = 6
        Me.dgvImpresoraT1.Name = "dgvImpresoraT1"
        Me.dgvImpresoraT1.ReadOnly = True
        Me.dgvImpresoraT1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoraT1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvImpresoraT1.Width = 102
        '
        'dgvTipoImpresoraTT
        '
        Me.dgvTipoImpresoraTT.HeaderText = "TipoImpresoraTT"
        Me.dgvTipoImpresoraTT.Name = "dgvTipoImpresoraTT"
        Me.dgvTipoImpresoraTT.ReadOnly = True
        Me.dgvTipoImpresoraTT.Width = 113
        '
        'dgvDescripcionTT
        '
        Me.dgvDescripcionTT.HeaderText = "DescripcionTT"
        Me.dgvDescripcionTT.Name = "dgvDescripcionTT"
        Me.dgvDescripcionTT.ReadOnly = True
        Me.dgvDescripcionTT.Width = 102
        '
        'dgvMembreteTT
        '
        Me.dgvMembreteTT.HeaderText = "MembreteTT"
        Me.dgvMembreteTT.MinimumWidth = 6
        Me.dgvMembreteTT.Name = "dgvMembreteTT"
        Me.dgvMembreteTT.Width = 74
        '
        'dgvLeyendaTT
        '
        Me.dgvLeyendaTT.HeaderText = "LeyendaTT"
        Me.dgvLeyendaTT.MinimumWidth = 6
        Me.dgvLeyendaTT.Name = "dgvLeyendaTT"
        Me.dgvLeyendaTT.Width = 68
        '
        'dgvEAITT
        '
        Me.dgvEAITT.HeaderText = "Especificar Ancho TT"
        Me.dgvEAITT.MinimumWidth = 6
        Me.dgvEAITT.Name = "dgvEAITT"
        Me.dgvEAITT.ReadOnly = True
        Me.dgvEAITT.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEAITT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvEAITT.Width = 135
        '
        'dgvITT48
        '
        Me.dgvITT48.HeaderText = "Ticket48"
        Me.dgvITT48.MinimumWidth = 6
        Me.dgvITT48.Name = "dgvITT48"
        Me.dgvITT48.ReadOnly = True
        Me.dgvITT48.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvITT48.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvITT48.Width = 74
        '
        'dgvITT58
        '
        Me.dgvITT58.HeaderText = "Ticket58"
        Me.dgvITT58.MinimumWidth = 6
        Me.dgvITT58.Name = "dgvITT58"
        Me.dgvITT58.ReadOnly = True
        Me.dgvITT58.Width = 55
        '
        'dgvITT80
        '
        Me.dgvITT80.HeaderText = "Ticket80"
        Me.dgvITT80.MinimumWidth = 6
        Me.dgvITT80.Name = "dgvITT80"
        Me.dgvITT80.ReadOnly = True
        Me.dgvITT80.Width = 55
        '
        'dgvITTMAC
        '
        Me.dgvITTMAC.HeaderText = "ITT.MAC."
        Me.dgvITTMAC.MinimumWidth = 6
        Me.dgvITTMAC.Name = "dgvITTMAC"
        Me.dgvITTMAC.ReadOnly = True
        Me.dgvITTMAC.Width = 78
        '
        'dgvImpresoraT2
        '
        Me.dgvImpresoraT2.HeaderText = "Impresora ticket 2"
        Me.dgvImpresoraT2.MinimumWidth = 6
        Me.dgvImpresoraT2.Name = "dgvImpresoraT2"
        Me.dgvImpresoraT2.ReadOnly = True
        Me.dgvImpresoraT2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoraT2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvImpresoraT2.Width = 97
        '
        'dgvTipoImpresoraMT
        '
        Me.dgvTipoImpresoraMT.HeaderText = "TipoImpresoraMT"
        Me.dgvTipoImpresoraMT.Name = "dgvTipoImpresoraMT"
        Me.dgvTipoImpresoraMT.ReadOnly = True
        Me.dgvTipoImpresoraMT.Width = 115
        '
        'dgvDescripcionMT
        '
        Me.dgvDescripcionMT.HeaderText = "DescripcionMT"
        Me.dgvDescripcionMT.Name = "dgvDescripcionMT"
        Me.dgvDescripcionMT.ReadOnly = True
        Me.dgvDescripcionMT.Width = 104
        '
        'dgvMembreteMT
        '
        Me.dgvMembreteMT.HeaderText = "MembreteMT"
        Me.dgvMembreteMT.Name = "dgvMembreteMT"
        Me.dgvMembreteMT.Width = 76
        '
        'dgvLeyendaMT
        '
        Me.dgvLeyendaMT.HeaderText = "LeyendaMT"
        Me.dgvLeyendaMT.Name = "dgvLeyendaMT"
        Me.dgvLeyendaMT.Width = 70
        '
        'dgvImprimirEtiquetasMT
        '
        Me.dgvImprimirEtiquetasMT.HeaderText = "ImprimirEtiquetasMT"
        Me.dgvImprimirEtiquetasMT.MinimumWidth = 6
        Me.dgvImprimirEtiquetasMT.Name = "dgvImprimirEtiquetasMT"
        Me.dgvImprimirEtiquetasMT.ReadOnly = True
        Me.dgvImprimirEtiquetasMT.Width = 108
        '
        'dgvEAIMT
        '
        Me.dgvEAIMT.HeaderText = "Especificar ancho IMT"
        Me.dgvEAIMT.MinimumWidth = 6
        Me.dgvEAIMT.Name = "dgvEAIMT"
        Me.dgvEAIMT.ReadOnly = True
        Me.dgvEAIMT.Width = 120
        '
        'dgvIMT48
        '
        Me.dgvIMT48.HeaderText = "Ticket48"
        Me.dgvIMT48.MinimumWidth = 6
        Me.dgvIMT48.Name = "dgvIMT48"
        Me.dgvIMT48.ReadOnly = True
        Me.dgvIMT48.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIMT48.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIMT48.Width = 74
        '
        'dgvIMT58
        '
        Me.dgvIMT58.HeaderText = "Ticket58"
        Me.dgvIMT58.MinimumWidth = 6
        Me.dgvIMT58.Name = "dgvIMT58"
        Me.dgvIMT58.ReadOnly = True
        Me.dgvIMT58.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIMT58.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIMT58.Width = 74
        '
        'dgvIMT80
        '
        Me.dgvIMT80.HeaderText = "Ticket80"
        Me.dgvIMT80.MinimumWidth = 6
        Me.dgvIMT80.Name = "dgvIMT80"
        Me.dgvIMT80.ReadOnly = True
        Me.dgvIMT80.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIMT80.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIMT80.Width = 74
        '
        'dgvIMTMAC
        '
        Me.dgvIMTMAC.HeaderText = "IMT.MAC."
        Me.dgvIMTMAC.MinimumWidth = 6
        Me.dgvIMTMAC.Name = "dgvIMTMAC"
        Me.dgvIMTMAC.ReadOnly = True
        Me.dgvIMTMAC.Width = 80
        '
        'dgvImpresoraD
        '
        Me.dgvImpresoraD.HeaderText = "Impresora documentos"
        Me.dgvImpresoraD.MinimumWidth = 6
        Me.dgvImpresoraD.Name = "dgvImpresoraD"
        Me.dgvImpresoraD.ReadOnly = True
        Me.dgvImpresoraD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoraD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvImpresoraD.Width = 120
        '
        'dgvTipoImpresoraD
        '
        Me.dgvTipoImpresoraD.HeaderText = "TipoImpresoraD"
        Me.dgvTipoImpresoraD.Name = "dgvTipoImpresoraD"
        Me.dgvTipoImpresoraD.ReadOnly = True
        Me.dgvTipoImpresoraD.Width = 107
        '
        'dgvDescripcionD
        '
        Me.dgvDescripcionD.HeaderText = "DescripcionD"
        Me.dgvDescripcionD.Name = "dgvDescripcionD"
        Me.dgvDescripcionD.ReadOnly = True
        Me.dgvDescripcionD.Width = 96
        '
        'dgvIDMAC
        '
        Me.dgvIDMAC.HeaderText = "ID.MAC."
        Me.dgvIDMAC.MinimumWidth = 6
        Me.dgvIDMAC.Name = "dgvIDMAC"
        Me.dgvIDMAC.ReadOnly = True
        Me.dgvIDMAC.Width = 72
        '
        'dgvUsarBascula
        '
        Me.dgvUsarBascula.HeaderText = "UsarBascula"
        Me.dgvUsarBascula.MinimumWidth = 6
        Me.dgvUsarBascula.Name = "dgvUsarBascula"
        Me.dgvUsarBascula.ReadOnly = True
        Me.dgvUsarBascula.Width = 73
        '
        'dgvPuerto
        '
        Me.dgvPuerto.HeaderText = "Puerto"
        Me.dgvPuerto.MinimumWidth = 6
        Me.dgvPuerto.Name = "dgvPuerto"
        Me.dgvPuerto.ReadOnly = True
        Me.dgvPuerto.Width = 63
        '
        'dgvVendorId
        '
        Me.dgvVendorId.HeaderText = "VendorId"
        Me.dgvVendorId.Name = "dgvVendorId"
        Me.dgvVendorId.ReadOnly = True
        Me.dgvVendorId.Width = 75
        '
        'dgvProductId
        '
        Me.dgvProductId.HeaderText = "ProductId"
        Me.dgvProductId.Name = "dgvProductId"
        Me.dgvProductId.ReadOnly = True
        Me.dgvProductId.Width = 78
        '
        'dgvBaudRate
        '
        Me.dgvBaudRate.HeaderText = "BaudRate"
        Me.dgvBaudRate.MinimumWidth = 6
        Me.dgvBaudRate.Name = "dgvBaudRate"
        Me.dgvBaudRate.ReadOnly = True
        Me.dgvBaudRate.Width = 80
        '
        'dgvDatos
        '
        Me.dgvDatos.HeaderText = "Datos"
        Me.dgvDatos.MinimumWidth = 6
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.ReadOnly = True
        Me.dgvDatos.Width = 60
        '
        'dgvStopBits
        '
        Me.dgvStopBits.HeaderText = "StopBits"
        Me.dgvStopBits.Name = "dgvStopBits"
        Me.dgvStopBits.ReadOnly = True
        Me.dgvStopBits.Width = 71
        '
        'dgvParidad
        '
        Me.dgvParidad.HeaderText = "Paridad"
        Me.dgvParidad.MinimumWidth = 6
        Me.dgvParidad.Name = "dgvParidad"
        Me.dgvParidad.ReadOnly = True
        Me.dgvParidad.Width = 68
        '
        'dgvHandShake
        '
        Me.dgvHandShake.HeaderText = "HandShake"
        Me.dgvHandShake.MinimumWidth = 6
        Me.dgvHandShake.Name = "dgvHandShake"
        Me.dgvHandShake.ReadOnly = True
        Me.dgvHandShake.Width = 89
        '
        'dgvUsuario
        '
        Me.dgvUsuario.HeaderText = "Usuario"
        Me.dgvUsuario.MinimumWidth = 6
        Me.dgvUsuario.Name = "dgvUsuario"
        Me.dgvUsuario.ReadOnly = True
        Me.dgvUsuario.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUsuario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvUsuario.Width = 49
        '
        'dgvFechaDeActualizacion
        '
        Me.dgvFechaDeActualizacion.HeaderText = "Fecha de actualizacion"
        Me.dgvFechaDeActualizacion.MinimumWidth = 6
        Me.dgvFechaDeActualizacion.Name = "dgvFechaDeActualizacion"
        Me.dgvFechaDeActualizacion.ReadOnly = True
        Me.dgvFechaDeActualizacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFechaDeActualizacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvFechaDeActualizacion.Width = 123
        '
        'ucListaDeCajas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvCajas)
        Me.Name = "ucListaDeCajas"
        Me.Size = New System.Drawing.Size(701, 380)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvCajas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents tbCajaSeleccionada As TextBox
    Friend WithEvents btnCorteDeCaja As Button
    Friend WithEvents tbAlmacenNombre As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents dgvCajas As DataGridView
    Friend WithEvents btnMovimientosDeCaja As Button
    Friend WithEvents dgvAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents dgvCaja As DataGridViewButtonColumn
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvMostrarCodigoDeProducto As DataGridViewCheckBoxColumn
    Friend WithEvents dgvFolioVenta As DataGridViewTextBoxColumn
    Friend WithEvents dgvFolioPago As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsarConsecutivoGeneral As DataGridViewTextBoxColumn
    Friend WithEvents dgvLetraFacturas As DataGridViewTextBoxColumn
    Friend WithEvents dgvCFacturas As DataGridViewTextBoxColumn
    Friend WithEvents dgvLComplementosPago As DataGridViewTextBoxColumn
    Friend WithEvents dgvCComplementosPago As DataGridViewTextBoxColumn
    Friend WithEvents dgvLNotasCredito As DataGridViewTextBoxColumn
    Friend WithEvents dgvCNotasCredito As DataGridViewTextBoxColumn
    Friend WithEvents dgvLTraslados As DataGridViewTextBoxColumn
    Friend WithEvents dgvCTraslados As DataGridViewTextBoxColumn
    Friend WithEvents dgvLRetenciones As DataGridViewTextBoxColumn
    Friend WithEvents dgvCRetenciones As DataGridViewTextBoxColumn
    Friend WithEvents dgvMostrarImpresion As DataGridViewCheckBoxColumn
    Friend WithEvents dgvImpresoraT1 As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoImpresoraTT As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcionTT As DataGridViewTextBoxColumn
    Friend WithEvents dgvMembreteTT As DataGridViewButtonColumn
    Friend WithEvents dgvLeyendaTT As DataGridViewButtonColumn
    Friend WithEvents dgvEAITT As DataGridViewCheckBoxColumn
    Friend WithEvents dgvITT48 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvITT58 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvITT80 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvITTMAC As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpresoraT2 As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoImpresoraMT As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcionMT As DataGridViewTextBoxColumn
    Friend WithEvents dgvMembreteMT As DataGridViewButtonColumn
    Friend WithEvents dgvLeyendaMT As DataGridViewButtonColumn
    Friend WithEvents dgvImprimirEtiquetasMT As DataGridViewCheckBoxColumn
    Friend WithEvents dgvEAIMT As DataGridViewCheckBoxColumn
    Friend WithEvents dgvIMT48 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvIMT58 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvIMT80 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvIMTMAC As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpresoraD As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoImpresoraD As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcionD As DataGridViewTextBoxColumn
    Friend WithEvents dgvIDMAC As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsarBascula As DataGridViewCheckBoxColumn
    Friend WithEvents dgvPuerto As DataGridViewTextBoxColumn
    Friend WithEvents dgvVendorId As DataGridViewTextBoxColumn
    Friend WithEvents dgvProductId As DataGridViewTextBoxColumn
    Friend WithEvents dgvBaudRate As DataGridViewTextBoxColumn
    Friend WithEvents dgvDatos As DataGridViewTextBoxColumn
    Friend WithEvents dgvStopBits As DataGridViewTextBoxColumn
    Friend WithEvents dgvParidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvHandShake As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuario As DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaDeActualizacion As DataGridViewTextBoxColumn
End Class
