<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConsExistencias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucConsExistencias))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtnTodos = New System.Windows.Forms.RadioButton()
        Me.rbtnOtro = New System.Windows.Forms.RadioButton()
        Me.rbtnLocal = New System.Windows.Forms.RadioButton()
        Me.cmbAlmacenes = New System.Windows.Forms.ComboBox()
        Me.gbSeleccionDeBusqueda = New System.Windows.Forms.GroupBox()
        Me.chbBuscarEnCodigoAlterno = New System.Windows.Forms.CheckBox()
        Me.chbBuscarEnProducto = New System.Windows.Forms.CheckBox()
        Me.tbIdCompraE = New System.Windows.Forms.TextBox()
        Me.gbBotonesPaginacion = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.tbCadena = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbFotografia = New System.Windows.Forms.GroupBox()
        Me.pbFotografia = New System.Windows.Forms.PictureBox()
        Me.btnZ = New System.Windows.Forms.Button()
        Me.btnY = New System.Windows.Forms.Button()
        Me.btnX = New System.Windows.Forms.Button()
        Me.btnW = New System.Windows.Forms.Button()
        Me.btnV = New System.Windows.Forms.Button()
        Me.btnU = New System.Windows.Forms.Button()
        Me.btnT = New System.Windows.Forms.Button()
        Me.btnS = New System.Windows.Forms.Button()
        Me.btnR = New System.Windows.Forms.Button()
        Me.btnQ = New System.Windows.Forms.Button()
        Me.btnP = New System.Windows.Forms.Button()
        Me.btnO = New System.Windows.Forms.Button()
        Me.btnÑ = New System.Windows.Forms.Button()
        Me.btnN = New System.Windows.Forms.Button()
        Me.btnM = New System.Windows.Forms.Button()
        Me.btnL = New System.Windows.Forms.Button()
        Me.btnK = New System.Windows.Forms.Button()
        Me.btnJ = New System.Windows.Forms.Button()
        Me.btnI = New System.Windows.Forms.Button()
        Me.btnH = New System.Windows.Forms.Button()
        Me.btnG = New System.Windows.Forms.Button()
        Me.btnF = New System.Windows.Forms.Button()
        Me.btnE = New System.Windows.Forms.Button()
        Me.btnD = New System.Windows.Forms.Button()
        Me.btnC = New System.Windows.Forms.Button()
        Me.btnB = New System.Windows.Forms.Button()
        Me.btnA = New System.Windows.Forms.Button()
        Me.chbVerFotografia = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbIdCompraD = New System.Windows.Forms.TextBox()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasApartado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.gbSeleccionDeBusqueda.SuspendLayout()
        Me.gbBotonesPaginacion.SuspendLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFotografia.SuspendLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAlmacen
        '
        Me.lblAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlmacen.Location = New System.Drawing.Point(4, 12)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(87, 23)
        Me.lblAlmacen.TabIndex = 0
        Me.lblAlmacen.Text = "Almacen"
        Me.lblAlmacen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbtnTodos)
        Me.Panel1.Controls.Add(Me.rbtnOtro)
        Me.Panel1.Controls.Add(Me.rbtnLocal)
        Me.Panel1.Location = New System.Drawing.Point(91, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(408, 23)
        Me.Panel1.TabIndex = 1
        '
        'rbtnTodos
        '
        Me.rbtnTodos.AutoSize = True
        Me.rbtnTodos.Location = New System.Drawing.Point(132, 3)
        Me.rbtnTodos.Name = "rbtnTodos"
        Me.rbtnTodos.Size = New System.Drawing.Size(55, 17)
        Me.rbtnTodos.TabIndex = 2
        Me.rbtnTodos.TabStop = True
        Me.rbtnTodos.Text = "Todos"
        Me.rbtnTodos.UseVisualStyleBackColor = True
        '
        'rbtnOtro
        '
        Me.rbtnOtro.AutoSize = True
        Me.rbtnOtro.Location = New System.Drawing.Point(72, 3)
        Me.rbtnOtro.Name = "rbtnOtro"
        Me.rbtnOtro.Size = New System.Drawing.Size(45, 17)
        Me.rbtnOtro.TabIndex = 1
        Me.rbtnOtro.TabStop = True
        Me.rbtnOtro.Text = "Otro"
        Me.rbtnOtro.UseVisualStyleBackColor = True
        '
        'rbtnLocal
        '
        Me.rbtnLocal.AutoSize = True
        Me.rbtnLocal.Location = New System.Drawing.Point(3, 3)
        Me.rbtnLocal.Name = "rbtnLocal"
        Me.rbtnLocal.Size = New System.Drawing.Size(51, 17)
        Me.rbtnLocal.TabIndex = 0
        Me.rbtnLocal.TabStop = True
        Me.rbtnLocal.Text = "Local"
        Me.rbtnLocal.UseVisualStyleBackColor = True
        '
        'cmbAlmacenes
        '
        Me.cmbAlmacenes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmacenes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmacenes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacenes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAlmacenes.FormattingEnabled = True
        Me.cmbAlmacenes.Location = New System.Drawing.Point(4, 38)
        Me.cmbAlmacenes.Name = "cmbAlmacenes"
        Me.cmbAlmacenes.Size = New System.Drawing.Size(494, 23)
        Me.cmbAlmacenes.TabIndex = 2
        '
        'gbSeleccionDeBusqueda
        '
        Me.gbSeleccionDeBusqueda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSeleccionDeBusqueda.Controls.Add(Me.chbBuscarEnCodigoAlterno)
        Me.gbSeleccionDeBusqueda.Controls.Add(Me.chbBuscarEnProducto)
        Me.gbSeleccionDeBusqueda.Controls.Add(Me.lblAlmacen)
        Me.gbSeleccionDeBusqueda.Controls.Add(Me.cmbAlmacenes)
        Me.gbSeleccionDeBusqueda.Controls.Add(Me.Panel1)
        Me.gbSeleccionDeBusqueda.Location = New System.Drawing.Point(3, 2)
        Me.gbSeleccionDeBusqueda.Name = "gbSeleccionDeBusqueda"
        Me.gbSeleccionDeBusqueda.Size = New System.Drawing.Size(503, 95)
        Me.gbSeleccionDeBusqueda.TabIndex = 3
        Me.gbSeleccionDeBusqueda.TabStop = False
        '
        'chbBuscarEnCodigoAlterno
        '
        Me.chbBuscarEnCodigoAlterno.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbBuscarEnCodigoAlterno.BackColor = System.Drawing.Color.DarkGray
        Me.chbBuscarEnCodigoAlterno.Location = New System.Drawing.Point(266, 63)
        Me.chbBuscarEnCodigoAlterno.Name = "chbBuscarEnCodigoAlterno"
        Me.chbBuscarEnCodigoAlterno.Size = New System.Drawing.Size(233, 25)
        Me.chbBuscarEnCodigoAlterno.TabIndex = 11
        Me.chbBuscarEnCodigoAlterno.Text = "Buscar en el código alterno"
        Me.chbBuscarEnCodigoAlterno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbBuscarEnCodigoAlterno.UseVisualStyleBackColor = False
        '
        'chbBuscarEnProducto
        '
        Me.chbBuscarEnProducto.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbBuscarEnProducto.BackColor = System.Drawing.Color.DarkGray
        Me.chbBuscarEnProducto.Location = New System.Drawing.Point(4, 63)
        Me.chbBuscarEnProducto.Name = "chbBuscarEnProducto"
        Me.chbBuscarEnProducto.Size = New System.Drawing.Size(257, 25)
        Me.chbBuscarEnProducto.TabIndex = 10
        Me.chbBuscarEnProducto.Text = "Buscar en el código del producto"
        Me.chbBuscarEnProducto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbBuscarEnProducto.UseVisualStyleBackColor = False
        '
        'tbIdCompraE
        '
        Me.tbIdCompraE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdCompraE.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdCompraE.Enabled = False
        Me.tbIdCompraE.Location = New System.Drawing.Point(597, 334)
        Me.tbIdCompraE.Name = "tbIdCompraE"
        Me.tbIdCompraE.ReadOnly = True
        Me.tbIdCompraE.Size = New System.Drawing.Size(20, 20)
        Me.tbIdCompraE.TabIndex = 49
        Me.tbIdCompraE.TabStop = False
        Me.tbIdCompraE.Visible = False
        '
        'gbBotonesPaginacion
        '
        Me.gbBotonesPaginacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBotonesPaginacion.Controls.Add(Me.tbPaginas)
        Me.gbBotonesPaginacion.Controls.Add(Me.tbPagina)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnFinal)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnAdelante)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnAtras)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnInicio)
        Me.gbBotonesPaginacion.Controls.Add(Me.Label2)
        Me.gbBotonesPaginacion.Location = New System.Drawing.Point(508, 395)
        Me.gbBotonesPaginacion.Name = "gbBotonesPaginacion"
        Me.gbBotonesPaginacion.Size = New System.Drawing.Size(264, 50)
        Me.gbBotonesPaginacion.TabIndex = 47
        Me.gbBotonesPaginacion.TabStop = False
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(146, 12)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 29)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(69, 12)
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
        Me.btnFinal.Location = New System.Drawing.Point(227, 9)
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
        Me.btnAdelante.Location = New System.Drawing.Point(194, 9)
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
        Me.btnAtras.Location = New System.Drawing.Point(36, 9)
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
        Me.btnInicio.Location = New System.Drawing.Point(3, 9)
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
        Me.Label2.Location = New System.Drawing.Point(115, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(463, 98)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(39, 37)
        Me.btnBuscar.TabIndex = 43
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAlmacen, Me.dgvProducto, Me.dgvDescripcion, Me.dgvPiezasExistencia, Me.dgvPiezasApartado})
        Me.dgvProductos.Location = New System.Drawing.Point(5, 141)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.ReadOnly = True
        Me.dgvProductos.Size = New System.Drawing.Size(497, 304)
        Me.dgvProductos.TabIndex = 44
        '
        'tbCadena
        '
        Me.tbCadena.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCadena.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCadena.Location = New System.Drawing.Point(65, 105)
        Me.tbCadena.Name = "tbCadena"
        Me.tbCadena.Size = New System.Drawing.Size(392, 23)
        Me.tbCadena.TabIndex = 42
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "&Buscar"
        '
        'gbFotografia
        '
        Me.gbFotografia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFotografia.Controls.Add(Me.pbFotografia)
        Me.gbFotografia.Location = New System.Drawing.Point(508, 71)
        Me.gbFotografia.Name = "gbFotografia"
        Me.gbFotografia.Size = New System.Drawing.Size(264, 224)
        Me.gbFotografia.TabIndex = 46
        Me.gbFotografia.TabStop = False
        Me.gbFotografia.Text = "Ver &fotografia"
        '
        'pbFotografia
        '
        Me.pbFotografia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbFotografia.Location = New System.Drawing.Point(6, 19)
        Me.pbFotografia.Name = "pbFotografia"
        Me.pbFotografia.Size = New System.Drawing.Size(252, 199)
        Me.pbFotografia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbFotografia.TabIndex = 22
        Me.pbFotografia.TabStop = False
        '
        'btnZ
        '
        Me.btnZ.Location = New System.Drawing.Point(219, 31)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Size = New System.Drawing.Size(18, 22)
        Me.btnZ.TabIndex = 26
        Me.btnZ.Text = "Z"
        Me.btnZ.UseVisualStyleBackColor = True
        '
        'btnY
        '
        Me.btnY.Location = New System.Drawing.Point(201, 31)
        Me.btnY.Name = "btnY"
        Me.btnY.Size = New System.Drawing.Size(18, 22)
        Me.btnY.TabIndex = 25
        Me.btnY.Text = "Y"
        Me.btnY.UseVisualStyleBackColor = True
        '
        'btnX
        '
        Me.btnX.Location = New System.Drawing.Point(183, 31)
        Me.btnX.Name = "btnX"
        Me.btnX.Size = New System.Drawing.Size(18, 22)
        Me.btnX.TabIndex = 24
        Me.btnX.Text = "X"
        Me.btnX.UseVisualStyleBackColor = True
        '
        'btnW
        '
        Me.btnW.Location = New System.Drawing.Point(165, 31)
        Me.btnW.Name = "btnW"
        Me.btnW.Size = New System.Drawing.Size(18, 22)
        Me.btnW.TabIndex = 23
        Me.btnW.Text = "W"
        Me.btnW.UseVisualStyleBackColor = True
        '
        'btnV
        '
        Me.btnV.Location = New System.Drawing.Point(147, 31)
        Me.btnV.Name = "btnV"
        Me.btnV.Size = New System.Drawing.Size(18, 22)
        Me.btnV.TabIndex = 22
        Me.btnV.Text = "V"
        Me.btnV.UseVisualStyleBackColor = True
        '
        'btnU
        '
        Me.btnU.Location = New System.Drawing.Point(129, 31)
        Me.btnU.Name = "btnU"
        Me.btnU.Size = New System.Drawing.Size(18, 22)
        Me.btnU.TabIndex = 21
        Me.btnU.Text = "U"
        Me.btnU.UseVisualStyleBackColor = True
        '
        'btnT
        '
        Me.btnT.Location = New System.Drawing.Point(111, 31)
        Me.btnT.Name = "btnT"
        Me.btnT.Size = New System.Drawing.Size(18, 22)
        Me.btnT.TabIndex = 20
        Me.btnT.Text = "T"
        Me.btnT.UseVisualStyleBackColor = True
        '
        'btnS
        '
        Me.btnS.Location = New System.Drawing.Point(93, 31)
        Me.btnS.Name = "btnS"
        Me.btnS.Size = New System.Drawing.Size(18, 22)
        Me.btnS.TabIndex = 19
        Me.btnS.Text = "S"
        Me.btnS.UseVisualStyleBackColor = True
        '
        'btnR
        '
        Me.btnR.Location = New System.Drawing.Point(75, 31)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(18, 22)
        Me.btnR.TabIndex = 18
        Me.btnR.Text = "R"
        Me.btnR.UseVisualStyleBackColor = True
        '
        'btnQ
        '
        Me.btnQ.Location = New System.Drawing.Point(57, 31)
        Me.btnQ.Name = "btnQ"
        Me.btnQ.Size = New System.Drawing.Size(18, 22)
        Me.btnQ.TabIndex = 17
        Me.btnQ.Text = "Q"
        Me.btnQ.UseVisualStyleBackColor = True
        '
        'btnP
        '
        Me.btnP.Location = New System.Drawing.Point(39, 31)
        Me.btnP.Name = "btnP"
        Me.btnP.Size = New System.Drawing.Size(18, 22)
        Me.btnP.TabIndex = 16
        Me.btnP.Text = "P"
        Me.btnP.UseVisualStyleBackColor = True
        '
        'btnO
        '
        Me.btnO.Location = New System.Drawing.Point(21, 31)
        Me.btnO.Name = "btnO"
        Me.btnO.Size = New System.Drawing.Size(18, 22)
        Me.btnO.TabIndex = 15
        Me.btnO.Text = "O"
        Me.btnO.UseVisualStyleBackColor = True
        '
        'btnÑ
        '
        Me.btnÑ.Location = New System.Drawing.Point(3, 31)
        Me.btnÑ.Name = "btnÑ"
        Me.btnÑ.Size = New System.Drawing.Size(18, 22)
        Me.btnÑ.TabIndex = 14
        Me.btnÑ.Text = "Ñ"
        Me.btnÑ.UseVisualStyleBackColor = True
        '
        'btnN
        '
        Me.btnN.Location = New System.Drawing.Point(237, 3)
        Me.btnN.Name = "btnN"
        Me.btnN.Size = New System.Drawing.Size(18, 22)
        Me.btnN.TabIndex = 13
        Me.btnN.Text = "N"
        Me.btnN.UseVisualStyleBackColor = True
        '
        'btnM
        '
        Me.btnM.Location = New System.Drawing.Point(219, 3)
        Me.btnM.Name = "btnM"
        Me.btnM.Size = New System.Drawing.Size(18, 22)
        Me.btnM.TabIndex = 12
        Me.btnM.Text = "M"
        Me.btnM.UseVisualStyleBackColor = True
        '
        'btnL
        '
        Me.btnL.Location = New System.Drawing.Point(201, 3)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(18, 22)
        Me.btnL.TabIndex = 11
        Me.btnL.Text = "L"
        Me.btnL.UseVisualStyleBackColor = True
        '
        'btnK
        '
        Me.btnK.Location = New System.Drawing.Point(183, 3)
        Me.btnK.Name = "btnK"
        Me.btnK.Size = New System.Drawing.Size(18, 22)
        Me.btnK.TabIndex = 10
        Me.btnK.Text = "K"
        Me.btnK.UseVisualStyleBackColor = True
        '
        'btnJ
        '
        Me.btnJ.Location = New System.Drawing.Point(165, 3)
        Me.btnJ.Name = "btnJ"
        Me.btnJ.Size = New System.Drawing.Size(18, 22)
        Me.btnJ.TabIndex = 9
        Me.btnJ.Text = "J"
        Me.btnJ.UseVisualStyleBackColor = True
        '
        'btnI
        '
        Me.btnI.Location = New System.Drawing.Point(147, 3)
        Me.btnI.Name = "btnI"
        Me.btnI.Size = New System.Drawing.Size(18, 22)
        Me.btnI.TabIndex = 8
        Me.btnI.Text = "I"
        Me.btnI.UseVisualStyleBackColor = True
        '
        'btnH
        '
        Me.btnH.Location = New System.Drawing.Point(129, 3)
        Me.btnH.Name = "btnH"
        Me.btnH.Size = New System.Drawing.Size(18, 22)
        Me.btnH.TabIndex = 7
        Me.btnH.Text = "H"
        Me.btnH.UseVisualStyleBackColor = True
        '
        'btnG
        '
        Me.btnG.Location = New System.Drawing.Point(111, 3)
        Me.btnG.Name = "btnG"
        Me.btnG.Size = New System.Drawing.Size(18, 22)
        Me.btnG.TabIndex = 6
        Me.btnG.Text = "G"
        Me.btnG.UseVisualStyleBackColor = True
        '
        'btnF
        '
        Me.btnF.Location = New System.Drawing.Point(93, 3)
        Me.btnF.Name = "btnF"
        Me.btnF.Size = New System.Drawing.Size(18, 22)
        Me.btnF.TabIndex = 5
        Me.btnF.Text = "F"
        Me.btnF.UseVisualStyleBackColor = True
        '
        'btnE
        '
        Me.btnE.Location = New System.Drawing.Point(75, 3)
        Me.btnE.Name = "btnE"
        Me.btnE.Size = New System.Drawing.Size(18, 22)
        Me.btnE.TabIndex = 4
        Me.btnE.Text = "E"
        Me.btnE.UseVisualStyleBackColor = True
        '
        'btnD
        '
        Me.btnD.Location = New System.Drawing.Point(57, 3)
        Me.btnD.Name = "btnD"
        Me.btnD.Size = New System.Drawing.Size(18, 22)
        Me.btnD.TabIndex = 3
        Me.btnD.Text = "D"
        Me.btnD.UseVisualStyleBackColor = True
        '
        'btnC
        '
        Me.btnC.Location = New System.Drawing.Point(39, 3)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(18, 22)
        Me.btnC.TabIndex = 2
        Me.btnC.Text = "C"
        Me.btnC.UseVisualStyleBackColor = True
        '
        'btnB
        '
        Me.btnB.Location = New System.Drawing.Point(21, 3)
        Me.btnB.Name = "btnB"
        Me.btnB.Size = New System.Drawing.Size(18, 22)
        Me.btnB.TabIndex = 1
        Me.btnB.Text = "B"
        Me.btnB.UseVisualStyleBackColor = True
        '
        'btnA
        '
        Me.btnA.Location = New System.Drawing.Point(3, 3)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(18, 22)
        Me.btnA.TabIndex = 0
        Me.btnA.Text = "A"
        Me.btnA.UseVisualStyleBackColor = True
        '
        'chbVerFotografia
        '
        Me.chbVerFotografia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbVerFotografia.AutoSize = True
        Me.chbVerFotografia.Location = New System.Drawing.Point(587, 70)
        Me.chbVerFotografia.Name = "chbVerFotografia"
        Me.chbVerFotografia.Size = New System.Drawing.Size(40, 17)
        Me.chbVerFotografia.TabIndex = 48
        Me.chbVerFotografia.Text = "No"
        Me.chbVerFotografia.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnZ)
        Me.Panel2.Controls.Add(Me.btnA)
        Me.Panel2.Controls.Add(Me.btnY)
        Me.Panel2.Controls.Add(Me.btnB)
        Me.Panel2.Controls.Add(Me.btnX)
        Me.Panel2.Controls.Add(Me.btnC)
        Me.Panel2.Controls.Add(Me.btnW)
        Me.Panel2.Controls.Add(Me.btnD)
        Me.Panel2.Controls.Add(Me.btnV)
        Me.Panel2.Controls.Add(Me.btnE)
        Me.Panel2.Controls.Add(Me.btnU)
        Me.Panel2.Controls.Add(Me.btnF)
        Me.Panel2.Controls.Add(Me.btnT)
        Me.Panel2.Controls.Add(Me.btnG)
        Me.Panel2.Controls.Add(Me.btnS)
        Me.Panel2.Controls.Add(Me.btnH)
        Me.Panel2.Controls.Add(Me.btnR)
        Me.Panel2.Controls.Add(Me.btnI)
        Me.Panel2.Controls.Add(Me.btnQ)
        Me.Panel2.Controls.Add(Me.btnJ)
        Me.Panel2.Controls.Add(Me.btnP)
        Me.Panel2.Controls.Add(Me.btnK)
        Me.Panel2.Controls.Add(Me.btnO)
        Me.Panel2.Controls.Add(Me.btnL)
        Me.Panel2.Controls.Add(Me.btnÑ)
        Me.Panel2.Controls.Add(Me.btnM)
        Me.Panel2.Controls.Add(Me.btnN)
        Me.Panel2.Location = New System.Drawing.Point(508, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(264, 58)
        Me.Panel2.TabIndex = 49
        '
        'tbIdCompraD
        '
        Me.tbIdCompraD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdCompraD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdCompraD.Enabled = False
        Me.tbIdCompraD.Location = New System.Drawing.Point(620, 334)
        Me.tbIdCompraD.Name = "tbIdCompraD"
        Me.tbIdCompraD.ReadOnly = True
        Me.tbIdCompraD.Size = New System.Drawing.Size(20, 20)
        Me.tbIdCompraD.TabIndex = 50
        Me.tbIdCompraD.TabStop = False
        Me.tbIdCompraD.Visible = False
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 73
        '
        'dgvProducto
        '
        Me.dgvProducto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 75
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvPiezasExistencia
        '
        Me.dgvPiezasExistencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.NullValue = "0"
        Me.dgvPiezasExistencia.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPiezasExistencia.HeaderText = "PiezasExistencia"
        Me.dgvPiezasExistencia.Name = "dgvPiezasExistencia"
        Me.dgvPiezasExistencia.ReadOnly = True
        Me.dgvPiezasExistencia.Width = 111
        '
        'dgvPiezasApartado
        '
        Me.dgvPiezasApartado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.NullValue = "0"
        Me.dgvPiezasApartado.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPiezasApartado.HeaderText = "PiezasApartado"
        Me.dgvPiezasApartado.Name = "dgvPiezasApartado"
        Me.dgvPiezasApartado.ReadOnly = True
        Me.dgvPiezasApartado.Width = 106
        '
        'ucConsExistencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbIdCompraD)
        Me.Controls.Add(Me.tbIdCompraE)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.chbVerFotografia)
        Me.Controls.Add(Me.gbBotonesPaginacion)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.dgvProductos)
        Me.Controls.Add(Me.tbCadena)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gbFotografia)
        Me.Controls.Add(Me.gbSeleccionDeBusqueda)
        Me.Name = "ucConsExistencias"
        Me.Size = New System.Drawing.Size(775, 448)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gbSeleccionDeBusqueda.ResumeLayout(False)
        Me.gbBotonesPaginacion.ResumeLayout(False)
        Me.gbBotonesPaginacion.PerformLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFotografia.ResumeLayout(False)
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblAlmacen As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbtnTodos As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOtro As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLocal As System.Windows.Forms.RadioButton
    Friend WithEvents cmbAlmacenes As System.Windows.Forms.ComboBox
    Friend WithEvents gbSeleccionDeBusqueda As System.Windows.Forms.GroupBox
    Friend WithEvents chbBuscarEnCodigoAlterno As System.Windows.Forms.CheckBox
    Friend WithEvents chbBuscarEnProducto As System.Windows.Forms.CheckBox
    Friend WithEvents gbBotonesPaginacion As System.Windows.Forms.GroupBox
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents tbCadena As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbFotografia As System.Windows.Forms.GroupBox
    Friend WithEvents pbFotografia As System.Windows.Forms.PictureBox
    Friend WithEvents btnZ As System.Windows.Forms.Button
    Friend WithEvents btnY As System.Windows.Forms.Button
    Friend WithEvents btnX As System.Windows.Forms.Button
    Friend WithEvents btnW As System.Windows.Forms.Button
    Friend WithEvents btnV As System.Windows.Forms.Button
    Friend WithEvents btnU As System.Windows.Forms.Button
    Friend WithEvents btnT As System.Windows.Forms.Button
    Friend WithEvents btnS As System.Windows.Forms.Button
    Friend WithEvents btnR As System.Windows.Forms.Button
    Friend WithEvents btnQ As System.Windows.Forms.Button
    Friend WithEvents btnP As System.Windows.Forms.Button
    Friend WithEvents btnO As System.Windows.Forms.Button
    Friend WithEvents btnÑ As System.Windows.Forms.Button
    Friend WithEvents btnN As System.Windows.Forms.Button
    Friend WithEvents btnM As System.Windows.Forms.Button
    Friend WithEvents btnL As System.Windows.Forms.Button
    Friend WithEvents btnK As System.Windows.Forms.Button
    Friend WithEvents btnJ As System.Windows.Forms.Button
    Friend WithEvents btnI As System.Windows.Forms.Button
    Friend WithEvents btnH As System.Windows.Forms.Button
    Friend WithEvents btnG As System.Windows.Forms.Button
    Friend WithEvents btnF As System.Windows.Forms.Button
    Friend WithEvents btnE As System.Windows.Forms.Button
    Friend WithEvents btnD As System.Windows.Forms.Button
    Friend WithEvents btnC As System.Windows.Forms.Button
    Friend WithEvents btnB As System.Windows.Forms.Button
    Friend WithEvents btnA As System.Windows.Forms.Button
    Friend WithEvents chbVerFotografia As System.Windows.Forms.CheckBox
    Friend WithEvents tbIdCompraE As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbIdCompraD As System.Windows.Forms.TextBox
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasExistencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasApartado As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
