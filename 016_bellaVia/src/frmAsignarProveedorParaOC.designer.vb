<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAsignarProveedorParaOC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAsignarProveedorParaOC))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chbMismoProveedor = New System.Windows.Forms.CheckBox()
        Me.dgvProductosSP = New System.Windows.Forms.DataGridView()
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdVentaD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedor = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProveedorNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveProdServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioUnitarioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteDescontado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteDescontadoMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioFinalMN = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvImpRet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpRetMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpTra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpTraMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalAPagarMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotImpRet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotImpRetMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotImpTra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotImpTraMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorSignificativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvListaSeleccionada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorEnPuntos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCompraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPermitirFracciones = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvKitArmado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvRequiereSP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvCantidadSP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProductoSP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvCostoAsignado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgvProductosSP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Location = New System.Drawing.Point(1049, 526)
        Me.btnRegistrar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(95, 81)
        Me.btnRegistrar.TabIndex = 61
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 526)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 16)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Asignar el mismo proveedor a todos los registros"
        '
        'chbMismoProveedor
        '
        Me.chbMismoProveedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbMismoProveedor.AutoSize = True
        Me.chbMismoProveedor.Location = New System.Drawing.Point(318, 525)
        Me.chbMismoProveedor.Name = "chbMismoProveedor"
        Me.chbMismoProveedor.Size = New System.Drawing.Size(47, 20)
        Me.chbMismoProveedor.TabIndex = 63
        Me.chbMismoProveedor.Text = "No"
        Me.chbMismoProveedor.UseVisualStyleBackColor = True
        '
        'dgvProductosSP
        '
        Me.dgvProductosSP.AllowUserToAddRows = False
        Me.dgvProductosSP.AllowUserToDeleteRows = False
        Me.dgvProductosSP.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductosSP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProductosSP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvProductosSP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductosSP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdVentaE, Me.dgvIdVentaD, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvProducto, Me.dgvClaveProdServ, Me.dgvDescripcion, Me.dgvCantidad, Me.dgvClaveUnidad, Me.dgvPrecioUnitario, Me.dgvPrecioUnitarioMN, Me.dgvDescuento, Me.dgvImporteDescontado, Me.dgvImporteDescontadoMN, Me.dgvPrecioFinal, Me.dgvPrecioFinalMN, Me.dgvImpRet, Me.dgvImpRetMN, Me.dgvImpTra, Me.dgvImpTraMN, Me.dgvTotalAPagar, Me.dgvTotalAPagarMN, Me.dgvTotImpRet, Me.dgvTotImpRetMN, Me.dgvTotImpTra, Me.dgvTotImpTraMN, Me.dgvSerie, Me.dgvValorSignificativo, Me.dgvListaSeleccionada, Me.dgvValorEnPuntos, Me.dgvIdCompraE, Me.dgvIdCompraD, Me.dgvPermitirFracciones, Me.dgvKitArmado, Me.dgvRequiereSP, Me.dgvCantidadSP, Me.dgvProductoSP, Me.dgvCostoAsignado})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvProductosSP.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvProductosSP.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosSP.Location = New System.Drawing.Point(2, 3)
        Me.dgvProductosSP.Name = "dgvProductosSP"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProductosSP.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvProductosSP.RowHeadersWidth = 51
        Me.dgvProductosSP.RowTemplate.Height = 24
        Me.dgvProductosSP.Size = New System.Drawing.Size(1142, 516)
        Me.dgvProductosSP.TabIndex = 64
        '
        'dgvIdVentaE
        '
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.MinimumWidth = 6
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        Me.dgvIdVentaE.Width = 125
        '
        'dgvIdVentaD
        '
        Me.dgvIdVentaD.HeaderText = "IdVentaD"
        Me.dgvIdVentaD.MinimumWidth = 6
        Me.dgvIdVentaD.Name = "dgvIdVentaD"
        Me.dgvIdVentaD.ReadOnly = True
        Me.dgvIdVentaD.Width = 125
        '
        'dgvProveedor
        '
        Me.dgvProveedor.HeaderText = "Proveedor"
        Me.dgvProveedor.MinimumWidth = 6
        Me.dgvProveedor.Name = "dgvProveedor"
        Me.dgvProveedor.Width = 125
        '
        'dgvProveedorNombre
        '
        Me.dgvProveedorNombre.HeaderText = "Nombre"
        Me.dgvProveedorNombre.MinimumWidth = 6
        Me.dgvProveedorNombre.Name = "dgvProveedorNombre"
        Me.dgvProveedorNombre.ReadOnly = True
        Me.dgvProveedorNombre.Width = 125
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.MinimumWidth = 6
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 125
        '
        'dgvClaveProdServ
        '
        Me.dgvClaveProdServ.HeaderText = "ClaveSAT"
        Me.dgvClaveProdServ.MinimumWidth = 6
        Me.dgvClaveProdServ.Name = "dgvClaveProdServ"
        Me.dgvClaveProdServ.ReadOnly = True
        Me.dgvClaveProdServ.Visible = False
        Me.dgvClaveProdServ.Width = 125
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 125
        '
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.MinimumWidth = 6
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Width = 125
        '
        'dgvClaveUnidad
        '
        Me.dgvClaveUnidad.HeaderText = "ClaveUnidad"
        Me.dgvClaveUnidad.MinimumWidth = 6
        Me.dgvClaveUnidad.Name = "dgvClaveUnidad"
        Me.dgvClaveUnidad.ReadOnly = True
        Me.dgvClaveUnidad.Width = 125
        '
        'dgvPrecioUnitario
        '
        Me.dgvPrecioUnitario.HeaderText = "PrecioUnitario"
        Me.dgvPrecioUnitario.MinimumWidth = 6
        Me.dgvPrecioUnitario.Name = "dgvPrecioUnitario"
        Me.dgvPrecioUnitario.ReadOnly = True
        Me.dgvPrecioUnitario.Visible = False
        Me.dgvPrecioUnitario.Width = 125
        '
        'dgvPrecioUnitarioMN
        '
        Me.dgvPrecioUnitarioMN.HeaderText = "PrecioUnitarioMN"
        Me.dgvPrecioUnitarioMN.MinimumWidth = 6
        Me.dgvPrecioUnitarioMN.Name = "dgvPrecioUnitarioMN"
        Me.dgvPrecioUnitarioMN.ReadOnly = True
        Me.dgvPrecioUnitarioMN.Visible = False
        Me.dgvPrecioUnitarioMN.Width = 125
        '
        'dgvDescuento
        '
        Me.dgvDescuento.HeaderText = "Descuento"
        Me.dgvDescuento.MinimumWidth = 6
        Me.dgvDescuento.Name = "dgvDescuento"
        Me.dgvDescuento.ReadOnly = True
        Me.dgvDescuento.Visible = False
        Me.dgvDescuento.Width = 125
        '
        'dgvImporteDescontado
        '
        Me.dgvImporteDescontado.HeaderText = "ImporteDescontado"
        Me.dgvImporteDescontado.MinimumWidth = 6
        Me.dgvImporteDescontado.Name = "dgvImporteDescontado"
        Me.dgvImporteDescontado.ReadOnly = True
        Me.dgvImporteDescontado.Visible = False
        Me.dgvImporteDescontado.Width = 125
        '
        'dgvImporteDescontadoMN
        '
        Me.dgvImporteDescontadoMN.HeaderText = "ImporteDescontadoMN"
        Me.dgvImporteDescontadoMN.MinimumWidth = 6
        Me.dgvImporteDescontadoMN.Name = "dgvImporteDescontadoMN"
        Me.dgvImporteDescontadoMN.ReadOnly = True
        Me.dgvImporteDescontadoMN.Visible = False
        Me.dgvImporteDescontadoMN.Width = 125
        '
        'dgvPrecioFinal
        '
        Me.dgvPrecioFinal.HeaderText = "PrecioFinal"
        Me.dgvPrecioFinal.MinimumWidth = 6
        Me.dgvPrecioFinal.Name = "dgvPrecioFinal"
        Me.dgvPrecioFinal.ReadOnly = True
        Me.dgvPrecioFinal.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPrecioFinal.Visible = False
        Me.dgvPrecioFinal.Width = 125
        '
        'dgvPrecioFinalMN
        '
        Me.dgvPrecioFinalMN.HeaderText = "PrecioFinalMN"
        Me.dgvPrecioFinalMN.MinimumWidth = 6
        Me.dgvPrecioFinalMN.Name = "dgvPrecioFinalMN"
        Me.dgvPrecioFinalMN.ReadOnly = True
        Me.dgvPrecioFinalMN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPrecioFinalMN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvPrecioFinalMN.Width = 125
        '
        'dgvImpRet
        '
        Me.dgvImpRet.HeaderText = "ImpRet"
        Me.dgvImpRet.MinimumWidth = 6
        Me.dgvImpRet.Name = "dgvImpRet"
        Me.dgvImpRet.ReadOnly = True
        Me.dgvImpRet.Visible = False
        Me.dgvImpRet.Width = 125
        '
        'dgvImpRetMN
        '
        Me.dgvImpRetMN.HeaderText = "ImpRetMN"
        Me.dgvImpRetMN.MinimumWidth = 6
        Me.dgvImpRetMN.Name = "dgvImpRetMN"
        Me.dgvImpRetMN.ReadOnly = True
        Me.dgvImpRetMN.Visible = False
        Me.dgvImpRetMN.Width = 125
        '
        'dgvImpTra
        '
        Me.dgvImpTra.HeaderText = "ImpTra"
        Me.dgvImpTra.MinimumWidth = 6
        Me.dgvImpTra.Name = "dgvImpTra"
        Me.dgvImpTra.ReadOnly = True
        Me.dgvImpTra.Visible = False
        Me.dgvImpTra.Width = 125
        '
        'dgvImpTraMN
        '
        Me.dgvImpTraMN.HeaderText = "ImpTraMN"
        Me.dgvImpTraMN.MinimumWidth = 6
        Me.dgvImpTraMN.Name = "dgvImpTraMN"
        Me.dgvImpTraMN.ReadOnly = True
        Me.dgvImpTraMN.Visible = False
        Me.dgvImpTraMN.Width = 125
        '
        'dgvTotalAPagar
        '
        Me.dgvTotalAPagar.HeaderText = "TotalAPagar"
        Me.dgvTotalAPagar.MinimumWidth = 6
        Me.dgvTotalAPagar.Name = "dgvTotalAPagar"
        Me.dgvTotalAPagar.ReadOnly = True
        Me.dgvTotalAPagar.Visible = False
        Me.dgvTotalAPagar.Width = 125
        '
        'dgvTotalAPagarMN
        '
        Me.dgvTotalAPagarMN.HeaderText = "TotalAPagarMN"
        Me.dgvTotalAPagarMN.MinimumWidth = 6
        Me.dgvTotalAPagarMN.Name = "dgvTotalAPagarMN"
        Me.dgvTotalAPagarMN.ReadOnly = True
        Me.dgvTotalAPagarMN.Width = 125
        '
        'dgvTotImpRet
        '
        Me.dgvTotImpRet.HeaderText = "TotImpRet"
        Me.dgvTotImpRet.MinimumWidth = 6
        Me.dgvTotImpRet.Name = "dgvTotImpRet"
        Me.dgvTotImpRet.ReadOnly = True
        Me.dgvTotImpRet.Visible = False
        Me.dgvTotImpRet.Width = 125
        '
        'dgvTotImpRetMN
        '
        Me.dgvTotImpRetMN.HeaderText = "TotImpRetMN"
        Me.dgvTotImpRetMN.MinimumWidth = 6
        Me.dgvTotImpRetMN.Name = "dgvTotImpRetMN"
        Me.dgvTotImpRetMN.ReadOnly = True
        Me.dgvTotImpRetMN.Visible = False
        Me.dgvTotImpRetMN.Width = 125
        '
        'dgvTotImpTra
        '
        Me.dgvTotImpTra.HeaderText = "TotImpTra"
        Me.dgvTotImpTra.MinimumWidth = 6
        Me.dgvTotImpTra.Name = "dgvTotImpTra"
        Me.dgvTotImpTra.ReadOnly = True
        Me.dgvTotImpTra.Visible = False
        Me.dgvTotImpTra.Width = 125
        '
        'dgvTotImpTraMN
        '
        Me.dgvTotImpTraMN.HeaderText = "TotImpTraMN"
        Me.dgvTotImpTraMN.MinimumWidth = 6
        Me.dgvTotImpTraMN.Name = "dgvTotImpTraMN"
        Me.dgvTotImpTraMN.ReadOnly = True
        Me.dgvTotImpTraMN.Visible = False
        Me.dgvTotImpTraMN.Width = 125
        '
        'dgvSerie
        '
        Me.dgvSerie.HeaderText = "Serie"
        Me.dgvSerie.MinimumWidth = 6
        Me.dgvSerie.Name = "dgvSerie"
        Me.dgvSerie.ReadOnly = True
        Me.dgvSerie.Visible = False
        Me.dgvSerie.Width = 125
        '
        'dgvValorSignificativo
        '
        Me.dgvValorSignificativo.HeaderText = "ValorSignificativo"
        Me.dgvValorSignificativo.MinimumWidth = 6
        Me.dgvValorSignificativo.Name = "dgvValorSignificativo"
        Me.dgvValorSignificativo.ReadOnly = True
        Me.dgvValorSignificativo.Visible = False
        Me.dgvValorSignificativo.Width = 125
        '
        'dgvListaSeleccionada
        '
        Me.dgvListaSeleccionada.HeaderText = "ListaSeleccionada"
        Me.dgvListaSeleccionada.MinimumWidth = 6
        Me.dgvListaSeleccionada.Name = "dgvListaSeleccionada"
        Me.dgvListaSeleccionada.ReadOnly = True
        Me.dgvListaSeleccionada.Visible = False
        Me.dgvListaSeleccionada.Width = 125
        '
        'dgvValorEnPuntos
        '
        Me.dgvValorEnPuntos.HeaderText = "ValorEnPuntos"
        Me.dgvValorEnPuntos.MinimumWidth = 6
        Me.dgvValorEnPuntos.Name = "dgvValorEnPuntos"
        Me.dgvValorEnPuntos.ReadOnly = True
        Me.dgvValorEnPuntos.Visible = False
        Me.dgvValorEnPuntos.Width = 125
        '
        'dgvIdCompraE
        '
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.MinimumWidth = 6
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Visible = False
        Me.dgvIdCompraE.Width = 125
        '
        'dgvIdCompraD
        '
        Me.dgvIdCompraD.HeaderText = "IdCompraD"
        Me.dgvIdCompraD.MinimumWidth = 6
        Me.dgvIdCompraD.Name = "dgvIdCompraD"
        Me.dgvIdCompraD.ReadOnly = True
        Me.dgvIdCompraD.Visible = False
        Me.dgvIdCompraD.Width = 125
        '
        'dgvPermitirFracciones
        '
        Me.dgvPermitirFracciones.HeaderText = "PermitirFracciones"
        Me.dgvPermitirFracciones.MinimumWidth = 6
        Me.dgvPermitirFracciones.Name = "dgvPermitirFracciones"
        Me.dgvPermitirFracciones.ReadOnly = True
        Me.dgvPermitirFracciones.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPermitirFracciones.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvPermitirFracciones.Visible = False
        Me.dgvPermitirFracciones.Width = 125
        '
        'dgvKitArmado
        '
        Me.dgvKitArmado.HeaderText = "KitArmado"
        Me.dgvKitArmado.MinimumWidth = 6
        Me.dgvKitArmado.Name = "dgvKitArmado"
        Me.dgvKitArmado.ReadOnly = True
        Me.dgvKitArmado.Visible = False
        Me.dgvKitArmado.Width = 125
        '
        'dgvRequiereSP
        '
        Me.dgvRequiereSP.HeaderText = "RequiereSP"
        Me.dgvRequiereSP.MinimumWidth = 6
        Me.dgvRequiereSP.Name = "dgvRequiereSP"
        Me.dgvRequiereSP.ReadOnly = True
        Me.dgvRequiereSP.Visible = False
        Me.dgvRequiereSP.Width = 125
        '
        'dgvCantidadSP
        '
        Me.dgvCantidadSP.HeaderText = "CantidadSP"
        Me.dgvCantidadSP.MinimumWidth = 6
        Me.dgvCantidadSP.Name = "dgvCantidadSP"
        Me.dgvCantidadSP.ReadOnly = True
        Me.dgvCantidadSP.Visible = False
        Me.dgvCantidadSP.Width = 125
        '
        'dgvProductoSP
        '
        Me.dgvProductoSP.HeaderText = "ProductoSP"
        Me.dgvProductoSP.MinimumWidth = 6
        Me.dgvProductoSP.Name = "dgvProductoSP"
        Me.dgvProductoSP.ReadOnly = True
        Me.dgvProductoSP.Visible = False
        Me.dgvProductoSP.Width = 125
        '
        'dgvCostoAsignado
        '
        Me.dgvCostoAsignado.HeaderText = "CostoAsignado"
        Me.dgvCostoAsignado.MinimumWidth = 6
        Me.dgvCostoAsignado.Name = "dgvCostoAsignado"
        Me.dgvCostoAsignado.ReadOnly = True
        Me.dgvCostoAsignado.Width = 125
        '
        'frmAsignarProveedorParaOC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1147, 610)
        Me.Controls.Add(Me.dgvProductosSP)
        Me.Controls.Add(Me.chbMismoProveedor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAsignarProveedorParaOC"
        Me.Text = "Asignar Proveedor para Orden de Compra"
        CType(Me.dgvProductosSP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRegistrar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents chbMismoProveedor As CheckBox
    Friend WithEvents dgvProductosSP As DataGridView
    Friend WithEvents dgvIdVentaE As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdVentaD As DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedor As DataGridViewButtonColumn
    Friend WithEvents dgvProveedorNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgvProducto As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveProdServ As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveUnidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitario As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioUnitarioMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescuento As DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteDescontado As DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteDescontadoMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinal As DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinalMN As DataGridViewButtonColumn
    Friend WithEvents dgvImpRet As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpRetMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpTra As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpTraMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalAPagar As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalAPagarMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotImpRet As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotImpRetMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotImpTra As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotImpTraMN As DataGridViewTextBoxColumn
    Friend WithEvents dgvSerie As DataGridViewTextBoxColumn
    Friend WithEvents dgvValorSignificativo As DataGridViewTextBoxColumn
    Friend WithEvents dgvListaSeleccionada As DataGridViewTextBoxColumn
    Friend WithEvents dgvValorEnPuntos As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraE As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCompraD As DataGridViewTextBoxColumn
    Friend WithEvents dgvPermitirFracciones As DataGridViewCheckBoxColumn
    Friend WithEvents dgvKitArmado As DataGridViewCheckBoxColumn
    Friend WithEvents dgvRequiereSP As DataGridViewCheckBoxColumn
    Friend WithEvents dgvCantidadSP As DataGridViewTextBoxColumn
    Friend WithEvents dgvProductoSP As DataGridViewCheckBoxColumn
    Friend WithEvents dgvCostoAsignado As DataGridViewCheckBoxColumn
End Class
