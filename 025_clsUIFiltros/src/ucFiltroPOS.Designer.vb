<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFiltroPOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFiltroPOS))
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblFamilia = New System.Windows.Forms.Label()
        Me.pnlTipoDeSeleccion = New System.Windows.Forms.Panel()
        Me.rbtnFechas = New System.Windows.Forms.RadioButton()
        Me.lblTipoDeSeleccion = New System.Windows.Forms.Label()
        Me.rbtnPeriodos = New System.Windows.Forms.RadioButton()
        Me.cmbSubCategoria = New System.Windows.Forms.ComboBox()
        Me.btnBorrarSubCategoria = New System.Windows.Forms.Button()
        Me.btnBorrarCategoria = New System.Windows.Forms.Button()
        Me.pnlOrden = New System.Windows.Forms.Panel()
        Me.cmbDireccion = New System.Windows.Forms.ComboBox()
        Me.lblDireccion = New System.Windows.Forms.Label()
        Me.cmbOrden = New System.Windows.Forms.ComboBox()
        Me.lblOrden = New System.Windows.Forms.Label()
        Me.pnlPrimeros = New System.Windows.Forms.Panel()
        Me.chbPrimeros = New System.Windows.Forms.CheckBox()
        Me.nudPrimeros = New System.Windows.Forms.NumericUpDown()
        Me.tbBuscar = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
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
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.lblDepartamento = New System.Windows.Forms.Label()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlTipoDeSeleccion.SuspendLayout()
        Me.pnlOrden.SuspendLayout()
        Me.pnlPrimeros.SuspendLayout()
        CType(Me.nudPrimeros, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pbVideoTutorial.Location = New System.Drawing.Point(1172, 5)
        Me.pbVideoTutorial.Margin = New System.Windows.Forms.Padding(4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(33, 31)
        Me.pbVideoTutorial.TabIndex = 98
        Me.pbVideoTutorial.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 39)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblFamilia)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlTipoDeSeleccion)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbCategoria)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbSubCategoria)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBorrarSubCategoria)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblDepartamento)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBorrarCategoria)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlOrden)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlPrimeros)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tbBuscar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnBuscar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblProducto)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlPeriodoDefinido)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlFechas)
        Me.SplitContainer1.Size = New System.Drawing.Size(1202, 170)
        Me.SplitContainer1.SplitterDistance = 601
        Me.SplitContainer1.TabIndex = 97
        '
        'lblFamilia
        '
        Me.lblFamilia.AutoSize = True
        Me.lblFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFamilia.Location = New System.Drawing.Point(6, 40)
        Me.lblFamilia.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(106, 17)
        Me.lblFamilia.TabIndex = 3
        Me.lblFamilia.Text = "SubCategoría"
        '
        'pnlTipoDeSeleccion
        '
        Me.pnlTipoDeSeleccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTipoDeSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTipoDeSeleccion.Controls.Add(Me.rbtnFechas)
        Me.pnlTipoDeSeleccion.Controls.Add(Me.lblTipoDeSeleccion)
        Me.pnlTipoDeSeleccion.Controls.Add(Me.rbtnPeriodos)
        Me.pnlTipoDeSeleccion.Location = New System.Drawing.Point(4, 64)
        Me.pnlTipoDeSeleccion.Name = "pnlTipoDeSeleccion"
        Me.pnlTipoDeSeleccion.Size = New System.Drawing.Size(590, 33)
        Me.pnlTipoDeSeleccion.TabIndex = 9
        '
        'rbtnFechas
        '
        Me.rbtnFechas.AutoSize = True
        Me.rbtnFechas.Location = New System.Drawing.Point(315, 5)
        Me.rbtnFechas.Name = "rbtnFechas"
        Me.rbtnFechas.Size = New System.Drawing.Size(149, 20)
        Me.rbtnFechas.TabIndex = 2
        Me.rbtnFechas.TabStop = True
        Me.rbtnFechas.Text = "Por rango de fechas"
        Me.rbtnFechas.UseVisualStyleBackColor = True
        '
        'lblTipoDeSeleccion
        '
        Me.lblTipoDeSeleccion.AutoSize = True
        Me.lblTipoDeSeleccion.Location = New System.Drawing.Point(4, 7)
        Me.lblTipoDeSeleccion.Name = "lblTipoDeSeleccion"
        Me.lblTipoDeSeleccion.Size = New System.Drawing.Size(115, 16)
        Me.lblTipoDeSeleccion.TabIndex = 0
        Me.lblTipoDeSeleccion.Text = "Tipo de selección"
        '
        'rbtnPeriodos
        '
        Me.rbtnPeriodos.AutoSize = True
        Me.rbtnPeriodos.Location = New System.Drawing.Point(159, 5)
        Me.rbtnPeriodos.Name = "rbtnPeriodos"
        Me.rbtnPeriodos.Size = New System.Drawing.Size(150, 20)
        Me.rbtnPeriodos.TabIndex = 1
        Me.rbtnPeriodos.TabStop = True
        Me.rbtnPeriodos.Text = "Por periodo definido"
        Me.rbtnPeriodos.UseVisualStyleBackColor = True
        '
        'cmbSubCategoria
        '
        Me.cmbSubCategoria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSubCategoria.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbSubCategoria.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSubCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSubCategoria.FormattingEnabled = True
        Me.cmbSubCategoria.Location = New System.Drawing.Point(159, 36)
        Me.cmbSubCategoria.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSubCategoria.Name = "cmbSubCategoria"
        Me.cmbSubCategoria.Size = New System.Drawing.Size(388, 24)
        Me.cmbSubCategoria.TabIndex = 4
        '
        'btnBorrarSubCategoria
        '
        Me.btnBorrarSubCategoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarSubCategoria.BackgroundImage = CType(resources.GetObject("btnBorrarSubCategoria.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarSubCategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarSubCategoria.Location = New System.Drawing.Point(551, 36)
        Me.btnBorrarSubCategoria.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBorrarSubCategoria.Name = "btnBorrarSubCategoria"
        Me.btnBorrarSubCategoria.Size = New System.Drawing.Size(43, 24)
        Me.btnBorrarSubCategoria.TabIndex = 5
        Me.btnBorrarSubCategoria.UseVisualStyleBackColor = True
        '
        'btnBorrarCategoria
        '
        Me.btnBorrarCategoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarCategoria.BackgroundImage = CType(resources.GetObject("btnBorrarCategoria.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarCategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarCategoria.Location = New System.Drawing.Point(551, 7)
        Me.btnBorrarCategoria.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBorrarCategoria.Name = "btnBorrarCategoria"
        Me.btnBorrarCategoria.Size = New System.Drawing.Size(43, 24)
        Me.btnBorrarCategoria.TabIndex = 2
        Me.btnBorrarCategoria.UseVisualStyleBackColor = True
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
        Me.pnlOrden.Location = New System.Drawing.Point(2, 72)
        Me.pnlOrden.Name = "pnlOrden"
        Me.pnlOrden.Size = New System.Drawing.Size(590, 39)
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
        Me.cmbDireccion.Location = New System.Drawing.Point(371, 5)
        Me.cmbDireccion.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDireccion.Name = "cmbDireccion"
        Me.cmbDireccion.Size = New System.Drawing.Size(156, 24)
        Me.cmbDireccion.TabIndex = 3
        '
        'lblDireccion
        '
        Me.lblDireccion.AutoSize = True
        Me.lblDireccion.Location = New System.Drawing.Point(299, 9)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Size = New System.Drawing.Size(64, 16)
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
        Me.cmbOrden.Location = New System.Drawing.Point(140, 5)
        Me.cmbOrden.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbOrden.Name = "cmbOrden"
        Me.cmbOrden.Size = New System.Drawing.Size(156, 24)
        Me.cmbOrden.TabIndex = 1
        '
        'lblOrden
        '
        Me.lblOrden.AutoSize = True
        Me.lblOrden.Location = New System.Drawing.Point(4, 8)
        Me.lblOrden.Name = "lblOrden"
        Me.lblOrden.Size = New System.Drawing.Size(94, 16)
        Me.lblOrden.TabIndex = 0
        Me.lblOrden.Text = "Ordenado por:"
        '
        'pnlPrimeros
        '
        Me.pnlPrimeros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPrimeros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPrimeros.Controls.Add(Me.chbPrimeros)
        Me.pnlPrimeros.Controls.Add(Me.nudPrimeros)
        Me.pnlPrimeros.Location = New System.Drawing.Point(2, 2)
        Me.pnlPrimeros.Name = "pnlPrimeros"
        Me.pnlPrimeros.Size = New System.Drawing.Size(590, 33)
        Me.pnlPrimeros.TabIndex = 10
        '
        'chbPrimeros
        '
        Me.chbPrimeros.AutoSize = True
        Me.chbPrimeros.Location = New System.Drawing.Point(7, 6)
        Me.chbPrimeros.Name = "chbPrimeros"
        Me.chbPrimeros.Size = New System.Drawing.Size(134, 20)
        Me.chbPrimeros.TabIndex = 0
        Me.chbPrimeros.Text = "Solo los primeros"
        Me.chbPrimeros.UseVisualStyleBackColor = True
        '
        'nudPrimeros
        '
        Me.nudPrimeros.Enabled = False
        Me.nudPrimeros.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrimeros.Location = New System.Drawing.Point(159, 5)
        Me.nudPrimeros.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrimeros.Name = "nudPrimeros"
        Me.nudPrimeros.Size = New System.Drawing.Size(59, 22)
        Me.nudPrimeros.TabIndex = 1
        Me.nudPrimeros.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'tbBuscar
        '
        Me.tbBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBuscar.Location = New System.Drawing.Point(110, 134)
        Me.tbBuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.tbBuscar.Name = "tbBuscar"
        Me.tbBuscar.Size = New System.Drawing.Size(425, 30)
        Me.tbBuscar.TabIndex = 12
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(540, 114)
        Me.btnBuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(49, 51)
        Me.btnBuscar.TabIndex = 13
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'lblProducto
        '
        Me.lblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducto.Location = New System.Drawing.Point(5, 139)
        Me.lblProducto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(84, 25)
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
        Me.pnlPeriodoDefinido.Location = New System.Drawing.Point(2, 37)
        Me.pnlPeriodoDefinido.Name = "pnlPeriodoDefinido"
        Me.pnlPeriodoDefinido.Size = New System.Drawing.Size(590, 33)
        Me.pnlPeriodoDefinido.TabIndex = 9
        '
        'nudAño
        '
        Me.nudAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudAño.Location = New System.Drawing.Point(524, 4)
        Me.nudAño.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nudAño.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudAño.Name = "nudAño"
        Me.nudAño.Size = New System.Drawing.Size(59, 22)
        Me.nudAño.TabIndex = 5
        Me.nudAño.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'lblAño
        '
        Me.lblAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAño.AutoSize = True
        Me.lblAño.Location = New System.Drawing.Point(489, 7)
        Me.lblAño.Name = "lblAño"
        Me.lblAño.Size = New System.Drawing.Size(31, 16)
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
        Me.cmbPeriodo.Location = New System.Drawing.Point(262, 3)
        Me.cmbPeriodo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(214, 24)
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
        Me.cmbTipoPeriodo.Location = New System.Drawing.Point(87, 3)
        Me.cmbTipoPeriodo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTipoPeriodo.Name = "cmbTipoPeriodo"
        Me.cmbTipoPeriodo.Size = New System.Drawing.Size(163, 24)
        Me.cmbTipoPeriodo.TabIndex = 2
        '
        'lblPeriodo
        '
        Me.lblPeriodo.AutoSize = True
        Me.lblPeriodo.Location = New System.Drawing.Point(4, 7)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(55, 16)
        Me.lblPeriodo.TabIndex = 1
        Me.lblPeriodo.Text = "Periodo"
        '
        'pnlFechas
        '
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.dtpFechaTermina)
        Me.pnlFechas.Controls.Add(Me.lblTermina)
        Me.pnlFechas.Controls.Add(Me.dtpFechaInicia)
        Me.pnlFechas.Controls.Add(Me.lblInicia)
        Me.pnlFechas.Location = New System.Drawing.Point(2, 37)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(585, 33)
        Me.pnlFechas.TabIndex = 9
        '
        'dtpFechaTermina
        '
        Me.dtpFechaTermina.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaTermina.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaTermina.Location = New System.Drawing.Point(270, 4)
        Me.dtpFechaTermina.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaTermina.Name = "dtpFechaTermina"
        Me.dtpFechaTermina.Size = New System.Drawing.Size(111, 22)
        Me.dtpFechaTermina.TabIndex = 3
        '
        'lblTermina
        '
        Me.lblTermina.AutoSize = True
        Me.lblTermina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTermina.Location = New System.Drawing.Point(210, 7)
        Me.lblTermina.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTermina.Name = "lblTermina"
        Me.lblTermina.Size = New System.Drawing.Size(57, 16)
        Me.lblTermina.TabIndex = 2
        Me.lblTermina.Text = "Termina"
        '
        'dtpFechaInicia
        '
        Me.dtpFechaInicia.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaInicia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicia.Location = New System.Drawing.Point(91, 4)
        Me.dtpFechaInicia.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaInicia.Name = "dtpFechaInicia"
        Me.dtpFechaInicia.Size = New System.Drawing.Size(111, 22)
        Me.dtpFechaInicia.TabIndex = 1
        '
        'lblInicia
        '
        Me.lblInicia.AutoSize = True
        Me.lblInicia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInicia.Location = New System.Drawing.Point(7, 7)
        Me.lblInicia.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInicia.Name = "lblInicia"
        Me.lblInicia.Size = New System.Drawing.Size(38, 16)
        Me.lblInicia.TabIndex = 0
        Me.lblInicia.Text = "Inicia"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(164, 6)
        Me.tbAlmacenNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(1000, 30)
        Me.tbAlmacenNombre.TabIndex = 96
        Me.tbAlmacenNombre.TabStop = False
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.Location = New System.Drawing.Point(7, 8)
        Me.lblAlmacen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(96, 25)
        Me.lblAlmacen.TabIndex = 95
        Me.lblAlmacen.Text = "Almacen"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCategoria.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCategoria.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(159, 7)
        Me.cmbCategoria.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(388, 24)
        Me.cmbCategoria.TabIndex = 1
        '
        'lblDepartamento
        '
        Me.lblDepartamento.AutoSize = True
        Me.lblDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepartamento.Location = New System.Drawing.Point(6, 10)
        Me.lblDepartamento.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDepartamento.Name = "lblDepartamento"
        Me.lblDepartamento.Size = New System.Drawing.Size(78, 17)
        Me.lblDepartamento.TabIndex = 0
        Me.lblDepartamento.Text = "Categoría"
        '
        'ucFiltroPOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.lblAlmacen)
        Me.Name = "ucFiltroPOS"
        Me.Size = New System.Drawing.Size(1211, 212)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlTipoDeSeleccion.ResumeLayout(False)
        Me.pnlTipoDeSeleccion.PerformLayout()
        Me.pnlOrden.ResumeLayout(False)
        Me.pnlOrden.PerformLayout()
        Me.pnlPrimeros.ResumeLayout(False)
        Me.pnlPrimeros.PerformLayout()
        CType(Me.nudPrimeros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPeriodoDefinido.ResumeLayout(False)
        Me.pnlPeriodoDefinido.PerformLayout()
        CType(Me.nudAño, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pbVideoTutorial As PictureBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents pnlPrimeros As Panel
    Friend WithEvents chbPrimeros As CheckBox
    Friend WithEvents nudPrimeros As NumericUpDown
    Friend WithEvents pnlTipoDeSeleccion As Panel
    Friend WithEvents rbtnFechas As RadioButton
    Friend WithEvents lblTipoDeSeleccion As Label
    Friend WithEvents rbtnPeriodos As RadioButton
    Friend WithEvents pnlOrden As Panel
    Friend WithEvents cmbDireccion As ComboBox
    Friend WithEvents lblDireccion As Label
    Friend WithEvents cmbOrden As ComboBox
    Friend WithEvents lblOrden As Label
    Friend WithEvents lblFamilia As Label
    Friend WithEvents cmbSubCategoria As ComboBox
    Friend WithEvents btnBorrarSubCategoria As Button
    Friend WithEvents btnBorrarCategoria As Button
    Friend WithEvents tbBuscar As TextBox
    Friend WithEvents btnBuscar As Button
    Friend WithEvents lblProducto As Label
    Friend WithEvents pnlPeriodoDefinido As Panel
    Friend WithEvents nudAño As NumericUpDown
    Friend WithEvents lblAño As Label
    Friend WithEvents cmbPeriodo As ComboBox
    Friend WithEvents cmbTipoPeriodo As ComboBox
    Friend WithEvents lblPeriodo As Label
    Friend WithEvents pnlFechas As Panel
    Friend WithEvents dtpFechaTermina As DateTimePicker
    Friend WithEvents lblTermina As Label
    Friend WithEvents dtpFechaInicia As DateTimePicker
    Friend WithEvents lblInicia As Label
    Friend WithEvents tbAlmacenNombre As TextBox
    Friend WithEvents lblAlmacen As Label
    Friend WithEvents cmbCategoria As ComboBox
    Friend WithEvents lblDepartamento As Label
End Class
