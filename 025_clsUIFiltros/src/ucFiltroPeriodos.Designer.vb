<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFiltroPeriodos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFiltroPeriodos))
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlPresentacion = New System.Windows.Forms.Panel()
        Me.rbtnDetalle = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtnConcentrado = New System.Windows.Forms.RadioButton()
        Me.pnlTipoDeSeleccion = New System.Windows.Forms.Panel()
        Me.rbtnFechas = New System.Windows.Forms.RadioButton()
        Me.lblTipoDeSeleccion = New System.Windows.Forms.Label()
        Me.rbtnPeriodos = New System.Windows.Forms.RadioButton()
        Me.pnlPrimeros = New System.Windows.Forms.Panel()
        Me.chbPrimeros = New System.Windows.Forms.CheckBox()
        Me.nudPrimeros = New System.Windows.Forms.NumericUpDown()
        Me.pnlOrden = New System.Windows.Forms.Panel()
        Me.cmbDireccion = New System.Windows.Forms.ComboBox()
        Me.lblDireccion = New System.Windows.Forms.Label()
        Me.cmbOrden = New System.Windows.Forms.ComboBox()
        Me.lblOrden = New System.Windows.Forms.Label()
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
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlPresentacion.SuspendLayout()
        Me.pnlTipoDeSeleccion.SuspendLayout()
        Me.pnlPrimeros.SuspendLayout()
        CType(Me.nudPrimeros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOrden.SuspendLayout()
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
        Me.pbVideoTutorial.Location = New System.Drawing.Point(1172, 4)
        Me.pbVideoTutorial.Margin = New System.Windows.Forms.Padding(4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(33, 31)
        Me.pbVideoTutorial.TabIndex = 102
        Me.pbVideoTutorial.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 38)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlPresentacion)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlTipoDeSeleccion)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlPrimeros)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlOrden)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tbBuscar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnBuscar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblProducto)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlPeriodoDefinido)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlFechas)
        Me.SplitContainer1.Size = New System.Drawing.Size(1202, 137)
        Me.SplitContainer1.SplitterDistance = 601
        Me.SplitContainer1.TabIndex = 2
        '
        'pnlPresentacion
        '
        Me.pnlPresentacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPresentacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPresentacion.Controls.Add(Me.rbtnDetalle)
        Me.pnlPresentacion.Controls.Add(Me.Label1)
        Me.pnlPresentacion.Controls.Add(Me.rbtnConcentrado)
        Me.pnlPresentacion.Location = New System.Drawing.Point(3, 72)
        Me.pnlPresentacion.Name = "pnlPresentacion"
        Me.pnlPresentacion.Size = New System.Drawing.Size(590, 33)
        Me.pnlPresentacion.TabIndex = 2
        '
        'rbtnDetalle
        '
        Me.rbtnDetalle.AutoSize = True
        Me.rbtnDetalle.Location = New System.Drawing.Point(315, 5)
        Me.rbtnDetalle.Name = "rbtnDetalle"
        Me.rbtnDetalle.Size = New System.Drawing.Size(71, 20)
        Me.rbtnDetalle.TabIndex = 2
        Me.rbtnDetalle.TabStop = True
        Me.rbtnDetalle.Text = "Detalle"
        Me.rbtnDetalle.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tipo de presentación"
        '
        'rbtnConcentrado
        '
        Me.rbtnConcentrado.AutoSize = True
        Me.rbtnConcentrado.Location = New System.Drawing.Point(159, 5)
        Me.rbtnConcentrado.Name = "rbtnConcentrado"
        Me.rbtnConcentrado.Size = New System.Drawing.Size(105, 20)
        Me.rbtnConcentrado.TabIndex = 1
        Me.rbtnConcentrado.TabStop = True
        Me.rbtnConcentrado.Text = "Concentrado"
        Me.rbtnConcentrado.UseVisualStyleBackColor = True
        '
        'pnlTipoDeSeleccion
        '
        Me.pnlTipoDeSeleccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTipoDeSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTipoDeSeleccion.Controls.Add(Me.rbtnFechas)
        Me.pnlTipoDeSeleccion.Controls.Add(Me.lblTipoDeSeleccion)
        Me.pnlTipoDeSeleccion.Controls.Add(Me.rbtnPeriodos)
        Me.pnlTipoDeSeleccion.Location = New System.Drawing.Point(3, 2)
        Me.pnlTipoDeSeleccion.Name = "pnlTipoDeSeleccion"
        Me.pnlTipoDeSeleccion.Size = New System.Drawing.Size(590, 33)
        Me.pnlTipoDeSeleccion.TabIndex = 0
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
        'pnlPrimeros
        '
        Me.pnlPrimeros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPrimeros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPrimeros.Controls.Add(Me.chbPrimeros)
        Me.pnlPrimeros.Controls.Add(Me.nudPrimeros)
        Me.pnlPrimeros.Location = New System.Drawing.Point(3, 37)
        Me.pnlPrimeros.Name = "pnlPrimeros"
        Me.pnlPrimeros.Size = New System.Drawing.Size(590, 33)
        Me.pnlPrimeros.TabIndex = 1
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
        'pnlOrden
        '
        Me.pnlOrden.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlOrden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOrden.Controls.Add(Me.cmbDireccion)
        Me.pnlOrden.Controls.Add(Me.lblDireccion)
        Me.pnlOrden.Controls.Add(Me.cmbOrden)
        Me.pnlOrden.Controls.Add(Me.lblOrden)
        Me.pnlOrden.Location = New System.Drawing.Point(2, 37)
        Me.pnlOrden.Name = "pnlOrden"
        Me.pnlOrden.Size = New System.Drawing.Size(590, 33)
        Me.pnlOrden.TabIndex = 2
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
        Me.cmbDireccion.Location = New System.Drawing.Point(371, 3)
        Me.cmbDireccion.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDireccion.Name = "cmbDireccion"
        Me.cmbDireccion.Size = New System.Drawing.Size(156, 24)
        Me.cmbDireccion.TabIndex = 3
        '
        'lblDireccion
        '
        Me.lblDireccion.AutoSize = True
        Me.lblDireccion.Location = New System.Drawing.Point(299, 7)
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
        Me.cmbOrden.Location = New System.Drawing.Point(140, 3)
        Me.cmbOrden.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbOrden.Name = "cmbOrden"
        Me.cmbOrden.Size = New System.Drawing.Size(156, 24)
        Me.cmbOrden.TabIndex = 1
        '
        'lblOrden
        '
        Me.lblOrden.AutoSize = True
        Me.lblOrden.Location = New System.Drawing.Point(4, 6)
        Me.lblOrden.Name = "lblOrden"
        Me.lblOrden.Size = New System.Drawing.Size(94, 16)
        Me.lblOrden.TabIndex = 0
        Me.lblOrden.Text = "Ordenado por:"
        '
        'tbBuscar
        '
        Me.tbBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBuscar.Location = New System.Drawing.Point(110, 95)
        Me.tbBuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.tbBuscar.Name = "tbBuscar"
        Me.tbBuscar.Size = New System.Drawing.Size(425, 30)
        Me.tbBuscar.TabIndex = 4
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(540, 75)
        Me.btnBuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(49, 51)
        Me.btnBuscar.TabIndex = 5
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'lblProducto
        '
        Me.lblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducto.Location = New System.Drawing.Point(5, 100)
        Me.lblProducto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(84, 25)
        Me.lblProducto.TabIndex = 3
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
        Me.pnlPeriodoDefinido.Location = New System.Drawing.Point(2, 2)
        Me.pnlPeriodoDefinido.Name = "pnlPeriodoDefinido"
        Me.pnlPeriodoDefinido.Size = New System.Drawing.Size(590, 33)
        Me.pnlPeriodoDefinido.TabIndex = 1
        '
        'nudAño
        '
        Me.nudAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudAño.Location = New System.Drawing.Point(524, 4)
        Me.nudAño.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nudAño.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudAño.Name = "nudAño"
        Me.nudAño.Size = New System.Drawing.Size(59, 22)
        Me.nudAño.TabIndex = 4
        Me.nudAño.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'lblAño
        '
        Me.lblAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAño.AutoSize = True
        Me.lblAño.Location = New System.Drawing.Point(489, 7)
        Me.lblAño.Name = "lblAño"
        Me.lblAño.Size = New System.Drawing.Size(31, 16)
        Me.lblAño.TabIndex = 3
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
        Me.cmbPeriodo.TabIndex = 2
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
        Me.cmbTipoPeriodo.TabIndex = 1
        '
        'lblPeriodo
        '
        Me.lblPeriodo.AutoSize = True
        Me.lblPeriodo.Location = New System.Drawing.Point(4, 7)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(55, 16)
        Me.lblPeriodo.TabIndex = 0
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
        Me.pnlFechas.Location = New System.Drawing.Point(2, 2)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(585, 33)
        Me.pnlFechas.TabIndex = 0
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
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(164, 5)
        Me.tbAlmacenNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(1000, 30)
        Me.tbAlmacenNombre.TabIndex = 1
        Me.tbAlmacenNombre.TabStop = False
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.Location = New System.Drawing.Point(7, 7)
        Me.lblAlmacen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(96, 25)
        Me.lblAlmacen.TabIndex = 0
        Me.lblAlmacen.Text = "Almacen"
        '
        'ucFiltroPeriodos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.lblAlmacen)
        Me.Name = "ucFiltroPeriodos"
        Me.Size = New System.Drawing.Size(1211, 178)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlPresentacion.ResumeLayout(False)
        Me.pnlPresentacion.PerformLayout()
        Me.pnlTipoDeSeleccion.ResumeLayout(False)
        Me.pnlTipoDeSeleccion.PerformLayout()
        Me.pnlPrimeros.ResumeLayout(False)
        Me.pnlPrimeros.PerformLayout()
        CType(Me.nudPrimeros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOrden.ResumeLayout(False)
        Me.pnlOrden.PerformLayout()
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
    Friend WithEvents pnlTipoDeSeleccion As Panel
    Friend WithEvents rbtnFechas As RadioButton
    Friend WithEvents lblTipoDeSeleccion As Label
    Friend WithEvents rbtnPeriodos As RadioButton
    Friend WithEvents pnlOrden As Panel
    Friend WithEvents cmbDireccion As ComboBox
    Friend WithEvents lblDireccion As Label
    Friend WithEvents cmbOrden As ComboBox
    Friend WithEvents lblOrden As Label
    Friend WithEvents pnlPrimeros As Panel
    Friend WithEvents chbPrimeros As CheckBox
    Friend WithEvents nudPrimeros As NumericUpDown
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
    Friend WithEvents pnlPresentacion As Panel
    Friend WithEvents rbtnDetalle As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents rbtnConcentrado As RadioButton
End Class
