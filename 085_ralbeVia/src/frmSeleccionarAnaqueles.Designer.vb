<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeleccionarAnaqueles
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeleccionarAnaqueles))
        Me.dgvInventariosA = New System.Windows.Forms.DataGridView()
        Me.dgvInventariosZ = New System.Windows.Forms.DataGridView()
        Me.znaAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.znaAlmacenNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.znaIdInventarioE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.znaNave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.znaNaveDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.znaZona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.znaZonaDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.znaSeleccionar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvInventariosN = New System.Windows.Forms.DataGridView()
        Me.navAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.navAlmacenNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.navIdInventarioE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.navNave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.navNaveDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.navSeleccionar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.anaAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAlmacenNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaIdInventarioE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaNave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaNaveDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaZona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaZonaDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAnaquel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaAnaquelDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anaSeleccionar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        CType(Me.dgvInventariosA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInventariosZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInventariosN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvInventariosA
        '
        Me.dgvInventariosA.AllowUserToAddRows = False
        Me.dgvInventariosA.AllowUserToDeleteRows = False
        Me.dgvInventariosA.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvInventariosA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInventariosA.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvInventariosA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvInventariosA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.anaAlmacen, Me.anaAlmacenNombre, Me.anaIdInventarioE, Me.anaNave, Me.anaNaveDescripcion, Me.anaZona, Me.anaZonaDescripcion, Me.anaAnaquel, Me.anaAnaquelDescripcion, Me.anaSeleccionar})
        Me.dgvInventariosA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvInventariosA.Location = New System.Drawing.Point(0, 275)
        Me.dgvInventariosA.Name = "dgvInventariosA"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInventariosA.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvInventariosA.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.dgvInventariosA.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvInventariosA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInventariosA.Size = New System.Drawing.Size(469, 133)
        Me.dgvInventariosA.TabIndex = 17
        '
        'dgvInventariosZ
        '
        Me.dgvInventariosZ.AllowUserToAddRows = False
        Me.dgvInventariosZ.AllowUserToDeleteRows = False
        Me.dgvInventariosZ.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvInventariosZ.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvInventariosZ.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvInventariosZ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvInventariosZ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.znaAlmacen, Me.znaAlmacenNombre, Me.znaIdInventarioE, Me.znaNave, Me.znaNaveDescripcion, Me.znaZona, Me.znaZonaDescripcion, Me.znaSeleccionar})
        Me.dgvInventariosZ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvInventariosZ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgvInventariosZ.Location = New System.Drawing.Point(0, 139)
        Me.dgvInventariosZ.Name = "dgvInventariosZ"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInventariosZ.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvInventariosZ.RowHeadersVisible = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.dgvInventariosZ.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvInventariosZ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInventariosZ.Size = New System.Drawing.Size(469, 133)
        Me.dgvInventariosZ.TabIndex = 18
        '
        'znaAlmacen
        '
        Me.znaAlmacen.HeaderText = "Almacen"
        Me.znaAlmacen.Name = "znaAlmacen"
        Me.znaAlmacen.ReadOnly = True
        Me.znaAlmacen.Visible = False
        Me.znaAlmacen.Width = 73
        '
        'znaAlmacenNombre
        '
        Me.znaAlmacenNombre.HeaderText = "Almacen Nombre"
        Me.znaAlmacenNombre.Name = "znaAlmacenNombre"
        Me.znaAlmacenNombre.ReadOnly = True
        Me.znaAlmacenNombre.Visible = False
        Me.znaAlmacenNombre.Width = 113
        '
        'znaIdInventarioE
        '
        Me.znaIdInventarioE.HeaderText = "IdInventarioE"
        Me.znaIdInventarioE.Name = "znaIdInventarioE"
        Me.znaIdInventarioE.Visible = False
        Me.znaIdInventarioE.Width = 95
        '
        'znaNave
        '
        Me.znaNave.HeaderText = "Nave"
        Me.znaNave.Name = "znaNave"
        Me.znaNave.ReadOnly = True
        Me.znaNave.Visible = False
        Me.znaNave.Width = 58
        '
        'znaNaveDescripcion
        '
        Me.znaNaveDescripcion.HeaderText = "Nave descripcion"
        Me.znaNaveDescripcion.Name = "znaNaveDescripcion"
        Me.znaNaveDescripcion.ReadOnly = True
        Me.znaNaveDescripcion.Visible = False
        Me.znaNaveDescripcion.Width = 115
        '
        'znaZona
        '
        Me.znaZona.HeaderText = "Zona"
        Me.znaZona.Name = "znaZona"
        Me.znaZona.ReadOnly = True
        Me.znaZona.Width = 57
        '
        'znaZonaDescripcion
        '
        Me.znaZonaDescripcion.HeaderText = "Zona descripcion"
        Me.znaZonaDescripcion.Name = "znaZonaDescripcion"
        Me.znaZonaDescripcion.ReadOnly = True
        Me.znaZonaDescripcion.Width = 114
        '
        'znaSeleccionar
        '
        Me.znaSeleccionar.HeaderText = "Seleccionar"
        Me.znaSeleccionar.Name = "znaSeleccionar"
        Me.znaSeleccionar.Width = 69
        '
        'dgvInventariosN
        '
        Me.dgvInventariosN.AllowUserToAddRows = False
        Me.dgvInventariosN.AllowUserToDeleteRows = False
        Me.dgvInventariosN.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvInventariosN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvInventariosN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvInventariosN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvInventariosN.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.navAlmacen, Me.navAlmacenNombre, Me.navIdInventarioE, Me.navNave, Me.navNaveDescripcion, Me.navSeleccionar})
        Me.dgvInventariosN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvInventariosN.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgvInventariosN.Location = New System.Drawing.Point(0, 0)
        Me.dgvInventariosN.Name = "dgvInventariosN"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInventariosN.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvInventariosN.RowHeadersVisible = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        Me.dgvInventariosN.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvInventariosN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInventariosN.Size = New System.Drawing.Size(469, 133)
        Me.dgvInventariosN.TabIndex = 19
        '
        'navAlmacen
        '
        Me.navAlmacen.HeaderText = "Almacen"
        Me.navAlmacen.Name = "navAlmacen"
        Me.navAlmacen.ReadOnly = True
        Me.navAlmacen.Visible = False
        Me.navAlmacen.Width = 73
        '
        'navAlmacenNombre
        '
        Me.navAlmacenNombre.HeaderText = "Almacen Nombre"
        Me.navAlmacenNombre.Name = "navAlmacenNombre"
        Me.navAlmacenNombre.ReadOnly = True
        Me.navAlmacenNombre.Visible = False
        Me.navAlmacenNombre.Width = 113
        '
        'navIdInventarioE
        '
        Me.navIdInventarioE.HeaderText = "IdInventarioE"
        Me.navIdInventarioE.Name = "navIdInventarioE"
        Me.navIdInventarioE.Visible = False
        Me.navIdInventarioE.Width = 95
        '
        'navNave
        '
        Me.navNave.HeaderText = "Nave"
        Me.navNave.Name = "navNave"
        Me.navNave.ReadOnly = True
        Me.navNave.Width = 58
        '
        'navNaveDescripcion
        '
        Me.navNaveDescripcion.HeaderText = "Nave descripcion"
        Me.navNaveDescripcion.Name = "navNaveDescripcion"
        Me.navNaveDescripcion.ReadOnly = True
        Me.navNaveDescripcion.Width = 115
        '
        'navSeleccionar
        '
        Me.navSeleccionar.HeaderText = "Seleccionar"
        Me.navSeleccionar.Name = "navSeleccionar"
        Me.navSeleccionar.Width = 69
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(408, 409)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 20
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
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
        Me.anaNave.Visible = False
        Me.anaNave.Width = 58
        '
        'anaNaveDescripcion
        '
        Me.anaNaveDescripcion.HeaderText = "Nave descripcion"
        Me.anaNaveDescripcion.Name = "anaNaveDescripcion"
        Me.anaNaveDescripcion.ReadOnly = True
        Me.anaNaveDescripcion.Visible = False
        Me.anaNaveDescripcion.Width = 115
        '
        'anaZona
        '
        Me.anaZona.HeaderText = "Zona"
        Me.anaZona.Name = "anaZona"
        Me.anaZona.ReadOnly = True
        Me.anaZona.Visible = False
        Me.anaZona.Width = 57
        '
        'anaZonaDescripcion
        '
        Me.anaZonaDescripcion.HeaderText = "Zona descripcion"
        Me.anaZonaDescripcion.Name = "anaZonaDescripcion"
        Me.anaZonaDescripcion.ReadOnly = True
        Me.anaZonaDescripcion.Visible = False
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
        'anaSeleccionar
        '
        Me.anaSeleccionar.HeaderText = "Seleccionar"
        Me.anaSeleccionar.Name = "anaSeleccionar"
        Me.anaSeleccionar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.anaSeleccionar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.anaSeleccionar.Width = 88
        '
        'tbSalir
        '
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.Location = New System.Drawing.Point(382, 427)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(20, 20)
        Me.tbSalir.TabIndex = 21
        Me.tbSalir.TabStop = False
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'frmSeleccionarAnaqueles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 473)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvInventariosA)
        Me.Controls.Add(Me.dgvInventariosZ)
        Me.Controls.Add(Me.dgvInventariosN)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeleccionarAnaqueles"
        Me.Text = "Seleccionar Anaqueles"
        CType(Me.dgvInventariosA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInventariosZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInventariosN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvInventariosA As System.Windows.Forms.DataGridView
    Friend WithEvents dgvInventariosZ As System.Windows.Forms.DataGridView
    Friend WithEvents dgvInventariosN As System.Windows.Forms.DataGridView
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents znaAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents znaAlmacenNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents znaIdInventarioE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents znaNave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents znaNaveDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents znaZona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents znaZonaDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents znaSeleccionar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents navAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents navAlmacenNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents navIdInventarioE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents navNave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents navNaveDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents navSeleccionar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents anaAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAlmacenNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaIdInventarioE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaNave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaNaveDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaZona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaZonaDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAnaquel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaAnaquelDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anaSeleccionar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
End Class
