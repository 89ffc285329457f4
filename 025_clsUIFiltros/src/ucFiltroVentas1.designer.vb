<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFiltroVentas1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFiltroVentas1))
        Me.btnProducto = New System.Windows.Forms.Button()
        Me.tbProductoDescripcion = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbProducto = New System.Windows.Forms.TextBox()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblMetodoDePago = New System.Windows.Forms.Label()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.cmbAlmacen = New System.Windows.Forms.ComboBox()
        Me.btnBorrarFDP = New System.Windows.Forms.Button()
        Me.cmbCliente = New System.Windows.Forms.ComboBox()
        Me.cmbFormaDePago = New System.Windows.Forms.ComboBox()
        Me.lblFormaDePago = New System.Windows.Forms.Label()
        Me.btnBorrarCliente = New System.Windows.Forms.Button()
        Me.cmbMetodoDePago = New System.Windows.Forms.ComboBox()
        Me.btnBorrarMDP = New System.Windows.Forms.Button()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.btnBorrarAlmacen = New System.Windows.Forms.Button()
        Me.pnlTipoDeSeleccion = New System.Windows.Forms.Panel()
        Me.rbtnFechas = New System.Windows.Forms.RadioButton()
        Me.lblTipoDeSeleccion = New System.Windows.Forms.Label()
        Me.rbtnPeriodos = New System.Windows.Forms.RadioButton()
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
        Me.lblAlmacenOrigen = New System.Windows.Forms.Label()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlTipoDeSeleccion.SuspendLayout()
        Me.pnlPeriodoDefinido.SuspendLayout()
        CType(Me.nudAño, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFechas.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnProducto
        '
        Me.btnProducto.BackColor = System.Drawing.Color.Orange
        Me.btnProducto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProducto.Location = New System.Drawing.Point(2, 144)
        Me.btnProducto.Name = "btnProducto"
        Me.btnProducto.Size = New System.Drawing.Size(82, 26)
        Me.btnProducto.TabIndex = 109
        Me.btnProducto.Text = "Producto"
        Me.btnProducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProducto.UseVisualStyleBackColor = False
        '
        'tbProductoDescripcion
        '
        Me.tbProductoDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbProductoDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProductoDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProductoDescripcion.Location = New System.Drawing.Point(235, 144)
        Me.tbProductoDescripcion.Name = "tbProductoDescripcion"
        Me.tbProductoDescripcion.Size = New System.Drawing.Size(514, 26)
        Me.tbProductoDescripcion.TabIndex = 111
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackColor = System.Drawing.Color.Orange
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(751, 135)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(37, 41)
        Me.btnBuscar.TabIndex = 112
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'tbProducto
        '
        Me.tbProducto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProducto.Location = New System.Drawing.Point(90, 144)
        Me.tbProducto.Name = "tbProducto"
        Me.tbProducto.Size = New System.Drawing.Size(139, 26)
        Me.tbProducto.TabIndex = 110
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(760, 3)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 113
        Me.pbVideoTutorial.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 31)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblMetodoDePago)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblCliente)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbAlmacen)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBorrarFDP)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbCliente)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbFormaDePago)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblFormaDePago)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBorrarCliente)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbMetodoDePago)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBorrarMDP)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblAlmacen)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBorrarAlmacen)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlTipoDeSeleccion)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlPeriodoDefinido)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlFechas)
        Me.SplitContainer1.Size = New System.Drawing.Size(785, 101)
        Me.SplitContainer1.SplitterDistance = 390
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 108
        '
        'lblMetodoDePago
        '
        Me.lblMetodoDePago.AutoSize = True
        Me.lblMetodoDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMetodoDePago.Location = New System.Drawing.Point(6, 56)
        Me.lblMetodoDePago.Name = "lblMetodoDePago"
        Me.lblMetodoDePago.Size = New System.Drawing.Size(99, 13)
        Me.lblMetodoDePago.TabIndex = 6
        Me.lblMetodoDePago.Text = "Metodo de pago"
        '
        'lblCliente
        '
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliente.Location = New System.Drawing.Point(6, 32)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(46, 13)
        Me.lblCliente.TabIndex = 3
        Me.lblCliente.Text = "Cliente"
        '
        'cmbAlmacen
        '
        Me.cmbAlmacen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAlmacen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmacen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAlmacen.FormattingEnabled = True
        Me.cmbAlmacen.Location = New System.Drawing.Point(119, 6)
        Me.cmbAlmacen.Name = "cmbAlmacen"
        Me.cmbAlmacen.Size = New System.Drawing.Size(231, 21)
        Me.cmbAlmacen.TabIndex = 1
        '
        'btnBorrarFDP
        '
        Me.btnBorrarFDP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarFDP.BackColor = System.Drawing.Color.Orange
        Me.btnBorrarFDP.BackgroundImage = CType(resources.GetObject("btnBorrarFDP.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarFDP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarFDP.Location = New System.Drawing.Point(353, 76)
        Me.btnBorrarFDP.Name = "btnBorrarFDP"
        Me.btnBorrarFDP.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarFDP.TabIndex = 11
        Me.btnBorrarFDP.UseVisualStyleBackColor = False
        '
        'cmbCliente
        '
        Me.cmbCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCliente.FormattingEnabled = True
        Me.cmbCliente.Location = New System.Drawing.Point(119, 29)
        Me.cmbCliente.Name = "cmbCliente"
        Me.cmbCliente.Size = New System.Drawing.Size(231, 21)
        Me.cmbCliente.TabIndex = 4
        '
        'cmbFormaDePago
        '
        Me.cmbFormaDePago.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFormaDePago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFormaDePago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFormaDePago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormaDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFormaDePago.FormattingEnabled = True
        Me.cmbFormaDePago.Location = New System.Drawing.Point(119, 76)
        Me.cmbFormaDePago.Name = "cmbFormaDePago"
        Me.cmbFormaDePago.Size = New System.Drawing.Size(231, 21)
        Me.cmbFormaDePago.TabIndex = 10
        '
        'lblFormaDePago
        '
        Me.lblFormaDePago.AutoSize = True
        Me.lblFormaDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormaDePago.Location = New System.Drawing.Point(6, 81)
        Me.lblFormaDePago.Name = "lblFormaDePago"
        Me.lblFormaDePago.Size = New System.Drawing.Size(86, 13)
        Me.lblFormaDePago.TabIndex = 9
        Me.lblFormaDePago.Text = "FormaDePago"
        '
        'btnBorrarCliente
        '
        Me.btnBorrarCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnBorrarCliente.BackgroundImage = CType(resources.GetObject("btnBorrarCliente.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarCliente.Location = New System.Drawing.Point(352, 29)
        Me.btnBorrarCliente.Name = "btnBorrarCliente"
        Me.btnBorrarCliente.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarCliente.TabIndex = 5
        Me.btnBorrarCliente.UseVisualStyleBackColor = False
        '
        'cmbMetodoDePago
        '
        Me.cmbMetodoDePago.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMetodoDePago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMetodoDePago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMetodoDePago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMetodoDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMetodoDePago.FormattingEnabled = True
        Me.cmbMetodoDePago.Items.AddRange(New Object() {"PUE", "PPD"})
        Me.cmbMetodoDePago.Location = New System.Drawing.Point(119, 53)
        Me.cmbMetodoDePago.Name = "cmbMetodoDePago"
        Me.cmbMetodoDePago.Size = New System.Drawing.Size(231, 21)
        Me.cmbMetodoDePago.TabIndex = 7
        '
        'btnBorrarMDP
        '
        Me.btnBorrarMDP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarMDP.BackColor = System.Drawing.Color.Orange
        Me.btnBorrarMDP.BackgroundImage = CType(resources.GetObject("btnBorrarMDP.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarMDP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarMDP.Location = New System.Drawing.Point(352, 53)
        Me.btnBorrarMDP.Name = "btnBorrarMDP"
        Me.btnBorrarMDP.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarMDP.TabIndex = 8
        Me.btnBorrarMDP.UseVisualStyleBackColor = False
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.Location = New System.Drawing.Point(6, 8)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(91, 13)
        Me.lblAlmacen.TabIndex = 0
        Me.lblAlmacen.Text = "Almacen venta"
        '
        'btnBorrarAlmacen
        '
        Me.btnBorrarAlmacen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarAlmacen.BackColor = System.Drawing.Color.Orange
        Me.btnBorrarAlmacen.BackgroundImage = CType(resources.GetObject("btnBorrarAlmacen.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarAlmacen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarAlmacen.Location = New System.Drawing.Point(352, 6)
        Me.btnBorrarAlmacen.Name = "btnBorrarAlmacen"
        Me.btnBorrarAlmacen.Size = New System.Drawing.Size(32, 20)
        Me.btnBorrarAlmacen.TabIndex = 2
        Me.btnBorrarAlmacen.UseVisualStyleBackColor = False
        '
        'pnlTipoDeSeleccion
        '
        Me.pnlTipoDeSeleccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTipoDeSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTipoDeSeleccion.Controls.Add(Me.rbtnFechas)
        Me.pnlTipoDeSeleccion.Controls.Add(Me.lblTipoDeSeleccion)
        Me.pnlTipoDeSeleccion.Controls.Add(Me.rbtnPeriodos)
        Me.pnlTipoDeSeleccion.Location = New System.Drawing.Point(6, 35)
        Me.pnlTipoDeSeleccion.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlTipoDeSeleccion.Name = "pnlTipoDeSeleccion"
        Me.pnlTipoDeSeleccion.Size = New System.Drawing.Size(389, 27)
        Me.pnlTipoDeSeleccion.TabIndex = 3
        '
        'rbtnFechas
        '
        Me.rbtnFechas.AutoSize = True
        Me.rbtnFechas.Location = New System.Drawing.Point(227, 4)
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
        Me.rbtnPeriodos.Location = New System.Drawing.Point(101, 4)
        Me.rbtnPeriodos.Margin = New System.Windows.Forms.Padding(2)
        Me.rbtnPeriodos.Name = "rbtnPeriodos"
        Me.rbtnPeriodos.Size = New System.Drawing.Size(119, 17)
        Me.rbtnPeriodos.TabIndex = 1
        Me.rbtnPeriodos.TabStop = True
        Me.rbtnPeriodos.Text = "Por periodo definido"
        Me.rbtnPeriodos.UseVisualStyleBackColor = True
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
        Me.pnlPeriodoDefinido.Location = New System.Drawing.Point(6, 68)
        Me.pnlPeriodoDefinido.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlPeriodoDefinido.Name = "pnlPeriodoDefinido"
        Me.pnlPeriodoDefinido.Size = New System.Drawing.Size(389, 27)
        Me.pnlPeriodoDefinido.TabIndex = 4
        '
        'nudAño
        '
        Me.nudAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudAño.Location = New System.Drawing.Point(334, 3)
        Me.nudAño.Margin = New System.Windows.Forms.Padding(2)
        Me.nudAño.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nudAño.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudAño.Name = "nudAño"
        Me.nudAño.Size = New System.Drawing.Size(44, 20)
        Me.nudAño.TabIndex = 4
        Me.nudAño.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'lblAño
        '
        Me.lblAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAño.AutoSize = True
        Me.lblAño.Location = New System.Drawing.Point(308, 6)
        Me.lblAño.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAño.Name = "lblAño"
        Me.lblAño.Size = New System.Drawing.Size(26, 13)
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
        Me.cmbPeriodo.Location = New System.Drawing.Point(196, 2)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(108, 21)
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
        Me.cmbTipoPeriodo.Location = New System.Drawing.Point(65, 2)
        Me.cmbTipoPeriodo.Name = "cmbTipoPeriodo"
        Me.cmbTipoPeriodo.Size = New System.Drawing.Size(123, 21)
        Me.cmbTipoPeriodo.TabIndex = 1
        '
        'lblPeriodo
        '
        Me.lblPeriodo.AutoSize = True
        Me.lblPeriodo.Location = New System.Drawing.Point(3, 6)
        Me.lblPeriodo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(43, 13)
        Me.lblPeriodo.TabIndex = 0
        Me.lblPeriodo.Text = "Periodo"
        '
        'pnlFechas
        '
        Me.pnlFechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechas.Controls.Add(Me.dtpFechaTermina)
        Me.pnlFechas.Controls.Add(Me.lblTermina)
        Me.pnlFechas.Controls.Add(Me.dtpFechaInicia)
        Me.pnlFechas.Controls.Add(Me.lblInicia)
        Me.pnlFechas.Location = New System.Drawing.Point(6, 68)
        Me.pnlFechas.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlFechas.Name = "pnlFechas"
        Me.pnlFechas.Size = New System.Drawing.Size(349, 27)
        Me.pnlFechas.TabIndex = 5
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
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(122, 4)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(634, 26)
        Me.tbAlmacenNombre.TabIndex = 107
        Me.tbAlmacenNombre.TabStop = False
        '
        'lblAlmacenOrigen
        '
        Me.lblAlmacenOrigen.AutoSize = True
        Me.lblAlmacenOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacenOrigen.Location = New System.Drawing.Point(4, 5)
        Me.lblAlmacenOrigen.Name = "lblAlmacenOrigen"
        Me.lblAlmacenOrigen.Size = New System.Drawing.Size(78, 20)
        Me.lblAlmacenOrigen.TabIndex = 106
        Me.lblAlmacenOrigen.Text = "Almacen"
        '
        'ucFiltroVentas1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnProducto)
        Me.Controls.Add(Me.tbProductoDescripcion)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbProducto)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.lblAlmacenOrigen)
        Me.Name = "ucFiltroVentas1"
        Me.Size = New System.Drawing.Size(790, 178)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlTipoDeSeleccion.ResumeLayout(False)
        Me.pnlTipoDeSeleccion.PerformLayout()
        Me.pnlPeriodoDefinido.ResumeLayout(False)
        Me.pnlPeriodoDefinido.PerformLayout()
        CType(Me.nudAño, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFechas.ResumeLayout(False)
        Me.pnlFechas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnProducto As Button
    Friend WithEvents tbProductoDescripcion As TextBox
    Friend WithEvents btnBuscar As Button
    Friend WithEvents tbProducto As TextBox
    Friend WithEvents pbVideoTutorial As PictureBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents lblMetodoDePago As Label
    Friend WithEvents lblCliente As Label
    Friend WithEvents cmbAlmacen As ComboBox
    Friend WithEvents btnBorrarFDP As Button
    Friend WithEvents cmbCliente As ComboBox
    Friend WithEvents cmbFormaDePago As ComboBox
    Friend WithEvents lblFormaDePago As Label
    Friend WithEvents btnBorrarCliente As Button
    Friend WithEvents cmbMetodoDePago As ComboBox
    Friend WithEvents btnBorrarMDP As Button
    Friend WithEvents lblAlmacen As Label
    Friend WithEvents btnBorrarAlmacen As Button
    Friend WithEvents pnlTipoDeSeleccion As Panel
    Friend WithEvents rbtnFechas As RadioButton
    Friend WithEvents lblTipoDeSeleccion As Label
    Friend WithEvents rbtnPeriodos As RadioButton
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
    Friend WithEvents lblAlmacenOrigen As Label
End Class
