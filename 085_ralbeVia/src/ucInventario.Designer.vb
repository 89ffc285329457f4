<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucInventario
    Inherits System.Windows.Forms.UserControl

    'UserControl1 reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucInventario))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbTipoDeInventario = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbIdInventarioE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbFecha = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgvInventariosA = New System.Windows.Forms.DataGridView()
        Me.btnSeleccionarAnaqueles = New System.Windows.Forms.Button()
        Me.anaAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAlmacenNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaIdInventarioE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaNave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaNaveDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaZona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaZonaDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAnaquel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAnaquelDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaEliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.dgvInventariosA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(92, 3)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(474, 26)
        Me.tbAlmacenNombre.TabIndex = 1
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(4, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(78, 20)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Almacen"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Descripción"
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Location = New System.Drawing.Point(92, 78)
        Me.tbDescripcion.Multiline = True
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(474, 43)
        Me.tbDescripcion.TabIndex = 7
        '
        'dtpFecha
        '
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.Location = New System.Drawing.Point(92, 32)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(99, 20)
        Me.dtpFecha.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Fecha"
        '
        'cmbTipoDeInventario
        '
        Me.cmbTipoDeInventario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoDeInventario.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeInventario.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeInventario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeInventario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeInventario.FormattingEnabled = True
        Me.cmbTipoDeInventario.Location = New System.Drawing.Point(92, 124)
        Me.cmbTipoDeInventario.Name = "cmbTipoDeInventario"
        Me.cmbTipoDeInventario.Size = New System.Drawing.Size(474, 23)
        Me.cmbTipoDeInventario.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "T. de inventario"
        '
        'tbUsuario
        '
        Me.tbUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbUsuario.Location = New System.Drawing.Point(92, 341)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(153, 20)
        Me.tbUsuario.TabIndex = 13
        Me.tbUsuario.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 345)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Usuario"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(505, 340)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 16
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbIdInventarioE
        '
        Me.tbIdInventarioE.Location = New System.Drawing.Point(92, 55)
        Me.tbIdInventarioE.Name = "tbIdInventarioE"
        Me.tbIdInventarioE.ReadOnly = True
        Me.tbIdInventarioE.Size = New System.Drawing.Size(48, 20)
        Me.tbIdInventarioE.TabIndex = 5
        Me.tbIdInventarioE.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Numero"
        '
        'tbFecha
        '
        Me.tbFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbFecha.Location = New System.Drawing.Point(360, 341)
        Me.tbFecha.Name = "tbFecha"
        Me.tbFecha.ReadOnly = True
        Me.tbFecha.Size = New System.Drawing.Size(88, 20)
        Me.tbFecha.TabIndex = 15
        Me.tbFecha.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(250, 345)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Fecha actualización"
        '
        'dgvInventariosA
        '
        Me.dgvInventariosA.AllowUserToAddRows = False
        Me.dgvInventariosA.AllowUserToDeleteRows = False
        Me.dgvInventariosA.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvInventariosA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvInventariosA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInventariosA.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvInventariosA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvInventariosA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.anaAlmacen, Me.anaAlmacenNombre, Me.anaIdInventarioE, Me.anaNave, Me.anaNaveDescripcion, Me.anaZona, Me.anaZonaDescripcion, Me.anaAnaquel, Me.anaAnaquelDescripcion, Me.anaEliminar})
        Me.dgvInventariosA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvInventariosA.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvInventariosA.Location = New System.Drawing.Point(92, 205)
        Me.dgvInventariosA.Name = "dgvInventariosA"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInventariosA.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvInventariosA.RowHeadersVisible = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvInventariosA.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvInventariosA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInventariosA.Size = New System.Drawing.Size(474, 133)
        Me.dgvInventariosA.TabIndex = 11
        '
        'btnSeleccionarAnaqueles
        '
        Me.btnSeleccionarAnaqueles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSeleccionarAnaqueles.BackColor = System.Drawing.Color.Orange
        Me.btnSeleccionarAnaqueles.BackgroundImage = CType(resources.GetObject("btnSeleccionarAnaqueles.BackgroundImage"), System.Drawing.Image)
        Me.btnSeleccionarAnaqueles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSeleccionarAnaqueles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarAnaqueles.Location = New System.Drawing.Point(92, 149)
        Me.btnSeleccionarAnaqueles.Name = "btnSeleccionarAnaqueles"
        Me.btnSeleccionarAnaqueles.Size = New System.Drawing.Size(474, 54)
        Me.btnSeleccionarAnaqueles.TabIndex = 10
        Me.btnSeleccionarAnaqueles.Text = "Seleccionar anaqueles"
        Me.btnSeleccionarAnaqueles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionarAnaqueles.UseVisualStyleBackColor = False
        '
        'anaAlmacen
        '
        Me.anaAlmacen.HeaderText = "Almacen"
        Me.anaAlmacen.Name = "anaAlmacen"
        Me.anaAlmacen.ReadOnly = True
        Me.anaAlmacen.Visible = False
        Me.anaAlmacen.Width = 73
        '
        'anaAlmacenNombre
        '
        Me.anaAlmacenNombre.HeaderText = "Almacen Nombre"
        Me.anaAlmacenNombre.Name = "anaAlmacenNombre"
        Me.anaAlmacenNombre.ReadOnly = True
        Me.anaAlmacenNombre.Visible = False
        Me.anaAlmacenNombre.Width = 113
        '
        'anaIdInventarioE
        '
        Me.anaIdInventarioE.HeaderText = "IdInventarioE"
        Me.anaIdInventarioE.Name = "anaIdInventarioE"
        Me.anaIdInventarioE.Visible = False
        Me.anaIdInventarioE.Width = 95
        '
        'anaNave
        '
        Me.anaNave.HeaderText = "Nave"
        Me.anaNave.Name = "anaNave"
        Me.anaNave.ReadOnly = True
        Me.anaNave.Width = 58
        '
        'anaNaveDescripcion
        '
        Me.anaNaveDescripcion.HeaderText = "Nave descripcion"
        Me.anaNaveDescripcion.Name = "anaNaveDescripcion"
        Me.anaNaveDescripcion.ReadOnly = True
        Me.anaNaveDescripcion.Width = 115
        '
        'anaZona
        '
        Me.anaZona.HeaderText = "Zona"
        Me.anaZona.Name = "anaZona"
        Me.anaZona.ReadOnly = True
        Me.anaZona.Width = 57
        '
        'anaZonaDescripcion
        '
        Me.anaZonaDescripcion.HeaderText = "Zona descripcion"
        Me.anaZonaDescripcion.Name = "anaZonaDescripcion"
        Me.anaZonaDescripcion.ReadOnly = True
        Me.anaZonaDescripcion.Width = 114
        '
        'anaAnaquel
        '
        Me.anaAnaquel.HeaderText = "Anaquel"
        Me.anaAnaquel.Name = "anaAnaquel"
        Me.anaAnaquel.ReadOnly = True
        Me.anaAnaquel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.anaAnaquel.Width = 71
        '
        'anaAnaquelDescripcion
        '
        Me.anaAnaquelDescripcion.HeaderText = "Anaquel descripcion"
        Me.anaAnaquelDescripcion.Name = "anaAnaquelDescripcion"
        Me.anaAnaquelDescripcion.ReadOnly = True
        Me.anaAnaquelDescripcion.Width = 128
        '
        'anaEliminar
        '
        Me.anaEliminar.HeaderText = "Eliminar"
        Me.anaEliminar.Name = "anaEliminar"
        Me.anaEliminar.Width = 49
        '
        'ucInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnSeleccionarAnaqueles)
        Me.Controls.Add(Me.dgvInventariosA)
        Me.Controls.Add(Me.tbFecha)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbIdInventarioE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.cmbTipoDeInventario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.Label12)
        Me.Name = "ucInventario"
        Me.Size = New System.Drawing.Size(569, 404)
        CType(Me.dgvInventariosA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoDeInventario As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbIdInventarioE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgvInventariosA As System.Windows.Forms.DataGridView
    Friend WithEvents btnSeleccionarAnaqueles As System.Windows.Forms.Button
    Friend WithEvents anaAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAlmacenNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaIdInventarioE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaNave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaNaveDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaZona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaZonaDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAnaquel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAnaquelDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaEliminar As System.Windows.Forms.DataGridViewButtonColumn

End Class
