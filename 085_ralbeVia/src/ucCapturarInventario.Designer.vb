<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCapturarInventario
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCapturarInventario))
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.tbNave = New System.Windows.Forms.TextBox()
        Me.lblNave = New System.Windows.Forms.Label()
        Me.tbAnaquel = New System.Windows.Forms.TextBox()
        Me.lblAnaquel = New System.Windows.Forms.Label()
        Me.tbZona = New System.Windows.Forms.TextBox()
        Me.lblZona = New System.Windows.Forms.Label()
        Me.tbProducto = New System.Windows.Forms.TextBox()
        Me.btnProducto = New System.Windows.Forms.Button()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.lblCantidad = New System.Windows.Forms.Label()
        Me.dgvInventarioE = New System.Windows.Forms.DataGridView()
        Me.dgvIdInventarioD = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvExistenciaCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvExistenciaVerificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaVerificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuarioV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.tbIdInventarioE = New System.Windows.Forms.TextBox()
        Me.lblInventario = New System.Windows.Forms.Label()
        Me.lblProceso = New System.Windows.Forms.Label()
        Me.tbProceso = New System.Windows.Forms.TextBox()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.tbIdInventarioD = New System.Windows.Forms.TextBox()
        Me.btnVerificar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbCantidad = New System.Windows.Forms.TextBox()
        CType(Me.dgvInventarioE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.Location = New System.Drawing.Point(6, 35)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(55, 13)
        Me.lblAlmacen.TabIndex = 4
        Me.lblAlmacen.Text = "Almacen"
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(61, 32)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(802, 20)
        Me.tbAlmacen.TabIndex = 5
        Me.tbAlmacen.TabStop = False
        '
        'tbNave
        '
        Me.tbNave.Location = New System.Drawing.Point(61, 55)
        Me.tbNave.Name = "tbNave"
        Me.tbNave.ReadOnly = True
        Me.tbNave.Size = New System.Drawing.Size(356, 20)
        Me.tbNave.TabIndex = 7
        Me.tbNave.TabStop = False
        '
        'lblNave
        '
        Me.lblNave.AutoSize = True
        Me.lblNave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNave.Location = New System.Drawing.Point(6, 58)
        Me.lblNave.Name = "lblNave"
        Me.lblNave.Size = New System.Drawing.Size(37, 13)
        Me.lblNave.TabIndex = 6
        Me.lblNave.Text = "Nave"
        '
        'tbAnaquel
        '
        Me.tbAnaquel.Location = New System.Drawing.Point(61, 78)
        Me.tbAnaquel.Name = "tbAnaquel"
        Me.tbAnaquel.ReadOnly = True
        Me.tbAnaquel.Size = New System.Drawing.Size(356, 20)
        Me.tbAnaquel.TabIndex = 11
        Me.tbAnaquel.TabStop = False
        '
        'lblAnaquel
        '
        Me.lblAnaquel.AutoSize = True
        Me.lblAnaquel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnaquel.Location = New System.Drawing.Point(6, 81)
        Me.lblAnaquel.Name = "lblAnaquel"
        Me.lblAnaquel.Size = New System.Drawing.Size(53, 13)
        Me.lblAnaquel.TabIndex = 10
        Me.lblAnaquel.Text = "Anaquel"
        '
        'tbZona
        '
        Me.tbZona.Location = New System.Drawing.Point(507, 55)
        Me.tbZona.Name = "tbZona"
        Me.tbZona.ReadOnly = True
        Me.tbZona.Size = New System.Drawing.Size(356, 20)
        Me.tbZona.TabIndex = 9
        Me.tbZona.TabStop = False
        '
        'lblZona
        '
        Me.lblZona.AutoSize = True
        Me.lblZona.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZona.Location = New System.Drawing.Point(452, 58)
        Me.lblZona.Name = "lblZona"
        Me.lblZona.Size = New System.Drawing.Size(36, 13)
        Me.lblZona.TabIndex = 8
        Me.lblZona.Text = "Zona"
        '
        'tbProducto
        '
        Me.tbProducto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProducto.Location = New System.Drawing.Point(77, 4)
        Me.tbProducto.MaxLength = 50
        Me.tbProducto.Name = "tbProducto"
        Me.tbProducto.Size = New System.Drawing.Size(262, 20)
        Me.tbProducto.TabIndex = 1
        '
        'btnProducto
        '
        Me.btnProducto.BackColor = System.Drawing.Color.Orange
        Me.btnProducto.Location = New System.Drawing.Point(5, 3)
        Me.btnProducto.Name = "btnProducto"
        Me.btnProducto.Size = New System.Drawing.Size(58, 21)
        Me.btnProducto.TabIndex = 0
        Me.btnProducto.Text = "Producto"
        Me.btnProducto.UseVisualStyleBackColor = False
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.Location = New System.Drawing.Point(8, 31)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(63, 13)
        Me.lblDescripcion.TabIndex = 3
        Me.lblDescripcion.Text = "Descripción"
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.Location = New System.Drawing.Point(77, 27)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.ReadOnly = True
        Me.tbDescripcion.Size = New System.Drawing.Size(772, 20)
        Me.tbDescripcion.TabIndex = 4
        Me.tbDescripcion.TabStop = False
        '
        'lblCantidad
        '
        Me.lblCantidad.AutoSize = True
        Me.lblCantidad.Location = New System.Drawing.Point(8, 63)
        Me.lblCantidad.Name = "lblCantidad"
        Me.lblCantidad.Size = New System.Drawing.Size(49, 13)
        Me.lblCantidad.TabIndex = 5
        Me.lblCantidad.Text = "Cantidad"
        '
        'dgvInventarioE
        '
        Me.dgvInventarioE.AllowUserToAddRows = False
        Me.dgvInventarioE.AllowUserToDeleteRows = False
        Me.dgvInventarioE.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvInventarioE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInventarioE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInventarioE.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvInventarioE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvInventarioE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdInventarioD, Me.dgvProducto, Me.dgvDescripcion, Me.dgvExistenciaCaptura, Me.dgvFechaCaptura, Me.dgvUsuarioC, Me.dgvExistenciaVerificacion, Me.dgvFechaVerificacion, Me.dgvUsuarioV, Me.dgvEliminar})
        Me.dgvInventarioE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvInventarioE.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvInventarioE.Location = New System.Drawing.Point(3, 202)
        Me.dgvInventarioE.Name = "dgvInventarioE"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInventarioE.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvInventarioE.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvInventarioE.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvInventarioE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInventarioE.Size = New System.Drawing.Size(860, 401)
        Me.dgvInventarioE.TabIndex = 13
        '
        'dgvIdInventarioD
        '
        Me.dgvIdInventarioD.HeaderText = "IdInventarioD"
        Me.dgvIdInventarioD.Name = "dgvIdInventarioD"
        Me.dgvIdInventarioD.ReadOnly = True
        Me.dgvIdInventarioD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdInventarioD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdInventarioD.Width = 96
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
        'dgvExistenciaCaptura
        '
        Me.dgvExistenciaCaptura.HeaderText = "Existencia captura"
        Me.dgvExistenciaCaptura.Name = "dgvExistenciaCaptura"
        Me.dgvExistenciaCaptura.ReadOnly = True
        Me.dgvExistenciaCaptura.Width = 119
        '
        'dgvFechaCaptura
        '
        Me.dgvFechaCaptura.HeaderText = "Fecha C."
        Me.dgvFechaCaptura.Name = "dgvFechaCaptura"
        Me.dgvFechaCaptura.ReadOnly = True
        Me.dgvFechaCaptura.Width = 75
        '
        'dgvUsuarioC
        '
        Me.dgvUsuarioC.HeaderText = "Usuario C."
        Me.dgvUsuarioC.Name = "dgvUsuarioC"
        Me.dgvUsuarioC.ReadOnly = True
        Me.dgvUsuarioC.Width = 81
        '
        'dgvExistenciaVerificacion
        '
        Me.dgvExistenciaVerificacion.HeaderText = "Existencia verificacion"
        Me.dgvExistenciaVerificacion.Name = "dgvExistenciaVerificacion"
        Me.dgvExistenciaVerificacion.ReadOnly = True
        Me.dgvExistenciaVerificacion.Width = 137
        '
        'dgvFechaVerificacion
        '
        Me.dgvFechaVerificacion.HeaderText = "Fecha V."
        Me.dgvFechaVerificacion.Name = "dgvFechaVerificacion"
        Me.dgvFechaVerificacion.ReadOnly = True
        Me.dgvFechaVerificacion.Width = 75
        '
        'dgvUsuarioV
        '
        Me.dgvUsuarioV.HeaderText = "Usuario V."
        Me.dgvUsuarioV.Name = "dgvUsuarioV"
        Me.dgvUsuarioV.ReadOnly = True
        Me.dgvUsuarioV.Width = 81
        '
        'dgvEliminar
        '
        Me.dgvEliminar.HeaderText = "Eliminar"
        Me.dgvEliminar.Name = "dgvEliminar"
        Me.dgvEliminar.Width = 49
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.Color.Transparent
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(788, 609)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 64)
        Me.btnAceptar.TabIndex = 14
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'btnAgregar
        '
        Me.btnAgregar.BackColor = System.Drawing.Color.Transparent
        Me.btnAgregar.BackgroundImage = CType(resources.GetObject("btnAgregar.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAgregar.Location = New System.Drawing.Point(174, 51)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(63, 40)
        Me.btnAgregar.TabIndex = 7
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregar.UseVisualStyleBackColor = False
        '
        'tbIdInventarioE
        '
        Me.tbIdInventarioE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdInventarioE.Location = New System.Drawing.Point(77, 6)
        Me.tbIdInventarioE.Name = "tbIdInventarioE"
        Me.tbIdInventarioE.ReadOnly = True
        Me.tbIdInventarioE.Size = New System.Drawing.Size(91, 21)
        Me.tbIdInventarioE.TabIndex = 1
        Me.tbIdInventarioE.TabStop = False
        Me.tbIdInventarioE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblInventario
        '
        Me.lblInventario.AutoSize = True
        Me.lblInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInventario.Location = New System.Drawing.Point(4, 9)
        Me.lblInventario.Name = "lblInventario"
        Me.lblInventario.Size = New System.Drawing.Size(70, 15)
        Me.lblInventario.TabIndex = 0
        Me.lblInventario.Text = "Inventario"
        '
        'lblProceso
        '
        Me.lblProceso.AutoSize = True
        Me.lblProceso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProceso.Location = New System.Drawing.Point(197, 9)
        Me.lblProceso.Name = "lblProceso"
        Me.lblProceso.Size = New System.Drawing.Size(63, 15)
        Me.lblProceso.TabIndex = 2
        Me.lblProceso.Text = "Proceso:"
        '
        'tbProceso
        '
        Me.tbProceso.Location = New System.Drawing.Point(266, 7)
        Me.tbProceso.Name = "tbProceso"
        Me.tbProceso.ReadOnly = True
        Me.tbProceso.Size = New System.Drawing.Size(555, 20)
        Me.tbProceso.TabIndex = 3
        Me.tbProceso.TabStop = False
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(838, 3)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 85
        Me.pbVideoTutorial.TabStop = False
        '
        'tbIdInventarioD
        '
        Me.tbIdInventarioD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdInventarioD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdInventarioD.Enabled = False
        Me.tbIdInventarioD.Location = New System.Drawing.Point(345, 4)
        Me.tbIdInventarioD.Name = "tbIdInventarioD"
        Me.tbIdInventarioD.ReadOnly = True
        Me.tbIdInventarioD.Size = New System.Drawing.Size(16, 20)
        Me.tbIdInventarioD.TabIndex = 2
        Me.tbIdInventarioD.TabStop = False
        Me.tbIdInventarioD.Visible = False
        '
        'btnVerificar
        '
        Me.btnVerificar.BackColor = System.Drawing.Color.Transparent
        Me.btnVerificar.BackgroundImage = CType(resources.GetObject("btnVerificar.BackgroundImage"), System.Drawing.Image)
        Me.btnVerificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnVerificar.Location = New System.Drawing.Point(174, 51)
        Me.btnVerificar.Name = "btnVerificar"
        Me.btnVerificar.Size = New System.Drawing.Size(63, 40)
        Me.btnVerificar.TabIndex = 8
        Me.btnVerificar.Text = "Verificar"
        Me.btnVerificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVerificar.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbCantidad)
        Me.Panel1.Controls.Add(Me.btnProducto)
        Me.Panel1.Controls.Add(Me.tbIdInventarioD)
        Me.Panel1.Controls.Add(Me.tbProducto)
        Me.Panel1.Controls.Add(Me.lblDescripcion)
        Me.Panel1.Controls.Add(Me.tbDescripcion)
        Me.Panel1.Controls.Add(Me.lblCantidad)
        Me.Panel1.Controls.Add(Me.btnAgregar)
        Me.Panel1.Controls.Add(Me.btnVerificar)
        Me.Panel1.Location = New System.Drawing.Point(3, 101)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(860, 95)
        Me.Panel1.TabIndex = 12
        '
        'tbCantidad
        '
        Me.tbCantidad.Location = New System.Drawing.Point(77, 60)
        Me.tbCantidad.MaxLength = 8
        Me.tbCantidad.Name = "tbCantidad"
        Me.tbCantidad.Size = New System.Drawing.Size(91, 20)
        Me.tbCantidad.TabIndex = 6
        '
        'ucCapturarInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbProceso)
        Me.Controls.Add(Me.lblProceso)
        Me.Controls.Add(Me.tbIdInventarioE)
        Me.Controls.Add(Me.lblInventario)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvInventarioE)
        Me.Controls.Add(Me.tbAnaquel)
        Me.Controls.Add(Me.lblAnaquel)
        Me.Controls.Add(Me.tbZona)
        Me.Controls.Add(Me.lblZona)
        Me.Controls.Add(Me.tbNave)
        Me.Controls.Add(Me.lblNave)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.lblAlmacen)
        Me.Name = "ucCapturarInventario"
        Me.Size = New System.Drawing.Size(866, 676)
        CType(Me.dgvInventarioE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblAlmacen As Label
    Friend WithEvents tbAlmacen As TextBox
    Friend WithEvents tbNave As TextBox
    Friend WithEvents lblNave As Label
    Friend WithEvents tbAnaquel As TextBox
    Friend WithEvents lblAnaquel As Label
    Friend WithEvents tbZona As TextBox
    Friend WithEvents lblZona As Label
    Friend WithEvents tbProducto As TextBox
    Friend WithEvents btnProducto As Button
    Friend WithEvents lblDescripcion As Label
    Friend WithEvents tbDescripcion As TextBox
    Friend WithEvents lblCantidad As Label
    Friend WithEvents dgvInventarioE As DataGridView
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnAgregar As Button
    Friend WithEvents tbIdInventarioE As TextBox
    Friend WithEvents lblInventario As Label
    Friend WithEvents lblProceso As Label
    Friend WithEvents tbProceso As TextBox
    Friend WithEvents pbVideoTutorial As PictureBox
    Friend WithEvents tbIdInventarioD As TextBox
    Friend WithEvents btnVerificar As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents dgvIdInventarioD As DataGridViewButtonColumn
    Friend WithEvents dgvProducto As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvExistenciaCaptura As DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaCaptura As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioC As DataGridViewTextBoxColumn
    Friend WithEvents dgvExistenciaVerificacion As DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaVerificacion As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarioV As DataGridViewTextBoxColumn
    Friend WithEvents dgvEliminar As DataGridViewButtonColumn
    Friend WithEvents tbCantidad As TextBox
End Class
