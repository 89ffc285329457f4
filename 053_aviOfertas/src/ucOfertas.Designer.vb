<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOfertas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucOfertas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBorrarFamilia = New System.Windows.Forms.Button()
        Me.cmbFamilia = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBorrarDepartamento = New System.Windows.Forms.Button()
        Me.cmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbActualizar = New System.Windows.Forms.TextBox()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.tbBuscar = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvOfertas = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbMarca = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chbFechaDeImpacto = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpFechaInicia = New System.Windows.Forms.DateTimePicker()
        Me.btnBorrarMarca = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnLimpiarOfertas = New System.Windows.Forms.Button()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        CType(Me.dgvOfertas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBorrarFamilia
        '
        Me.btnBorrarFamilia.BackgroundImage = CType(resources.GetObject("btnBorrarFamilia.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarFamilia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarFamilia.Location = New System.Drawing.Point(884, 32)
        Me.btnBorrarFamilia.Name = "btnBorrarFamilia"
        Me.btnBorrarFamilia.Size = New System.Drawing.Size(32, 28)
        Me.btnBorrarFamilia.TabIndex = 7
        Me.btnBorrarFamilia.UseVisualStyleBackColor = True
        '
        'cmbFamilia
        '
        Me.cmbFamilia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFamilia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFamilia.FormattingEnabled = True
        Me.cmbFamilia.Location = New System.Drawing.Point(564, 32)
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.cmbFamilia.Size = New System.Drawing.Size(314, 28)
        Me.cmbFamilia.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(492, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Familia"
        '
        'btnBorrarDepartamento
        '
        Me.btnBorrarDepartamento.BackgroundImage = CType(resources.GetObject("btnBorrarDepartamento.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarDepartamento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarDepartamento.Location = New System.Drawing.Point(458, 32)
        Me.btnBorrarDepartamento.Name = "btnBorrarDepartamento"
        Me.btnBorrarDepartamento.Size = New System.Drawing.Size(32, 28)
        Me.btnBorrarDepartamento.TabIndex = 4
        Me.btnBorrarDepartamento.UseVisualStyleBackColor = True
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDepartamento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(131, 32)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(321, 28)
        Me.cmbDepartamento.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 20)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Departamento"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(131, 3)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(747, 26)
        Me.tbAlmacenNombre.TabIndex = 1
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Almacen"
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(597, 91)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 32)
        Me.btnBuscar.TabIndex = 16
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbActualizar
        '
        Me.tbActualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbActualizar.BackColor = System.Drawing.Color.Yellow
        Me.tbActualizar.Enabled = False
        Me.tbActualizar.Location = New System.Drawing.Point(357, 413)
        Me.tbActualizar.Name = "tbActualizar"
        Me.tbActualizar.Size = New System.Drawing.Size(17, 20)
        Me.tbActualizar.TabIndex = 33
        Me.tbActualizar.Visible = False
        '
        'btnBorrar
        '
        Me.btnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBorrar.BackgroundImage = CType(resources.GetObject("btnBorrar.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Location = New System.Drawing.Point(201, 413)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(69, 55)
        Me.btnBorrar.TabIndex = 22
        Me.btnBorrar.Text = "&Borrar"
        Me.btnBorrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(63, 413)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(69, 55)
        Me.btnModificar.TabIndex = 20
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.BackgroundImage = CType(resources.GetObject("btnNuevo.BackgroundImage"), System.Drawing.Image)
        Me.btnNuevo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNuevo.Location = New System.Drawing.Point(1, 413)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 55)
        Me.btnNuevo.TabIndex = 19
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'tbBuscar
        '
        Me.tbBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBuscar.Location = New System.Drawing.Point(131, 94)
        Me.tbBuscar.Name = "tbBuscar"
        Me.tbBuscar.Size = New System.Drawing.Size(461, 26)
        Me.tbBuscar.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Buscar"
        '
        'dgvOfertas
        '
        Me.dgvOfertas.AllowUserToAddRows = False
        Me.dgvOfertas.AllowUserToDeleteRows = False
        Me.dgvOfertas.AllowUserToOrderColumns = True
        Me.dgvOfertas.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvOfertas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvOfertas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOfertas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOfertas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvOfertas.Location = New System.Drawing.Point(1, 138)
        Me.dgvOfertas.Name = "dgvOfertas"
        Me.dgvOfertas.RowHeadersWidth = 51
        Me.dgvOfertas.Size = New System.Drawing.Size(911, 269)
        Me.dgvOfertas.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbPaginas)
        Me.GroupBox1.Controls.Add(Me.tbPagina)
        Me.GroupBox1.Controls.Add(Me.btnFinal)
        Me.GroupBox1.Controls.Add(Me.btnAdelante)
        Me.GroupBox1.Controls.Add(Me.btnAtras)
        Me.GroupBox1.Controls.Add(Me.btnInicio)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(636, 82)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 50)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(156, 12)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 29)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(73, 12)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 29)
        Me.tbPagina.TabIndex = 2
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(243, 9)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(33, 35)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(207, 9)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(33, 35)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(38, 9)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(33, 35)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(5, 9)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(33, 35)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(122, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbMarca
        '
        Me.cmbMarca.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMarca.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMarca.FormattingEnabled = True
        Me.cmbMarca.Location = New System.Drawing.Point(131, 63)
        Me.cmbMarca.Name = "cmbMarca"
        Me.cmbMarca.Size = New System.Drawing.Size(321, 28)
        Me.cmbMarca.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 20)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Marca"
        '
        'chbFechaDeImpacto
        '
        Me.chbFechaDeImpacto.AutoSize = True
        Me.chbFechaDeImpacto.Location = New System.Drawing.Point(668, 69)
        Me.chbFechaDeImpacto.Name = "chbFechaDeImpacto"
        Me.chbFechaDeImpacto.Size = New System.Drawing.Size(40, 17)
        Me.chbFechaDeImpacto.TabIndex = 12
        Me.chbFechaDeImpacto.Text = "No"
        Me.chbFechaDeImpacto.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(493, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(169, 20)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Usar fecha de impacto"
        '
        'dtpFechaInicia
        '
        Me.dtpFechaInicia.Enabled = False
        Me.dtpFechaInicia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaInicia.Location = New System.Drawing.Point(714, 67)
        Me.dtpFechaInicia.Name = "dtpFechaInicia"
        Me.dtpFechaInicia.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaInicia.TabIndex = 13
        '
        'btnBorrarMarca
        '
        Me.btnBorrarMarca.BackgroundImage = CType(resources.GetObject("btnBorrarMarca.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarMarca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarMarca.Location = New System.Drawing.Point(458, 63)
        Me.btnBorrarMarca.Name = "btnBorrarMarca"
        Me.btnBorrarMarca.Size = New System.Drawing.Size(32, 28)
        Me.btnBorrarMarca.TabIndex = 10
        Me.btnBorrarMarca.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(132, 413)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(69, 55)
        Me.btnConsultar.TabIndex = 21
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnLimpiarOfertas
        '
        Me.btnLimpiarOfertas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLimpiarOfertas.BackgroundImage = CType(resources.GetObject("btnLimpiarOfertas.BackgroundImage"), System.Drawing.Image)
        Me.btnLimpiarOfertas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLimpiarOfertas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpiarOfertas.Location = New System.Drawing.Point(270, 413)
        Me.btnLimpiarOfertas.Name = "btnLimpiarOfertas"
        Me.btnLimpiarOfertas.Size = New System.Drawing.Size(69, 55)
        Me.btnLimpiarOfertas.TabIndex = 34
        Me.btnLimpiarOfertas.Text = "&Limpiar Ofertas"
        Me.btnLimpiarOfertas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLimpiarOfertas.UseVisualStyleBackColor = True
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(887, 4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 88
        Me.pbVideoTutorial.TabStop = False
        '
        'ucOfertas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.btnLimpiarOfertas)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnBorrarMarca)
        Me.Controls.Add(Me.dtpFechaInicia)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chbFechaDeImpacto)
        Me.Controls.Add(Me.cmbMarca)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnBorrarFamilia)
        Me.Controls.Add(Me.cmbFamilia)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnBorrarDepartamento)
        Me.Controls.Add(Me.cmbDepartamento)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbActualizar)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.tbBuscar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvOfertas)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucOfertas"
        Me.Size = New System.Drawing.Size(918, 472)
        CType(Me.dgvOfertas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBorrarFamilia As Button
    Friend WithEvents cmbFamilia As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnBorrarDepartamento As Button
    Friend WithEvents cmbDepartamento As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents tbAlmacenNombre As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnBuscar As Button
    Friend WithEvents tbActualizar As TextBox
    Friend WithEvents btnBorrar As Button
    Friend WithEvents btnModificar As Button
    Friend WithEvents btnNuevo As Button
    Friend WithEvents tbBuscar As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvOfertas As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tbPaginas As TextBox
    Friend WithEvents tbPagina As TextBox
    Friend WithEvents btnFinal As Button
    Friend WithEvents btnAdelante As Button
    Friend WithEvents btnAtras As Button
    Friend WithEvents btnInicio As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbMarca As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents chbFechaDeImpacto As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents dtpFechaInicia As DateTimePicker
    Friend WithEvents btnBorrarMarca As Button
    Friend WithEvents btnConsultar As Button
    Friend WithEvents btnLimpiarOfertas As Button
    Friend WithEvents pbVideoTutorial As PictureBox
End Class
