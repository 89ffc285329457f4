<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCapturarPrecios
    Inherits System.Windows.Forms.UserControl

    'Control reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tcImpuestos = New System.Windows.Forms.TabControl()
        Me.tpTraslados = New System.Windows.Forms.TabPage()
        Me.tbTotImpTra = New System.Windows.Forms.TextBox()
        Me.dgvImpTra = New System.Windows.Forms.DataGridView()
        Me.ITImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ITPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ITIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ITDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ITRangoOFijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ITValorMinimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ITValorMaximo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ITFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ITLocalOFederal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpRetenciones = New System.Windows.Forms.TabPage()
        Me.tbTotImpRet = New System.Windows.Forms.TextBox()
        Me.dgvImpRet = New System.Windows.Forms.DataGridView()
        Me.IRImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IRDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRRangoOFijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRValorMinimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRValorMaximo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRLocalOFederal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.dgvListasDePrecios = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ldpLista = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpPrecioFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpDiferenciaGeneral = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpDiferenciaLB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpUtilidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpImporteDeDcto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpImpRet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpImpTra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lpdPrecioDeVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpPrecioMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpAgotarExistencias = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ldpFechaInicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpFechaFin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpValorEnPuntos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpMostrarEnVentas = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ldpCantidadInicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldpCantidadFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tcImpuestos.SuspendLayout()
        Me.tpTraslados.SuspendLayout()
        CType(Me.dgvImpTra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRetenciones.SuspendLayout()
        CType(Me.dgvImpRet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvListasDePrecios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcImpuestos
        '
        Me.tcImpuestos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tcImpuestos.Controls.Add(Me.tpTraslados)
        Me.tcImpuestos.Controls.Add(Me.tpRetenciones)
        Me.tcImpuestos.Location = New System.Drawing.Point(3, 7)
        Me.tcImpuestos.Name = "tcImpuestos"
        Me.tcImpuestos.SelectedIndex = 0
        Me.tcImpuestos.Size = New System.Drawing.Size(264, 232)
        Me.tcImpuestos.TabIndex = 2
        '
        'tpTraslados
        '
        Me.tpTraslados.Controls.Add(Me.tbTotImpTra)
        Me.tpTraslados.Controls.Add(Me.dgvImpTra)
        Me.tpTraslados.Location = New System.Drawing.Point(4, 22)
        Me.tpTraslados.Name = "tpTraslados"
        Me.tpTraslados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTraslados.Size = New System.Drawing.Size(256, 206)
        Me.tpTraslados.TabIndex = 0
        Me.tpTraslados.Text = "Traslados"
        Me.tpTraslados.UseVisualStyleBackColor = True
        '
        'tbTotImpTra
        '
        Me.tbTotImpTra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotImpTra.Enabled = False
        Me.tbTotImpTra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotImpTra.Location = New System.Drawing.Point(159, 178)
        Me.tbTotImpTra.Name = "tbTotImpTra"
        Me.tbTotImpTra.ReadOnly = True
        Me.tbTotImpTra.Size = New System.Drawing.Size(91, 21)
        Me.tbTotImpTra.TabIndex = 1
        Me.tbTotImpTra.TabStop = False
        Me.tbTotImpTra.Visible = False
        '
        'dgvImpTra
        '
        Me.dgvImpTra.AllowUserToAddRows = False
        Me.dgvImpTra.AllowUserToDeleteRows = False
        Me.dgvImpTra.AllowUserToOrderColumns = True
        Me.dgvImpTra.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvImpTra.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvImpTra.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpTra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpTra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ITImpuesto, Me.ITPorcentaje, Me.ITIncluir, Me.ITDescripcion, Me.ITRangoOFijo, Me.ITValorMinimo, Me.ITValorMaximo, Me.ITFactor, Me.ITLocalOFederal})
        Me.dgvImpTra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpTra.Location = New System.Drawing.Point(3, 3)
        Me.dgvImpTra.Name = "dgvImpTra"
        Me.dgvImpTra.Size = New System.Drawing.Size(250, 200)
        Me.dgvImpTra.TabIndex = 0
        '
        'ITImpuesto
        '
        Me.ITImpuesto.HeaderText = "Impuesto"
        Me.ITImpuesto.Name = "ITImpuesto"
        Me.ITImpuesto.ReadOnly = True
        Me.ITImpuesto.Visible = False
        Me.ITImpuesto.Width = 75
        '
        'ITPorcentaje
        '
        Me.ITPorcentaje.HeaderText = "Porcentaje"
        Me.ITPorcentaje.Name = "ITPorcentaje"
        Me.ITPorcentaje.ReadOnly = True
        Me.ITPorcentaje.Visible = False
        Me.ITPorcentaje.Width = 83
        '
        'ITIncluir
        '
        Me.ITIncluir.HeaderText = "Incluir"
        Me.ITIncluir.Name = "ITIncluir"
        Me.ITIncluir.Width = 41
        '
        'ITDescripcion
        '
        Me.ITDescripcion.HeaderText = "Descripcion"
        Me.ITDescripcion.Name = "ITDescripcion"
        Me.ITDescripcion.ReadOnly = True
        Me.ITDescripcion.Width = 88
        '
        'ITRangoOFijo
        '
        Me.ITRangoOFijo.HeaderText = "RangoOFijo"
        Me.ITRangoOFijo.Name = "ITRangoOFijo"
        Me.ITRangoOFijo.ReadOnly = True
        Me.ITRangoOFijo.Visible = False
        Me.ITRangoOFijo.Width = 88
        '
        'ITValorMinimo
        '
        Me.ITValorMinimo.HeaderText = "Valor Minimo"
        Me.ITValorMinimo.Name = "ITValorMinimo"
        Me.ITValorMinimo.ReadOnly = True
        Me.ITValorMinimo.Visible = False
        Me.ITValorMinimo.Width = 92
        '
        'ITValorMaximo
        '
        Me.ITValorMaximo.HeaderText = "%"
        Me.ITValorMaximo.Name = "ITValorMaximo"
        Me.ITValorMaximo.ReadOnly = True
        Me.ITValorMaximo.Width = 40
        '
        'ITFactor
        '
        Me.ITFactor.HeaderText = "Factor"
        Me.ITFactor.Name = "ITFactor"
        Me.ITFactor.ReadOnly = True
        Me.ITFactor.Visible = False
        Me.ITFactor.Width = 62
        '
        'ITLocalOFederal
        '
        Me.ITLocalOFederal.HeaderText = "LocalOFederal"
        Me.ITLocalOFederal.Name = "ITLocalOFederal"
        Me.ITLocalOFederal.ReadOnly = True
        Me.ITLocalOFederal.Visible = False
        Me.ITLocalOFederal.Width = 101
        '
        'tpRetenciones
        '
        Me.tpRetenciones.Controls.Add(Me.tbTotImpRet)
        Me.tpRetenciones.Controls.Add(Me.dgvImpRet)
        Me.tpRetenciones.Location = New System.Drawing.Point(4, 22)
        Me.tpRetenciones.Name = "tpRetenciones"
        Me.tpRetenciones.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRetenciones.Size = New System.Drawing.Size(256, 206)
        Me.tpRetenciones.TabIndex = 1
        Me.tpRetenciones.Text = "Retenciones"
        Me.tpRetenciones.UseVisualStyleBackColor = True
        '
        'tbTotImpRet
        '
        Me.tbTotImpRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotImpRet.Enabled = False
        Me.tbTotImpRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotImpRet.Location = New System.Drawing.Point(159, 178)
        Me.tbTotImpRet.Name = "tbTotImpRet"
        Me.tbTotImpRet.ReadOnly = True
        Me.tbTotImpRet.Size = New System.Drawing.Size(91, 21)
        Me.tbTotImpRet.TabIndex = 73
        Me.tbTotImpRet.TabStop = False
        Me.tbTotImpRet.Visible = False
        '
        'dgvImpRet
        '
        Me.dgvImpRet.AllowUserToAddRows = False
        Me.dgvImpRet.AllowUserToDeleteRows = False
        Me.dgvImpRet.AllowUserToOrderColumns = True
        Me.dgvImpRet.AllowUserToResizeRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvImpRet.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvImpRet.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpRet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpRet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IRImpuesto, Me.IRPorcentaje, Me.IRIncluir, Me.IRDescripcion, Me.IRRangoOFijo, Me.IRValorMinimo, Me.IRValorMaximo, Me.IRFactor, Me.IRLocalOFederal})
        Me.dgvImpRet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpRet.Location = New System.Drawing.Point(3, 3)
        Me.dgvImpRet.Name = "dgvImpRet"
        Me.dgvImpRet.Size = New System.Drawing.Size(250, 200)
        Me.dgvImpRet.TabIndex = 43
        '
        'IRImpuesto
        '
        Me.IRImpuesto.HeaderText = "Impuesto"
        Me.IRImpuesto.Name = "IRImpuesto"
        Me.IRImpuesto.ReadOnly = True
        Me.IRImpuesto.Visible = False
        Me.IRImpuesto.Width = 75
        '
        'IRPorcentaje
        '
        Me.IRPorcentaje.HeaderText = "Porcentaje"
        Me.IRPorcentaje.Name = "IRPorcentaje"
        Me.IRPorcentaje.ReadOnly = True
        Me.IRPorcentaje.Visible = False
        Me.IRPorcentaje.Width = 83
        '
        'IRIncluir
        '
        Me.IRIncluir.HeaderText = "Incluir"
        Me.IRIncluir.Name = "IRIncluir"
        Me.IRIncluir.Width = 41
        '
        'IRDescripcion
        '
        Me.IRDescripcion.HeaderText = "Descripcion"
        Me.IRDescripcion.Name = "IRDescripcion"
        Me.IRDescripcion.ReadOnly = True
        Me.IRDescripcion.Width = 88
        '
        'IRRangoOFijo
        '
        Me.IRRangoOFijo.HeaderText = "RangoOFijo"
        Me.IRRangoOFijo.Name = "IRRangoOFijo"
        Me.IRRangoOFijo.ReadOnly = True
        Me.IRRangoOFijo.Visible = False
        Me.IRRangoOFijo.Width = 88
        '
        'IRValorMinimo
        '
        Me.IRValorMinimo.HeaderText = "Valor Minimo"
        Me.IRValorMinimo.Name = "IRValorMinimo"
        Me.IRValorMinimo.ReadOnly = True
        Me.IRValorMinimo.Visible = False
        Me.IRValorMinimo.Width = 92
        '
        'IRValorMaximo
        '
        Me.IRValorMaximo.HeaderText = "%"
        Me.IRValorMaximo.Name = "IRValorMaximo"
        Me.IRValorMaximo.ReadOnly = True
        Me.IRValorMaximo.Width = 40
        '
        'IRFactor
        '
        Me.IRFactor.HeaderText = "Factor"
        Me.IRFactor.Name = "IRFactor"
        Me.IRFactor.ReadOnly = True
        Me.IRFactor.Visible = False
        Me.IRFactor.Width = 62
        '
        'IRLocalOFederal
        '
        Me.IRLocalOFederal.HeaderText = "LocalOFederal"
        Me.IRLocalOFederal.Name = "IRLocalOFederal"
        Me.IRLocalOFederal.ReadOnly = True
        Me.IRLocalOFederal.Visible = False
        Me.IRLocalOFederal.Width = 101
        '
        'lblMensaje
        '
        Me.lblMensaje.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMensaje.Location = New System.Drawing.Point(324, 3)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(591, 22)
        Me.lblMensaje.TabIndex = 0
        '
        'dgvListasDePrecios
        '
        Me.dgvListasDePrecios.AllowUserToAddRows = False
        Me.dgvListasDePrecios.AllowUserToDeleteRows = False
        Me.dgvListasDePrecios.AllowUserToOrderColumns = True
        Me.dgvListasDePrecios.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvListasDePrecios.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvListasDePrecios.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvListasDePrecios.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvListasDePrecios.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvListasDePrecios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvListasDePrecios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ldpLista, Me.ldpPrecioFinal, Me.ldpDiferenciaGeneral, Me.ldpDiferenciaLB, Me.ldpUtilidad, Me.ldpDescuento, Me.ldpImporteDeDcto, Me.ldpImpRet, Me.ldpImpTra, Me.lpdPrecioDeVenta, Me.ldpPrecio, Me.ldpPrecioMN, Me.ldpAgotarExistencias, Me.ldpFechaInicio, Me.ldpFechaFin, Me.ldpValorEnPuntos, Me.ldpMostrarEnVentas, Me.ldpCantidadInicio, Me.ldpCantidadFinal})
        Me.dgvListasDePrecios.Location = New System.Drawing.Point(269, 28)
        Me.dgvListasDePrecios.Name = "dgvListasDePrecios"
        Me.dgvListasDePrecios.Size = New System.Drawing.Size(646, 208)
        Me.dgvListasDePrecios.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(269, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Mensajes"
        '
        'ldpLista
        '
        Me.ldpLista.HeaderText = "Lista"
        Me.ldpLista.Name = "ldpLista"
        Me.ldpLista.ReadOnly = True
        Me.ldpLista.Width = 54
        '
        'ldpPrecioFinal
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.NullValue = "0"
        Me.ldpPrecioFinal.DefaultCellStyle = DataGridViewCellStyle20
        Me.ldpPrecioFinal.HeaderText = "Precio"
        Me.ldpPrecioFinal.Name = "ldpPrecioFinal"
        Me.ldpPrecioFinal.Width = 62
        '
        'ldpDiferenciaGeneral
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.NullValue = "0"
        Me.ldpDiferenciaGeneral.DefaultCellStyle = DataGridViewCellStyle21
        Me.ldpDiferenciaGeneral.HeaderText = "Dif. Gral."
        Me.ldpDiferenciaGeneral.Name = "ldpDiferenciaGeneral"
        Me.ldpDiferenciaGeneral.ReadOnly = True
        Me.ldpDiferenciaGeneral.Width = 73
        '
        'ldpDiferenciaLB
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.NullValue = "0"
        Me.ldpDiferenciaLB.DefaultCellStyle = DataGridViewCellStyle22
        Me.ldpDiferenciaLB.HeaderText = "Dif. L.B."
        Me.ldpDiferenciaLB.Name = "ldpDiferenciaLB"
        Me.ldpDiferenciaLB.ReadOnly = True
        Me.ldpDiferenciaLB.Width = 70
        '
        'ldpUtilidad
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.NullValue = "0"
        Me.ldpUtilidad.DefaultCellStyle = DataGridViewCellStyle23
        Me.ldpUtilidad.HeaderText = "% Uti"
        Me.ldpUtilidad.Name = "ldpUtilidad"
        Me.ldpUtilidad.ReadOnly = True
        Me.ldpUtilidad.Width = 56
        '
        'ldpDescuento
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.NullValue = "0"
        Me.ldpDescuento.DefaultCellStyle = DataGridViewCellStyle24
        Me.ldpDescuento.HeaderText = "% Dcto."
        Me.ldpDescuento.Name = "ldpDescuento"
        Me.ldpDescuento.Width = 69
        '
        'ldpImporteDeDcto
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.NullValue = "0"
        Me.ldpImporteDeDcto.DefaultCellStyle = DataGridViewCellStyle25
        Me.ldpImporteDeDcto.HeaderText = "P.V. - Dcto."
        Me.ldpImporteDeDcto.Name = "ldpImporteDeDcto"
        Me.ldpImporteDeDcto.ReadOnly = True
        Me.ldpImporteDeDcto.Width = 87
        '
        'ldpImpRet
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.NullValue = "0"
        Me.ldpImpRet.DefaultCellStyle = DataGridViewCellStyle26
        Me.ldpImpRet.HeaderText = "Imp. Ret."
        Me.ldpImpRet.Name = "ldpImpRet"
        Me.ldpImpRet.ReadOnly = True
        Me.ldpImpRet.Width = 75
        '
        'ldpImpTra
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.NullValue = "0"
        Me.ldpImpTra.DefaultCellStyle = DataGridViewCellStyle27
        Me.ldpImpTra.HeaderText = "Imp. Tra."
        Me.ldpImpTra.Name = "ldpImpTra"
        Me.ldpImpTra.ReadOnly = True
        Me.ldpImpTra.Width = 74
        '
        'lpdPrecioDeVenta
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.NullValue = "0"
        Me.lpdPrecioDeVenta.DefaultCellStyle = DataGridViewCellStyle28
        Me.lpdPrecioDeVenta.HeaderText = "Precio - Imp."
        Me.lpdPrecioDeVenta.Name = "lpdPrecioDeVenta"
        Me.lpdPrecioDeVenta.ReadOnly = True
        Me.lpdPrecioDeVenta.Width = 91
        '
        'ldpPrecio
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.NullValue = "0"
        Me.ldpPrecio.DefaultCellStyle = DataGridViewCellStyle12
        Me.ldpPrecio.HeaderText = "Precio"
        Me.ldpPrecio.Name = "ldpPrecio"
        Me.ldpPrecio.ReadOnly = True
        Me.ldpPrecio.Width = 62
        '
        'ldpPrecioMN
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.NullValue = "0"
        Me.ldpPrecioMN.DefaultCellStyle = DataGridViewCellStyle13
        Me.ldpPrecioMN.HeaderText = "Precio MN"
        Me.ldpPrecioMN.Name = "ldpPrecioMN"
        Me.ldpPrecioMN.ReadOnly = True
        Me.ldpPrecioMN.Width = 82
        '
        'ldpAgotarExistencias
        '
        Me.ldpAgotarExistencias.HeaderText = "Agotar existencias"
        Me.ldpAgotarExistencias.Name = "ldpAgotarExistencias"
        Me.ldpAgotarExistencias.Width = 99
        '
        'ldpFechaInicio
        '
        Me.ldpFechaInicio.HeaderText = "Fecha Inicio"
        Me.ldpFechaInicio.Name = "ldpFechaInicio"
        Me.ldpFechaInicio.Width = 90
        '
        'ldpFechaFin
        '
        Me.ldpFechaFin.HeaderText = "Fecha Fin"
        Me.ldpFechaFin.Name = "ldpFechaFin"
        Me.ldpFechaFin.Width = 79
        '
        'ldpValorEnPuntos
        '
        Me.ldpValorEnPuntos.HeaderText = "Valor en puntos"
        Me.ldpValorEnPuntos.Name = "ldpValorEnPuntos"
        Me.ldpValorEnPuntos.ReadOnly = True
        Me.ldpValorEnPuntos.Visible = False
        Me.ldpValorEnPuntos.Width = 106
        '
        'ldpMostrarEnVentas
        '
        Me.ldpMostrarEnVentas.HeaderText = "Mostrar en ventas"
        Me.ldpMostrarEnVentas.Name = "ldpMostrarEnVentas"
        Me.ldpMostrarEnVentas.Width = 98
        '
        'ldpCantidadInicio
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.NullValue = "0"
        Me.ldpCantidadInicio.DefaultCellStyle = DataGridViewCellStyle14
        Me.ldpCantidadInicio.HeaderText = "Cantidad Inicio"
        Me.ldpCantidadInicio.Name = "ldpCantidadInicio"
        Me.ldpCantidadInicio.Width = 102
        '
        'ldpCantidadFinal
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.NullValue = "0"
        Me.ldpCantidadFinal.DefaultCellStyle = DataGridViewCellStyle15
        Me.ldpCantidadFinal.HeaderText = "Cantidad final"
        Me.ldpCantidadFinal.Name = "ldpCantidadFinal"
        Me.ldpCantidadFinal.Width = 96
        '
        'ucCapturarPrecios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMensaje)
        Me.Controls.Add(Me.dgvListasDePrecios)
        Me.Controls.Add(Me.tcImpuestos)
        Me.Name = "ucCapturarPrecios"
        Me.Size = New System.Drawing.Size(922, 240)
        Me.tcImpuestos.ResumeLayout(False)
        Me.tpTraslados.ResumeLayout(False)
        Me.tpTraslados.PerformLayout()
        CType(Me.dgvImpTra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRetenciones.ResumeLayout(False)
        Me.tpRetenciones.PerformLayout()
        CType(Me.dgvImpRet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvListasDePrecios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tcImpuestos As System.Windows.Forms.TabControl
    Friend WithEvents tpTraslados As System.Windows.Forms.TabPage
    Friend WithEvents tbTotImpTra As System.Windows.Forms.TextBox
    Friend WithEvents dgvImpTra As System.Windows.Forms.DataGridView
    Friend WithEvents tpRetenciones As System.Windows.Forms.TabPage
    Friend WithEvents tbTotImpRet As System.Windows.Forms.TextBox
    Friend WithEvents dgvImpRet As System.Windows.Forms.DataGridView
    Friend WithEvents ITImpuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITIncluir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ITDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITRangoOFijo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITValorMinimo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITValorMaximo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITLocalOFederal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRImpuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRIncluir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IRDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRRangoOFijo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRValorMinimo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRValorMaximo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRLocalOFederal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents dgvListasDePrecios As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents ldpLista As DataGridViewTextBoxColumn
    Friend WithEvents ldpPrecioFinal As DataGridViewTextBoxColumn
    Friend WithEvents ldpDiferenciaGeneral As DataGridViewTextBoxColumn
    Friend WithEvents ldpDiferenciaLB As DataGridViewTextBoxColumn
    Friend WithEvents ldpUtilidad As DataGridViewTextBoxColumn
    Friend WithEvents ldpDescuento As DataGridViewTextBoxColumn
    Friend WithEvents ldpImporteDeDcto As DataGridViewTextBoxColumn
    Friend WithEvents ldpImpRet As DataGridViewTextBoxColumn
    Friend WithEvents ldpImpTra As DataGridViewTextBoxColumn
    Friend WithEvents lpdPrecioDeVenta As DataGridViewTextBoxColumn
    Friend WithEvents ldpPrecio As DataGridViewTextBoxColumn
    Friend WithEvents ldpPrecioMN As DataGridViewTextBoxColumn
    Friend WithEvents ldpAgotarExistencias As DataGridViewCheckBoxColumn
    Friend WithEvents ldpFechaInicio As DataGridViewTextBoxColumn
    Friend WithEvents ldpFechaFin As DataGridViewTextBoxColumn
    Friend WithEvents ldpValorEnPuntos As DataGridViewTextBoxColumn
    Friend WithEvents ldpMostrarEnVentas As DataGridViewCheckBoxColumn
    Friend WithEvents ldpCantidadInicio As DataGridViewTextBoxColumn
    Friend WithEvents ldpCantidadFinal As DataGridViewTextBoxColumn
End Class
