<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBuscarP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBuscarP))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbIdCompraE = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.tbCadena = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbFotografia = New System.Windows.Forms.GroupBox()
        Me.pbFotografia = New System.Windows.Forms.PictureBox()
        Me.chbVerFotografia = New System.Windows.Forms.CheckBox()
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
        Me.chbBuscarEnCodigoAlterno = New System.Windows.Forms.CheckBox()
        Me.chbBuscarEnProducto = New System.Windows.Forms.CheckBox()
        Me.chbFamilia = New System.Windows.Forms.CheckBox()
        Me.cmbFamilias = New System.Windows.Forms.ComboBox()
        Me.chbDepartamento = New System.Windows.Forms.CheckBox()
        Me.cmbDepartamentos = New System.Windows.Forms.ComboBox()
        Me.chbMarca = New System.Windows.Forms.CheckBox()
        Me.cmbMarcas = New System.Windows.Forms.ComboBox()
        Me.gbBotonesPaginacion = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlSeleccionDeBusqueda = New System.Windows.Forms.Panel()
        Me.pnlSeleccionAlfabetica = New System.Windows.Forms.Panel()
        Me.tbIdCompraD = New System.Windows.Forms.TextBox()
        Me.tbProducto = New System.Windows.Forms.TextBox()
        Me.tbExistencia = New System.Windows.Forms.TextBox()
        Me.tbProductoNombre = New System.Windows.Forms.TextBox()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFotografia.SuspendLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBotonesPaginacion.SuspendLayout()
        Me.pnlSeleccionDeBusqueda.SuspendLayout()
        Me.pnlSeleccionAlfabetica.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(515, 108)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(39, 37)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbIdCompraE
        '
        Me.tbIdCompraE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdCompraE.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdCompraE.Enabled = False
        Me.tbIdCompraE.Location = New System.Drawing.Point(563, 348)
        Me.tbIdCompraE.Name = "tbIdCompraE"
        Me.tbIdCompraE.ReadOnly = True
        Me.tbIdCompraE.Size = New System.Drawing.Size(20, 20)
        Me.tbIdCompraE.TabIndex = 1
        Me.tbIdCompraE.TabStop = False
        Me.tbIdCompraE.Text = "0"
        Me.tbIdCompraE.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(559, 374)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(264, 58)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProductos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Location = New System.Drawing.Point(9, 151)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.ReadOnly = True
        Me.dgvProductos.Size = New System.Drawing.Size(544, 281)
        Me.dgvProductos.TabIndex = 4
        '
        'tbCadena
        '
        Me.tbCadena.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCadena.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCadena.Location = New System.Drawing.Point(70, 115)
        Me.tbCadena.Name = "tbCadena"
        Me.tbCadena.Size = New System.Drawing.Size(439, 23)
        Me.tbCadena.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "&Buscar"
        '
        'gbFotografia
        '
        Me.gbFotografia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFotografia.Controls.Add(Me.pbFotografia)
        Me.gbFotografia.Location = New System.Drawing.Point(559, 67)
        Me.gbFotografia.Name = "gbFotografia"
        Me.gbFotografia.Size = New System.Drawing.Size(264, 224)
        Me.gbFotografia.TabIndex = 8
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
        'chbVerFotografia
        '
        Me.chbVerFotografia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbVerFotografia.AutoSize = True
        Me.chbVerFotografia.Location = New System.Drawing.Point(641, 66)
        Me.chbVerFotografia.Name = "chbVerFotografia"
        Me.chbVerFotografia.Size = New System.Drawing.Size(40, 17)
        Me.chbVerFotografia.TabIndex = 9
        Me.chbVerFotografia.Text = "No"
        Me.chbVerFotografia.UseVisualStyleBackColor = True
        '
        'btnZ
        '
        Me.btnZ.Location = New System.Drawing.Point(218, 31)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Size = New System.Drawing.Size(18, 22)
        Me.btnZ.TabIndex = 26
        Me.btnZ.Text = "Z"
        Me.btnZ.UseVisualStyleBackColor = True
        '
        'btnY
        '
        Me.btnY.Location = New System.Drawing.Point(200, 31)
        Me.btnY.Name = "btnY"
        Me.btnY.Size = New System.Drawing.Size(18, 22)
        Me.btnY.TabIndex = 25
        Me.btnY.Text = "Y"
        Me.btnY.UseVisualStyleBackColor = True
        '
        'btnX
        '
        Me.btnX.Location = New System.Drawing.Point(182, 31)
        Me.btnX.Name = "btnX"
        Me.btnX.Size = New System.Drawing.Size(18, 22)
        Me.btnX.TabIndex = 24
        Me.btnX.Text = "X"
        Me.btnX.UseVisualStyleBackColor = True
        '
        'btnW
        '
        Me.btnW.Location = New System.Drawing.Point(164, 31)
        Me.btnW.Name = "btnW"
        Me.btnW.Size = New System.Drawing.Size(18, 22)
        Me.btnW.TabIndex = 23
        Me.btnW.Text = "W"
        Me.btnW.UseVisualStyleBackColor = True
        '
        'btnV
        '
        Me.btnV.Location = New System.Drawing.Point(146, 31)
        Me.btnV.Name = "btnV"
        Me.btnV.Size = New System.Drawing.Size(18, 22)
        Me.btnV.TabIndex = 22
        Me.btnV.Text = "V"
        Me.btnV.UseVisualStyleBackColor = True
        '
        'btnU
        '
        Me.btnU.Location = New System.Drawing.Point(128, 31)
        Me.btnU.Name = "btnU"
        Me.btnU.Size = New System.Drawing.Size(18, 22)
        Me.btnU.TabIndex = 21
        Me.btnU.Text = "U"
        Me.btnU.UseVisualStyleBackColor = True
        '
        'btnT
        '
        Me.btnT.Location = New System.Drawing.Point(110, 31)
        Me.btnT.Name = "btnT"
        Me.btnT.Size = New System.Drawing.Size(18, 22)
        Me.btnT.TabIndex = 20
        Me.btnT.Text = "T"
        Me.btnT.UseVisualStyleBackColor = True
        '
        'btnS
        '
        Me.btnS.Location = New System.Drawing.Point(92, 31)
        Me.btnS.Name = "btnS"
        Me.btnS.Size = New System.Drawing.Size(18, 22)
        Me.btnS.TabIndex = 19
        Me.btnS.Text = "S"
        Me.btnS.UseVisualStyleBackColor = True
        '
        'btnR
        '
        Me.btnR.Location = New System.Drawing.Point(74, 31)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(18, 22)
        Me.btnR.TabIndex = 18
        Me.btnR.Text = "R"
        Me.btnR.UseVisualStyleBackColor = True
        '
        'btnQ
        '
        Me.btnQ.Location = New System.Drawing.Point(56, 31)
        Me.btnQ.Name = "btnQ"
        Me.btnQ.Size = New System.Drawing.Size(18, 22)
        Me.btnQ.TabIndex = 17
        Me.btnQ.Text = "Q"
        Me.btnQ.UseVisualStyleBackColor = True
        '
        'btnP
        '
        Me.btnP.Location = New System.Drawing.Point(38, 31)
        Me.btnP.Name = "btnP"
        Me.btnP.Size = New System.Drawing.Size(18, 22)
        Me.btnP.TabIndex = 16
        Me.btnP.Text = "P"
        Me.btnP.UseVisualStyleBackColor = True
        '
        'btnO
        '
        Me.btnO.Location = New System.Drawing.Point(20, 31)
        Me.btnO.Name = "btnO"
        Me.btnO.Size = New System.Drawing.Size(18, 22)
        Me.btnO.TabIndex = 15
        Me.btnO.Text = "O"
        Me.btnO.UseVisualStyleBackColor = True
        '
        'btnÑ
        '
        Me.btnÑ.Location = New System.Drawing.Point(2, 31)
        Me.btnÑ.Name = "btnÑ"
        Me.btnÑ.Size = New System.Drawing.Size(18, 22)
        Me.btnÑ.TabIndex = 14
        Me.btnÑ.Text = "Ñ"
        Me.btnÑ.UseVisualStyleBackColor = True
        '
        'btnN
        '
        Me.btnN.Location = New System.Drawing.Point(236, 3)
        Me.btnN.Name = "btnN"
        Me.btnN.Size = New System.Drawing.Size(18, 22)
        Me.btnN.TabIndex = 13
        Me.btnN.Text = "N"
        Me.btnN.UseVisualStyleBackColor = True
        '
        'btnM
        '
        Me.btnM.Location = New System.Drawing.Point(218, 3)
        Me.btnM.Name = "btnM"
        Me.btnM.Size = New System.Drawing.Size(18, 22)
        Me.btnM.TabIndex = 12
        Me.btnM.Text = "M"
        Me.btnM.UseVisualStyleBackColor = True
        '
        'btnL
        '
        Me.btnL.Location = New System.Drawing.Point(200, 3)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(18, 22)
        Me.btnL.TabIndex = 11
        Me.btnL.Text = "L"
        Me.btnL.UseVisualStyleBackColor = True
        '
        'btnK
        '
        Me.btnK.Location = New System.Drawing.Point(182, 3)
        Me.btnK.Name = "btnK"
        Me.btnK.Size = New System.Drawing.Size(18, 22)
        Me.btnK.TabIndex = 10
        Me.btnK.Text = "K"
        Me.btnK.UseVisualStyleBackColor = True
        '
        'btnJ
        '
        Me.btnJ.Location = New System.Drawing.Point(164, 3)
        Me.btnJ.Name = "btnJ"
        Me.btnJ.Size = New System.Drawing.Size(18, 22)
        Me.btnJ.TabIndex = 9
        Me.btnJ.Text = "J"
        Me.btnJ.UseVisualStyleBackColor = True
        '
        'btnI
        '
        Me.btnI.Location = New System.Drawing.Point(146, 3)
        Me.btnI.Name = "btnI"
        Me.btnI.Size = New System.Drawing.Size(18, 22)
        Me.btnI.TabIndex = 8
        Me.btnI.Text = "I"
        Me.btnI.UseVisualStyleBackColor = True
        '
        'btnH
        '
        Me.btnH.Location = New System.Drawing.Point(128, 3)
        Me.btnH.Name = "btnH"
        Me.btnH.Size = New System.Drawing.Size(18, 22)
        Me.btnH.TabIndex = 7
        Me.btnH.Text = "H"
        Me.btnH.UseVisualStyleBackColor = True
        '
        'btnG
        '
        Me.btnG.Location = New System.Drawing.Point(110, 3)
        Me.btnG.Name = "btnG"
        Me.btnG.Size = New System.Drawing.Size(18, 22)
        Me.btnG.TabIndex = 6
        Me.btnG.Text = "G"
        Me.btnG.UseVisualStyleBackColor = True
        '
        'btnF
        '
        Me.btnF.Location = New System.Drawing.Point(92, 3)
        Me.btnF.Name = "btnF"
        Me.btnF.Size = New System.Drawing.Size(18, 22)
        Me.btnF.TabIndex = 5
        Me.btnF.Text = "F"
        Me.btnF.UseVisualStyleBackColor = True
        '
        'btnE
        '
        Me.btnE.Location = New System.Drawing.Point(74, 3)
        Me.btnE.Name = "btnE"
        Me.btnE.Size = New System.Drawing.Size(18, 22)
        Me.btnE.TabIndex = 4
        Me.btnE.Text = "E"
        Me.btnE.UseVisualStyleBackColor = True
        '
        'btnD
        '
        Me.btnD.Location = New System.Drawing.Point(56, 3)
        Me.btnD.Name = "btnD"
        Me.btnD.Size = New System.Drawing.Size(18, 22)
        Me.btnD.TabIndex = 3
        Me.btnD.Text = "D"
        Me.btnD.UseVisualStyleBackColor = True
        '
        'btnC
        '
        Me.btnC.Location = New System.Drawing.Point(38, 3)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(18, 22)
        Me.btnC.TabIndex = 2
        Me.btnC.Text = "C"
        Me.btnC.UseVisualStyleBackColor = True
        '
        'btnB
        '
        Me.btnB.Location = New System.Drawing.Point(20, 3)
        Me.btnB.Name = "btnB"
        Me.btnB.Size = New System.Drawing.Size(18, 22)
        Me.btnB.TabIndex = 1
        Me.btnB.Text = "B"
        Me.btnB.UseVisualStyleBackColor = True
        '
        'btnA
        '
        Me.btnA.Location = New System.Drawing.Point(2, 3)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(18, 22)
        Me.btnA.TabIndex = 0
        Me.btnA.Text = "A"
        Me.btnA.UseVisualStyleBackColor = True
        '
        'chbBuscarEnCodigoAlterno
        '
        Me.chbBuscarEnCodigoAlterno.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbBuscarEnCodigoAlterno.BackColor = System.Drawing.Color.DarkGray
        Me.chbBuscarEnCodigoAlterno.Location = New System.Drawing.Point(278, 74)
        Me.chbBuscarEnCodigoAlterno.Name = "chbBuscarEnCodigoAlterno"
        Me.chbBuscarEnCodigoAlterno.Size = New System.Drawing.Size(268, 24)
        Me.chbBuscarEnCodigoAlterno.TabIndex = 7
        Me.chbBuscarEnCodigoAlterno.Text = "Buscar en el Código Alterno"
        Me.chbBuscarEnCodigoAlterno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbBuscarEnCodigoAlterno.UseVisualStyleBackColor = False
        '
        'chbBuscarEnProducto
        '
        Me.chbBuscarEnProducto.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbBuscarEnProducto.BackColor = System.Drawing.Color.DarkGray
        Me.chbBuscarEnProducto.Location = New System.Drawing.Point(7, 74)
        Me.chbBuscarEnProducto.Name = "chbBuscarEnProducto"
        Me.chbBuscarEnProducto.Size = New System.Drawing.Size(268, 24)
        Me.chbBuscarEnProducto.TabIndex = 6
        Me.chbBuscarEnProducto.Text = "Buscar en el código del Producto"
        Me.chbBuscarEnProducto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbBuscarEnProducto.UseVisualStyleBackColor = False
        '
        'chbFamilia
        '
        Me.chbFamilia.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbFamilia.BackColor = System.Drawing.Color.DarkGray
        Me.chbFamilia.Location = New System.Drawing.Point(7, 50)
        Me.chbFamilia.Name = "chbFamilia"
        Me.chbFamilia.Size = New System.Drawing.Size(87, 23)
        Me.chbFamilia.TabIndex = 4
        Me.chbFamilia.Text = "&Familia"
        Me.chbFamilia.UseVisualStyleBackColor = False
        '
        'cmbFamilias
        '
        Me.cmbFamilias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamilias.FormattingEnabled = True
        Me.cmbFamilias.Location = New System.Drawing.Point(96, 51)
        Me.cmbFamilias.Name = "cmbFamilias"
        Me.cmbFamilias.Size = New System.Drawing.Size(449, 21)
        Me.cmbFamilias.TabIndex = 5
        '
        'chbDepartamento
        '
        Me.chbDepartamento.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbDepartamento.BackColor = System.Drawing.Color.DarkGray
        Me.chbDepartamento.Location = New System.Drawing.Point(7, 26)
        Me.chbDepartamento.Name = "chbDepartamento"
        Me.chbDepartamento.Size = New System.Drawing.Size(87, 23)
        Me.chbDepartamento.TabIndex = 2
        Me.chbDepartamento.Text = "&Departamento"
        Me.chbDepartamento.UseVisualStyleBackColor = False
        '
        'cmbDepartamentos
        '
        Me.cmbDepartamentos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamentos.FormattingEnabled = True
        Me.cmbDepartamentos.Location = New System.Drawing.Point(96, 27)
        Me.cmbDepartamentos.Name = "cmbDepartamentos"
        Me.cmbDepartamentos.Size = New System.Drawing.Size(449, 21)
        Me.cmbDepartamentos.TabIndex = 3
        '
        'chbMarca
        '
        Me.chbMarca.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbMarca.BackColor = System.Drawing.Color.DarkGray
        Me.chbMarca.Location = New System.Drawing.Point(7, 2)
        Me.chbMarca.Name = "chbMarca"
        Me.chbMarca.Size = New System.Drawing.Size(87, 23)
        Me.chbMarca.TabIndex = 0
        Me.chbMarca.Text = "&Marca"
        Me.chbMarca.UseVisualStyleBackColor = False
        '
        'cmbMarcas
        '
        Me.cmbMarcas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarcas.FormattingEnabled = True
        Me.cmbMarcas.Location = New System.Drawing.Point(96, 3)
        Me.cmbMarcas.Name = "cmbMarcas"
        Me.cmbMarcas.Size = New System.Drawing.Size(449, 21)
        Me.cmbMarcas.TabIndex = 1
        '
        'gbBotonesPaginacion
        '
        Me.gbBotonesPaginacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBotonesPaginacion.Controls.Add(Me.tbPaginas)
        Me.gbBotonesPaginacion.Controls.Add(Me.tbPagina)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnFinal)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnAdelante)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnAtras)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnInicio)
        Me.gbBotonesPaginacion.Controls.Add(Me.Label2)
        Me.gbBotonesPaginacion.Location = New System.Drawing.Point(559, 286)
        Me.gbBotonesPaginacion.Name = "gbBotonesPaginacion"
        Me.gbBotonesPaginacion.Size = New System.Drawing.Size(264, 50)
        Me.gbBotonesPaginacion.TabIndex = 10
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
        'pnlSeleccionDeBusqueda
        '
        Me.pnlSeleccionDeBusqueda.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlSeleccionDeBusqueda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSeleccionDeBusqueda.Controls.Add(Me.chbBuscarEnCodigoAlterno)
        Me.pnlSeleccionDeBusqueda.Controls.Add(Me.cmbMarcas)
        Me.pnlSeleccionDeBusqueda.Controls.Add(Me.chbBuscarEnProducto)
        Me.pnlSeleccionDeBusqueda.Controls.Add(Me.chbMarca)
        Me.pnlSeleccionDeBusqueda.Controls.Add(Me.chbFamilia)
        Me.pnlSeleccionDeBusqueda.Controls.Add(Me.cmbDepartamentos)
        Me.pnlSeleccionDeBusqueda.Controls.Add(Me.cmbFamilias)
        Me.pnlSeleccionDeBusqueda.Controls.Add(Me.chbDepartamento)
        Me.pnlSeleccionDeBusqueda.Location = New System.Drawing.Point(3, 3)
        Me.pnlSeleccionDeBusqueda.Name = "pnlSeleccionDeBusqueda"
        Me.pnlSeleccionDeBusqueda.Size = New System.Drawing.Size(550, 103)
        Me.pnlSeleccionDeBusqueda.TabIndex = 0
        '
        'pnlSeleccionAlfabetica
        '
        Me.pnlSeleccionAlfabetica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSeleccionAlfabetica.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlSeleccionAlfabetica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnZ)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnN)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnY)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnA)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnX)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnB)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnW)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnC)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnV)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnD)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnU)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnE)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnT)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnF)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnS)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnG)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnR)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnH)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnQ)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnI)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnP)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnJ)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnO)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnK)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnÑ)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnL)
        Me.pnlSeleccionAlfabetica.Controls.Add(Me.btnM)
        Me.pnlSeleccionAlfabetica.Location = New System.Drawing.Point(559, 3)
        Me.pnlSeleccionAlfabetica.Name = "pnlSeleccionAlfabetica"
        Me.pnlSeleccionAlfabetica.Size = New System.Drawing.Size(264, 58)
        Me.pnlSeleccionAlfabetica.TabIndex = 5
        '
        'tbIdCompraD
        '
        Me.tbIdCompraD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbIdCompraD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdCompraD.Enabled = False
        Me.tbIdCompraD.Location = New System.Drawing.Point(586, 348)
        Me.tbIdCompraD.Name = "tbIdCompraD"
        Me.tbIdCompraD.ReadOnly = True
        Me.tbIdCompraD.Size = New System.Drawing.Size(20, 20)
        Me.tbIdCompraD.TabIndex = 11
        Me.tbIdCompraD.TabStop = False
        Me.tbIdCompraD.Text = "0"
        Me.tbIdCompraD.Visible = False
        '
        'tbProducto
        '
        Me.tbProducto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbProducto.BackColor = System.Drawing.Color.Yellow
        Me.tbProducto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProducto.Enabled = False
        Me.tbProducto.Location = New System.Drawing.Point(609, 348)
        Me.tbProducto.Name = "tbProducto"
        Me.tbProducto.ReadOnly = True
        Me.tbProducto.Size = New System.Drawing.Size(20, 20)
        Me.tbProducto.TabIndex = 12
        Me.tbProducto.TabStop = False
        Me.tbProducto.Visible = False
        '
        'tbExistencia
        '
        Me.tbExistencia.BackColor = System.Drawing.Color.Yellow
        Me.tbExistencia.Enabled = False
        Me.tbExistencia.Location = New System.Drawing.Point(660, 348)
        Me.tbExistencia.Name = "tbExistencia"
        Me.tbExistencia.Size = New System.Drawing.Size(17, 20)
        Me.tbExistencia.TabIndex = 13
        Me.tbExistencia.Text = "0"
        Me.tbExistencia.Visible = False
        '
        'tbProductoNombre
        '
        Me.tbProductoNombre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbProductoNombre.BackColor = System.Drawing.Color.Yellow
        Me.tbProductoNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProductoNombre.Enabled = False
        Me.tbProductoNombre.Location = New System.Drawing.Point(635, 348)
        Me.tbProductoNombre.Name = "tbProductoNombre"
        Me.tbProductoNombre.ReadOnly = True
        Me.tbProductoNombre.Size = New System.Drawing.Size(20, 20)
        Me.tbProductoNombre.TabIndex = 14
        Me.tbProductoNombre.TabStop = False
        Me.tbProductoNombre.Visible = False
        '
        'ucBuscarP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbProductoNombre)
        Me.Controls.Add(Me.tbExistencia)
        Me.Controls.Add(Me.tbProducto)
        Me.Controls.Add(Me.tbIdCompraD)
        Me.Controls.Add(Me.pnlSeleccionAlfabetica)
        Me.Controls.Add(Me.pnlSeleccionDeBusqueda)
        Me.Controls.Add(Me.tbIdCompraE)
        Me.Controls.Add(Me.chbVerFotografia)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvProductos)
        Me.Controls.Add(Me.tbCadena)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gbFotografia)
        Me.Controls.Add(Me.gbBotonesPaginacion)
        Me.Name = "ucBuscarP"
        Me.Size = New System.Drawing.Size(834, 436)
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFotografia.ResumeLayout(False)
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBotonesPaginacion.ResumeLayout(False)
        Me.gbBotonesPaginacion.PerformLayout()
        Me.pnlSeleccionDeBusqueda.ResumeLayout(False)
        Me.pnlSeleccionAlfabetica.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents tbIdCompraE As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents tbCadena As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbFotografia As System.Windows.Forms.GroupBox
    Friend WithEvents pbFotografia As System.Windows.Forms.PictureBox
    Friend WithEvents chbVerFotografia As System.Windows.Forms.CheckBox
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
    Friend WithEvents chbBuscarEnCodigoAlterno As System.Windows.Forms.CheckBox
    Friend WithEvents chbBuscarEnProducto As System.Windows.Forms.CheckBox
    Friend WithEvents chbFamilia As System.Windows.Forms.CheckBox
    Friend WithEvents cmbFamilias As System.Windows.Forms.ComboBox
    Friend WithEvents chbDepartamento As System.Windows.Forms.CheckBox
    Friend WithEvents cmbDepartamentos As System.Windows.Forms.ComboBox
    Friend WithEvents chbMarca As System.Windows.Forms.CheckBox
    Friend WithEvents cmbMarcas As System.Windows.Forms.ComboBox
    Friend WithEvents gbBotonesPaginacion As System.Windows.Forms.GroupBox
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlSeleccionDeBusqueda As System.Windows.Forms.Panel
    Friend WithEvents pnlSeleccionAlfabetica As System.Windows.Forms.Panel
    Friend WithEvents tbIdCompraD As System.Windows.Forms.TextBox
    Friend WithEvents tbProducto As System.Windows.Forms.TextBox
    Friend WithEvents tbExistencia As System.Windows.Forms.TextBox
    Friend WithEvents tbProductoNombre As System.Windows.Forms.TextBox

End Class
