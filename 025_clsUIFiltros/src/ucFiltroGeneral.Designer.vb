<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFiltroGeneral
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFiltroGeneral))
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlPrimeros = New System.Windows.Forms.Panel()
        Me.chbPrimeros = New System.Windows.Forms.CheckBox()
        Me.nudPrimeros = New System.Windows.Forms.NumericUpDown()
        Me.pnlTipoDeSeleccion = New System.Windows.Forms.Panel()
        Me.rbtnFechas = New System.Windows.Forms.RadioButton()
        Me.lblTipoDeSeleccion = New System.Windows.Forms.Label()
        Me.rbtnPeriodos = New System.Windows.Forms.RadioButton()
        Me.pnlOrden = New System.Windows.Forms.Panel()
        Me.cmbDireccion = New System.Windows.Forms.ComboBox()
        Me.lblDireccion = New System.Windows.Forms.Label()
        Me.cmbOrden = New System.Windows.Forms.ComboBox()
        Me.lblOrden = New System.Windows.Forms.Label()
        Me.lblMarca = New System.Windows.Forms.Label()
        Me.lblFamilia = New System.Windows.Forms.Label()
        Me.cmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.cmbFamilia = New System.Windows.Forms.ComboBox()
        Me.btnBorrarFamilia = New System.Windows.Forms.Button()
        Me.cmbMarca = New System.Windows.Forms.ComboBox()
        Me.btnBorrarMarca = New System.Windows.Forms.Button()
        Me.lblDepartamento = New System.Windows.Forms.Label()
        Me.btnBorrarDepartamento = New System.Windows.Forms.Button()
        Me.pnlComparar = New System.Windows.Forms.Panel()
        Me.nudAñoAComparar = New System.Windows.Forms.NumericUpDown()
        Me.lblAñoAComparar = New System.Windows.Forms.Label()
        Me.cmbPeriodoAComparar = New System.Windows.Forms.ComboBox()
        Me.chbPeriodoAComparar = New System.Windows.Forms.CheckBox()
        Me.tbBuscar = New System.Windows.Forms.TextBox()
        Me.btnBorrarModelo = New System.Windows.Forms.Button()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.cmbModelo = New System.Windows.Forms.ComboBox()
        Me.cmbColor = New System.Windows.Forms.ComboBox()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.btnBorrarColor = New System.Windows.Forms.Button()
        Me.btnBorrarTalla = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.cmbTalla = New System.Windows.Forms.ComboBox()
        Me.lblTalla = New System.Windows.Forms.Label()
        Me.lblProducto = New System.Windows.Forms.Label()
        Me.pnlPeriodoDefinido = New System.Windows.Forms.Panel()
        Me.nudAño = New System.Windows.Forms.NumericUpDown()
        Me.lblAño = New System.Windows.Forms.Label()
        Me.cmbPeriodo = New System.Windows.Forms.ComboBox()
        Me.cmbTipoPeriodo = New System.Windows.Forms.ComboBox()
        Me.lblPeriodo = New System.Windows.Forms.Label()
        Me.pnlFechas = New System.Windows.Forms.Panel()
        Me.dtpFechaTermina = New System.Windows.Forms.DateTimePicker()
        Me.lblTermina = New System.Windows.Forms.Label()
        Me.dtpFechaInicia = New System.Windows.Forms.DateTimePicker()
        Me.lblInicia = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlPrimeros.SuspendLayout()
        CType(Me.nudPrimeros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTipoDeSeleccion.SuspendLayout()
        Me.pnlOrden.SuspendLayout()
        Me.pnlComparar.SuspendLayout()
        CType(Me.nudAñoAComparar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPeriodoDefinido.SuspendLayout()
        CType(Me.nudAño, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFechas.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(879, 4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 94
        Me.pbVideoTutorial.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 32)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlPrimeros)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlTipoDeSeleccion)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlOrden)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblMarca)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblFamilia)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbDepartamento)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbFamilia)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBorrarFamilia)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbMarca)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBorrarMarca)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblDepartamento)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBorrarDepartamento)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlComparar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tbBuscar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnBorrarModelo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblColor)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbModelo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbColor)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblModelo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnBorrarColor)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnBorrarTalla)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnBuscar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbTalla)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblTalla)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblProducto)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlPeriodoDefinido)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlFechas)
        Me.SplitContainer1.Size = New System.Drawing.Size(902, 170)
        Me.SplitContainer1.SplitterDistance = 451
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 2
        '
        'pnlPrimeros
        '
        Me.pnlPrimeros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPrimeros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPrimeros.Controls.Add(Me.chbPrimeros)
        Me.pnlPrimeros.Controls.Add(Me.nudPrimeros)
        Me.pnlPrimeros.Location = New System.Drawing.Point(3, 104)
        Me.pnlPrimeros.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlPrimeros.Name = "pnlPrimeros"
        Me.pnlPrimeros.Size = New System.Drawing.Size(443, 27)
        Me.pnlPrimeros.TabIndex = 10
        '
        'chbPrimeros
        '
        Me.chbPrimeros.AutoSize = True
        Me.chbPrimeros.Location = New System.Drawing.Point(5, 5)
        Me.chbPrimeros.Margin = New System.Windows.Forms.Padding(2)
        Me.chbPrimeros.Name = "chbPrimeros"
        Me.chbPrimeros.Size = New System.Drawing.Size(105, 17)
        Me.chbPrimeros.TabIndex = 0
        Me.chbPrimeros.Text = "Solo los primeros"
        Me.chbPrimeros.UseVisualStyleBackColor = True
        '
        'nudPrimeros
        '
        Me.nudPrimeros.Enabled = False
        Me.nudPrimeros.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrimeros.Location = New System.Drawing.Point(119, 4)
        Me.nudPrimeros.Margin = New System.Windows.Forms.Padding(2)
        Me.nudPrimeros.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrimeros.Name = "nudPrimeros"
        Me.nudPrimeros.Size = New System.Drawing.Size(44, 20)
        Me.nudPrimeros.TabIndex = 1
        Me.nudPrimeros.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'pnlTipoDeSeleccion
        '
        Me.pnlTipoDeSeleccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTipoDeSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTipoDeSeleccion.Controls.Add(Me.rbtnFechas)
        Me.pnlTipoDeSeleccion.Controls.Add(Me.lblTipoDeSeleccion)
        Me.pnlTipoDeSeleccion.Controls.Add(Me.rbtnPeriodos)
        Me.pnlTipoDeSeleccion.Location = New System.Drawing.Point(3, 76)
        Me.pnlTipoDeSeleccion.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlTipoDeSeleccion.Name = "pnlTipoDeSeleccion"
        Me.pnlTipoDeSeleccion.Size = New System.Drawing.Size(443, 27)
        Me.pnlTipoDeSeleccion.TabIndex = 9
        '
        'rbtnFechas
        '
        Me.rbtnFechas.AutoSize = True
        Me.rbtnFechas.Location = New System.Drawing.Point(236, 4)
        Me.rbtnFechas.Margin = New System.Windows.Forms.Padding(2)
        Me.rbtnFechas.Name = "rbtnFechas"
        Me.rbtnFechas.Size = New System.Drawing.Size(121, 17)
        Me.rbtnFechas.TabIndex = 2
        Me.rbtnFechas.TabStop = True
        Me.rbtnFechas.Text = "Por rango de fechas"
        Me.rbtnFechas.UseVisualStyleBackColor = True
        '
        'lblTipoDeSeleccion
        '
        Me.lblTipoDeSeleccion.AutoSize = True
        Me.lblTipoDeSeleccion.Location = New System.Drawing.Point(3, 6)
        Me.lblTipoDeSeleccion.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTipoDeSeleccion.Name = "lblTipoDeSeleccion"
        Me.lblTipoDeSeleccion.Size = New System.Drawing.Size(91, 13)
        Me.lblTipoDeSeleccion.TabIndex = 0
        Me.lblTipoDeSeleccion.Text = "Tipo de selección"
        '
        'rbtnPeriodos
        '
        Me.rbtnPeriodos.AutoSize = True
        Me.rbtnPeriodos.Location = New System.Drawing.Point(119, 4)
        Me.rbtnPeriodos.Margin = New System.Windows.Forms.Padding(2)
        Me.rbtnPeriodos.Name = "rbtnPeriodos"
        Me.rbtnPeriodos.Size = New System.Drawing.Size(119, 17)
        Me.rbtnPeriodos.TabIndex = 1
        Me.rbtnPeriodos.TabStop = True
        Me.rbtnPeriodos.Text = "Por periodo definido"
        Me.rbtnPeriodos.UseVisualStyleBackColor = True
        '
        'pnlOrden
        '
        Me.pnlOrden.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlOrden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOrden.Controls.Add(Me.cmbDireccion)
        Me.pnlOrden.Controls.Add(Me.lblDireccion)
        Me.pnlOrden.Controls.Add(Me.cmbOrden)
        Me.pnlOrden.Controls.Add(Me.lblOrden)
        Me.pnlOrden.Location = New System.Drawing.Point(3, 132)
        Me.pnlOrden.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlOrden.Name = "pnlOrden"
        Me.pnlOrden.Size = New System.Drawing.Size(443, 32)
        Me.pnlOrden.TabIndex = 11
        '
        'cmbDireccion
        '
        Me.cmbDireccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDireccion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDireccion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDireccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDireccion.FormattingEnabled = True
        Me.cmbDireccion.Items.AddRange(New Object() {"Ascendente", "Descendente"})
        Me.cmbDireccion.Location = New System.Drawing.Point(302, 4)
        Me.cmbDireccion.Name = "cmbDireccion"
        Me.cmbDireccion.Size = New System.Drawing.Size(118, 21)
        Me.cmbDireccion.TabIndex = 3
        '
        'lblDireccion
        '
        Me.lblDireccion.AutoSize = True
        Me.lblDireccion.Location = New System.Drawing.Point(248, 7)
        Me.lblDireccion.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Size = New System.Drawing.Size(52, 13)
        Me.lblDireccion.TabIndex = 2
        Me.lblDireccion.Text = "Dirección"
        '
        'cmbOrden
        '
        Me.cmbOrden.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbOrden.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbOrden.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrden.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOrden.FormattingEnabled = True
        Me.cmbOrden.Items.AddRange(New Object() {"Producto", "Descripcion", "Cantidad", "Importe"})
        Me.cmbOrden.Location = New System.Drawing.Point(119, 4)
        Me.cmbOrden.Name = "cmbOrden"
        Me.cmbOrden.Size = New System.Drawing.Size(118, 21)
        Me.cmbOrden.TabIndex = 1
        '
        'lblOrden
        '
        Me.lblOrden.AutoSize = True
        Me.lblOrden.Location = New System.Drawing.Point(3, 6)
        Me.lblOrden.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOrden.Name = "lblOrden"
        Me.lblOrden.Size = New System.Drawing.Size(75, 13)
        Me.lblOrden.TabIndex = 0
        Me.lblOrden.Text = "Ordenado por:"
        '
        'lblMarca
        '
        Me.lblMarca.AutoSize = True
        Me.lblMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarca.Location = New System.Drawing.Point(4, 56)
        Me.lblMarca.Name = "lblMarca"
        Me.lblMarca.Size = New System.Drawing.Size(42, 13)
        Me.lblMarca.TabIndex = 6
        Me.lblMarca.Text = "Marca"
        '
        'lblFamilia
        '
        Me.lblFamilia.AutoSize = True
        Me.lblFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFamilia.Location = New System.Drawing.Point(4, 32)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(46, 13)
        Me.lblFamilia.TabIndex = 3
        Me.lblFamilia.Text = "Familia"
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDepartamento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDepartamento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(119, 6)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(292, 21)
        Me.cmbDepartamento.TabIndex = 1
        '
        'cmbFamilia
        '
        Me.cmbFamilia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFamilia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFamilia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFamilia.FormattingEnabled = True
        Me.cmbFamilia.Location = New System.Drawing.Point(119, 29)
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.cmbFamilia.Size = New System.Drawing.Size(292, 21)
        Me.cmbFamilia.TabIndex = 4
        '
        'btnBorrarFamilia
        '
        Me.btnBorrarFamilia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarFamilia.BackgroundImage = CType(resources.GetObject("btnBorrarFamilia.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarFamilia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarFamilia.Location = New System.Drawing.Point(413, 29)
        Me.btnBorrarFamilia.Name = "btnBorrarFamilia"
        Me.btnBorrarFamilia.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarFamilia.TabIndex = 5
        Me.btnBorrarFamilia.UseVisualStyleBackColor = True
        '
        'cmbMarca
        '
        Me.cmbMarca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMarca.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMarca.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMarca.FormattingEnabled = True
        Me.cmbMarca.Location = New System.Drawing.Point(119, 53)
        Me.cmbMarca.Name = "cmbMarca"
        Me.cmbMarca.Size = New System.Drawing.Size(292, 21)
        Me.cmbMarca.TabIndex = 7
        '
        'btnBorrarMarca
        '
        Me.btnBorrarMarca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarMarca.BackgroundImage = CType(resources.GetObject("btnBorrarMarca.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarMarca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarMarca.Location = New System.Drawing.Point(413, 53)
        Me.btnBorrarMarca.Name = "btnBorrarMarca"
        Me.btnBorrarMarca.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarMarca.TabIndex = 8
        Me.btnBorrarMarca.UseVisualStyleBackColor = True
        '
        'lblDepartamento
        '
        Me.lblDepartamento.AutoSize = True
        Me.lblDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepartamento.Location = New System.Drawing.Point(4, 8)
        Me.lblDepartamento.Name = "lblDepartamento"
        Me.lblDepartamento.Size = New System.Drawing.Size(86, 13)
        Me.lblDepartamento.TabIndex = 0
        Me.lblDepartamento.Text = "Departamento"
        '
        'btnBorrarDepartamento
        '
        Me.btnBorrarDepartamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarDepartamento.BackgroundImage = CType(resources.GetObject("btnBorrarDepartamento.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarDepartamento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarDepartamento.Location = New System.Drawing.Point(413, 6)
        Me.btnBorrarDepartamento.Name = "btnBorrarDepartamento"
        Me.btnBorrarDepartamento.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarDepartamento.TabIndex = 2
        Me.btnBorrarDepartamento.UseVisualStyleBackColor = True
        '
        'pnlComparar
        '
        Me.pnlComparar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlComparar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlComparar.Controls.Add(Me.nudAñoAComparar)
        Me.pnlComparar.Controls.Add(Me.lblAñoAComparar)
        Me.pnlComparar.Controls.Add(Me.cmbPeriodoAComparar)
        Me.pnlComparar.Controls.Add(Me.chbPeriodoAComparar)
        Me.pnlComparar.Location = New System.Drawing.Point(2, 104)
        Me.pnlComparar.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlComparar.Name = "pnlComparar"
        Me.pnlComparar.Size = New System.Drawing.Size(402, 27)
        Me.pnlComparar.TabIndex = 10
        '
        'nudAñoAComparar
        '
        Me.nudAñoAComparar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudAñoAComparar.Enabled = False
        Me.nudAñoAComparar.Location = New System.Drawing.Point(352, 4)
        Me.nudAñoAComparar.Margin = New System.Windows.Forms.Padding(2)
        Me.nudAñoAComparar.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nudAñoAComparar.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudAñoAComparar.Name = "nudAñoAComparar"
        Me.nudAñoAComparar.Size = New System.Drawing.Size(44, 20)
        Me.nudAñoAComparar.TabIndex = 3
        Me.nudAñoAComparar.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'lblAñoAComparar
        '
        Me.lblAñoAComparar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAñoAComparar.AutoSize = True
        Me.lblAñoAComparar.Location = New System.Drawing.Point(325, 6)
        Me.lblAñoAComparar.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAñoAComparar.Name = "lblAñoAComparar"
        Me.lblAñoAComparar.Size = New System.Drawing.Size(26, 13)
        Me.lblAñoAComparar.TabIndex = 2
        Me.lblAñoAComparar.Text = "Año"
        '
        'cmbPeriodoAComparar
        '
        Me.cmbPeriodoAComparar.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPeriodoAComparar.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPeriodoAComparar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodoAComparar.Enabled = False
        Me.cmbPeriodoAComparar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodoAComparar.FormattingEnabled = True
        Me.cmbPeriodoAComparar.Items.AddRange(New Object() {"Periodo inmediato anterior", "Mismo periodo años anteriores"})
        Me.cmbPeriodoAComparar.Location = New System.Drawing.Point(80, 2)
        Me.cmbPeriodoAComparar.Name = "cmbPeriodoAComparar"
        Me.cmbPeriodoAComparar.Size = New System.Drawing.Size(240, 21)
        Me.cmbPeriodoAComparar.TabIndex = 1
        '
        'chbPeriodoAComparar
        '
        Me.chbPeriodoAComparar.AutoSize = True
        Me.chbPeriodoAComparar.Location = New System.Drawing.Point(2, 5)
        Me.chbPeriodoAComparar.Margin = New System.Windows.Forms.Padding(2)
        Me.chbPeriodoAComparar.Name = "chbPeriodoAComparar"
        Me.chbPeriodoAComparar.Size = New System.Drawing.Size(74, 17)
        Me.chbPeriodoAComparar.TabIndex = 0
        Me.chbPeriodoAComparar.Text = "Comparar:"
        Me.chbPeriodoAComparar.UseVisualStyleBackColor = True
        '
        'tbBuscar
        '
        Me.tbBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBuscar.Location = New System.Drawing.Point(82, 139)
        Me.tbBuscar.Name = "tbBuscar"
        Me.tbBuscar.Size = New System.Drawing.Size(322, 26)
        Me.tbBuscar.TabIndex = 12
        '
        'btnBorrarModelo
        '
        Me.btnBorrarModelo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarModelo.BackgroundImage = CType(resources.GetObject("btnBorrarModelo.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarModelo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarModelo.Location = New System.Drawing.Point(411, 54)
        Me.btnBorrarModelo.Name = "btnBorrarModelo"
        Me.btnBorrarModelo.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarModelo.TabIndex = 8
        Me.btnBorrarModelo.UseVisualStyleBackColor = True
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor.Location = New System.Drawing.Point(4, 32)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(36, 13)
        Me.lblColor.TabIndex = 3
        Me.lblColor.Text = "Color"
        '
        'cmbModelo
        '
        Me.cmbModelo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbModelo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbModelo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelo.FormattingEnabled = True
        Me.cmbModelo.Location = New System.Drawing.Point(68, 53)
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Size = New System.Drawing.Size(340, 21)
        Me.cmbModelo.TabIndex = 7
        '
        'cmbColor
        '
        Me.cmbColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbColor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbColor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbColor.FormattingEnabled = True
        Me.cmbColor.Location = New System.Drawing.Point(68, 29)
        Me.cmbColor.Name = "cmbColor"
        Me.cmbColor.Size = New System.Drawing.Size(340, 21)
        Me.cmbColor.TabIndex = 4
        '
        'lblModelo
        '
        Me.lblModelo.AutoSize = True
        Me.lblModelo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelo.Location = New System.Drawing.Point(4, 56)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(48, 13)
        Me.lblModelo.TabIndex = 6
        Me.lblModelo.Text = "Modelo"
        '
        'btnBorrarColor
        '
        Me.btnBorrarColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarColor.BackgroundImage = CType(resources.GetObject("btnBorrarColor.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarColor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarColor.Location = New System.Drawing.Point(411, 30)
        Me.btnBorrarColor.Name = "btnBorrarColor"
        Me.btnBorrarColor.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarColor.TabIndex = 5
        Me.btnBorrarColor.UseVisualStyleBackColor = True
        '
        'btnBorrarTalla
        '
        Me.btnBorrarTalla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarTalla.BackgroundImage = CType(resources.GetObject("btnBorrarTalla.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarTalla.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarTalla.Location = New System.Drawing.Point(411, 6)
        Me.btnBorrarTalla.Name = "btnBorrarTalla"
        Me.btnBorrarTalla.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarTalla.TabIndex = 2
        Me.btnBorrarTalla.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(407, 123)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(37, 41)
        Me.btnBuscar.TabIndex = 13
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'cmbTalla
        '
        Me.cmbTalla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTalla.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTalla.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTalla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTalla.FormattingEnabled = True
        Me.cmbTalla.Location = New System.Drawing.Point(68, 6)
        Me.cmbTalla.Name = "cmbTalla"
        Me.cmbTalla.Size = New System.Drawing.Size(340, 21)
        Me.cmbTalla.TabIndex = 1
        '
        'lblTalla
        '
        Me.lblTalla.AutoSize = True
        Me.lblTalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTalla.Location = New System.Drawing.Point(6, 11)
        Me.lblTalla.Name = "lblTalla"
        Me.lblTalla.Size = New System.Drawing.Size(48, 13)
        Me.lblTalla.TabIndex = 0
        Me.lblTalla.Text = "Medida"
        '
        'lblProducto
        '
        Me.lblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducto.Location = New System.Drawing.Point(4, 143)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(63, 20)
        Me.lblProducto.TabIndex = 11
        Me.lblProducto.Text = "Producto"
        '
        'pnlPeriodoDefinido
        '
        Me.pnlPeriodoDefinido.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPeriodoDefinido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPeriodoDefinido.Controls.Add(Me.nudAño)
        Me.pnlPeriodoDefinido.Controls.Add(Me.lblAño)
        Me.pnlPeriodoDefinido.Controls.Add(Me.cmbPeriodo)
        Me.pnlPeriodoDefinido.Controls.Add(Me.cmbTipoPeriodo)
        Me.pnlPeriodoDefinido.Controls.Add(Me.lblPeriodo)
        Me.pnlPeriodoDefinido.Location = New System.Drawing.Point(2, 76)
        Me.pnlPeriodoDefinido.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlPeriodoDefinido.Name = "pnlPeriodoDefinido"
        Me.pnlPeriodoDefinido.Size = New System.Drawing.Size(441, 27)
        Me.pnlPeriodoDefinido.TabIndex = 9
        '
        'nudAño
        '
        Me.nudAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudAño.Location = New System.Drawing.Point(387, 3)
        Me.nudAño.Margin = New System.Windows.Forms.Padding(2)
        Me.nudAño.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nudAño.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudAño.Name = "nudAño"
        Me.nudAño.Size = New System.Drawing.Size(44, 20)
        Me.nudAño.TabIndex = 5
        Me.nudAño.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'lblAño
        '
        Me.lblAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAño.AutoSize = True
        Me.lblAño.Location = New System.Drawing.Point(360, 6)
        Me.lblAño.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAño.Name = "lblAño"
        Me.lblAño.Size = New System.Drawing.Size(26, 13)
        Me.lblAño.TabIndex = 4
        Me.lblAño.Text = "Año"
        '
        'cmbPeriodo
        '
        Me.cmbPeriodo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPeriodo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPeriodo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodo.DropDownWidth = 300
        Me.cmbPeriodo.Enabled = False
        Me.cmbPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodo.FormattingEnabled = True
        Me.cmbPeriodo.Location = New System.Drawing.Point(196, 2)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(160, 21)
        Me.cmbPeriodo.TabIndex = 3
        '
        'cmbTipoPeriodo
        '
        Me.cmbTipoPeriodo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoPeriodo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoPeriodo.FormattingEnabled = True
        Me.cmbTipoPeriodo.Items.AddRange(New Object() {"Mensual", "Bimestral", "Trimestral", "Cuatrimestral", "Semestral", "Anual"})
        Me.cmbTipoPeriodo.Location = New System.Drawing.Point(65, 2)
        Me.cmbTipoPeriodo.Name = "cmbTipoPeriodo"
        Me.cmbTipoPeriodo.Size = New System.Drawing.Size(123, 21)
        Me.cmbTipoPeriodo.TabIndex = 2
        '
        'lblPeriodo
        '
        Me.lblPeriodo.AutoSize = True
        Me.lblPeriodo.Location = New System.Drawing.Point(3, 6)
        Me.lblPeriodo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(43, 13)
        Me.lblPeriodo.TabIndex = 1
        Me.lblPeriodo.Text = "Periodo"
        '
        'pnlFechas
        '
        Me.pnlFechas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.dtpFechaTermina)
        Me.pnlFechas.Controls.Add(Me.lblTermina)
        Me.pnlFechas.Controls.Add(Me.dtpFechaInicia)
        Me.pnlFechas.Controls.Add(Me.lblInicia)
        Me.pnlFechas.Location = New System.Drawing.Point(2, 76)
        Me.pnlFechas.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(441, 27)
        Me.pnlFechas.TabIndex = 9
        '
        'dtpFechaTermina
        '
        Me.dtpFechaTermina.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaTermina.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaTermina.Location = New System.Drawing.Point(202, 3)
        Me.dtpFechaTermina.Name = "dtpFechaTermina"
        Me.dtpFechaTermina.Size = New System.Drawing.Size(84, 20)
        Me.dtpFechaTermina.TabIndex = 3
        '
        'lblTermina
        '
        Me.lblTermina.AutoSize = True
        Me.lblTermina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTermina.Location = New System.Drawing.Point(158, 6)
        Me.lblTermina.Name = "lblTermina"
        Me.lblTermina.Size = New System.Drawing.Size(45, 13)
        Me.lblTermina.TabIndex = 2
        Me.lblTermina.Text = "Termina"
        '
        'dtpFechaInicia
        '
        Me.dtpFechaInicia.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaInicia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicia.Location = New System.Drawing.Point(68, 3)
        Me.dtpFechaInicia.Name = "dtpFechaInicia"
        Me.dtpFechaInicia.Size = New System.Drawing.Size(84, 20)
        Me.dtpFechaInicia.TabIndex = 1
        '
        'lblInicia
        '
        Me.lblInicia.AutoSize = True
        Me.lblInicia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInicia.Location = New System.Drawing.Point(5, 6)
        Me.lblInicia.Name = "lblInicia"
        Me.lblInicia.Size = New System.Drawing.Size(32, 13)
        Me.lblInicia.TabIndex = 0
        Me.lblInicia.Text = "Inicia"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(123, 5)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(751, 26)
        Me.tbAlmacenNombre.TabIndex = 1
        Me.tbAlmacenNombre.TabStop = False
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.Location = New System.Drawing.Point(5, 6)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(78, 20)
        Me.lblAlmacen.TabIndex = 0
        Me.lblAlmacen.Text = "Almacen"
        '
        'ucFiltroGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.lblAlmacen)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "ucFiltroGeneral"
        Me.Size = New System.Drawing.Size(908, 206)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlPrimeros.ResumeLayout(False)
        Me.pnlPrimeros.PerformLayout()
        CType(Me.nudPrimeros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTipoDeSeleccion.ResumeLayout(False)
        Me.pnlTipoDeSeleccion.PerformLayout()
        Me.pnlOrden.ResumeLayout(False)
        Me.pnlOrden.PerformLayout()
        Me.pnlComparar.ResumeLayout(False)
        Me.pnlComparar.PerformLayout()
        CType(Me.nudAñoAComparar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPeriodoDefinido.ResumeLayout(False)
        Me.pnlPeriodoDefinido.PerformLayout()
        CType(Me.nudAño, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlTipoDeSeleccion As System.Windows.Forms.Panel
    Friend WithEvents rbtnFechas As System.Windows.Forms.RadioButton
    Friend WithEvents lblTipoDeSeleccion As System.Windows.Forms.Label
    Friend WithEvents rbtnPeriodos As System.Windows.Forms.RadioButton
    Friend WithEvents pnlOrden As System.Windows.Forms.Panel
    Friend WithEvents cmbDireccion As System.Windows.Forms.ComboBox
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents cmbOrden As System.Windows.Forms.ComboBox
    Friend WithEvents lblOrden As System.Windows.Forms.Label
    Friend WithEvents lblMarca As System.Windows.Forms.Label
    Friend WithEvents lblFamilia As System.Windows.Forms.Label
    Friend WithEvents cmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFamilia As System.Windows.Forms.ComboBox
    Friend WithEvents btnBorrarFamilia As System.Windows.Forms.Button
    Friend WithEvents cmbMarca As System.Windows.Forms.ComboBox
    Friend WithEvents btnBorrarMarca As System.Windows.Forms.Button
    Friend WithEvents lblDepartamento As System.Windows.Forms.Label
    Friend WithEvents btnBorrarDepartamento As System.Windows.Forms.Button
    Friend WithEvents tbBuscar As System.Windows.Forms.TextBox
    Friend WithEvents btnBorrarModelo As System.Windows.Forms.Button
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents cmbModelo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbColor As System.Windows.Forms.ComboBox
    Friend WithEvents lblModelo As System.Windows.Forms.Label
    Friend WithEvents btnBorrarColor As System.Windows.Forms.Button
    Friend WithEvents btnBorrarTalla As System.Windows.Forms.Button
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents cmbTalla As System.Windows.Forms.ComboBox
    Friend WithEvents lblTalla As System.Windows.Forms.Label
    Friend WithEvents pnlPeriodoDefinido As System.Windows.Forms.Panel
    Friend WithEvents nudAño As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAño As System.Windows.Forms.Label
    Friend WithEvents cmbPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTipoPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriodo As System.Windows.Forms.Label
    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents pnlFechas As System.Windows.Forms.Panel
    Friend WithEvents dtpFechaTermina As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTermina As System.Windows.Forms.Label
    Friend WithEvents dtpFechaInicia As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblInicia As System.Windows.Forms.Label
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblAlmacen As System.Windows.Forms.Label
    Friend WithEvents pnlPrimeros As System.Windows.Forms.Panel
    Friend WithEvents nudPrimeros As System.Windows.Forms.NumericUpDown
    Friend WithEvents chbPrimeros As System.Windows.Forms.CheckBox
    Friend WithEvents pnlComparar As System.Windows.Forms.Panel
    Friend WithEvents chbPeriodoAComparar As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPeriodoAComparar As System.Windows.Forms.ComboBox
    Friend WithEvents nudAñoAComparar As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAñoAComparar As System.Windows.Forms.Label

End Class
