<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCalculaProductoLibre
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCalculaProductoLibre))
        Me.tcImpuestos = New System.Windows.Forms.TabControl()
        Me.tpTraslados = New System.Windows.Forms.TabPage()
        Me.tbTotImpTra = New System.Windows.Forms.TextBox()
        Me.dgvImpuestosT = New System.Windows.Forms.DataGridView()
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
        Me.dgvImpuestosR = New System.Windows.Forms.DataGridView()
        Me.IRImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IRDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRRangoOFijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRValorMinimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRValorMaximo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IRLocalOFederal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbProducto = New System.Windows.Forms.TextBox()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbCantidad = New System.Windows.Forms.TextBox()
        Me.tbPrecioUnitario = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbSubTotal = New System.Windows.Forms.TextBox()
        Me.tbTotalImpTra = New System.Windows.Forms.TextBox()
        Me.tbTotalImpRet = New System.Windows.Forms.TextBox()
        Me.tbTotal = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tcImpuestos.SuspendLayout()
        Me.tpTraslados.SuspendLayout()
        CType(Me.dgvImpuestosT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRetenciones.SuspendLayout()
        CType(Me.dgvImpuestosR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcImpuestos
        '
        Me.tcImpuestos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tcImpuestos.Controls.Add(Me.tpTraslados)
        Me.tcImpuestos.Controls.Add(Me.tpRetenciones)
        Me.tcImpuestos.Location = New System.Drawing.Point(3, 3)
        Me.tcImpuestos.Name = "tcImpuestos"
        Me.tcImpuestos.SelectedIndex = 0
        Me.tcImpuestos.Size = New System.Drawing.Size(264, 214)
        Me.tcImpuestos.TabIndex = 3
        '
        'tpTraslados
        '
        Me.tpTraslados.Controls.Add(Me.dgvImpuestosT)
        Me.tpTraslados.Location = New System.Drawing.Point(4, 22)
        Me.tpTraslados.Name = "tpTraslados"
        Me.tpTraslados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTraslados.Size = New System.Drawing.Size(256, 188)
        Me.tpTraslados.TabIndex = 0
        Me.tpTraslados.Text = "Traslados"
        Me.tpTraslados.UseVisualStyleBackColor = True
        '
        'tbTotImpTra
        '
        Me.tbTotImpTra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotImpTra.Enabled = False
        Me.tbTotImpTra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotImpTra.Location = New System.Drawing.Point(273, 155)
        Me.tbTotImpTra.Name = "tbTotImpTra"
        Me.tbTotImpTra.ReadOnly = True
        Me.tbTotImpTra.Size = New System.Drawing.Size(91, 21)
        Me.tbTotImpTra.TabIndex = 1
        Me.tbTotImpTra.TabStop = False
        Me.tbTotImpTra.Visible = False
        '
        'dgvImpuestosT
        '
        Me.dgvImpuestosT.AllowUserToAddRows = False
        Me.dgvImpuestosT.AllowUserToDeleteRows = False
        Me.dgvImpuestosT.AllowUserToOrderColumns = True
        Me.dgvImpuestosT.AllowUserToResizeRows = False
        Me.dgvImpuestosT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpuestosT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpuestosT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ITImpuesto, Me.ITPorcentaje, Me.ITIncluir, Me.ITDescripcion, Me.ITRangoOFijo, Me.ITValorMinimo, Me.ITValorMaximo, Me.ITFactor, Me.ITLocalOFederal})
        Me.dgvImpuestosT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpuestosT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpuestosT.Location = New System.Drawing.Point(3, 3)
        Me.dgvImpuestosT.Name = "dgvImpuestosT"
        Me.dgvImpuestosT.Size = New System.Drawing.Size(250, 182)
        Me.dgvImpuestosT.TabIndex = 0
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
        Me.tpRetenciones.Controls.Add(Me.dgvImpuestosR)
        Me.tpRetenciones.Location = New System.Drawing.Point(4, 22)
        Me.tpRetenciones.Name = "tpRetenciones"
        Me.tpRetenciones.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRetenciones.Size = New System.Drawing.Size(256, 188)
        Me.tpRetenciones.TabIndex = 1
        Me.tpRetenciones.Text = "Retenciones"
        Me.tpRetenciones.UseVisualStyleBackColor = True
        '
        'tbTotImpRet
        '
        Me.tbTotImpRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotImpRet.Enabled = False
        Me.tbTotImpRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotImpRet.Location = New System.Drawing.Point(273, 182)
        Me.tbTotImpRet.Name = "tbTotImpRet"
        Me.tbTotImpRet.ReadOnly = True
        Me.tbTotImpRet.Size = New System.Drawing.Size(91, 21)
        Me.tbTotImpRet.TabIndex = 73
        Me.tbTotImpRet.TabStop = False
        Me.tbTotImpRet.Visible = False
        '
        'dgvImpuestosR
        '
        Me.dgvImpuestosR.AllowUserToAddRows = False
        Me.dgvImpuestosR.AllowUserToDeleteRows = False
        Me.dgvImpuestosR.AllowUserToOrderColumns = True
        Me.dgvImpuestosR.AllowUserToResizeRows = False
        Me.dgvImpuestosR.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvImpuestosR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpuestosR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IRImpuesto, Me.IRPorcentaje, Me.IRIncluir, Me.IRDescripcion, Me.IRRangoOFijo, Me.IRValorMinimo, Me.IRValorMaximo, Me.IRFactor, Me.IRLocalOFederal})
        Me.dgvImpuestosR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpuestosR.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpuestosR.Location = New System.Drawing.Point(3, 3)
        Me.dgvImpuestosR.Name = "dgvImpuestosR"
        Me.dgvImpuestosR.Size = New System.Drawing.Size(250, 182)
        Me.dgvImpuestosR.TabIndex = 43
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
        'tbProducto
        '
        Me.tbProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProducto.Location = New System.Drawing.Point(273, 3)
        Me.tbProducto.Name = "tbProducto"
        Me.tbProducto.ReadOnly = True
        Me.tbProducto.Size = New System.Drawing.Size(221, 21)
        Me.tbProducto.TabIndex = 4
        Me.tbProducto.TabStop = False
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcion.Location = New System.Drawing.Point(273, 25)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(603, 21)
        Me.tbDescripcion.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(273, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Cantidad"
        '
        'tbCantidad
        '
        Me.tbCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCantidad.Location = New System.Drawing.Point(332, 48)
        Me.tbCantidad.Name = "tbCantidad"
        Me.tbCantidad.Size = New System.Drawing.Size(100, 21)
        Me.tbCantidad.TabIndex = 7
        '
        'tbPrecioUnitario
        '
        Me.tbPrecioUnitario.BackColor = System.Drawing.Color.LightGreen
        Me.tbPrecioUnitario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioUnitario.Location = New System.Drawing.Point(525, 48)
        Me.tbPrecioUnitario.Name = "tbPrecioUnitario"
        Me.tbPrecioUnitario.Size = New System.Drawing.Size(100, 21)
        Me.tbPrecioUnitario.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(436, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Precio unitario"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(630, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Sub Total"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(630, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Impuestos Trasladados"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(630, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Impuestos Retenidos"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(630, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 15)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Total"
        '
        'tbSubTotal
        '
        Me.tbSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotal.Location = New System.Drawing.Point(776, 48)
        Me.tbSubTotal.Name = "tbSubTotal"
        Me.tbSubTotal.Size = New System.Drawing.Size(100, 21)
        Me.tbSubTotal.TabIndex = 14
        '
        'tbTotalImpTra
        '
        Me.tbTotalImpTra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpTra.Location = New System.Drawing.Point(776, 71)
        Me.tbTotalImpTra.Name = "tbTotalImpTra"
        Me.tbTotalImpTra.Size = New System.Drawing.Size(100, 21)
        Me.tbTotalImpTra.TabIndex = 15
        '
        'tbTotalImpRet
        '
        Me.tbTotalImpRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalImpRet.Location = New System.Drawing.Point(776, 94)
        Me.tbTotalImpRet.Name = "tbTotalImpRet"
        Me.tbTotalImpRet.Size = New System.Drawing.Size(100, 21)
        Me.tbTotalImpRet.TabIndex = 16
        '
        'tbTotal
        '
        Me.tbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotal.Location = New System.Drawing.Point(776, 117)
        Me.tbTotal.Name = "tbTotal"
        Me.tbTotal.Size = New System.Drawing.Size(100, 21)
        Me.tbTotal.TabIndex = 17
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(814, 155)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 26
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'ucCalculaProductoLibre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbTotImpRet)
        Me.Controls.Add(Me.tbTotImpTra)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbTotal)
        Me.Controls.Add(Me.tbTotalImpRet)
        Me.Controls.Add(Me.tbTotalImpTra)
        Me.Controls.Add(Me.tbSubTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbPrecioUnitario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbCantidad)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.tbProducto)
        Me.Controls.Add(Me.tcImpuestos)
        Me.Name = "ucCalculaProductoLibre"
        Me.Size = New System.Drawing.Size(879, 220)
        Me.tcImpuestos.ResumeLayout(False)
        Me.tpTraslados.ResumeLayout(False)
        CType(Me.dgvImpuestosT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRetenciones.ResumeLayout(False)
        CType(Me.dgvImpuestosR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tcImpuestos As System.Windows.Forms.TabControl
    Friend WithEvents tpTraslados As System.Windows.Forms.TabPage
    Friend WithEvents tbTotImpTra As System.Windows.Forms.TextBox
    Friend WithEvents dgvImpuestosT As System.Windows.Forms.DataGridView
    Friend WithEvents ITImpuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITIncluir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ITDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITRangoOFijo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITValorMinimo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITValorMaximo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ITLocalOFederal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tpRetenciones As System.Windows.Forms.TabPage
    Friend WithEvents tbTotImpRet As System.Windows.Forms.TextBox
    Friend WithEvents dgvImpuestosR As System.Windows.Forms.DataGridView
    Friend WithEvents IRImpuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRIncluir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IRDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRRangoOFijo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRValorMinimo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRValorMaximo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IRLocalOFederal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbProducto As System.Windows.Forms.TextBox
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbCantidad As System.Windows.Forms.TextBox
    Friend WithEvents tbPrecioUnitario As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents tbTotalImpTra As System.Windows.Forms.TextBox
    Friend WithEvents tbTotalImpRet As System.Windows.Forms.TextBox
    Friend WithEvents tbTotal As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button

End Class
