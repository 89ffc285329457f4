Partial Class ucCliente
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCliente))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tcClientes = New System.Windows.Forms.TabControl()
        Me.tpDatosPersonales = New System.Windows.Forms.TabPage()
        Me.pbConstanciaSF = New System.Windows.Forms.PictureBox()
        Me.tbRegimenDeCapital = New System.Windows.Forms.TextBox()
        Me.clbAddendas = New System.Windows.Forms.CheckedListBox()
        Me.lblRegimenDeCapital = New System.Windows.Forms.Label()
        Me.lblPersonaFM = New System.Windows.Forms.Label()
        Me.tbRegimenFiscal = New System.Windows.Forms.TextBox()
        Me.btnRegimenFiscal = New System.Windows.Forms.Button()
        Me.tbRegimenFiscalDescripcion = New System.Windows.Forms.TextBox()
        Me.chbFacturaModoPrueba = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tbRFCEmisorCtaOrd = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbBancoExt = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tbNIT = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.gbPuntos = New System.Windows.Forms.GroupBox()
        Me.btnBuscarHost = New System.Windows.Forms.Button()
        Me.txtClienteHost = New System.Windows.Forms.TextBox()
        Me.txtPuntos = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtInvitadoPor = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkInvitado = New System.Windows.Forms.CheckBox()
        Me.chkHost = New System.Windows.Forms.CheckBox()
        Me.dgvCuentasBancarias = New System.Windows.Forms.DataGridView()
        Me.dgvRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveDeBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnAgregarCuentas = New System.Windows.Forms.Button()
        Me.tbColonia = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblEnviarXML = New System.Windows.Forms.Label()
        Me.lblEnviarPDF = New System.Windows.Forms.Label()
        Me.chbEnviarXML = New System.Windows.Forms.CheckBox()
        Me.chbEnviarPDF = New System.Windows.Forms.CheckBox()
        Me.cmbMunicipio = New System.Windows.Forms.ComboBox()
        Me.cmbEstado = New System.Windows.Forms.ComboBox()
        Me.cmbPais = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbCelular = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnValidarRFC = New System.Windows.Forms.Button()
        Me.tbEMail2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbEMail1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbTelefono = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbCodigoPostal = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbNoInterior = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbNoExterior = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbCalle = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbRFC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBorraListaAsignada = New System.Windows.Forms.Button()
        Me.tbListaAsignada = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.clbListasDePrecios = New System.Windows.Forms.CheckedListBox()
        Me.tbLimiteDeCredito = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tpProductosPorLista = New System.Windows.Forms.TabPage()
        Me.pnlProductos = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tbCodigoAlterno = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnBuscarProducto = New System.Windows.Forms.Button()
        Me.btnIngresarProducto = New System.Windows.Forms.Button()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.tbProducto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboPrecio = New System.Windows.Forms.ComboBox()
        Me.dgvProductosAsignados = New System.Windows.Forms.DataGridView()
        Me.tpAlertas = New System.Windows.Forms.TabPage()
        Me.dgvAlertas = New System.Windows.Forms.DataGridView()
        Me.tpEstadoDeCuenta = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.tpCompras = New System.Windows.Forms.TabPage()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.tpFacturas = New System.Windows.Forms.TabPage()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.tbAddendas = New System.Windows.Forms.TextBox()
        Me.tbFechaDeActualizacion = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chbRegistroCancelado = New System.Windows.Forms.CheckBox()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveAlterna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLista = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrarProducto = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tcClientes.SuspendLayout()
        Me.tpDatosPersonales.SuspendLayout()
        CType(Me.pbConstanciaSF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.gbPuntos.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvCuentasBancarias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpProductosPorLista.SuspendLayout()
        Me.pnlProductos.SuspendLayout()
        CType(Me.dgvProductosAsignados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAlertas.SuspendLayout()
        CType(Me.dgvAlertas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpEstadoDeCuenta.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCompras.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpFacturas.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcClientes
        '
        Me.tcClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcClientes.Controls.Add(Me.tpDatosPersonales)
        Me.tcClientes.Controls.Add(Me.tpProductosPorLista)
        Me.tcClientes.Controls.Add(Me.tpAlertas)
        Me.tcClientes.Controls.Add(Me.tpEstadoDeCuenta)
        Me.tcClientes.Controls.Add(Me.tpCompras)
        Me.tcClientes.Controls.Add(Me.tpFacturas)
        Me.tcClientes.Location = New System.Drawing.Point(4, 30)
        Me.tcClientes.Name = "tcClientes"
        Me.tcClientes.SelectedIndex = 0
        Me.tcClientes.Size = New System.Drawing.Size(703, 438)
        Me.tcClientes.TabIndex = 51
        '
        'tpDatosPersonales
        '
        Me.tpDatosPersonales.Controls.Add(Me.pbConstanciaSF)
        Me.tpDatosPersonales.Controls.Add(Me.tbRegimenDeCapital)
        Me.tpDatosPersonales.Controls.Add(Me.clbAddendas)
        Me.tpDatosPersonales.Controls.Add(Me.lblRegimenDeCapital)
        Me.tpDatosPersonales.Controls.Add(Me.lblPersonaFM)
        Me.tpDatosPersonales.Controls.Add(Me.tbRegimenFiscal)
        Me.tpDatosPersonales.Controls.Add(Me.btnRegimenFiscal)
        Me.tpDatosPersonales.Controls.Add(Me.tbRegimenFiscalDescripcion)
        Me.tpDatosPersonales.Controls.Add(Me.chbFacturaModoPrueba)
        Me.tpDatosPersonales.Controls.Add(Me.Label9)
        Me.tpDatosPersonales.Controls.Add(Me.GroupBox2)
        Me.tpDatosPersonales.Controls.Add(Me.dgvCuentasBancarias)
        Me.tpDatosPersonales.Controls.Add(Me.btnAgregarCuentas)
        Me.tpDatosPersonales.Controls.Add(Me.tbColonia)
        Me.tpDatosPersonales.Controls.Add(Me.GroupBox3)
        Me.tpDatosPersonales.Controls.Add(Me.cmbMunicipio)
        Me.tpDatosPersonales.Controls.Add(Me.cmbEstado)
        Me.tpDatosPersonales.Controls.Add(Me.cmbPais)
        Me.tpDatosPersonales.Controls.Add(Me.Label24)
        Me.tpDatosPersonales.Controls.Add(Me.Label12)
        Me.tpDatosPersonales.Controls.Add(Me.Label11)
        Me.tpDatosPersonales.Controls.Add(Me.Label8)
        Me.tpDatosPersonales.Controls.Add(Me.tbCelular)
        Me.tpDatosPersonales.Controls.Add(Me.Label25)
        Me.tpDatosPersonales.Controls.Add(Me.btnValidarRFC)
        Me.tpDatosPersonales.Controls.Add(Me.tbEMail2)
        Me.tpDatosPersonales.Controls.Add(Me.Label17)
        Me.tpDatosPersonales.Controls.Add(Me.tbEMail1)
        Me.tpDatosPersonales.Controls.Add(Me.Label16)
        Me.tpDatosPersonales.Controls.Add(Me.tbTelefono)
        Me.tpDatosPersonales.Controls.Add(Me.Label14)
        Me.tpDatosPersonales.Controls.Add(Me.tbCodigoPostal)
        Me.tpDatosPersonales.Controls.Add(Me.Label13)
        Me.tpDatosPersonales.Controls.Add(Me.tbNoInterior)
        Me.tpDatosPersonales.Controls.Add(Me.Label7)
        Me.tpDatosPersonales.Controls.Add(Me.tbNoExterior)
        Me.tpDatosPersonales.Controls.Add(Me.Label6)
        Me.tpDatosPersonales.Controls.Add(Me.tbCalle)
        Me.tpDatosPersonales.Controls.Add(Me.Label5)
        Me.tpDatosPersonales.Controls.Add(Me.tbRFC)
        Me.tpDatosPersonales.Controls.Add(Me.Label3)
        Me.tpDatosPersonales.Controls.Add(Me.tbNombre)
        Me.tpDatosPersonales.Controls.Add(Me.Label2)
        Me.tpDatosPersonales.Controls.Add(Me.GroupBox1)
        Me.tpDatosPersonales.Location = New System.Drawing.Point(4, 22)
        Me.tpDatosPersonales.Name = "tpDatosPersonales"
        Me.tpDatosPersonales.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDatosPersonales.Size = New System.Drawing.Size(695, 412)
        Me.tpDatosPersonales.TabIndex = 0
        Me.tpDatosPersonales.Text = "Datos personales"
        Me.tpDatosPersonales.UseVisualStyleBackColor = True
        '
        'pbConstanciaSF
        '
        Me.pbConstanciaSF.BackgroundImage = CType(resources.GetObject("pbConstanciaSF.BackgroundImage"), System.Drawing.Image)
        Me.pbConstanciaSF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbConstanciaSF.Enabled = False
        Me.pbConstanciaSF.Location = New System.Drawing.Point(457, 5)
        Me.pbConstanciaSF.Name = "pbConstanciaSF"
        Me.pbConstanciaSF.Size = New System.Drawing.Size(20, 20)
        Me.pbConstanciaSF.TabIndex = 164
        Me.pbConstanciaSF.TabStop = False
        '
        'tbRegimenDeCapital
        '
        Me.tbRegimenDeCapital.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegimenDeCapital.Location = New System.Drawing.Point(484, 29)
        Me.tbRegimenDeCapital.MaxLength = 30
        Me.tbRegimenDeCapital.Name = "tbRegimenDeCapital"
        Me.tbRegimenDeCapital.Size = New System.Drawing.Size(204, 20)
        Me.tbRegimenDeCapital.TabIndex = 5
        '
        'clbAddendas
        '
        Me.clbAddendas.FormattingEnabled = True
        Me.clbAddendas.Location = New System.Drawing.Point(490, 298)
        Me.clbAddendas.Name = "clbAddendas"
        Me.clbAddendas.Size = New System.Drawing.Size(193, 109)
        Me.clbAddendas.TabIndex = 163
        '
        'lblRegimenDeCapital
        '
        Me.lblRegimenDeCapital.AutoSize = True
        Me.lblRegimenDeCapital.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegimenDeCapital.Location = New System.Drawing.Point(487, 13)
        Me.lblRegimenDeCapital.Name = "lblRegimenDeCapital"
        Me.lblRegimenDeCapital.Size = New System.Drawing.Size(117, 13)
        Me.lblRegimenDeCapital.TabIndex = 5
        Me.lblRegimenDeCapital.Text = "Régimen de Capital"
        '
        'lblPersonaFM
        '
        Me.lblPersonaFM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPersonaFM.Location = New System.Drawing.Point(342, 4)
        Me.lblPersonaFM.Name = "lblPersonaFM"
        Me.lblPersonaFM.Size = New System.Drawing.Size(112, 23)
        Me.lblPersonaFM.TabIndex = 159
        Me.lblPersonaFM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbRegimenFiscal
        '
        Me.tbRegimenFiscal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegimenFiscal.Location = New System.Drawing.Point(73, 224)
        Me.tbRegimenFiscal.MaxLength = 254
        Me.tbRegimenFiscal.Name = "tbRegimenFiscal"
        Me.tbRegimenFiscal.Size = New System.Drawing.Size(30, 20)
        Me.tbRegimenFiscal.TabIndex = 158
        Me.tbRegimenFiscal.TabStop = False
        '
        'btnRegimenFiscal
        '
        Me.btnRegimenFiscal.BackColor = System.Drawing.Color.Orange
        Me.btnRegimenFiscal.Location = New System.Drawing.Point(3, 222)
        Me.btnRegimenFiscal.Name = "btnRegimenFiscal"
        Me.btnRegimenFiscal.Size = New System.Drawing.Size(59, 25)
        Me.btnRegimenFiscal.TabIndex = 33
        Me.btnRegimenFiscal.Text = "Régimen"
        Me.btnRegimenFiscal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRegimenFiscal.UseVisualStyleBackColor = False
        '
        'tbRegimenFiscalDescripcion
        '
        Me.tbRegimenFiscalDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegimenFiscalDescripcion.Location = New System.Drawing.Point(105, 224)
        Me.tbRegimenFiscalDescripcion.MaxLength = 254
        Me.tbRegimenFiscalDescripcion.Name = "tbRegimenFiscalDescripcion"
        Me.tbRegimenFiscalDescripcion.ReadOnly = True
        Me.tbRegimenFiscalDescripcion.Size = New System.Drawing.Size(372, 20)
        Me.tbRegimenFiscalDescripcion.TabIndex = 157
        Me.tbRegimenFiscalDescripcion.TabStop = False
        '
        'chbFacturaModoPrueba
        '
        Me.chbFacturaModoPrueba.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbFacturaModoPrueba.Enabled = False
        Me.chbFacturaModoPrueba.Location = New System.Drawing.Point(483, 200)
        Me.chbFacturaModoPrueba.Name = "chbFacturaModoPrueba"
        Me.chbFacturaModoPrueba.Size = New System.Drawing.Size(205, 27)
        Me.chbFacturaModoPrueba.TabIndex = 48
        Me.chbFacturaModoPrueba.TabStop = False
        Me.chbFacturaModoPrueba.Text = "Factura en modo prueba"
        Me.chbFacturaModoPrueba.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbFacturaModoPrueba.UseVisualStyleBackColor = True
        Me.chbFacturaModoPrueba.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(494, 282)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Addendas a incluir"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbRFCEmisorCtaOrd)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.tbBancoExt)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.tbNIT)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.gbPuntos)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 249)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(474, 66)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Solo para extranjeros"
        '
        'tbRFCEmisorCtaOrd
        '
        Me.tbRFCEmisorCtaOrd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFCEmisorCtaOrd.Enabled = False
        Me.tbRFCEmisorCtaOrd.Location = New System.Drawing.Point(378, 15)
        Me.tbRFCEmisorCtaOrd.MaxLength = 15
        Me.tbRFCEmisorCtaOrd.Name = "tbRFCEmisorCtaOrd"
        Me.tbRFCEmisorCtaOrd.Size = New System.Drawing.Size(93, 20)
        Me.tbRFCEmisorCtaOrd.TabIndex = 3
        Me.tbRFCEmisorCtaOrd.Text = "XEXX010101000"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(258, 19)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(116, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "R.F.C. Emisor Cta. Ord."
        '
        'tbBancoExt
        '
        Me.tbBancoExt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBancoExt.Enabled = False
        Me.tbBancoExt.Location = New System.Drawing.Point(70, 36)
        Me.tbBancoExt.MaxLength = 254
        Me.tbBancoExt.Name = "tbBancoExt"
        Me.tbBancoExt.Size = New System.Drawing.Size(401, 20)
        Me.tbBancoExt.TabIndex = 5
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(4, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Banco Ext."
        '
        'tbNIT
        '
        Me.tbNIT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNIT.Enabled = False
        Me.tbNIT.Location = New System.Drawing.Point(70, 15)
        Me.tbNIT.MaxLength = 15
        Me.tbNIT.Name = "tbNIT"
        Me.tbNIT.Size = New System.Drawing.Size(119, 20)
        Me.tbNIT.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(4, 18)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(34, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "N.I.T."
        '
        'gbPuntos
        '
        Me.gbPuntos.Controls.Add(Me.btnBuscarHost)
        Me.gbPuntos.Controls.Add(Me.txtClienteHost)
        Me.gbPuntos.Controls.Add(Me.txtPuntos)
        Me.gbPuntos.Controls.Add(Me.Label19)
        Me.gbPuntos.Controls.Add(Me.txtInvitadoPor)
        Me.gbPuntos.Controls.Add(Me.Label18)
        Me.gbPuntos.Controls.Add(Me.GroupBox4)
        Me.gbPuntos.Enabled = False
        Me.gbPuntos.Location = New System.Drawing.Point(225, 66)
        Me.gbPuntos.Name = "gbPuntos"
        Me.gbPuntos.Size = New System.Drawing.Size(318, 94)
        Me.gbPuntos.TabIndex = 38
        Me.gbPuntos.TabStop = False
        Me.gbPuntos.Text = "Tipo de cliente"
        Me.gbPuntos.Visible = False
        '
        'btnBuscarHost
        '
        Me.btnBuscarHost.Location = New System.Drawing.Point(217, 17)
        Me.btnBuscarHost.Name = "btnBuscarHost"
        Me.btnBuscarHost.Size = New System.Drawing.Size(36, 20)
        Me.btnBuscarHost.TabIndex = 3
        Me.btnBuscarHost.UseVisualStyleBackColor = True
        '
        'txtClienteHost
        '
        Me.txtClienteHost.Location = New System.Drawing.Point(153, 43)
        Me.txtClienteHost.Multiline = True
        Me.txtClienteHost.Name = "txtClienteHost"
        Me.txtClienteHost.Size = New System.Drawing.Size(383, 34)
        Me.txtClienteHost.TabIndex = 6
        '
        'txtPuntos
        '
        Me.txtPuntos.Location = New System.Drawing.Point(305, 17)
        Me.txtPuntos.Name = "txtPuntos"
        Me.txtPuntos.Size = New System.Drawing.Size(68, 20)
        Me.txtPuntos.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(259, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Puntos"
        '
        'txtInvitadoPor
        '
        Me.txtInvitadoPor.Location = New System.Drawing.Point(153, 17)
        Me.txtInvitadoPor.Name = "txtInvitadoPor"
        Me.txtInvitadoPor.Size = New System.Drawing.Size(63, 20)
        Me.txtInvitadoPor.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(84, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Invitado por:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkInvitado)
        Me.GroupBox4.Controls.Add(Me.chkHost)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(77, 68)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'chkInvitado
        '
        Me.chkInvitado.AutoSize = True
        Me.chkInvitado.Location = New System.Drawing.Point(6, 45)
        Me.chkInvitado.Name = "chkInvitado"
        Me.chkInvitado.Size = New System.Drawing.Size(64, 17)
        Me.chkInvitado.TabIndex = 1
        Me.chkInvitado.Text = "Invitado"
        Me.chkInvitado.UseVisualStyleBackColor = True
        '
        'chkHost
        '
        Me.chkHost.AutoSize = True
        Me.chkHost.Location = New System.Drawing.Point(6, 10)
        Me.chkHost.Name = "chkHost"
        Me.chkHost.Size = New System.Drawing.Size(48, 17)
        Me.chkHost.TabIndex = 0
        Me.chkHost.Text = "Host"
        Me.chkHost.UseVisualStyleBackColor = True
        '
        'dgvCuentasBancarias
        '
        Me.dgvCuentasBancarias.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvCuentasBancarias.AllowUserToAddRows = False
        Me.dgvCuentasBancarias.AllowUserToDeleteRows = False
        Me.dgvCuentasBancarias.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.PaleTurquoise
        Me.dgvCuentasBancarias.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCuentasBancarias.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasBancarias.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCuentasBancarias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCuentasBancarias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvRegistro, Me.dgvClaveDeBanco, Me.dgvBanco, Me.dgvRFC, Me.dgvDocumento, Me.dgvBorrar})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCuentasBancarias.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCuentasBancarias.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCuentasBancarias.Location = New System.Drawing.Point(73, 317)
        Me.dgvCuentasBancarias.MultiSelect = False
        Me.dgvCuentasBancarias.Name = "dgvCuentasBancarias"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasBancarias.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCuentasBancarias.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCuentasBancarias.Size = New System.Drawing.Size(404, 90)
        Me.dgvCuentasBancarias.TabIndex = 35
        '
        'dgvRegistro
        '
        Me.dgvRegistro.HeaderText = "Registro"
        Me.dgvRegistro.Name = "dgvRegistro"
        Me.dgvRegistro.ReadOnly = True
        Me.dgvRegistro.Visible = False
        '
        'dgvClaveDeBanco
        '
        Me.dgvClaveDeBanco.HeaderText = "Clave de Banco"
        Me.dgvClaveDeBanco.Name = "dgvClaveDeBanco"
        Me.dgvClaveDeBanco.Visible = False
        '
        'dgvBanco
        '
        Me.dgvBanco.HeaderText = "Banco"
        Me.dgvBanco.Name = "dgvBanco"
        Me.dgvBanco.Width = 63
        '
        'dgvRFC
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvRFC.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvRFC.HeaderText = "R.F.C."
        Me.dgvRFC.Name = "dgvRFC"
        Me.dgvRFC.ReadOnly = True
        Me.dgvRFC.Width = 62
        '
        'dgvDocumento
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvDocumento.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDocumento.HeaderText = "Cuenta Emisora/Receptora"
        Me.dgvDocumento.Name = "dgvDocumento"
        Me.dgvDocumento.ReadOnly = True
        Me.dgvDocumento.Width = 161
        '
        'dgvBorrar
        '
        Me.dgvBorrar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'btnAgregarCuentas
        '
        Me.btnAgregarCuentas.BackColor = System.Drawing.Color.Orange
        Me.btnAgregarCuentas.BackgroundImage = CType(resources.GetObject("btnAgregarCuentas.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarCuentas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAgregarCuentas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregarCuentas.Location = New System.Drawing.Point(10, 342)
        Me.btnAgregarCuentas.Name = "btnAgregarCuentas"
        Me.btnAgregarCuentas.Size = New System.Drawing.Size(52, 65)
        Me.btnAgregarCuentas.TabIndex = 34
        Me.btnAgregarCuentas.Text = "Cuenta"
        Me.btnAgregarCuentas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregarCuentas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAgregarCuentas.UseVisualStyleBackColor = False
        '
        'tbColonia
        '
        Me.tbColonia.Location = New System.Drawing.Point(73, 92)
        Me.tbColonia.MaxLength = 254
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.Size = New System.Drawing.Size(404, 20)
        Me.tbColonia.TabIndex = 12
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblEnviarXML)
        Me.GroupBox3.Controls.Add(Me.lblEnviarPDF)
        Me.GroupBox3.Controls.Add(Me.chbEnviarXML)
        Me.GroupBox3.Controls.Add(Me.chbEnviarPDF)
        Me.GroupBox3.Location = New System.Drawing.Point(483, 228)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(205, 52)
        Me.GroupBox3.TabIndex = 37
        Me.GroupBox3.TabStop = False
        '
        'lblEnviarXML
        '
        Me.lblEnviarXML.AutoSize = True
        Me.lblEnviarXML.Location = New System.Drawing.Point(6, 31)
        Me.lblEnviarXML.Name = "lblEnviarXML"
        Me.lblEnviarXML.Size = New System.Drawing.Size(113, 13)
        Me.lblEnviarXML.TabIndex = 2
        Me.lblEnviarXML.Text = "Enviar XML por correo"
        '
        'lblEnviarPDF
        '
        Me.lblEnviarPDF.AutoSize = True
        Me.lblEnviarPDF.Location = New System.Drawing.Point(6, 11)
        Me.lblEnviarPDF.Name = "lblEnviarPDF"
        Me.lblEnviarPDF.Size = New System.Drawing.Size(112, 13)
        Me.lblEnviarPDF.TabIndex = 0
        Me.lblEnviarPDF.Text = "Enviar PDF por correo"
        '
        'chbEnviarXML
        '
        Me.chbEnviarXML.AutoSize = True
        Me.chbEnviarXML.Checked = True
        Me.chbEnviarXML.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbEnviarXML.Location = New System.Drawing.Point(161, 29)
        Me.chbEnviarXML.Name = "chbEnviarXML"
        Me.chbEnviarXML.Size = New System.Drawing.Size(35, 17)
        Me.chbEnviarXML.TabIndex = 3
        Me.chbEnviarXML.Text = "Si"
        Me.chbEnviarXML.UseVisualStyleBackColor = True
        '
        'chbEnviarPDF
        '
        Me.chbEnviarPDF.AutoSize = True
        Me.chbEnviarPDF.Checked = True
        Me.chbEnviarPDF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbEnviarPDF.Location = New System.Drawing.Point(161, 9)
        Me.chbEnviarPDF.Name = "chbEnviarPDF"
        Me.chbEnviarPDF.Size = New System.Drawing.Size(35, 17)
        Me.chbEnviarPDF.TabIndex = 1
        Me.chbEnviarPDF.Text = "Si"
        Me.chbEnviarPDF.UseVisualStyleBackColor = True
        '
        'cmbMunicipio
        '
        Me.cmbMunicipio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMunicipio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMunicipio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMunicipio.FormattingEnabled = True
        Me.cmbMunicipio.Location = New System.Drawing.Point(73, 136)
        Me.cmbMunicipio.Name = "cmbMunicipio"
        Me.cmbMunicipio.Size = New System.Drawing.Size(404, 21)
        Me.cmbMunicipio.TabIndex = 18
        '
        'cmbEstado
        '
        Me.cmbEstado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEstado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Location = New System.Drawing.Point(273, 113)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(204, 21)
        Me.cmbEstado.TabIndex = 16
        '
        'cmbPais
        '
        Me.cmbPais.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPais.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPais.FormattingEnabled = True
        Me.cmbPais.Location = New System.Drawing.Point(73, 113)
        Me.cmbPais.Name = "cmbPais"
        Me.cmbPais.Size = New System.Drawing.Size(157, 21)
        Me.cmbPais.TabIndex = 14
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(230, 116)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 13)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "Estado"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 116)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Pais"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Municipio"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Colonia"
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(303, 159)
        Me.tbCelular.MaxLength = 15
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(84, 20)
        Me.tbCelular.TabIndex = 28
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(261, 163)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 27
        Me.Label25.Text = "Celular"
        '
        'btnValidarRFC
        '
        Me.btnValidarRFC.BackColor = System.Drawing.Color.Orange
        Me.btnValidarRFC.Location = New System.Drawing.Point(195, 4)
        Me.btnValidarRFC.Name = "btnValidarRFC"
        Me.btnValidarRFC.Size = New System.Drawing.Size(77, 23)
        Me.btnValidarRFC.TabIndex = 2
        Me.btnValidarRFC.Text = "Validar RFC"
        Me.btnValidarRFC.UseVisualStyleBackColor = False
        '
        'tbEMail2
        '
        Me.tbEMail2.Location = New System.Drawing.Point(73, 201)
        Me.tbEMail2.MaxLength = 150
        Me.tbEMail2.Name = "tbEMail2"
        Me.tbEMail2.Size = New System.Drawing.Size(404, 20)
        Me.tbEMail2.TabIndex = 32
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 204)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "e-mail 2"
        '
        'tbEMail1
        '
        Me.tbEMail1.Location = New System.Drawing.Point(73, 180)
        Me.tbEMail1.MaxLength = 150
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.Size = New System.Drawing.Size(404, 20)
        Me.tbEMail1.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 183)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "e-mail 1"
        '
        'tbTelefono
        '
        Me.tbTelefono.Location = New System.Drawing.Point(174, 159)
        Me.tbTelefono.MaxLength = 15
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(84, 20)
        Me.tbTelefono.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(122, 163)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Telefono"
        '
        'tbCodigoPostal
        '
        Me.tbCodigoPostal.Location = New System.Drawing.Point(73, 159)
        Me.tbCodigoPostal.MaxLength = 5
        Me.tbCodigoPostal.Name = "tbCodigoPostal"
        Me.tbCodigoPostal.Size = New System.Drawing.Size(46, 20)
        Me.tbCodigoPostal.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 163)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "C.P"
        '
        'tbNoInterior
        '
        Me.tbNoInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoInterior.Location = New System.Drawing.Point(228, 71)
        Me.tbNoInterior.MaxLength = 10
        Me.tbNoInterior.Name = "tbNoInterior"
        Me.tbNoInterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoInterior.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(170, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "No. Int."
        '
        'tbNoExterior
        '
        Me.tbNoExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoExterior.Location = New System.Drawing.Point(73, 71)
        Me.tbNoExterior.MaxLength = 10
        Me.tbNoExterior.Name = "tbNoExterior"
        Me.tbNoExterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoExterior.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "No. Ext."
        '
        'tbCalle
        '
        Me.tbCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCalle.Location = New System.Drawing.Point(73, 50)
        Me.tbCalle.MaxLength = 254
        Me.tbCalle.Name = "tbCalle"
        Me.tbCalle.Size = New System.Drawing.Size(404, 20)
        Me.tbCalle.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Calle"
        '
        'tbRFC
        '
        Me.tbRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFC.Location = New System.Drawing.Point(73, 5)
        Me.tbRFC.MaxLength = 15
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.Size = New System.Drawing.Size(116, 20)
        Me.tbRFC.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "R.F.C."
        '
        'tbNombre
        '
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(73, 29)
        Me.tbNombre.MaxLength = 254
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(404, 20)
        Me.tbNombre.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nombre"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnBorraListaAsignada)
        Me.GroupBox1.Controls.Add(Me.tbListaAsignada)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.clbListasDePrecios)
        Me.GroupBox1.Controls.Add(Me.tbLimiteDeCredito)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Location = New System.Drawing.Point(483, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(205, 148)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        '
        'btnBorraListaAsignada
        '
        Me.btnBorraListaAsignada.BackgroundImage = CType(resources.GetObject("btnBorraListaAsignada.BackgroundImage"), System.Drawing.Image)
        Me.btnBorraListaAsignada.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorraListaAsignada.Location = New System.Drawing.Point(167, 23)
        Me.btnBorraListaAsignada.Name = "btnBorraListaAsignada"
        Me.btnBorraListaAsignada.Size = New System.Drawing.Size(32, 25)
        Me.btnBorraListaAsignada.TabIndex = 6
        Me.btnBorraListaAsignada.UseVisualStyleBackColor = True
        '
        'tbListaAsignada
        '
        Me.tbListaAsignada.BackColor = System.Drawing.SystemColors.Window
        Me.tbListaAsignada.Location = New System.Drawing.Point(128, 26)
        Me.tbListaAsignada.Name = "tbListaAsignada"
        Me.tbListaAsignada.ReadOnly = True
        Me.tbListaAsignada.Size = New System.Drawing.Size(36, 20)
        Me.tbListaAsignada.TabIndex = 3
        Me.tbListaAsignada.TabStop = False
        Me.tbListaAsignada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(125, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Lista asignada"
        '
        'clbListasDePrecios
        '
        Me.clbListasDePrecios.FormattingEnabled = True
        Me.clbListasDePrecios.Location = New System.Drawing.Point(6, 65)
        Me.clbListasDePrecios.Name = "clbListasDePrecios"
        Me.clbListasDePrecios.ScrollAlwaysVisible = True
        Me.clbListasDePrecios.Size = New System.Drawing.Size(193, 79)
        Me.clbListasDePrecios.TabIndex = 5
        '
        'tbLimiteDeCredito
        '
        Me.tbLimiteDeCredito.Location = New System.Drawing.Point(6, 26)
        Me.tbLimiteDeCredito.Name = "tbLimiteDeCredito"
        Me.tbLimiteDeCredito.Size = New System.Drawing.Size(116, 20)
        Me.tbLimiteDeCredito.TabIndex = 1
        Me.tbLimiteDeCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Limite de crédito"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Listas de precios"
        '
        'tpProductosPorLista
        '
        Me.tpProductosPorLista.Controls.Add(Me.pnlProductos)
        Me.tpProductosPorLista.Controls.Add(Me.dgvProductosAsignados)
        Me.tpProductosPorLista.Location = New System.Drawing.Point(4, 22)
        Me.tpProductosPorLista.Name = "tpProductosPorLista"
        Me.tpProductosPorLista.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProductosPorLista.Size = New System.Drawing.Size(695, 412)
        Me.tpProductosPorLista.TabIndex = 7
        Me.tpProductosPorLista.Text = "Productos por lista"
        Me.tpProductosPorLista.UseVisualStyleBackColor = True
        '
        'pnlProductos
        '
        Me.pnlProductos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProductos.Controls.Add(Me.Label27)
        Me.pnlProductos.Controls.Add(Me.tbCodigoAlterno)
        Me.pnlProductos.Controls.Add(Me.btnBuscar)
        Me.pnlProductos.Controls.Add(Me.btnBuscarProducto)
        Me.pnlProductos.Controls.Add(Me.btnIngresarProducto)
        Me.pnlProductos.Controls.Add(Me.tbDescripcion)
        Me.pnlProductos.Controls.Add(Me.tbProducto)
        Me.pnlProductos.Controls.Add(Me.Label10)
        Me.pnlProductos.Controls.Add(Me.Label4)
        Me.pnlProductos.Controls.Add(Me.cboPrecio)
        Me.pnlProductos.Location = New System.Drawing.Point(3, 4)
        Me.pnlProductos.Name = "pnlProductos"
        Me.pnlProductos.Size = New System.Drawing.Size(686, 81)
        Me.pnlProductos.TabIndex = 201
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(423, 11)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(75, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Código alterno"
        '
        'tbCodigoAlterno
        '
        Me.tbCodigoAlterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCodigoAlterno.Location = New System.Drawing.Point(501, 7)
        Me.tbCodigoAlterno.MaxLength = 254
        Me.tbCodigoAlterno.Name = "tbCodigoAlterno"
        Me.tbCodigoAlterno.ReadOnly = True
        Me.tbCodigoAlterno.Size = New System.Drawing.Size(177, 20)
        Me.tbCodigoAlterno.TabIndex = 4
        Me.tbCodigoAlterno.TabStop = False
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.PaleGreen
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBuscar.Location = New System.Drawing.Point(272, 2)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(36, 26)
        Me.btnBuscar.TabIndex = 2
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'btnBuscarProducto
        '
        Me.btnBuscarProducto.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProducto.Location = New System.Drawing.Point(5, 4)
        Me.btnBuscarProducto.Name = "btnBuscarProducto"
        Me.btnBuscarProducto.Size = New System.Drawing.Size(83, 23)
        Me.btnBuscarProducto.TabIndex = 0
        Me.btnBuscarProducto.Text = "Producto"
        Me.btnBuscarProducto.UseVisualStyleBackColor = False
        '
        'btnIngresarProducto
        '
        Me.btnIngresarProducto.BackColor = System.Drawing.Color.PaleGreen
        Me.btnIngresarProducto.BackgroundImage = CType(resources.GetObject("btnIngresarProducto.BackgroundImage"), System.Drawing.Image)
        Me.btnIngresarProducto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIngresarProducto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnIngresarProducto.Location = New System.Drawing.Point(580, 51)
        Me.btnIngresarProducto.Name = "btnIngresarProducto"
        Me.btnIngresarProducto.Size = New System.Drawing.Size(99, 26)
        Me.btnIngresarProducto.TabIndex = 9
        Me.btnIngresarProducto.Text = "Agregar producto"
        Me.btnIngresarProducto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIngresarProducto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIngresarProducto.UseVisualStyleBackColor = False
        '
        'tbDescripcion
        '
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Location = New System.Drawing.Point(91, 29)
        Me.tbDescripcion.MaxLength = 254
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.ReadOnly = True
        Me.tbDescripcion.Size = New System.Drawing.Size(587, 20)
        Me.tbDescripcion.TabIndex = 6
        Me.tbDescripcion.TabStop = False
        '
        'tbProducto
        '
        Me.tbProducto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProducto.Location = New System.Drawing.Point(91, 5)
        Me.tbProducto.MaxLength = 254
        Me.tbProducto.Name = "tbProducto"
        Me.tbProducto.Size = New System.Drawing.Size(177, 20)
        Me.tbProducto.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Descripción"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Lista de precios"
        '
        'cboPrecio
        '
        Me.cboPrecio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboPrecio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPrecio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrecio.FormattingEnabled = True
        Me.cboPrecio.Location = New System.Drawing.Point(91, 54)
        Me.cboPrecio.Name = "cboPrecio"
        Me.cboPrecio.Size = New System.Drawing.Size(483, 21)
        Me.cboPrecio.TabIndex = 8
        '
        'dgvProductosAsignados
        '
        Me.dgvProductosAsignados.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvProductosAsignados.AllowUserToAddRows = False
        Me.dgvProductosAsignados.AllowUserToDeleteRows = False
        Me.dgvProductosAsignados.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.PaleTurquoise
        Me.dgvProductosAsignados.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvProductosAsignados.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProductosAsignados.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvProductosAsignados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvProductosAsignados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvProducto, Me.dgvClaveAlterna, Me.dgvDescripcion, Me.dgvLista, Me.dgvPrecio, Me.dgvBorrarProducto})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvProductosAsignados.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvProductosAsignados.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductosAsignados.Location = New System.Drawing.Point(4, 91)
        Me.dgvProductosAsignados.MultiSelect = False
        Me.dgvProductosAsignados.Name = "dgvProductosAsignados"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProductosAsignados.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvProductosAsignados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProductosAsignados.Size = New System.Drawing.Size(685, 315)
        Me.dgvProductosAsignados.TabIndex = 202
        '
        'tpAlertas
        '
        Me.tpAlertas.Controls.Add(Me.dgvAlertas)
        Me.tpAlertas.Location = New System.Drawing.Point(4, 22)
        Me.tpAlertas.Name = "tpAlertas"
        Me.tpAlertas.Size = New System.Drawing.Size(695, 412)
        Me.tpAlertas.TabIndex = 2
        Me.tpAlertas.Text = "Alertas"
        Me.tpAlertas.UseVisualStyleBackColor = True
        '
        'dgvAlertas
        '
        Me.dgvAlertas.AllowUserToAddRows = False
        Me.dgvAlertas.AllowUserToDeleteRows = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAlertas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvAlertas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAlertas.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvAlertas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAlertas.Location = New System.Drawing.Point(0, 0)
        Me.dgvAlertas.Name = "dgvAlertas"
        Me.dgvAlertas.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAlertas.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvAlertas.Size = New System.Drawing.Size(695, 412)
        Me.dgvAlertas.TabIndex = 6
        '
        'tpEstadoDeCuenta
        '
        Me.tpEstadoDeCuenta.Controls.Add(Me.DataGridView1)
        Me.tpEstadoDeCuenta.Location = New System.Drawing.Point(4, 22)
        Me.tpEstadoDeCuenta.Name = "tpEstadoDeCuenta"
        Me.tpEstadoDeCuenta.Size = New System.Drawing.Size(695, 412)
        Me.tpEstadoDeCuenta.TabIndex = 3
        Me.tpEstadoDeCuenta.Text = "Estado de cuenta"
        Me.tpEstadoDeCuenta.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView1.Size = New System.Drawing.Size(695, 412)
        Me.DataGridView1.TabIndex = 7
        '
        'tpCompras
        '
        Me.tpCompras.Controls.Add(Me.DataGridView2)
        Me.tpCompras.Location = New System.Drawing.Point(4, 22)
        Me.tpCompras.Name = "tpCompras"
        Me.tpCompras.Size = New System.Drawing.Size(695, 412)
        Me.tpCompras.TabIndex = 6
        Me.tpCompras.Text = "Compras"
        Me.tpCompras.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridView2.Size = New System.Drawing.Size(695, 412)
        Me.DataGridView2.TabIndex = 7
        '
        'tpFacturas
        '
        Me.tpFacturas.Controls.Add(Me.DataGridView3)
        Me.tpFacturas.Location = New System.Drawing.Point(4, 22)
        Me.tpFacturas.Name = "tpFacturas"
        Me.tpFacturas.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFacturas.Size = New System.Drawing.Size(695, 412)
        Me.tpFacturas.TabIndex = 5
        Me.tpFacturas.Text = "Facturas"
        Me.tpFacturas.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView3.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridView3.Size = New System.Drawing.Size(689, 406)
        Me.DataGridView3.TabIndex = 7
        '
        'tbAddendas
        '
        Me.tbAddendas.BackColor = System.Drawing.Color.Yellow
        Me.tbAddendas.Enabled = False
        Me.tbAddendas.Location = New System.Drawing.Point(491, 474)
        Me.tbAddendas.Name = "tbAddendas"
        Me.tbAddendas.ReadOnly = True
        Me.tbAddendas.Size = New System.Drawing.Size(21, 20)
        Me.tbAddendas.TabIndex = 47
        Me.tbAddendas.TabStop = False
        Me.tbAddendas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbAddendas.Visible = False
        '
        'tbFechaDeActualizacion
        '
        Me.tbFechaDeActualizacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbFechaDeActualizacion.Enabled = False
        Me.tbFechaDeActualizacion.Location = New System.Drawing.Point(322, 472)
        Me.tbFechaDeActualizacion.MaxLength = 50
        Me.tbFechaDeActualizacion.Name = "tbFechaDeActualizacion"
        Me.tbFechaDeActualizacion.ReadOnly = True
        Me.tbFechaDeActualizacion.Size = New System.Drawing.Size(105, 20)
        Me.tbFechaDeActualizacion.TabIndex = 55
        Me.tbFechaDeActualizacion.TabStop = False
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(199, 474)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(117, 13)
        Me.Label22.TabIndex = 54
        Me.Label22.Text = "Fecha de actualizacion"
        '
        'tbUsuario
        '
        Me.tbUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbUsuario.Enabled = False
        Me.tbUsuario.Location = New System.Drawing.Point(86, 472)
        Me.tbUsuario.MaxLength = 50
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(105, 20)
        Me.tbUsuario.TabIndex = 53
        Me.tbUsuario.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(9, 474)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 13)
        Me.Label23.TabIndex = 52
        Me.Label23.Text = "Usuario"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(175, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 13)
        Me.Label21.TabIndex = 49
        Me.Label21.Text = "Registro cancelado"
        '
        'chbRegistroCancelado
        '
        Me.chbRegistroCancelado.AutoSize = True
        Me.chbRegistroCancelado.Location = New System.Drawing.Point(280, 8)
        Me.chbRegistroCancelado.Name = "chbRegistroCancelado"
        Me.chbRegistroCancelado.Size = New System.Drawing.Size(40, 17)
        Me.chbRegistroCancelado.TabIndex = 50
        Me.chbRegistroCancelado.Text = "No"
        Me.chbRegistroCancelado.UseVisualStyleBackColor = True
        '
        'tbCliente
        '
        Me.tbCliente.Location = New System.Drawing.Point(72, 4)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(84, 20)
        Me.tbCliente.TabIndex = 47
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Cliente"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(642, 468)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 58
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(681, 1)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 163
        Me.pbVideoTutorial.TabStop = False
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 75
        '
        'dgvClaveAlterna
        '
        Me.dgvClaveAlterna.HeaderText = "Clave alterna"
        Me.dgvClaveAlterna.Name = "dgvClaveAlterna"
        Me.dgvClaveAlterna.ReadOnly = True
        Me.dgvClaveAlterna.Width = 94
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvLista
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvLista.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgvLista.HeaderText = "Lista"
        Me.dgvLista.Name = "dgvLista"
        Me.dgvLista.ReadOnly = True
        Me.dgvLista.Width = 54
        '
        'dgvPrecio
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvPrecio.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvPrecio.HeaderText = "Precio"
        Me.dgvPrecio.Name = "dgvPrecio"
        Me.dgvPrecio.ReadOnly = True
        Me.dgvPrecio.Width = 62
        '
        'dgvBorrarProducto
        '
        Me.dgvBorrarProducto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvBorrarProducto.HeaderText = "Borrar"
        Me.dgvBorrarProducto.Name = "dgvBorrarProducto"
        Me.dgvBorrarProducto.Width = 41
        '
        'ucCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbFechaDeActualizacion)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.tbAddendas)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.chbRegistroCancelado)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tcClientes)
        Me.Name = "ucCliente"
        Me.Size = New System.Drawing.Size(707, 533)
        Me.tcClientes.ResumeLayout(False)
        Me.tpDatosPersonales.ResumeLayout(False)
        Me.tpDatosPersonales.PerformLayout()
        CType(Me.pbConstanciaSF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbPuntos.ResumeLayout(False)
        Me.gbPuntos.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvCuentasBancarias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpProductosPorLista.ResumeLayout(False)
        Me.pnlProductos.ResumeLayout(False)
        Me.pnlProductos.PerformLayout()
        CType(Me.dgvProductosAsignados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAlertas.ResumeLayout(False)
        CType(Me.dgvAlertas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpEstadoDeCuenta.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCompras.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpFacturas.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
