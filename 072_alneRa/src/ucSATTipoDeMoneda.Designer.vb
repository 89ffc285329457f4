<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSATTipoDeMoneda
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSATTipoDeMoneda))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.lblMoneda = New System.Windows.Forms.Label()
        Me.dtpHora = New System.Windows.Forms.DateTimePicker()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.pnlValorCompra = New System.Windows.Forms.Panel()
        Me.tbValorCompra = New System.Windows.Forms.TextBox()
        Me.lblValorCompra = New System.Windows.Forms.Label()
        Me.pnlValorVenta = New System.Windows.Forms.Panel()
        Me.tbValorVenta = New System.Windows.Forms.TextBox()
        Me.lblValorVenta = New System.Windows.Forms.Label()
        Me.pnlValorPromedio = New System.Windows.Forms.Panel()
        Me.tbValorPromedio = New System.Windows.Forms.TextBox()
        Me.lblValorPromedio = New System.Windows.Forms.Label()
        Me.rbUsarVC = New System.Windows.Forms.RadioButton()
        Me.rbUsarVV = New System.Windows.Forms.RadioButton()
        Me.rbUsarVP = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvHistorial = New System.Windows.Forms.DataGridView()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorDeCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorPromedio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsarVC = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvUsarVV = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvUsarVP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnFecha = New System.Windows.Forms.Button()
        Me.btnHora = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlValorCompra.SuspendLayout()
        Me.pnlValorVenta.SuspendLayout()
        Me.pnlValorPromedio.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvHistorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(416, 71)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 14
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnAceptar, "Aceptar los cambios y mostrarlos en el grid inferior")
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Location = New System.Drawing.Point(73, 25)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.ReadOnly = True
        Me.tbDescripcion.Size = New System.Drawing.Size(401, 20)
        Me.tbDescripcion.TabIndex = 3
        Me.tbDescripcion.TabStop = False
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.Location = New System.Drawing.Point(4, 29)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(63, 13)
        Me.lblDescripcion.TabIndex = 2
        Me.lblDescripcion.Text = "Descripcion"
        '
        'tbMoneda
        '
        Me.tbMoneda.Location = New System.Drawing.Point(73, 2)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(39, 20)
        Me.tbMoneda.TabIndex = 1
        Me.tbMoneda.TabStop = False
        '
        'lblMoneda
        '
        Me.lblMoneda.AutoSize = True
        Me.lblMoneda.Location = New System.Drawing.Point(4, 6)
        Me.lblMoneda.Name = "lblMoneda"
        Me.lblMoneda.Size = New System.Drawing.Size(46, 13)
        Me.lblMoneda.TabIndex = 0
        Me.lblMoneda.Text = "Moneda"
        '
        'dtpHora
        '
        Me.dtpHora.CustomFormat = ""
        Me.dtpHora.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpHora.Location = New System.Drawing.Point(237, 48)
        Me.dtpHora.Name = "dtpHora"
        Me.dtpHora.ShowUpDown = True
        Me.dtpHora.Size = New System.Drawing.Size(98, 20)
        Me.dtpHora.TabIndex = 7
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "yyyy-MM-dd"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(73, 48)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(98, 20)
        Me.dtpFecha.TabIndex = 5
        '
        'pnlValorCompra
        '
        Me.pnlValorCompra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlValorCompra.Controls.Add(Me.tbValorCompra)
        Me.pnlValorCompra.Controls.Add(Me.lblValorCompra)
        Me.pnlValorCompra.Location = New System.Drawing.Point(73, 71)
        Me.pnlValorCompra.Name = "pnlValorCompra"
        Me.pnlValorCompra.Size = New System.Drawing.Size(109, 45)
        Me.pnlValorCompra.TabIndex = 8
        '
        'tbValorCompra
        '
        Me.tbValorCompra.Location = New System.Drawing.Point(4, 19)
        Me.tbValorCompra.Name = "tbValorCompra"
        Me.tbValorCompra.Size = New System.Drawing.Size(100, 20)
        Me.tbValorCompra.TabIndex = 1
        '
        'lblValorCompra
        '
        Me.lblValorCompra.AutoSize = True
        Me.lblValorCompra.Location = New System.Drawing.Point(7, 3)
        Me.lblValorCompra.Name = "lblValorCompra"
        Me.lblValorCompra.Size = New System.Drawing.Size(69, 13)
        Me.lblValorCompra.TabIndex = 0
        Me.lblValorCompra.Text = "Valor compra"
        '
        'pnlValorVenta
        '
        Me.pnlValorVenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlValorVenta.Controls.Add(Me.tbValorVenta)
        Me.pnlValorVenta.Controls.Add(Me.lblValorVenta)
        Me.pnlValorVenta.Location = New System.Drawing.Point(185, 71)
        Me.pnlValorVenta.Name = "pnlValorVenta"
        Me.pnlValorVenta.Size = New System.Drawing.Size(109, 45)
        Me.pnlValorVenta.TabIndex = 9
        '
        'tbValorVenta
        '
        Me.tbValorVenta.Location = New System.Drawing.Point(4, 19)
        Me.tbValorVenta.Name = "tbValorVenta"
        Me.tbValorVenta.Size = New System.Drawing.Size(100, 20)
        Me.tbValorVenta.TabIndex = 1
        '
        'lblValorVenta
        '
        Me.lblValorVenta.AutoSize = True
        Me.lblValorVenta.Location = New System.Drawing.Point(7, 3)
        Me.lblValorVenta.Name = "lblValorVenta"
        Me.lblValorVenta.Size = New System.Drawing.Size(61, 13)
        Me.lblValorVenta.TabIndex = 0
        Me.lblValorVenta.Text = "Valor venta"
        '
        'pnlValorPromedio
        '
        Me.pnlValorPromedio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlValorPromedio.Controls.Add(Me.tbValorPromedio)
        Me.pnlValorPromedio.Controls.Add(Me.lblValorPromedio)
        Me.pnlValorPromedio.Location = New System.Drawing.Point(297, 71)
        Me.pnlValorPromedio.Name = "pnlValorPromedio"
        Me.pnlValorPromedio.Size = New System.Drawing.Size(109, 45)
        Me.pnlValorPromedio.TabIndex = 10
        '
        'tbValorPromedio
        '
        Me.tbValorPromedio.Location = New System.Drawing.Point(4, 19)
        Me.tbValorPromedio.Name = "tbValorPromedio"
        Me.tbValorPromedio.ReadOnly = True
        Me.tbValorPromedio.Size = New System.Drawing.Size(100, 20)
        Me.tbValorPromedio.TabIndex = 1
        Me.tbValorPromedio.TabStop = False
        '
        'lblValorPromedio
        '
        Me.lblValorPromedio.AutoSize = True
        Me.lblValorPromedio.Location = New System.Drawing.Point(7, 3)
        Me.lblValorPromedio.Name = "lblValorPromedio"
        Me.lblValorPromedio.Size = New System.Drawing.Size(77, 13)
        Me.lblValorPromedio.TabIndex = 0
        Me.lblValorPromedio.Text = "Valor promedio"
        '
        'rbUsarVC
        '
        Me.rbUsarVC.AutoSize = True
        Me.rbUsarVC.Checked = True
        Me.rbUsarVC.Location = New System.Drawing.Point(71, 122)
        Me.rbUsarVC.Name = "rbUsarVC"
        Me.rbUsarVC.Size = New System.Drawing.Size(111, 17)
        Me.rbUsarVC.TabIndex = 11
        Me.rbUsarVC.TabStop = True
        Me.rbUsarVC.Text = "Usar valor compra"
        Me.rbUsarVC.UseVisualStyleBackColor = True
        '
        'rbUsarVV
        '
        Me.rbUsarVV.AutoSize = True
        Me.rbUsarVV.Location = New System.Drawing.Point(185, 122)
        Me.rbUsarVV.Name = "rbUsarVV"
        Me.rbUsarVV.Size = New System.Drawing.Size(111, 17)
        Me.rbUsarVV.TabIndex = 12
        Me.rbUsarVV.Text = "Usar valor compra"
        Me.rbUsarVV.UseVisualStyleBackColor = True
        '
        'rbUsarVP
        '
        Me.rbUsarVP.AutoSize = True
        Me.rbUsarVP.Location = New System.Drawing.Point(297, 122)
        Me.rbUsarVP.Name = "rbUsarVP"
        Me.rbUsarVP.Size = New System.Drawing.Size(119, 17)
        Me.rbUsarVP.TabIndex = 13
        Me.rbUsarVP.Text = "Usar valor promedio"
        Me.rbUsarVP.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnHora)
        Me.Panel1.Controls.Add(Me.btnFecha)
        Me.Panel1.Controls.Add(Me.btnAceptar)
        Me.Panel1.Controls.Add(Me.rbUsarVP)
        Me.Panel1.Controls.Add(Me.lblMoneda)
        Me.Panel1.Controls.Add(Me.rbUsarVV)
        Me.Panel1.Controls.Add(Me.tbMoneda)
        Me.Panel1.Controls.Add(Me.rbUsarVC)
        Me.Panel1.Controls.Add(Me.lblDescripcion)
        Me.Panel1.Controls.Add(Me.pnlValorPromedio)
        Me.Panel1.Controls.Add(Me.tbDescripcion)
        Me.Panel1.Controls.Add(Me.pnlValorVenta)
        Me.Panel1.Controls.Add(Me.dtpFecha)
        Me.Panel1.Controls.Add(Me.pnlValorCompra)
        Me.Panel1.Controls.Add(Me.dtpHora)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(483, 148)
        Me.Panel1.TabIndex = 0
        '
        'dgvHistorial
        '
        Me.dgvHistorial.AllowUserToAddRows = False
        Me.dgvHistorial.AllowUserToDeleteRows = False
        Me.dgvHistorial.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvHistorial.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHistorial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvHistorial.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHistorial.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvHistorial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHistorial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvMoneda, Me.dgvFecha, Me.dgvHora, Me.dgvValorDeCompra, Me.dgvValorVenta, Me.dgvValorPromedio, Me.dgvUsarVC, Me.dgvUsarVV, Me.dgvUsarVP, Me.dgvBorrar})
        Me.dgvHistorial.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHistorial.Location = New System.Drawing.Point(3, 157)
        Me.dgvHistorial.Name = "dgvHistorial"
        Me.dgvHistorial.ReadOnly = True
        Me.dgvHistorial.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvHistorial.Size = New System.Drawing.Size(724, 200)
        Me.dgvHistorial.TabIndex = 1
        '
        'dgvMoneda
        '
        Me.dgvMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 71
        '
        'dgvFecha
        '
        Me.dgvFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 62
        '
        'dgvHora
        '
        Me.dgvHora.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvHora.HeaderText = "Hora"
        Me.dgvHora.Name = "dgvHora"
        Me.dgvHora.ReadOnly = True
        Me.dgvHora.Width = 55
        '
        'dgvValorDeCompra
        '
        Me.dgvValorDeCompra.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvValorDeCompra.HeaderText = "ValorCompra"
        Me.dgvValorDeCompra.Name = "dgvValorDeCompra"
        Me.dgvValorDeCompra.ReadOnly = True
        Me.dgvValorDeCompra.Width = 92
        '
        'dgvValorVenta
        '
        Me.dgvValorVenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvValorVenta.HeaderText = "ValorVenta"
        Me.dgvValorVenta.Name = "dgvValorVenta"
        Me.dgvValorVenta.ReadOnly = True
        Me.dgvValorVenta.Width = 84
        '
        'dgvValorPromedio
        '
        Me.dgvValorPromedio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvValorPromedio.HeaderText = "ValorPromedio"
        Me.dgvValorPromedio.Name = "dgvValorPromedio"
        Me.dgvValorPromedio.ReadOnly = True
        '
        'dgvUsarVC
        '
        Me.dgvUsarVC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvUsarVC.HeaderText = "UsarVC"
        Me.dgvUsarVC.Name = "dgvUsarVC"
        Me.dgvUsarVC.ReadOnly = True
        Me.dgvUsarVC.Width = 49
        '
        'dgvUsarVV
        '
        Me.dgvUsarVV.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvUsarVV.HeaderText = "UsarVV"
        Me.dgvUsarVV.Name = "dgvUsarVV"
        Me.dgvUsarVV.ReadOnly = True
        Me.dgvUsarVV.Width = 49
        '
        'dgvUsarVP
        '
        Me.dgvUsarVP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvUsarVP.HeaderText = "UsarVP"
        Me.dgvUsarVP.Name = "dgvUsarVP"
        Me.dgvUsarVP.ReadOnly = True
        Me.dgvUsarVP.Width = 49
        '
        'dgvBorrar
        '
        Me.dgvBorrar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.ReadOnly = True
        Me.dgvBorrar.Width = 41
        '
        'btnFecha
        '
        Me.btnFecha.BackColor = System.Drawing.Color.Orange
        Me.btnFecha.Location = New System.Drawing.Point(7, 47)
        Me.btnFecha.Name = "btnFecha"
        Me.btnFecha.Size = New System.Drawing.Size(60, 23)
        Me.btnFecha.TabIndex = 4
        Me.btnFecha.Text = "Fecha"
        Me.btnFecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnFecha, "Asigna la fecha actual")
        Me.btnFecha.UseVisualStyleBackColor = False
        '
        'btnHora
        '
        Me.btnHora.BackColor = System.Drawing.Color.Orange
        Me.btnHora.Location = New System.Drawing.Point(175, 47)
        Me.btnHora.Name = "btnHora"
        Me.btnHora.Size = New System.Drawing.Size(60, 23)
        Me.btnHora.TabIndex = 6
        Me.btnHora.Text = "Hora"
        Me.btnHora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnHora, "Asigna la hora actual")
        Me.btnHora.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 100
        '
        'ucSATTipoDeMoneda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvHistorial)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ucSATTipoDeMoneda"
        Me.Size = New System.Drawing.Size(730, 360)
        Me.pnlValorCompra.ResumeLayout(False)
        Me.pnlValorCompra.PerformLayout()
        Me.pnlValorVenta.ResumeLayout(False)
        Me.pnlValorVenta.PerformLayout()
        Me.pnlValorPromedio.ResumeLayout(False)
        Me.pnlValorPromedio.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvHistorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
    Friend WithEvents lblMoneda As System.Windows.Forms.Label
    Friend WithEvents dtpHora As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlValorCompra As System.Windows.Forms.Panel
    Friend WithEvents lblValorCompra As System.Windows.Forms.Label
    Friend WithEvents tbValorCompra As System.Windows.Forms.TextBox
    Friend WithEvents pnlValorVenta As System.Windows.Forms.Panel
    Friend WithEvents tbValorVenta As System.Windows.Forms.TextBox
    Friend WithEvents lblValorVenta As System.Windows.Forms.Label
    Friend WithEvents pnlValorPromedio As System.Windows.Forms.Panel
    Friend WithEvents tbValorPromedio As System.Windows.Forms.TextBox
    Friend WithEvents lblValorPromedio As System.Windows.Forms.Label
    Friend WithEvents rbUsarVC As System.Windows.Forms.RadioButton
    Friend WithEvents rbUsarVV As System.Windows.Forms.RadioButton
    Friend WithEvents rbUsarVP As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvHistorial As System.Windows.Forms.DataGridView
    Friend WithEvents dgvMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvHora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorDeCompra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvValorPromedio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUsarVC As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvUsarVV As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvUsarVP As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvBorrar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnFecha As System.Windows.Forms.Button
    Friend WithEvents btnHora As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
