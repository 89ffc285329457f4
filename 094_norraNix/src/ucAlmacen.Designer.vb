Partial Class ucAlmacen
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAlmacen))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbFechaDeActualizacion = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TabAlmacen = New System.Windows.Forms.TabControl()
        Me.tabDatosGenerales = New System.Windows.Forms.TabPage()
        Me.cmbMunicipios = New System.Windows.Forms.ComboBox()
        Me.cmbEstados = New System.Windows.Forms.ComboBox()
        Me.cmbPaises = New System.Windows.Forms.ComboBox()
        Me.tbRegimenDeCapital = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPersonaFM = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dtpFechaDeInicio = New System.Windows.Forms.DateTimePicker()
        Me.tbContacto = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbPaginaWeb = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.tbObservaciones = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tbPrefijo = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.tbFax = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbMovil = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tbTelefono = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbListaSeleccionada = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.clbListaDePrecios = New System.Windows.Forms.CheckedListBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pbLogotipo = New System.Windows.Forms.PictureBox()
        Me.btnImagenDeArchivo = New System.Windows.Forms.Button()
        Me.btnQuitarImagen = New System.Windows.Forms.Button()
        Me.tbEMail2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbEMail1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbCodigoPostal = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbReferencia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbLocalidad = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbColonia = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbNoInterior = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbNoExterior = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbCalle = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbRFC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabConsecutivos = New System.Windows.Forms.TabPage()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.tbSerieRetenciones = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.tbConsecutivoRetenciones = New System.Windows.Forms.TextBox()
        Me.tbSerieTraslados = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.tbConsecutivoTraslados = New System.Windows.Forms.TextBox()
        Me.tbSerieCDP = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.tbConsecutivoCDP = New System.Windows.Forms.TextBox()
        Me.tbSerieNDC = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.tbConsecutivoNDC = New System.Windows.Forms.TextBox()
        Me.tbSerieFacturas = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.tbConsecutivoFacturas = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tbDevolucionesProveedor = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tbConsecutivoVentas = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.tbConsecutivoTraspasos = New System.Windows.Forms.TextBox()
        Me.tbConsecutivoPedidos = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbConsecutivoCotizaciones = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabConfiguracion = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbLDPAsignada = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tbVersionFactura = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.pnlImpuestoZona = New System.Windows.Forms.Panel()
        Me.cmbImpuestoZona = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.pnlMonedaNacional = New System.Windows.Forms.Panel()
        Me.cmbMonedaNacional = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.pnlAutorizaModificaPrecio = New System.Windows.Forms.Panel()
        Me.tbGrupoQueAutorizaModificacionDePrecio = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.chkRequiereAutorizacionParaModificacionDePrecio = New System.Windows.Forms.CheckBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.pnlGruposDeUsuarios = New System.Windows.Forms.Panel()
        Me.tbUsuariosCajas = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.tbUsuariosAdministracion = New System.Windows.Forms.TextBox()
        Me.pnlDescuentos = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkDctoPorCliente = New System.Windows.Forms.CheckBox()
        Me.chkDctoModEnLaVenta = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.chkAplSobreOtrasPromociones = New System.Windows.Forms.CheckBox()
        Me.chkAplTeniendoAdeudo = New System.Windows.Forms.CheckBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnParametrosGenerales = New System.Windows.Forms.Button()
        Me.dgvCuentasBancarias = New System.Windows.Forms.DataGridView()
        Me.dgvRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveDeBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnAgregarCuentas = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.tbPuntosNivelSecundario = New System.Windows.Forms.TextBox()
        Me.tbPuntosNivelPrimario = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.tbPesosNivelSecundario = New System.Windows.Forms.TextBox()
        Me.tbPesosNivelPrimario = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkManejarSistemaDePuntos = New System.Windows.Forms.CheckBox()
        Me.TabVarios = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbSnapchat = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.tbYouTube = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.tbThreads = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.tbTikTok = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.tbTwitter = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.tbInstagram = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.tbFacebook = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.tbContraseña = New System.Windows.Forms.TextBox()
        Me.tbVerificaContraseña = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.tbVigenciaCotizaciones = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.rbtnUltimoPrecioDeCompra = New System.Windows.Forms.RadioButton()
        Me.rbtnUEPS = New System.Windows.Forms.RadioButton()
        Me.rbtnPEPS = New System.Windows.Forms.RadioButton()
        Me.rbtnPromedioPonderado = New System.Windows.Forms.RadioButton()
        Me.TabSAT = New System.Windows.Forms.TabPage()
        Me.tbRegimenFiscal = New System.Windows.Forms.TextBox()
        Me.btnBuscarRegimen = New System.Windows.Forms.Button()
        Me.tbRFCCteGenerico = New System.Windows.Forms.TextBox()
        Me.tbClienteGenericoNombre = New System.Windows.Forms.TextBox()
        Me.btnBuscarCteGenerico = New System.Windows.Forms.Button()
        Me.tbClienteGenerico = New System.Windows.Forms.TextBox()
        Me.tbRegimenFiscalDescripcion = New System.Windows.Forms.TextBox()
        Me.btnBuscarRutaLOGS = New System.Windows.Forms.Button()
        Me.tbRutaLOGS = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btnBuscarRutaXML = New System.Windows.Forms.Button()
        Me.tbRutaXML = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnBuscarRutaPDF = New System.Windows.Forms.Button()
        Me.tbRutaPDF = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnValidaEmitirFacturas = New System.Windows.Forms.Button()
        Me.btnQuitarNumeroCer = New System.Windows.Forms.Button()
        Me.tbNombreArchivoCer = New System.Windows.Forms.TextBox()
        Me.tbNombreArchivoKey = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.btnBuscarRutaUtilerias = New System.Windows.Forms.Button()
        Me.tbRutaUtilerias = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.btnQuitarArchivoCer = New System.Windows.Forms.Button()
        Me.btnCargarArchivoCer = New System.Windows.Forms.Button()
        Me.tbArchivoCer = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.btnBuscarNumeroDeCertificado = New System.Windows.Forms.Button()
        Me.tbNumeroDeCertificado = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.btnQuitarArchivoKey = New System.Windows.Forms.Button()
        Me.btnCargarArchivoKey = New System.Windows.Forms.Button()
        Me.tbArchivoKey = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.TabTimbresSAT = New System.Windows.Forms.TabPage()
        Me.gbControlTimbres = New System.Windows.Forms.GroupBox()
        Me.dgvTimbres = New System.Windows.Forms.DataGridView()
        Me.dgvPaquete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaSolicitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUtilizados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDisponibles = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaUltimoTimbre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPaqueteVigente = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvNotificar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.btnComprarTimbres = New System.Windows.Forms.Button()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.pbMsgFacturacion = New System.Windows.Forms.PictureBox()
        Me.tbAlmacenExpedidor = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.rbtnExpedidor = New System.Windows.Forms.RadioButton()
        Me.rbtnEmisor = New System.Windows.Forms.RadioButton()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.TabAlmacen.SuspendLayout()
        Me.tabDatosGenerales.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbLogotipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabConsecutivos.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabConfiguracion.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlImpuestoZona.SuspendLayout()
        Me.pnlMonedaNacional.SuspendLayout()
        Me.pnlAutorizaModificaPrecio.SuspendLayout()
        Me.pnlGruposDeUsuarios.SuspendLayout()
        Me.pnlDescuentos.SuspendLayout()
        CType(Me.dgvCuentasBancarias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.TabVarios.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabSAT.SuspendLayout()
        Me.TabTimbresSAT.SuspendLayout()
        Me.gbControlTimbres.SuspendLayout()
        CType(Me.dgvTimbres, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.pbMsgFacturacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(834, 455)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 9
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbFechaDeActualizacion
        '
        Me.tbFechaDeActualizacion.Enabled = False
        Me.tbFechaDeActualizacion.Location = New System.Drawing.Point(761, 235)
        Me.tbFechaDeActualizacion.MaxLength = 15
        Me.tbFechaDeActualizacion.Name = "tbFechaDeActualizacion"
        Me.tbFechaDeActualizacion.Size = New System.Drawing.Size(135, 20)
        Me.tbFechaDeActualizacion.TabIndex = 8
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(770, 218)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(118, 13)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "Fecha de Actualización"
        '
        'tbUsuario
        '
        Me.tbUsuario.Enabled = False
        Me.tbUsuario.Location = New System.Drawing.Point(761, 192)
        Me.tbUsuario.MaxLength = 15
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.Size = New System.Drawing.Size(135, 20)
        Me.tbUsuario.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(804, 172)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 13)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "Usuario"
        '
        'TabAlmacen
        '
        Me.TabAlmacen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabAlmacen.Controls.Add(Me.tabDatosGenerales)
        Me.TabAlmacen.Controls.Add(Me.TabConsecutivos)
        Me.TabAlmacen.Controls.Add(Me.TabConfiguracion)
        Me.TabAlmacen.Controls.Add(Me.TabVarios)
        Me.TabAlmacen.Controls.Add(Me.TabSAT)
        Me.TabAlmacen.Controls.Add(Me.TabTimbresSAT)
        Me.TabAlmacen.Location = New System.Drawing.Point(4, 30)
        Me.TabAlmacen.Name = "TabAlmacen"
        Me.TabAlmacen.SelectedIndex = 0
        Me.TabAlmacen.Size = New System.Drawing.Size(751, 486)
        Me.TabAlmacen.TabIndex = 3
        '
        'tabDatosGenerales
        '
        Me.tabDatosGenerales.Controls.Add(Me.cmbMunicipios)
        Me.tabDatosGenerales.Controls.Add(Me.cmbEstados)
        Me.tabDatosGenerales.Controls.Add(Me.cmbPaises)
        Me.tabDatosGenerales.Controls.Add(Me.tbRegimenDeCapital)
        Me.tabDatosGenerales.Controls.Add(Me.Label1)
        Me.tabDatosGenerales.Controls.Add(Me.lblPersonaFM)
        Me.tabDatosGenerales.Controls.Add(Me.Label27)
        Me.tabDatosGenerales.Controls.Add(Me.dtpFechaDeInicio)
        Me.tabDatosGenerales.Controls.Add(Me.tbContacto)
        Me.tabDatosGenerales.Controls.Add(Me.Label23)
        Me.tabDatosGenerales.Controls.Add(Me.tbPaginaWeb)
        Me.tabDatosGenerales.Controls.Add(Me.Label19)
        Me.tabDatosGenerales.Controls.Add(Me.GroupBox4)
        Me.tabDatosGenerales.Controls.Add(Me.GroupBox3)
        Me.tabDatosGenerales.Controls.Add(Me.GroupBox1)
        Me.tabDatosGenerales.Controls.Add(Me.Label24)
        Me.tabDatosGenerales.Controls.Add(Me.GroupBox2)
        Me.tabDatosGenerales.Controls.Add(Me.tbEMail2)
        Me.tabDatosGenerales.Controls.Add(Me.Label17)
        Me.tabDatosGenerales.Controls.Add(Me.tbEMail1)
        Me.tabDatosGenerales.Controls.Add(Me.Label16)
        Me.tabDatosGenerales.Controls.Add(Me.tbCodigoPostal)
        Me.tabDatosGenerales.Controls.Add(Me.Label13)
        Me.tabDatosGenerales.Controls.Add(Me.Label12)
        Me.tabDatosGenerales.Controls.Add(Me.Label11)
        Me.tabDatosGenerales.Controls.Add(Me.tbReferencia)
        Me.tabDatosGenerales.Controls.Add(Me.Label10)
        Me.tabDatosGenerales.Controls.Add(Me.tbLocalidad)
        Me.tabDatosGenerales.Controls.Add(Me.Label9)
        Me.tabDatosGenerales.Controls.Add(Me.tbColonia)
        Me.tabDatosGenerales.Controls.Add(Me.Label8)
        Me.tabDatosGenerales.Controls.Add(Me.tbNoInterior)
        Me.tabDatosGenerales.Controls.Add(Me.Label7)
        Me.tabDatosGenerales.Controls.Add(Me.tbNoExterior)
        Me.tabDatosGenerales.Controls.Add(Me.Label6)
        Me.tabDatosGenerales.Controls.Add(Me.tbCalle)
        Me.tabDatosGenerales.Controls.Add(Me.Label5)
        Me.tabDatosGenerales.Controls.Add(Me.tbRFC)
        Me.tabDatosGenerales.Controls.Add(Me.Label3)
        Me.tabDatosGenerales.Location = New System.Drawing.Point(4, 22)
        Me.tabDatosGenerales.Name = "tabDatosGenerales"
        Me.tabDatosGenerales.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDatosGenerales.Size = New System.Drawing.Size(743, 460)
        Me.tabDatosGenerales.TabIndex = 0
        Me.tabDatosGenerales.Text = "Generales"
        Me.tabDatosGenerales.UseVisualStyleBackColor = True
        '
        'cmbMunicipios
        '
        Me.cmbMunicipios.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMunicipios.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMunicipios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMunicipios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMunicipios.FormattingEnabled = True
        Me.cmbMunicipios.Location = New System.Drawing.Point(62, 163)
        Me.cmbMunicipios.Name = "cmbMunicipios"
        Me.cmbMunicipios.Size = New System.Drawing.Size(468, 21)
        Me.cmbMunicipios.TabIndex = 22
        '
        'cmbEstados
        '
        Me.cmbEstados.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEstados.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstados.FormattingEnabled = True
        Me.cmbEstados.Location = New System.Drawing.Point(310, 140)
        Me.cmbEstados.Name = "cmbEstados"
        Me.cmbEstados.Size = New System.Drawing.Size(220, 21)
        Me.cmbEstados.TabIndex = 20
        '
        'cmbPaises
        '
        Me.cmbPaises.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPaises.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPaises.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaises.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPaises.FormattingEnabled = True
        Me.cmbPaises.Location = New System.Drawing.Point(62, 140)
        Me.cmbPaises.Name = "cmbPaises"
        Me.cmbPaises.Size = New System.Drawing.Size(202, 21)
        Me.cmbPaises.TabIndex = 18
        '
        'tbRegimenDeCapital
        '
        Me.tbRegimenDeCapital.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegimenDeCapital.Location = New System.Drawing.Point(381, 3)
        Me.tbRegimenDeCapital.MaxLength = 15
        Me.tbRegimenDeCapital.Name = "tbRegimenDeCapital"
        Me.tbRegimenDeCapital.Size = New System.Drawing.Size(149, 20)
        Me.tbRegimenDeCapital.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(279, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Régimen de Capital"
        '
        'lblPersonaFM
        '
        Me.lblPersonaFM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPersonaFM.Location = New System.Drawing.Point(161, 6)
        Me.lblPersonaFM.Name = "lblPersonaFM"
        Me.lblPersonaFM.Size = New System.Drawing.Size(115, 15)
        Me.lblPersonaFM.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(4, 435)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 13)
        Me.Label27.TabIndex = 35
        Me.Label27.Text = "Fecha de Inicio"
        '
        'dtpFechaDeInicio
        '
        Me.dtpFechaDeInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDeInicio.Location = New System.Drawing.Point(87, 431)
        Me.dtpFechaDeInicio.Name = "dtpFechaDeInicio"
        Me.dtpFechaDeInicio.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaDeInicio.TabIndex = 36
        '
        'tbContacto
        '
        Me.tbContacto.Location = New System.Drawing.Point(62, 339)
        Me.tbContacto.MaxLength = 150
        Me.tbContacto.Name = "tbContacto"
        Me.tbContacto.Size = New System.Drawing.Size(468, 20)
        Me.tbContacto.TabIndex = 28
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 342)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(50, 13)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Contacto"
        '
        'tbPaginaWeb
        '
        Me.tbPaginaWeb.Location = New System.Drawing.Point(62, 362)
        Me.tbPaginaWeb.MaxLength = 150
        Me.tbPaginaWeb.Name = "tbPaginaWeb"
        Me.tbPaginaWeb.Size = New System.Drawing.Size(468, 20)
        Me.tbPaginaWeb.TabIndex = 30
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(4, 365)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "http://"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tbObservaciones)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.tbPrefijo)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Location = New System.Drawing.Point(170, 213)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(358, 121)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        '
        'tbObservaciones
        '
        Me.tbObservaciones.Location = New System.Drawing.Point(102, 28)
        Me.tbObservaciones.MaxLength = 100
        Me.tbObservaciones.Multiline = True
        Me.tbObservaciones.Name = "tbObservaciones"
        Me.tbObservaciones.ReadOnly = True
        Me.tbObservaciones.Size = New System.Drawing.Size(250, 83)
        Me.tbObservaciones.TabIndex = 2
        Me.tbObservaciones.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(168, 11)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(78, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Observaciones"
        '
        'tbPrefijo
        '
        Me.tbPrefijo.Location = New System.Drawing.Point(52, 28)
        Me.tbPrefijo.MaxLength = 15
        Me.tbPrefijo.Name = "tbPrefijo"
        Me.tbPrefijo.ReadOnly = True
        Me.tbPrefijo.Size = New System.Drawing.Size(42, 20)
        Me.tbPrefijo.TabIndex = 1
        Me.tbPrefijo.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(7, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Prefijo"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tbFax)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.tbMovil)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.tbTelefono)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 213)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(161, 121)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        '
        'tbFax
        '
        Me.tbFax.Location = New System.Drawing.Point(59, 71)
        Me.tbFax.MaxLength = 15
        Me.tbFax.Name = "tbFax"
        Me.tbFax.Size = New System.Drawing.Size(96, 20)
        Me.tbFax.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Fax"
        '
        'tbMovil
        '
        Me.tbMovil.Location = New System.Drawing.Point(59, 45)
        Me.tbMovil.MaxLength = 15
        Me.tbMovil.Name = "tbMovil"
        Me.tbMovil.Size = New System.Drawing.Size(96, 20)
        Me.tbMovil.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Celular"
        '
        'tbTelefono
        '
        Me.tbTelefono.Location = New System.Drawing.Point(59, 19)
        Me.tbTelefono.MaxLength = 15
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(96, 20)
        Me.tbTelefono.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Teléfono"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbListaSeleccionada)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.clbListaDePrecios)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Location = New System.Drawing.Point(565, 224)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(173, 227)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        '
        'tbListaSeleccionada
        '
        Me.tbListaSeleccionada.BackColor = System.Drawing.SystemColors.Window
        Me.tbListaSeleccionada.Location = New System.Drawing.Point(134, 16)
        Me.tbListaSeleccionada.Name = "tbListaSeleccionada"
        Me.tbListaSeleccionada.ReadOnly = True
        Me.tbListaSeleccionada.Size = New System.Drawing.Size(36, 20)
        Me.tbListaSeleccionada.TabIndex = 1
        Me.tbListaSeleccionada.TabStop = False
        Me.tbListaSeleccionada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 19)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(98, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Lista seleccionada:"
        '
        'clbListaDePrecios
        '
        Me.clbListaDePrecios.FormattingEnabled = True
        Me.clbListaDePrecios.Location = New System.Drawing.Point(6, 57)
        Me.clbListaDePrecios.Name = "clbListaDePrecios"
        Me.clbListaDePrecios.Size = New System.Drawing.Size(161, 154)
        Me.clbListaDePrecios.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(48, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(86, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Listas de precios"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(267, 144)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 13)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "Estado"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pbLogotipo)
        Me.GroupBox2.Controls.Add(Me.btnImagenDeArchivo)
        Me.GroupBox2.Controls.Add(Me.btnQuitarImagen)
        Me.GroupBox2.Location = New System.Drawing.Point(565, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(173, 211)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Logotipo"
        '
        'pbLogotipo
        '
        Me.pbLogotipo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbLogotipo.Location = New System.Drawing.Point(23, 19)
        Me.pbLogotipo.Name = "pbLogotipo"
        Me.pbLogotipo.Size = New System.Drawing.Size(132, 121)
        Me.pbLogotipo.TabIndex = 37
        Me.pbLogotipo.TabStop = False
        '
        'btnImagenDeArchivo
        '
        Me.btnImagenDeArchivo.BackColor = System.Drawing.Color.Orange
        Me.btnImagenDeArchivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImagenDeArchivo.Location = New System.Drawing.Point(23, 147)
        Me.btnImagenDeArchivo.Name = "btnImagenDeArchivo"
        Me.btnImagenDeArchivo.Size = New System.Drawing.Size(132, 28)
        Me.btnImagenDeArchivo.TabIndex = 0
        Me.btnImagenDeArchivo.Text = "Desde archivo"
        Me.btnImagenDeArchivo.UseVisualStyleBackColor = False
        '
        'btnQuitarImagen
        '
        Me.btnQuitarImagen.BackColor = System.Drawing.Color.Orange
        Me.btnQuitarImagen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarImagen.Location = New System.Drawing.Point(23, 176)
        Me.btnQuitarImagen.Name = "btnQuitarImagen"
        Me.btnQuitarImagen.Size = New System.Drawing.Size(132, 28)
        Me.btnQuitarImagen.TabIndex = 1
        Me.btnQuitarImagen.Text = "Quitar imagen"
        Me.btnQuitarImagen.UseVisualStyleBackColor = False
        '
        'tbEMail2
        '
        Me.tbEMail2.Location = New System.Drawing.Point(62, 408)
        Me.tbEMail2.MaxLength = 150
        Me.tbEMail2.Name = "tbEMail2"
        Me.tbEMail2.Size = New System.Drawing.Size(468, 20)
        Me.tbEMail2.TabIndex = 34
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 411)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "e-mail"
        '
        'tbEMail1
        '
        Me.tbEMail1.Location = New System.Drawing.Point(62, 385)
        Me.tbEMail1.MaxLength = 150
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.Size = New System.Drawing.Size(468, 20)
        Me.tbEMail1.TabIndex = 32
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 388)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "e-mail"
        '
        'tbCodigoPostal
        '
        Me.tbCodigoPostal.Location = New System.Drawing.Point(62, 187)
        Me.tbCodigoPostal.MaxLength = 5
        Me.tbCodigoPostal.Name = "tbCodigoPostal"
        Me.tbCodigoPostal.Size = New System.Drawing.Size(46, 20)
        Me.tbCodigoPostal.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 191)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "C.P"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 143)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "País"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 168)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Municipio"
        '
        'tbReferencia
        '
        Me.tbReferencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbReferencia.Location = New System.Drawing.Point(62, 118)
        Me.tbReferencia.MaxLength = 254
        Me.tbReferencia.Name = "tbReferencia"
        Me.tbReferencia.Size = New System.Drawing.Size(468, 20)
        Me.tbReferencia.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 122)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Referencia"
        '
        'tbLocalidad
        '
        Me.tbLocalidad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbLocalidad.Location = New System.Drawing.Point(62, 95)
        Me.tbLocalidad.MaxLength = 254
        Me.tbLocalidad.Name = "tbLocalidad"
        Me.tbLocalidad.Size = New System.Drawing.Size(468, 20)
        Me.tbLocalidad.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Localidad"
        '
        'tbColonia
        '
        Me.tbColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbColonia.Location = New System.Drawing.Point(62, 72)
        Me.tbColonia.MaxLength = 254
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.Size = New System.Drawing.Size(468, 20)
        Me.tbColonia.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Colonia"
        '
        'tbNoInterior
        '
        Me.tbNoInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoInterior.Location = New System.Drawing.Point(220, 49)
        Me.tbNoInterior.MaxLength = 10
        Me.tbNoInterior.Name = "tbNoInterior"
        Me.tbNoInterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoInterior.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(162, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "No. Int."
        '
        'tbNoExterior
        '
        Me.tbNoExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoExterior.Location = New System.Drawing.Point(62, 49)
        Me.tbNoExterior.MaxLength = 10
        Me.tbNoExterior.Name = "tbNoExterior"
        Me.tbNoExterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoExterior.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "No. Ext."
        '
        'tbCalle
        '
        Me.tbCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCalle.Location = New System.Drawing.Point(62, 26)
        Me.tbCalle.MaxLength = 254
        Me.tbCalle.Name = "tbCalle"
        Me.tbCalle.Size = New System.Drawing.Size(468, 20)
        Me.tbCalle.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Calle"
        '
        'tbRFC
        '
        Me.tbRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFC.Location = New System.Drawing.Point(62, 3)
        Me.tbRFC.MaxLength = 15
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.Size = New System.Drawing.Size(96, 20)
        Me.tbRFC.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "R.F.C."
        '
        'TabConsecutivos
        '
        Me.TabConsecutivos.Controls.Add(Me.Label108)
        Me.TabConsecutivos.Controls.Add(Me.Label104)
        Me.TabConsecutivos.Controls.Add(Me.Label103)
        Me.TabConsecutivos.Controls.Add(Me.GroupBox12)
        Me.TabConsecutivos.Controls.Add(Me.Label33)
        Me.TabConsecutivos.Controls.Add(Me.tbDevolucionesProveedor)
        Me.TabConsecutivos.Controls.Add(Me.Label35)
        Me.TabConsecutivos.Controls.Add(Me.tbConsecutivoVentas)
        Me.TabConsecutivos.Controls.Add(Me.Label34)
        Me.TabConsecutivos.Controls.Add(Me.tbConsecutivoTraspasos)
        Me.TabConsecutivos.Controls.Add(Me.tbConsecutivoPedidos)
        Me.TabConsecutivos.Controls.Add(Me.Label32)
        Me.TabConsecutivos.Controls.Add(Me.tbConsecutivoCotizaciones)
        Me.TabConsecutivos.Controls.Add(Me.Label31)
        Me.TabConsecutivos.Location = New System.Drawing.Point(4, 22)
        Me.TabConsecutivos.Name = "TabConsecutivos"
        Me.TabConsecutivos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabConsecutivos.Size = New System.Drawing.Size(743, 460)
        Me.TabConsecutivos.TabIndex = 1
        Me.TabConsecutivos.Text = "Consecutivos"
        Me.TabConsecutivos.UseVisualStyleBackColor = True
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.Blue
        Me.Label108.Location = New System.Drawing.Point(89, 276)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(327, 13)
        Me.Label108.TabIndex = 52
        Me.Label108.Text = "Si necesita ayuda, llame a su Administrador de sistemas."
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.Blue
        Me.Label104.Location = New System.Drawing.Point(89, 258)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(356, 13)
        Me.Label104.TabIndex = 51
        Me.Label104.Text = "Solo puede reiniciar el consecutivo cuando cambie de SERIE"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label103
        '
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Red
        Me.Label103.Location = New System.Drawing.Point(7, 235)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(603, 23)
        Me.Label103.TabIndex = 50
        Me.Label103.Text = "Advertencias: La modificación de consecutivos se debe de realizar cuando NADIE ut" & _
    "ilice el sistema"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.tbSerieRetenciones)
        Me.GroupBox12.Controls.Add(Me.Label94)
        Me.GroupBox12.Controls.Add(Me.Label95)
        Me.GroupBox12.Controls.Add(Me.tbConsecutivoRetenciones)
        Me.GroupBox12.Controls.Add(Me.tbSerieTraslados)
        Me.GroupBox12.Controls.Add(Me.Label90)
        Me.GroupBox12.Controls.Add(Me.Label93)
        Me.GroupBox12.Controls.Add(Me.tbConsecutivoTraslados)
        Me.GroupBox12.Controls.Add(Me.tbSerieCDP)
        Me.GroupBox12.Controls.Add(Me.Label84)
        Me.GroupBox12.Controls.Add(Me.Label85)
        Me.GroupBox12.Controls.Add(Me.tbConsecutivoCDP)
        Me.GroupBox12.Controls.Add(Me.tbSerieNDC)
        Me.GroupBox12.Controls.Add(Me.Label82)
        Me.GroupBox12.Controls.Add(Me.Label83)
        Me.GroupBox12.Controls.Add(Me.tbConsecutivoNDC)
        Me.GroupBox12.Controls.Add(Me.tbSerieFacturas)
        Me.GroupBox12.Controls.Add(Me.Label106)
        Me.GroupBox12.Controls.Add(Me.Label105)
        Me.GroupBox12.Controls.Add(Me.tbConsecutivoFacturas)
        Me.GroupBox12.Location = New System.Drawing.Point(7, 85)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(603, 130)
        Me.GroupBox12.TabIndex = 49
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Consecutivos documentos SAT (Tipo de factura)"
        '
        'tbSerieRetenciones
        '
        Me.tbSerieRetenciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSerieRetenciones.Location = New System.Drawing.Point(506, 103)
        Me.tbSerieRetenciones.MaxLength = 254
        Me.tbSerieRetenciones.Name = "tbSerieRetenciones"
        Me.tbSerieRetenciones.Size = New System.Drawing.Size(89, 20)
        Me.tbSerieRetenciones.TabIndex = 19
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(324, 106)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(126, 13)
        Me.Label94.TabIndex = 18
        Me.Label94.Text = "Serie de Retenciones (R)"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(9, 106)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(161, 13)
        Me.Label95.TabIndex = 16
        Me.Label95.Text = "Consecutivo de Retenciones (R)"
        '
        'tbConsecutivoRetenciones
        '
        Me.tbConsecutivoRetenciones.Location = New System.Drawing.Point(225, 103)
        Me.tbConsecutivoRetenciones.MaxLength = 8
        Me.tbConsecutivoRetenciones.Name = "tbConsecutivoRetenciones"
        Me.tbConsecutivoRetenciones.Size = New System.Drawing.Size(89, 20)
        Me.tbConsecutivoRetenciones.TabIndex = 17
        Me.tbConsecutivoRetenciones.Text = "0"
        Me.tbConsecutivoRetenciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieTraslados
        '
        Me.tbSerieTraslados.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSerieTraslados.Location = New System.Drawing.Point(506, 82)
        Me.tbSerieTraslados.MaxLength = 254
        Me.tbSerieTraslados.Name = "tbSerieTraslados"
        Me.tbSerieTraslados.Size = New System.Drawing.Size(89, 20)
        Me.tbSerieTraslados.TabIndex = 15
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(324, 85)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(111, 13)
        Me.Label90.TabIndex = 14
        Me.Label90.Text = "Serie de Traslados (T)"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(9, 85)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(146, 13)
        Me.Label93.TabIndex = 12
        Me.Label93.Text = "Consecutivo de Traslados (T)"
        '
        'tbConsecutivoTraslados
        '
        Me.tbConsecutivoTraslados.Location = New System.Drawing.Point(225, 82)
        Me.tbConsecutivoTraslados.MaxLength = 8
        Me.tbConsecutivoTraslados.Name = "tbConsecutivoTraslados"
        Me.tbConsecutivoTraslados.Size = New System.Drawing.Size(89, 20)
        Me.tbConsecutivoTraslados.TabIndex = 13
        Me.tbConsecutivoTraslados.Text = "0"
        Me.tbConsecutivoTraslados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieCDP
        '
        Me.tbSerieCDP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSerieCDP.Location = New System.Drawing.Point(506, 61)
        Me.tbSerieCDP.MaxLength = 254
        Me.tbSerieCDP.Name = "tbSerieCDP"
        Me.tbSerieCDP.Size = New System.Drawing.Size(89, 20)
        Me.tbSerieCDP.TabIndex = 11
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(324, 64)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(177, 13)
        Me.Label84.TabIndex = 10
        Me.Label84.Text = "Serie de Complemento de Pagos (P)"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(9, 64)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(212, 13)
        Me.Label85.TabIndex = 8
        Me.Label85.Text = "Consecutivo de Complemento de Pagos (P)"
        '
        'tbConsecutivoCDP
        '
        Me.tbConsecutivoCDP.Location = New System.Drawing.Point(225, 61)
        Me.tbConsecutivoCDP.MaxLength = 8
        Me.tbConsecutivoCDP.Name = "tbConsecutivoCDP"
        Me.tbConsecutivoCDP.Size = New System.Drawing.Size(89, 20)
        Me.tbConsecutivoCDP.TabIndex = 9
        Me.tbConsecutivoCDP.Text = "0"
        Me.tbConsecutivoCDP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieNDC
        '
        Me.tbSerieNDC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSerieNDC.Location = New System.Drawing.Point(506, 40)
        Me.tbSerieNDC.MaxLength = 254
        Me.tbSerieNDC.Name = "tbSerieNDC"
        Me.tbSerieNDC.Size = New System.Drawing.Size(89, 20)
        Me.tbSerieNDC.TabIndex = 7
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(324, 43)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(144, 13)
        Me.Label82.TabIndex = 6
        Me.Label82.Text = "Serie de Notas de Crédito (E)"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(9, 43)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(179, 13)
        Me.Label83.TabIndex = 4
        Me.Label83.Text = "Consecutivo de Notas de Crédito (E)"
        '
        'tbConsecutivoNDC
        '
        Me.tbConsecutivoNDC.Location = New System.Drawing.Point(225, 40)
        Me.tbConsecutivoNDC.MaxLength = 8
        Me.tbConsecutivoNDC.Name = "tbConsecutivoNDC"
        Me.tbConsecutivoNDC.Size = New System.Drawing.Size(89, 20)
        Me.tbConsecutivoNDC.TabIndex = 5
        Me.tbConsecutivoNDC.Text = "0"
        Me.tbConsecutivoNDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieFacturas
        '
        Me.tbSerieFacturas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSerieFacturas.Location = New System.Drawing.Point(506, 19)
        Me.tbSerieFacturas.MaxLength = 254
        Me.tbSerieFacturas.Name = "tbSerieFacturas"
        Me.tbSerieFacturas.Size = New System.Drawing.Size(89, 20)
        Me.tbSerieFacturas.TabIndex = 3
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(324, 22)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(102, 13)
        Me.Label106.TabIndex = 2
        Me.Label106.Text = "Serie de Facturas (I)"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(9, 22)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(137, 13)
        Me.Label105.TabIndex = 0
        Me.Label105.Text = "Consecutivo de Facturas (I)"
        '
        'tbConsecutivoFacturas
        '
        Me.tbConsecutivoFacturas.Location = New System.Drawing.Point(225, 19)
        Me.tbConsecutivoFacturas.MaxLength = 8
        Me.tbConsecutivoFacturas.Name = "tbConsecutivoFacturas"
        Me.tbConsecutivoFacturas.Size = New System.Drawing.Size(89, 20)
        Me.tbConsecutivoFacturas.TabIndex = 1
        Me.tbConsecutivoFacturas.Text = "0"
        Me.tbConsecutivoFacturas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(14, 58)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(129, 13)
        Me.Label33.TabIndex = 47
        Me.Label33.Text = "Consecutivo de traspasos"
        '
        'tbDevolucionesProveedor
        '
        Me.tbDevolucionesProveedor.Location = New System.Drawing.Point(411, 31)
        Me.tbDevolucionesProveedor.MaxLength = 8
        Me.tbDevolucionesProveedor.Name = "tbDevolucionesProveedor"
        Me.tbDevolucionesProveedor.Size = New System.Drawing.Size(89, 20)
        Me.tbDevolucionesProveedor.TabIndex = 46
        Me.tbDevolucionesProveedor.Text = "0"
        Me.tbDevolucionesProveedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(262, 35)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(132, 13)
        Me.Label35.TabIndex = 45
        Me.Label35.Text = "Devoluciones a proveedor"
        '
        'tbConsecutivoVentas
        '
        Me.tbConsecutivoVentas.Location = New System.Drawing.Point(411, 8)
        Me.tbConsecutivoVentas.MaxLength = 8
        Me.tbConsecutivoVentas.Name = "tbConsecutivoVentas"
        Me.tbConsecutivoVentas.Size = New System.Drawing.Size(89, 20)
        Me.tbConsecutivoVentas.TabIndex = 42
        Me.tbConsecutivoVentas.Text = "0"
        Me.tbConsecutivoVentas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(262, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(116, 13)
        Me.Label34.TabIndex = 41
        Me.Label34.Text = "Consecutivo de ventas"
        '
        'tbConsecutivoTraspasos
        '
        Me.tbConsecutivoTraspasos.Location = New System.Drawing.Point(163, 54)
        Me.tbConsecutivoTraspasos.MaxLength = 8
        Me.tbConsecutivoTraspasos.Name = "tbConsecutivoTraspasos"
        Me.tbConsecutivoTraspasos.Size = New System.Drawing.Size(89, 20)
        Me.tbConsecutivoTraspasos.TabIndex = 48
        Me.tbConsecutivoTraspasos.Text = "0"
        Me.tbConsecutivoTraspasos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbConsecutivoPedidos
        '
        Me.tbConsecutivoPedidos.Location = New System.Drawing.Point(163, 31)
        Me.tbConsecutivoPedidos.MaxLength = 8
        Me.tbConsecutivoPedidos.Name = "tbConsecutivoPedidos"
        Me.tbConsecutivoPedidos.Size = New System.Drawing.Size(89, 20)
        Me.tbConsecutivoPedidos.TabIndex = 44
        Me.tbConsecutivoPedidos.Text = "0"
        Me.tbConsecutivoPedidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(14, 35)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(121, 13)
        Me.Label32.TabIndex = 43
        Me.Label32.Text = "Consecutivo de pedidos"
        '
        'tbConsecutivoCotizaciones
        '
        Me.tbConsecutivoCotizaciones.Location = New System.Drawing.Point(163, 8)
        Me.tbConsecutivoCotizaciones.MaxLength = 8
        Me.tbConsecutivoCotizaciones.Name = "tbConsecutivoCotizaciones"
        Me.tbConsecutivoCotizaciones.Size = New System.Drawing.Size(89, 20)
        Me.tbConsecutivoCotizaciones.TabIndex = 40
        Me.tbConsecutivoCotizaciones.Text = "0"
        Me.tbConsecutivoCotizaciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(14, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(143, 13)
        Me.Label31.TabIndex = 39
        Me.Label31.Text = "Consecutivo de cotizaciones"
        '
        'TabConfiguracion
        '
        Me.TabConfiguracion.Controls.Add(Me.Panel2)
        Me.TabConfiguracion.Controls.Add(Me.Panel3)
        Me.TabConfiguracion.Controls.Add(Me.pnlImpuestoZona)
        Me.TabConfiguracion.Controls.Add(Me.pnlMonedaNacional)
        Me.TabConfiguracion.Controls.Add(Me.pnlAutorizaModificaPrecio)
        Me.TabConfiguracion.Controls.Add(Me.pnlGruposDeUsuarios)
        Me.TabConfiguracion.Controls.Add(Me.pnlDescuentos)
        Me.TabConfiguracion.Controls.Add(Me.Label28)
        Me.TabConfiguracion.Controls.Add(Me.btnParametrosGenerales)
        Me.TabConfiguracion.Controls.Add(Me.dgvCuentasBancarias)
        Me.TabConfiguracion.Controls.Add(Me.btnAgregarCuentas)
        Me.TabConfiguracion.Controls.Add(Me.GroupBox6)
        Me.TabConfiguracion.Location = New System.Drawing.Point(4, 22)
        Me.TabConfiguracion.Name = "TabConfiguracion"
        Me.TabConfiguracion.Size = New System.Drawing.Size(743, 460)
        Me.TabConfiguracion.TabIndex = 2
        Me.TabConfiguracion.Text = "Configuración"
        Me.TabConfiguracion.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbLDPAsignada)
        Me.Panel2.Controls.Add(Me.Label64)
        Me.Panel2.Location = New System.Drawing.Point(591, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(149, 53)
        Me.Panel2.TabIndex = 59
        '
        'cmbLDPAsignada
        '
        Me.cmbLDPAsignada.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbLDPAsignada.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbLDPAsignada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLDPAsignada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLDPAsignada.FormattingEnabled = True
        Me.cmbLDPAsignada.Location = New System.Drawing.Point(50, 24)
        Me.cmbLDPAsignada.Name = "cmbLDPAsignada"
        Me.cmbLDPAsignada.Size = New System.Drawing.Size(49, 21)
        Me.cmbLDPAsignada.TabIndex = 25
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(8, 5)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(127, 13)
        Me.Label64.TabIndex = 24
        Me.Label64.Text = "Lista de precios asignada"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.tbVersionFactura)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Location = New System.Drawing.Point(591, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(149, 77)
        Me.Panel3.TabIndex = 55
        '
        'tbVersionFactura
        '
        Me.tbVersionFactura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbVersionFactura.Location = New System.Drawing.Point(55, 27)
        Me.tbVersionFactura.MaxLength = 254
        Me.tbVersionFactura.Name = "tbVersionFactura"
        Me.tbVersionFactura.ReadOnly = True
        Me.tbVersionFactura.Size = New System.Drawing.Size(36, 20)
        Me.tbVersionFactura.TabIndex = 25
        Me.tbVersionFactura.TabStop = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(25, 5)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(93, 13)
        Me.Label42.TabIndex = 24
        Me.Label42.Text = "Versión de factura"
        '
        'pnlImpuestoZona
        '
        Me.pnlImpuestoZona.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImpuestoZona.Controls.Add(Me.cmbImpuestoZona)
        Me.pnlImpuestoZona.Controls.Add(Me.Label41)
        Me.pnlImpuestoZona.Location = New System.Drawing.Point(234, 116)
        Me.pnlImpuestoZona.Name = "pnlImpuestoZona"
        Me.pnlImpuestoZona.Size = New System.Drawing.Size(356, 29)
        Me.pnlImpuestoZona.TabIndex = 58
        '
        'cmbImpuestoZona
        '
        Me.cmbImpuestoZona.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbImpuestoZona.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbImpuestoZona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpuestoZona.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbImpuestoZona.FormattingEnabled = True
        Me.cmbImpuestoZona.Location = New System.Drawing.Point(112, 3)
        Me.cmbImpuestoZona.Name = "cmbImpuestoZona"
        Me.cmbImpuestoZona.Size = New System.Drawing.Size(237, 21)
        Me.cmbImpuestoZona.TabIndex = 24
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(4, 8)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(102, 13)
        Me.Label41.TabIndex = 23
        Me.Label41.Text = "Impuesto en la zona"
        '
        'pnlMonedaNacional
        '
        Me.pnlMonedaNacional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMonedaNacional.Controls.Add(Me.cmbMonedaNacional)
        Me.pnlMonedaNacional.Controls.Add(Me.Label40)
        Me.pnlMonedaNacional.Location = New System.Drawing.Point(234, 84)
        Me.pnlMonedaNacional.Name = "pnlMonedaNacional"
        Me.pnlMonedaNacional.Size = New System.Drawing.Size(356, 29)
        Me.pnlMonedaNacional.TabIndex = 57
        '
        'cmbMonedaNacional
        '
        Me.cmbMonedaNacional.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMonedaNacional.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMonedaNacional.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonedaNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMonedaNacional.FormattingEnabled = True
        Me.cmbMonedaNacional.Location = New System.Drawing.Point(112, 3)
        Me.cmbMonedaNacional.Name = "cmbMonedaNacional"
        Me.cmbMonedaNacional.Size = New System.Drawing.Size(237, 21)
        Me.cmbMonedaNacional.TabIndex = 24
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(4, 8)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 13)
        Me.Label40.TabIndex = 23
        Me.Label40.Text = "Moneda nacional"
        '
        'pnlAutorizaModificaPrecio
        '
        Me.pnlAutorizaModificaPrecio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAutorizaModificaPrecio.Controls.Add(Me.tbGrupoQueAutorizaModificacionDePrecio)
        Me.pnlAutorizaModificaPrecio.Controls.Add(Me.Label39)
        Me.pnlAutorizaModificaPrecio.Controls.Add(Me.Label54)
        Me.pnlAutorizaModificaPrecio.Controls.Add(Me.chkRequiereAutorizacionParaModificacionDePrecio)
        Me.pnlAutorizaModificaPrecio.Controls.Add(Me.Label53)
        Me.pnlAutorizaModificaPrecio.Location = New System.Drawing.Point(234, 4)
        Me.pnlAutorizaModificaPrecio.Name = "pnlAutorizaModificaPrecio"
        Me.pnlAutorizaModificaPrecio.Size = New System.Drawing.Size(356, 77)
        Me.pnlAutorizaModificaPrecio.TabIndex = 54
        '
        'tbGrupoQueAutorizaModificacionDePrecio
        '
        Me.tbGrupoQueAutorizaModificacionDePrecio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbGrupoQueAutorizaModificacionDePrecio.Location = New System.Drawing.Point(250, 51)
        Me.tbGrupoQueAutorizaModificacionDePrecio.MaxLength = 3
        Me.tbGrupoQueAutorizaModificacionDePrecio.Name = "tbGrupoQueAutorizaModificacionDePrecio"
        Me.tbGrupoQueAutorizaModificacionDePrecio.Size = New System.Drawing.Size(36, 20)
        Me.tbGrupoQueAutorizaModificacionDePrecio.TabIndex = 3
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 3)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(302, 13)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "Autorizacion de modificación de precios en cotizadores y cajas"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(5, 54)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(206, 13)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "Grupo que autoriza modificacion de precio"
        '
        'chkRequiereAutorizacionParaModificacionDePrecio
        '
        Me.chkRequiereAutorizacionParaModificacionDePrecio.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRequiereAutorizacionParaModificacionDePrecio.AutoSize = True
        Me.chkRequiereAutorizacionParaModificacionDePrecio.BackColor = System.Drawing.Color.Orange
        Me.chkRequiereAutorizacionParaModificacionDePrecio.Location = New System.Drawing.Point(255, 26)
        Me.chkRequiereAutorizacionParaModificacionDePrecio.Name = "chkRequiereAutorizacionParaModificacionDePrecio"
        Me.chkRequiereAutorizacionParaModificacionDePrecio.Size = New System.Drawing.Size(31, 23)
        Me.chkRequiereAutorizacionParaModificacionDePrecio.TabIndex = 1
        Me.chkRequiereAutorizacionParaModificacionDePrecio.Text = "No"
        Me.chkRequiereAutorizacionParaModificacionDePrecio.UseVisualStyleBackColor = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(5, 31)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(246, 13)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "Requiere autorizacion para modificacion de precio:"
        '
        'pnlGruposDeUsuarios
        '
        Me.pnlGruposDeUsuarios.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGruposDeUsuarios.Controls.Add(Me.tbUsuariosCajas)
        Me.pnlGruposDeUsuarios.Controls.Add(Me.Label43)
        Me.pnlGruposDeUsuarios.Controls.Add(Me.Label44)
        Me.pnlGruposDeUsuarios.Controls.Add(Me.tbUsuariosAdministracion)
        Me.pnlGruposDeUsuarios.Location = New System.Drawing.Point(4, 4)
        Me.pnlGruposDeUsuarios.Name = "pnlGruposDeUsuarios"
        Me.pnlGruposDeUsuarios.Size = New System.Drawing.Size(229, 52)
        Me.pnlGruposDeUsuarios.TabIndex = 53
        '
        'tbUsuariosCajas
        '
        Me.tbUsuariosCajas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbUsuariosCajas.Location = New System.Drawing.Point(185, 25)
        Me.tbUsuariosCajas.MaxLength = 3
        Me.tbUsuariosCajas.Name = "tbUsuariosCajas"
        Me.tbUsuariosCajas.Size = New System.Drawing.Size(36, 20)
        Me.tbUsuariosCajas.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(4, 5)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(178, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Grupo de usuarios de administración"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(4, 28)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(136, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Grupo de usuarios de cajas"
        '
        'tbUsuariosAdministracion
        '
        Me.tbUsuariosAdministracion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbUsuariosAdministracion.Location = New System.Drawing.Point(185, 2)
        Me.tbUsuariosAdministracion.MaxLength = 3
        Me.tbUsuariosAdministracion.Name = "tbUsuariosAdministracion"
        Me.tbUsuariosAdministracion.Size = New System.Drawing.Size(36, 20)
        Me.tbUsuariosAdministracion.TabIndex = 1
        '
        'pnlDescuentos
        '
        Me.pnlDescuentos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDescuentos.Controls.Add(Me.Label15)
        Me.pnlDescuentos.Controls.Add(Me.chkDctoPorCliente)
        Me.pnlDescuentos.Controls.Add(Me.chkDctoModEnLaVenta)
        Me.pnlDescuentos.Controls.Add(Me.Label60)
        Me.pnlDescuentos.Controls.Add(Me.Label61)
        Me.pnlDescuentos.Controls.Add(Me.chkAplSobreOtrasPromociones)
        Me.pnlDescuentos.Controls.Add(Me.chkAplTeniendoAdeudo)
        Me.pnlDescuentos.Controls.Add(Me.Label59)
        Me.pnlDescuentos.Location = New System.Drawing.Point(4, 59)
        Me.pnlDescuentos.Name = "pnlDescuentos"
        Me.pnlDescuentos.Size = New System.Drawing.Size(229, 100)
        Me.pnlDescuentos.TabIndex = 56
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(4, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Manejar descuento por cliente"
        '
        'chkDctoPorCliente
        '
        Me.chkDctoPorCliente.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkDctoPorCliente.AutoSize = True
        Me.chkDctoPorCliente.BackColor = System.Drawing.Color.Orange
        Me.chkDctoPorCliente.Location = New System.Drawing.Point(183, 3)
        Me.chkDctoPorCliente.Name = "chkDctoPorCliente"
        Me.chkDctoPorCliente.Size = New System.Drawing.Size(31, 23)
        Me.chkDctoPorCliente.TabIndex = 1
        Me.chkDctoPorCliente.Text = "No"
        Me.chkDctoPorCliente.UseVisualStyleBackColor = False
        '
        'chkDctoModEnLaVenta
        '
        Me.chkDctoModEnLaVenta.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkDctoModEnLaVenta.AutoSize = True
        Me.chkDctoModEnLaVenta.BackColor = System.Drawing.Color.Orange
        Me.chkDctoModEnLaVenta.Location = New System.Drawing.Point(183, 72)
        Me.chkDctoModEnLaVenta.Name = "chkDctoModEnLaVenta"
        Me.chkDctoModEnLaVenta.Size = New System.Drawing.Size(31, 23)
        Me.chkDctoModEnLaVenta.TabIndex = 7
        Me.chkDctoModEnLaVenta.Text = "No"
        Me.chkDctoModEnLaVenta.UseVisualStyleBackColor = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(4, 31)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(154, 13)
        Me.Label60.TabIndex = 2
        Me.Label60.Text = "Aplica sobre otras promociones"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(4, 77)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(171, 13)
        Me.Label61.TabIndex = 6
        Me.Label61.Text = "Descuento modificable en la venta"
        '
        'chkAplSobreOtrasPromociones
        '
        Me.chkAplSobreOtrasPromociones.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkAplSobreOtrasPromociones.AutoSize = True
        Me.chkAplSobreOtrasPromociones.BackColor = System.Drawing.Color.Orange
        Me.chkAplSobreOtrasPromociones.Location = New System.Drawing.Point(183, 26)
        Me.chkAplSobreOtrasPromociones.Name = "chkAplSobreOtrasPromociones"
        Me.chkAplSobreOtrasPromociones.Size = New System.Drawing.Size(31, 23)
        Me.chkAplSobreOtrasPromociones.TabIndex = 3
        Me.chkAplSobreOtrasPromociones.Text = "No"
        Me.chkAplSobreOtrasPromociones.UseVisualStyleBackColor = False
        '
        'chkAplTeniendoAdeudo
        '
        Me.chkAplTeniendoAdeudo.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkAplTeniendoAdeudo.AutoSize = True
        Me.chkAplTeniendoAdeudo.BackColor = System.Drawing.Color.Orange
        Me.chkAplTeniendoAdeudo.Location = New System.Drawing.Point(183, 49)
        Me.chkAplTeniendoAdeudo.Name = "chkAplTeniendoAdeudo"
        Me.chkAplTeniendoAdeudo.Size = New System.Drawing.Size(31, 23)
        Me.chkAplTeniendoAdeudo.TabIndex = 5
        Me.chkAplTeniendoAdeudo.Text = "No"
        Me.chkAplTeniendoAdeudo.UseVisualStyleBackColor = False
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(4, 54)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(119, 13)
        Me.Label59.TabIndex = 4
        Me.Label59.Text = "Aplica teniendo adeudo"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(248, 205)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(172, 17)
        Me.Label28.TabIndex = 62
        Me.Label28.Text = "Cuentas para depósito"
        '
        'btnParametrosGenerales
        '
        Me.btnParametrosGenerales.BackColor = System.Drawing.SystemColors.Control
        Me.btnParametrosGenerales.BackgroundImage = CType(resources.GetObject("btnParametrosGenerales.BackgroundImage"), System.Drawing.Image)
        Me.btnParametrosGenerales.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnParametrosGenerales.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnParametrosGenerales.Location = New System.Drawing.Point(4, 162)
        Me.btnParametrosGenerales.Name = "btnParametrosGenerales"
        Me.btnParametrosGenerales.Size = New System.Drawing.Size(736, 41)
        Me.btnParametrosGenerales.TabIndex = 60
        Me.btnParametrosGenerales.Text = "Parámetros para correo"
        Me.btnParametrosGenerales.UseVisualStyleBackColor = False
        '
        'dgvCuentasBancarias
        '
        Me.dgvCuentasBancarias.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvCuentasBancarias.AllowUserToAddRows = False
        Me.dgvCuentasBancarias.AllowUserToDeleteRows = False
        Me.dgvCuentasBancarias.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.PaleTurquoise
        Me.dgvCuentasBancarias.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCuentasBancarias.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasBancarias.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCuentasBancarias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCuentasBancarias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvRegistro, Me.dgvClaveDeBanco, Me.dgvBanco, Me.dgvRFC, Me.dgvDocumento, Me.dgvBorrar})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCuentasBancarias.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCuentasBancarias.Location = New System.Drawing.Point(63, 226)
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
        Me.dgvCuentasBancarias.Size = New System.Drawing.Size(677, 231)
        Me.dgvCuentasBancarias.TabIndex = 64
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
        '
        'dgvRFC
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvRFC.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvRFC.HeaderText = "R.F.C."
        Me.dgvRFC.Name = "dgvRFC"
        Me.dgvRFC.ReadOnly = True
        '
        'dgvDocumento
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvDocumento.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDocumento.HeaderText = "Cuenta Emisora/Receptora"
        Me.dgvDocumento.Name = "dgvDocumento"
        Me.dgvDocumento.ReadOnly = True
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
        Me.btnAgregarCuentas.BackColor = System.Drawing.SystemColors.Control
        Me.btnAgregarCuentas.BackgroundImage = CType(resources.GetObject("btnAgregarCuentas.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarCuentas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAgregarCuentas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregarCuentas.Location = New System.Drawing.Point(4, 228)
        Me.btnAgregarCuentas.Name = "btnAgregarCuentas"
        Me.btnAgregarCuentas.Size = New System.Drawing.Size(54, 76)
        Me.btnAgregarCuentas.TabIndex = 63
        Me.btnAgregarCuentas.Text = "Agregar Cuentas"
        Me.btnAgregarCuentas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregarCuentas.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.tbPuntosNivelSecundario)
        Me.GroupBox6.Controls.Add(Me.tbPuntosNivelPrimario)
        Me.GroupBox6.Controls.Add(Me.Label51)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.tbPesosNivelSecundario)
        Me.GroupBox6.Controls.Add(Me.tbPesosNivelPrimario)
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.chkManejarSistemaDePuntos)
        Me.GroupBox6.Enabled = False
        Me.GroupBox6.Location = New System.Drawing.Point(7, 205)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(157, 22)
        Me.GroupBox6.TabIndex = 57
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Manejar sistema de puntos"
        Me.GroupBox6.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(203, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(87, 13)
        Me.Label52.TabIndex = 86
        Me.Label52.Text = "Pesos --> Puntos"
        '
        'tbPuntosNivelSecundario
        '
        Me.tbPuntosNivelSecundario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPuntosNivelSecundario.Location = New System.Drawing.Point(262, 72)
        Me.tbPuntosNivelSecundario.MaxLength = 254
        Me.tbPuntosNivelSecundario.Name = "tbPuntosNivelSecundario"
        Me.tbPuntosNivelSecundario.Size = New System.Drawing.Size(55, 20)
        Me.tbPuntosNivelSecundario.TabIndex = 85
        '
        'tbPuntosNivelPrimario
        '
        Me.tbPuntosNivelPrimario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPuntosNivelPrimario.Location = New System.Drawing.Point(262, 49)
        Me.tbPuntosNivelPrimario.MaxLength = 254
        Me.tbPuntosNivelPrimario.Name = "tbPuntosNivelPrimario"
        Me.tbPuntosNivelPrimario.Size = New System.Drawing.Size(55, 20)
        Me.tbPuntosNivelPrimario.TabIndex = 84
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(224, 74)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 13)
        Me.Label51.TabIndex = 83
        Me.Label51.Text = "Eq. ="
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(224, 52)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(32, 13)
        Me.Label50.TabIndex = 82
        Me.Label50.Text = "Eq. ="
        '
        'tbPesosNivelSecundario
        '
        Me.tbPesosNivelSecundario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPesosNivelSecundario.Location = New System.Drawing.Point(163, 72)
        Me.tbPesosNivelSecundario.MaxLength = 254
        Me.tbPesosNivelSecundario.Name = "tbPesosNivelSecundario"
        Me.tbPesosNivelSecundario.Size = New System.Drawing.Size(55, 20)
        Me.tbPesosNivelSecundario.TabIndex = 81
        '
        'tbPesosNivelPrimario
        '
        Me.tbPesosNivelPrimario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPesosNivelPrimario.Location = New System.Drawing.Point(163, 49)
        Me.tbPesosNivelPrimario.MaxLength = 254
        Me.tbPesosNivelPrimario.Name = "tbPesosNivelPrimario"
        Me.tbPesosNivelPrimario.Size = New System.Drawing.Size(55, 20)
        Me.tbPesosNivelPrimario.TabIndex = 80
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(62, 74)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(86, 13)
        Me.Label49.TabIndex = 76
        Me.Label49.Text = "Nivel secundario"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(62, 52)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(70, 13)
        Me.Label48.TabIndex = 75
        Me.Label48.Text = "Nivel primario"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(277, 31)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(40, 13)
        Me.Label47.TabIndex = 74
        Me.Label47.Text = "Puntos"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(182, 31)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(36, 13)
        Me.Label46.TabIndex = 73
        Me.Label46.Text = "Pesos"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(43, 26)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(125, 13)
        Me.Label45.TabIndex = 72
        Me.Label45.Text = "Unidades de conversion:"
        '
        'chkManejarSistemaDePuntos
        '
        Me.chkManejarSistemaDePuntos.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkManejarSistemaDePuntos.AutoSize = True
        Me.chkManejarSistemaDePuntos.BackColor = System.Drawing.Color.Orange
        Me.chkManejarSistemaDePuntos.Location = New System.Drawing.Point(6, 21)
        Me.chkManejarSistemaDePuntos.Name = "chkManejarSistemaDePuntos"
        Me.chkManejarSistemaDePuntos.Size = New System.Drawing.Size(31, 23)
        Me.chkManejarSistemaDePuntos.TabIndex = 71
        Me.chkManejarSistemaDePuntos.Text = "No"
        Me.chkManejarSistemaDePuntos.UseVisualStyleBackColor = False
        '
        'TabVarios
        '
        Me.TabVarios.Controls.Add(Me.Panel1)
        Me.TabVarios.Controls.Add(Me.GroupBox10)
        Me.TabVarios.Controls.Add(Me.GroupBox14)
        Me.TabVarios.Controls.Add(Me.GroupBox9)
        Me.TabVarios.Location = New System.Drawing.Point(4, 22)
        Me.TabVarios.Name = "TabVarios"
        Me.TabVarios.Size = New System.Drawing.Size(743, 460)
        Me.TabVarios.TabIndex = 8
        Me.TabVarios.Text = "Varios"
        Me.TabVarios.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbSnapchat)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.tbYouTube)
        Me.Panel1.Controls.Add(Me.Label63)
        Me.Panel1.Controls.Add(Me.tbThreads)
        Me.Panel1.Controls.Add(Me.Label62)
        Me.Panel1.Controls.Add(Me.tbTikTok)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.tbTwitter)
        Me.Panel1.Controls.Add(Me.Label57)
        Me.Panel1.Controls.Add(Me.tbInstagram)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.tbFacebook)
        Me.Panel1.Controls.Add(Me.Label55)
        Me.Panel1.Location = New System.Drawing.Point(7, 99)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(507, 184)
        Me.Panel1.TabIndex = 90
        '
        'tbSnapchat
        '
        Me.tbSnapchat.Location = New System.Drawing.Point(65, 114)
        Me.tbSnapchat.MaxLength = 254
        Me.tbSnapchat.Name = "tbSnapchat"
        Me.tbSnapchat.Size = New System.Drawing.Size(436, 20)
        Me.tbSnapchat.TabIndex = 10
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(4, 118)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(53, 13)
        Me.Label67.TabIndex = 9
        Me.Label67.Text = "Snapchat"
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(7, 3)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(494, 20)
        Me.Label65.TabIndex = 0
        Me.Label65.Text = "Redes Sociales"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbYouTube
        '
        Me.tbYouTube.Location = New System.Drawing.Point(65, 158)
        Me.tbYouTube.MaxLength = 254
        Me.tbYouTube.Name = "tbYouTube"
        Me.tbYouTube.Size = New System.Drawing.Size(436, 20)
        Me.tbYouTube.TabIndex = 14
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(4, 162)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(51, 13)
        Me.Label63.TabIndex = 13
        Me.Label63.Text = "YouTube"
        '
        'tbThreads
        '
        Me.tbThreads.Location = New System.Drawing.Point(65, 136)
        Me.tbThreads.MaxLength = 254
        Me.tbThreads.Name = "tbThreads"
        Me.tbThreads.Size = New System.Drawing.Size(436, 20)
        Me.tbThreads.TabIndex = 12
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(4, 140)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(46, 13)
        Me.Label62.TabIndex = 11
        Me.Label62.Text = "Threads"
        '
        'tbTikTok
        '
        Me.tbTikTok.Location = New System.Drawing.Point(65, 92)
        Me.tbTikTok.MaxLength = 254
        Me.tbTikTok.Name = "tbTikTok"
        Me.tbTikTok.Size = New System.Drawing.Size(436, 20)
        Me.tbTikTok.TabIndex = 8
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(4, 96)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(41, 13)
        Me.Label58.TabIndex = 7
        Me.Label58.Text = "TikTok"
        '
        'tbTwitter
        '
        Me.tbTwitter.Location = New System.Drawing.Point(65, 70)
        Me.tbTwitter.MaxLength = 254
        Me.tbTwitter.Name = "tbTwitter"
        Me.tbTwitter.Size = New System.Drawing.Size(436, 20)
        Me.tbTwitter.TabIndex = 6
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(4, 74)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(51, 13)
        Me.Label57.TabIndex = 5
        Me.Label57.Text = "X (twitter)"
        '
        'tbInstagram
        '
        Me.tbInstagram.Location = New System.Drawing.Point(65, 48)
        Me.tbInstagram.MaxLength = 254
        Me.tbInstagram.Name = "tbInstagram"
        Me.tbInstagram.Size = New System.Drawing.Size(436, 20)
        Me.tbInstagram.TabIndex = 4
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(4, 52)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(53, 13)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "Instagram"
        '
        'tbFacebook
        '
        Me.tbFacebook.Location = New System.Drawing.Point(65, 26)
        Me.tbFacebook.MaxLength = 254
        Me.tbFacebook.Name = "tbFacebook"
        Me.tbFacebook.Size = New System.Drawing.Size(436, 20)
        Me.tbFacebook.TabIndex = 2
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(4, 30)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(55, 13)
        Me.Label55.TabIndex = 1
        Me.Label55.Text = "Facebook"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label66)
        Me.GroupBox10.Controls.Add(Me.tbContraseña)
        Me.GroupBox10.Controls.Add(Me.tbVerificaContraseña)
        Me.GroupBox10.Controls.Add(Me.Label70)
        Me.GroupBox10.Location = New System.Drawing.Point(7, 39)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(507, 51)
        Me.GroupBox10.TabIndex = 89
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Contraseña para borrar un producto en venta"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(5, 26)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(61, 13)
        Me.Label66.TabIndex = 3
        Me.Label66.Text = "Contraseña"
        '
        'tbContraseña
        '
        Me.tbContraseña.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbContraseña.Location = New System.Drawing.Point(69, 22)
        Me.tbContraseña.MaxLength = 10
        Me.tbContraseña.Name = "tbContraseña"
        Me.tbContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbContraseña.Size = New System.Drawing.Size(84, 20)
        Me.tbContraseña.TabIndex = 0
        '
        'tbVerificaContraseña
        '
        Me.tbVerificaContraseña.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbVerificaContraseña.Location = New System.Drawing.Point(292, 22)
        Me.tbVerificaContraseña.MaxLength = 10
        Me.tbVerificaContraseña.Name = "tbVerificaContraseña"
        Me.tbVerificaContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbVerificaContraseña.Size = New System.Drawing.Size(84, 20)
        Me.tbVerificaContraseña.TabIndex = 2
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(156, 26)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(133, 13)
        Me.Label70.TabIndex = 1
        Me.Label70.Text = "Verificacion de contraseña"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.tbVigenciaCotizaciones)
        Me.GroupBox14.Controls.Add(Me.Label88)
        Me.GroupBox14.Controls.Add(Me.Label89)
        Me.GroupBox14.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(507, 35)
        Me.GroupBox14.TabIndex = 88
        Me.GroupBox14.TabStop = False
        '
        'tbVigenciaCotizaciones
        '
        Me.tbVigenciaCotizaciones.Location = New System.Drawing.Point(159, 10)
        Me.tbVigenciaCotizaciones.MaxLength = 8
        Me.tbVigenciaCotizaciones.Name = "tbVigenciaCotizaciones"
        Me.tbVigenciaCotizaciones.Size = New System.Drawing.Size(51, 20)
        Me.tbVigenciaCotizaciones.TabIndex = 1
        Me.tbVigenciaCotizaciones.Text = "0"
        Me.tbVigenciaCotizaciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(10, 14)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(125, 13)
        Me.Label88.TabIndex = 0
        Me.Label88.Text = "Vigencia de cotizaciones"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(216, 14)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(31, 13)
        Me.Label89.TabIndex = 2
        Me.Label89.Text = "días."
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rbtnUltimoPrecioDeCompra)
        Me.GroupBox9.Controls.Add(Me.rbtnUEPS)
        Me.GroupBox9.Controls.Add(Me.rbtnPEPS)
        Me.GroupBox9.Controls.Add(Me.rbtnPromedioPonderado)
        Me.GroupBox9.Location = New System.Drawing.Point(7, 291)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(507, 68)
        Me.GroupBox9.TabIndex = 91
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Metodo de inventario"
        '
        'rbtnUltimoPrecioDeCompra
        '
        Me.rbtnUltimoPrecioDeCompra.AutoSize = True
        Me.rbtnUltimoPrecioDeCompra.Location = New System.Drawing.Point(262, 44)
        Me.rbtnUltimoPrecioDeCompra.Name = "rbtnUltimoPrecioDeCompra"
        Me.rbtnUltimoPrecioDeCompra.Size = New System.Drawing.Size(141, 17)
        Me.rbtnUltimoPrecioDeCompra.TabIndex = 3
        Me.rbtnUltimoPrecioDeCompra.TabStop = True
        Me.rbtnUltimoPrecioDeCompra.Text = "Ultimo Precio de Compra"
        Me.rbtnUltimoPrecioDeCompra.UseVisualStyleBackColor = True
        '
        'rbtnUEPS
        '
        Me.rbtnUEPS.AutoSize = True
        Me.rbtnUEPS.Location = New System.Drawing.Point(166, 44)
        Me.rbtnUEPS.Name = "rbtnUEPS"
        Me.rbtnUEPS.Size = New System.Drawing.Size(66, 17)
        Me.rbtnUEPS.TabIndex = 2
        Me.rbtnUEPS.TabStop = True
        Me.rbtnUEPS.Text = "U.E.P.S."
        Me.rbtnUEPS.UseVisualStyleBackColor = True
        '
        'rbtnPEPS
        '
        Me.rbtnPEPS.AutoSize = True
        Me.rbtnPEPS.Location = New System.Drawing.Point(166, 25)
        Me.rbtnPEPS.Name = "rbtnPEPS"
        Me.rbtnPEPS.Size = New System.Drawing.Size(65, 17)
        Me.rbtnPEPS.TabIndex = 1
        Me.rbtnPEPS.TabStop = True
        Me.rbtnPEPS.Text = "P.E.P.S."
        Me.rbtnPEPS.UseVisualStyleBackColor = True
        '
        'rbtnPromedioPonderado
        '
        Me.rbtnPromedioPonderado.AutoSize = True
        Me.rbtnPromedioPonderado.Location = New System.Drawing.Point(18, 25)
        Me.rbtnPromedioPonderado.Name = "rbtnPromedioPonderado"
        Me.rbtnPromedioPonderado.Size = New System.Drawing.Size(124, 17)
        Me.rbtnPromedioPonderado.TabIndex = 0
        Me.rbtnPromedioPonderado.TabStop = True
        Me.rbtnPromedioPonderado.Text = "Promedio Ponderado"
        Me.rbtnPromedioPonderado.UseVisualStyleBackColor = True
        '
        'TabSAT
        '
        Me.TabSAT.Controls.Add(Me.tbRegimenFiscal)
        Me.TabSAT.Controls.Add(Me.btnBuscarRegimen)
        Me.TabSAT.Controls.Add(Me.tbRFCCteGenerico)
        Me.TabSAT.Controls.Add(Me.tbClienteGenericoNombre)
        Me.TabSAT.Controls.Add(Me.btnBuscarCteGenerico)
        Me.TabSAT.Controls.Add(Me.tbClienteGenerico)
        Me.TabSAT.Controls.Add(Me.tbRegimenFiscalDescripcion)
        Me.TabSAT.Controls.Add(Me.btnBuscarRutaLOGS)
        Me.TabSAT.Controls.Add(Me.tbRutaLOGS)
        Me.TabSAT.Controls.Add(Me.Label38)
        Me.TabSAT.Controls.Add(Me.btnBuscarRutaXML)
        Me.TabSAT.Controls.Add(Me.tbRutaXML)
        Me.TabSAT.Controls.Add(Me.Label37)
        Me.TabSAT.Controls.Add(Me.btnBuscarRutaPDF)
        Me.TabSAT.Controls.Add(Me.tbRutaPDF)
        Me.TabSAT.Controls.Add(Me.Label36)
        Me.TabSAT.Controls.Add(Me.btnValidaEmitirFacturas)
        Me.TabSAT.Controls.Add(Me.btnQuitarNumeroCer)
        Me.TabSAT.Controls.Add(Me.tbNombreArchivoCer)
        Me.TabSAT.Controls.Add(Me.tbNombreArchivoKey)
        Me.TabSAT.Controls.Add(Me.Label69)
        Me.TabSAT.Controls.Add(Me.Label68)
        Me.TabSAT.Controls.Add(Me.btnBuscarRutaUtilerias)
        Me.TabSAT.Controls.Add(Me.tbRutaUtilerias)
        Me.TabSAT.Controls.Add(Me.Label107)
        Me.TabSAT.Controls.Add(Me.btnQuitarArchivoCer)
        Me.TabSAT.Controls.Add(Me.btnCargarArchivoCer)
        Me.TabSAT.Controls.Add(Me.tbArchivoCer)
        Me.TabSAT.Controls.Add(Me.Label102)
        Me.TabSAT.Controls.Add(Me.btnBuscarNumeroDeCertificado)
        Me.TabSAT.Controls.Add(Me.tbNumeroDeCertificado)
        Me.TabSAT.Controls.Add(Me.Label101)
        Me.TabSAT.Controls.Add(Me.btnQuitarArchivoKey)
        Me.TabSAT.Controls.Add(Me.btnCargarArchivoKey)
        Me.TabSAT.Controls.Add(Me.tbArchivoKey)
        Me.TabSAT.Controls.Add(Me.Label100)
        Me.TabSAT.Location = New System.Drawing.Point(4, 22)
        Me.TabSAT.Name = "TabSAT"
        Me.TabSAT.Size = New System.Drawing.Size(743, 460)
        Me.TabSAT.TabIndex = 9
        Me.TabSAT.Text = "S.A.T."
        Me.TabSAT.UseVisualStyleBackColor = True
        '
        'tbRegimenFiscal
        '
        Me.tbRegimenFiscal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegimenFiscal.Enabled = False
        Me.tbRegimenFiscal.Location = New System.Drawing.Point(93, 318)
        Me.tbRegimenFiscal.MaxLength = 254
        Me.tbRegimenFiscal.Name = "tbRegimenFiscal"
        Me.tbRegimenFiscal.ReadOnly = True
        Me.tbRegimenFiscal.Size = New System.Drawing.Size(53, 20)
        Me.tbRegimenFiscal.TabIndex = 154
        '
        'btnBuscarRegimen
        '
        Me.btnBuscarRegimen.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarRegimen.Location = New System.Drawing.Point(3, 318)
        Me.btnBuscarRegimen.Name = "btnBuscarRegimen"
        Me.btnBuscarRegimen.Size = New System.Drawing.Size(84, 21)
        Me.btnBuscarRegimen.TabIndex = 147
        Me.btnBuscarRegimen.Text = "Régimen"
        Me.btnBuscarRegimen.UseVisualStyleBackColor = False
        '
        'tbRFCCteGenerico
        '
        Me.tbRFCCteGenerico.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFCCteGenerico.Enabled = False
        Me.tbRFCCteGenerico.Location = New System.Drawing.Point(609, 341)
        Me.tbRFCCteGenerico.MaxLength = 254
        Me.tbRFCCteGenerico.Name = "tbRFCCteGenerico"
        Me.tbRFCCteGenerico.ReadOnly = True
        Me.tbRFCCteGenerico.Size = New System.Drawing.Size(129, 20)
        Me.tbRFCCteGenerico.TabIndex = 152
        '
        'tbClienteGenericoNombre
        '
        Me.tbClienteGenericoNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbClienteGenericoNombre.Enabled = False
        Me.tbClienteGenericoNombre.Location = New System.Drawing.Point(150, 341)
        Me.tbClienteGenericoNombre.MaxLength = 254
        Me.tbClienteGenericoNombre.Name = "tbClienteGenericoNombre"
        Me.tbClienteGenericoNombre.ReadOnly = True
        Me.tbClienteGenericoNombre.Size = New System.Drawing.Size(453, 20)
        Me.tbClienteGenericoNombre.TabIndex = 151
        '
        'btnBuscarCteGenerico
        '
        Me.btnBuscarCteGenerico.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarCteGenerico.Location = New System.Drawing.Point(3, 341)
        Me.btnBuscarCteGenerico.Name = "btnBuscarCteGenerico"
        Me.btnBuscarCteGenerico.Size = New System.Drawing.Size(84, 21)
        Me.btnBuscarCteGenerico.TabIndex = 150
        Me.btnBuscarCteGenerico.Text = "Cte. genérico"
        Me.btnBuscarCteGenerico.UseVisualStyleBackColor = False
        '
        'tbClienteGenerico
        '
        Me.tbClienteGenerico.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbClienteGenerico.Location = New System.Drawing.Point(93, 341)
        Me.tbClienteGenerico.MaxLength = 254
        Me.tbClienteGenerico.Name = "tbClienteGenerico"
        Me.tbClienteGenerico.Size = New System.Drawing.Size(53, 20)
        Me.tbClienteGenerico.TabIndex = 149
        '
        'tbRegimenFiscalDescripcion
        '
        Me.tbRegimenFiscalDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegimenFiscalDescripcion.Enabled = False
        Me.tbRegimenFiscalDescripcion.Location = New System.Drawing.Point(150, 318)
        Me.tbRegimenFiscalDescripcion.MaxLength = 254
        Me.tbRegimenFiscalDescripcion.Name = "tbRegimenFiscalDescripcion"
        Me.tbRegimenFiscalDescripcion.ReadOnly = True
        Me.tbRegimenFiscalDescripcion.Size = New System.Drawing.Size(588, 20)
        Me.tbRegimenFiscalDescripcion.TabIndex = 147
        '
        'btnBuscarRutaLOGS
        '
        Me.btnBuscarRutaLOGS.Image = CType(resources.GetObject("btnBuscarRutaLOGS.Image"), System.Drawing.Image)
        Me.btnBuscarRutaLOGS.Location = New System.Drawing.Point(702, 68)
        Me.btnBuscarRutaLOGS.Name = "btnBuscarRutaLOGS"
        Me.btnBuscarRutaLOGS.Size = New System.Drawing.Size(36, 20)
        Me.btnBuscarRutaLOGS.TabIndex = 128
        Me.btnBuscarRutaLOGS.UseVisualStyleBackColor = True
        '
        'tbRutaLOGS
        '
        Me.tbRutaLOGS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRutaLOGS.Enabled = False
        Me.tbRutaLOGS.Location = New System.Drawing.Point(93, 68)
        Me.tbRutaLOGS.MaxLength = 254
        Me.tbRutaLOGS.Name = "tbRutaLOGS"
        Me.tbRutaLOGS.ReadOnly = True
        Me.tbRutaLOGS.Size = New System.Drawing.Size(589, 20)
        Me.tbRutaLOGS.TabIndex = 127
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(4, 71)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(62, 13)
        Me.Label38.TabIndex = 126
        Me.Label38.Text = "Ruta LOGS"
        '
        'btnBuscarRutaXML
        '
        Me.btnBuscarRutaXML.Image = CType(resources.GetObject("btnBuscarRutaXML.Image"), System.Drawing.Image)
        Me.btnBuscarRutaXML.Location = New System.Drawing.Point(702, 46)
        Me.btnBuscarRutaXML.Name = "btnBuscarRutaXML"
        Me.btnBuscarRutaXML.Size = New System.Drawing.Size(36, 20)
        Me.btnBuscarRutaXML.TabIndex = 125
        Me.btnBuscarRutaXML.UseVisualStyleBackColor = True
        '
        'tbRutaXML
        '
        Me.tbRutaXML.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRutaXML.Enabled = False
        Me.tbRutaXML.Location = New System.Drawing.Point(93, 47)
        Me.tbRutaXML.MaxLength = 254
        Me.tbRutaXML.Name = "tbRutaXML"
        Me.tbRutaXML.ReadOnly = True
        Me.tbRutaXML.Size = New System.Drawing.Size(589, 20)
        Me.tbRutaXML.TabIndex = 124
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(4, 50)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(55, 13)
        Me.Label37.TabIndex = 123
        Me.Label37.Text = "Ruta XML"
        '
        'btnBuscarRutaPDF
        '
        Me.btnBuscarRutaPDF.Image = CType(resources.GetObject("btnBuscarRutaPDF.Image"), System.Drawing.Image)
        Me.btnBuscarRutaPDF.Location = New System.Drawing.Point(702, 25)
        Me.btnBuscarRutaPDF.Name = "btnBuscarRutaPDF"
        Me.btnBuscarRutaPDF.Size = New System.Drawing.Size(36, 20)
        Me.btnBuscarRutaPDF.TabIndex = 122
        Me.btnBuscarRutaPDF.UseVisualStyleBackColor = True
        '
        'tbRutaPDF
        '
        Me.tbRutaPDF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRutaPDF.Enabled = False
        Me.tbRutaPDF.Location = New System.Drawing.Point(93, 26)
        Me.tbRutaPDF.MaxLength = 254
        Me.tbRutaPDF.Name = "tbRutaPDF"
        Me.tbRutaPDF.ReadOnly = True
        Me.tbRutaPDF.Size = New System.Drawing.Size(589, 20)
        Me.tbRutaPDF.TabIndex = 121
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(4, 29)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(54, 13)
        Me.Label36.TabIndex = 120
        Me.Label36.Text = "Ruta PDF"
        '
        'btnValidaEmitirFacturas
        '
        Me.btnValidaEmitirFacturas.BackColor = System.Drawing.Color.Orange
        Me.btnValidaEmitirFacturas.Enabled = False
        Me.btnValidaEmitirFacturas.Location = New System.Drawing.Point(93, 289)
        Me.btnValidaEmitirFacturas.Name = "btnValidaEmitirFacturas"
        Me.btnValidaEmitirFacturas.Size = New System.Drawing.Size(645, 23)
        Me.btnValidaEmitirFacturas.TabIndex = 145
        Me.btnValidaEmitirFacturas.Text = "Valida poder emitir facturas"
        Me.btnValidaEmitirFacturas.UseVisualStyleBackColor = False
        '
        'btnQuitarNumeroCer
        '
        Me.btnQuitarNumeroCer.BackColor = System.Drawing.Color.Orange
        Me.btnQuitarNumeroCer.Location = New System.Drawing.Point(689, 171)
        Me.btnQuitarNumeroCer.Name = "btnQuitarNumeroCer"
        Me.btnQuitarNumeroCer.Size = New System.Drawing.Size(50, 23)
        Me.btnQuitarNumeroCer.TabIndex = 138
        Me.btnQuitarNumeroCer.Text = "Quitar"
        Me.btnQuitarNumeroCer.UseVisualStyleBackColor = False
        '
        'tbNombreArchivoCer
        '
        Me.tbNombreArchivoCer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreArchivoCer.Enabled = False
        Me.tbNombreArchivoCer.Location = New System.Drawing.Point(93, 200)
        Me.tbNombreArchivoCer.MaxLength = 254
        Me.tbNombreArchivoCer.Name = "tbNombreArchivoCer"
        Me.tbNombreArchivoCer.ReadOnly = True
        Me.tbNombreArchivoCer.Size = New System.Drawing.Size(645, 20)
        Me.tbNombreArchivoCer.TabIndex = 140
        '
        'tbNombreArchivoKey
        '
        Me.tbNombreArchivoKey.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombreArchivoKey.Enabled = False
        Me.tbNombreArchivoKey.Location = New System.Drawing.Point(93, 121)
        Me.tbNombreArchivoKey.MaxLength = 254
        Me.tbNombreArchivoKey.Name = "tbNombreArchivoKey"
        Me.tbNombreArchivoKey.ReadOnly = True
        Me.tbNombreArchivoKey.Size = New System.Drawing.Size(645, 20)
        Me.tbNombreArchivoKey.TabIndex = 130
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(208, 226)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(367, 13)
        Me.Label69.TabIndex = 142
        Me.Label69.Text = "(Se muestra en forma parcial para comprobar que si hay un archivo cargado)"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(208, 147)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(367, 13)
        Me.Label68.TabIndex = 132
        Me.Label68.Text = "(Se muestra en forma parcial para comprobar que si hay un archivo cargado)"
        '
        'btnBuscarRutaUtilerias
        '
        Me.btnBuscarRutaUtilerias.Image = CType(resources.GetObject("btnBuscarRutaUtilerias.Image"), System.Drawing.Image)
        Me.btnBuscarRutaUtilerias.Location = New System.Drawing.Point(702, 4)
        Me.btnBuscarRutaUtilerias.Name = "btnBuscarRutaUtilerias"
        Me.btnBuscarRutaUtilerias.Size = New System.Drawing.Size(36, 20)
        Me.btnBuscarRutaUtilerias.TabIndex = 119
        Me.btnBuscarRutaUtilerias.UseVisualStyleBackColor = True
        '
        'tbRutaUtilerias
        '
        Me.tbRutaUtilerias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRutaUtilerias.Enabled = False
        Me.tbRutaUtilerias.Location = New System.Drawing.Point(93, 5)
        Me.tbRutaUtilerias.MaxLength = 254
        Me.tbRutaUtilerias.Name = "tbRutaUtilerias"
        Me.tbRutaUtilerias.ReadOnly = True
        Me.tbRutaUtilerias.Size = New System.Drawing.Size(589, 20)
        Me.tbRutaUtilerias.TabIndex = 118
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(4, 8)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(83, 13)
        Me.Label107.TabIndex = 117
        Me.Label107.Text = "Ruta de utilerias"
        '
        'btnQuitarArchivoCer
        '
        Me.btnQuitarArchivoCer.BackColor = System.Drawing.Color.Orange
        Me.btnQuitarArchivoCer.Location = New System.Drawing.Point(689, 221)
        Me.btnQuitarArchivoCer.Name = "btnQuitarArchivoCer"
        Me.btnQuitarArchivoCer.Size = New System.Drawing.Size(50, 23)
        Me.btnQuitarArchivoCer.TabIndex = 144
        Me.btnQuitarArchivoCer.Text = "Quitar"
        Me.btnQuitarArchivoCer.UseVisualStyleBackColor = False
        '
        'btnCargarArchivoCer
        '
        Me.btnCargarArchivoCer.BackColor = System.Drawing.Color.Orange
        Me.btnCargarArchivoCer.Location = New System.Drawing.Point(638, 221)
        Me.btnCargarArchivoCer.Name = "btnCargarArchivoCer"
        Me.btnCargarArchivoCer.Size = New System.Drawing.Size(50, 23)
        Me.btnCargarArchivoCer.TabIndex = 143
        Me.btnCargarArchivoCer.Text = "Cargar"
        Me.btnCargarArchivoCer.UseVisualStyleBackColor = False
        '
        'tbArchivoCer
        '
        Me.tbArchivoCer.Enabled = False
        Me.tbArchivoCer.Location = New System.Drawing.Point(93, 221)
        Me.tbArchivoCer.MaxLength = 254
        Me.tbArchivoCer.Multiline = True
        Me.tbArchivoCer.Name = "tbArchivoCer"
        Me.tbArchivoCer.ReadOnly = True
        Me.tbArchivoCer.Size = New System.Drawing.Size(109, 22)
        Me.tbArchivoCer.TabIndex = 141
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(4, 203)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(64, 13)
        Me.Label102.TabIndex = 139
        Me.Label102.Text = "Archivo .cer"
        '
        'btnBuscarNumeroDeCertificado
        '
        Me.btnBuscarNumeroDeCertificado.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarNumeroDeCertificado.Location = New System.Drawing.Point(638, 171)
        Me.btnBuscarNumeroDeCertificado.Name = "btnBuscarNumeroDeCertificado"
        Me.btnBuscarNumeroDeCertificado.Size = New System.Drawing.Size(50, 23)
        Me.btnBuscarNumeroDeCertificado.TabIndex = 137
        Me.btnBuscarNumeroDeCertificado.Text = "Buscar"
        Me.btnBuscarNumeroDeCertificado.UseVisualStyleBackColor = False
        '
        'tbNumeroDeCertificado
        '
        Me.tbNumeroDeCertificado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNumeroDeCertificado.Enabled = False
        Me.tbNumeroDeCertificado.Location = New System.Drawing.Point(93, 172)
        Me.tbNumeroDeCertificado.MaxLength = 254
        Me.tbNumeroDeCertificado.Name = "tbNumeroDeCertificado"
        Me.tbNumeroDeCertificado.ReadOnly = True
        Me.tbNumeroDeCertificado.Size = New System.Drawing.Size(539, 20)
        Me.tbNumeroDeCertificado.TabIndex = 136
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(4, 168)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(66, 29)
        Me.Label101.TabIndex = 135
        Me.Label101.Text = "Número de Certificado"
        '
        'btnQuitarArchivoKey
        '
        Me.btnQuitarArchivoKey.BackColor = System.Drawing.Color.Orange
        Me.btnQuitarArchivoKey.Location = New System.Drawing.Point(689, 142)
        Me.btnQuitarArchivoKey.Name = "btnQuitarArchivoKey"
        Me.btnQuitarArchivoKey.Size = New System.Drawing.Size(50, 23)
        Me.btnQuitarArchivoKey.TabIndex = 134
        Me.btnQuitarArchivoKey.Text = "Quitar"
        Me.btnQuitarArchivoKey.UseVisualStyleBackColor = False
        '
        'btnCargarArchivoKey
        '
        Me.btnCargarArchivoKey.BackColor = System.Drawing.Color.Orange
        Me.btnCargarArchivoKey.Location = New System.Drawing.Point(638, 142)
        Me.btnCargarArchivoKey.Name = "btnCargarArchivoKey"
        Me.btnCargarArchivoKey.Size = New System.Drawing.Size(50, 23)
        Me.btnCargarArchivoKey.TabIndex = 133
        Me.btnCargarArchivoKey.Text = "Cargar"
        Me.btnCargarArchivoKey.UseVisualStyleBackColor = False
        '
        'tbArchivoKey
        '
        Me.tbArchivoKey.Enabled = False
        Me.tbArchivoKey.Location = New System.Drawing.Point(93, 142)
        Me.tbArchivoKey.MaxLength = 254
        Me.tbArchivoKey.Multiline = True
        Me.tbArchivoKey.Name = "tbArchivoKey"
        Me.tbArchivoKey.ReadOnly = True
        Me.tbArchivoKey.Size = New System.Drawing.Size(109, 22)
        Me.tbArchivoKey.TabIndex = 131
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(4, 124)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(66, 13)
        Me.Label100.TabIndex = 129
        Me.Label100.Text = "Archivo .key"
        '
        'TabTimbresSAT
        '
        Me.TabTimbresSAT.Controls.Add(Me.gbControlTimbres)
        Me.TabTimbresSAT.Location = New System.Drawing.Point(4, 22)
        Me.TabTimbresSAT.Name = "TabTimbresSAT"
        Me.TabTimbresSAT.Size = New System.Drawing.Size(743, 460)
        Me.TabTimbresSAT.TabIndex = 10
        Me.TabTimbresSAT.Text = "Timbres SAT"
        Me.TabTimbresSAT.UseVisualStyleBackColor = True
        '
        'gbControlTimbres
        '
        Me.gbControlTimbres.Controls.Add(Me.dgvTimbres)
        Me.gbControlTimbres.Controls.Add(Me.tbCliente)
        Me.gbControlTimbres.Controls.Add(Me.Label81)
        Me.gbControlTimbres.Controls.Add(Me.btnComprarTimbres)
        Me.gbControlTimbres.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbControlTimbres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbControlTimbres.Location = New System.Drawing.Point(0, 0)
        Me.gbControlTimbres.Name = "gbControlTimbres"
        Me.gbControlTimbres.Size = New System.Drawing.Size(743, 460)
        Me.gbControlTimbres.TabIndex = 153
        Me.gbControlTimbres.TabStop = False
        Me.gbControlTimbres.Text = "Control de timbres"
        '
        'dgvTimbres
        '
        Me.dgvTimbres.AllowUserToAddRows = False
        Me.dgvTimbres.AllowUserToDeleteRows = False
        Me.dgvTimbres.AllowUserToOrderColumns = True
        Me.dgvTimbres.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvTimbres.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvTimbres.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTimbres.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTimbres.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTimbres.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvPaquete, Me.dgvFechaSolicitud, Me.dgvCantidad, Me.dgvUtilizados, Me.dgvDisponibles, Me.dgvFechaUltimoTimbre, Me.dgvPaqueteVigente, Me.dgvNotificar})
        Me.dgvTimbres.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTimbres.Location = New System.Drawing.Point(6, 50)
        Me.dgvTimbres.Name = "dgvTimbres"
        Me.dgvTimbres.Size = New System.Drawing.Size(731, 404)
        Me.dgvTimbres.TabIndex = 150
        '
        'dgvPaquete
        '
        Me.dgvPaquete.HeaderText = "Paquete"
        Me.dgvPaquete.Name = "dgvPaquete"
        Me.dgvPaquete.Width = 79
        '
        'dgvFechaSolicitud
        '
        Me.dgvFechaSolicitud.HeaderText = "Fecha de solicitud"
        Me.dgvFechaSolicitud.Name = "dgvFechaSolicitud"
        Me.dgvFechaSolicitud.ReadOnly = True
        Me.dgvFechaSolicitud.Width = 136
        '
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Width = 82
        '
        'dgvUtilizados
        '
        Me.dgvUtilizados.HeaderText = "Utilizados"
        Me.dgvUtilizados.Name = "dgvUtilizados"
        Me.dgvUtilizados.ReadOnly = True
        Me.dgvUtilizados.Width = 87
        '
        'dgvDisponibles
        '
        Me.dgvDisponibles.HeaderText = "Disponibles"
        Me.dgvDisponibles.Name = "dgvDisponibles"
        Me.dgvDisponibles.ReadOnly = True
        Me.dgvDisponibles.Width = 97
        '
        'dgvFechaUltimoTimbre
        '
        Me.dgvFechaUltimoTimbre.HeaderText = "Fecha ultimo timbre"
        Me.dgvFechaUltimoTimbre.Name = "dgvFechaUltimoTimbre"
        Me.dgvFechaUltimoTimbre.ReadOnly = True
        Me.dgvFechaUltimoTimbre.Width = 142
        '
        'dgvPaqueteVigente
        '
        Me.dgvPaqueteVigente.HeaderText = "Paquete vigente"
        Me.dgvPaqueteVigente.Name = "dgvPaqueteVigente"
        Me.dgvPaqueteVigente.ReadOnly = True
        Me.dgvPaqueteVigente.Width = 106
        '
        'dgvNotificar
        '
        Me.dgvNotificar.HeaderText = "Notificar cuando queden"
        Me.dgvNotificar.Name = "dgvNotificar"
        Me.dgvNotificar.ReadOnly = True
        Me.dgvNotificar.Width = 153
        '
        'tbCliente
        '
        Me.tbCliente.Enabled = False
        Me.tbCliente.Location = New System.Drawing.Point(57, 21)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.ReadOnly = True
        Me.tbCliente.Size = New System.Drawing.Size(60, 20)
        Me.tbCliente.TabIndex = 148
        Me.tbCliente.TabStop = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(9, 24)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(50, 13)
        Me.Label81.TabIndex = 147
        Me.Label81.Text = "Cliente:"
        '
        'btnComprarTimbres
        '
        Me.btnComprarTimbres.BackColor = System.Drawing.Color.Orange
        Me.btnComprarTimbres.Enabled = False
        Me.btnComprarTimbres.Location = New System.Drawing.Point(123, 19)
        Me.btnComprarTimbres.Name = "btnComprarTimbres"
        Me.btnComprarTimbres.Size = New System.Drawing.Size(245, 23)
        Me.btnComprarTimbres.TabIndex = 149
        Me.btnComprarTimbres.Text = "Comprar timbres"
        Me.btnComprarTimbres.UseVisualStyleBackColor = False
        '
        'tbNombre
        '
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(133, 6)
        Me.tbNombre.MaxLength = 254
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(727, 20)
        Me.tbNombre.TabIndex = 2
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.Orange
        Me.btnBuscar.Location = New System.Drawing.Point(8, 5)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(77, 23)
        Me.btnBuscar.TabIndex = 0
        Me.btnBuscar.Text = "Almacen"
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(87, 6)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.Size = New System.Drawing.Size(40, 20)
        Me.tbAlmacen.TabIndex = 1
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.pbMsgFacturacion)
        Me.GroupBox13.Controls.Add(Me.tbAlmacenExpedidor)
        Me.GroupBox13.Controls.Add(Me.Label111)
        Me.GroupBox13.Controls.Add(Me.Label110)
        Me.GroupBox13.Controls.Add(Me.rbtnExpedidor)
        Me.GroupBox13.Controls.Add(Me.rbtnEmisor)
        Me.GroupBox13.Controls.Add(Me.Label109)
        Me.GroupBox13.Controls.Add(Me.Label21)
        Me.GroupBox13.Controls.Add(Me.Label2)
        Me.GroupBox13.Location = New System.Drawing.Point(757, 44)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(139, 115)
        Me.GroupBox13.TabIndex = 4
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Facturacion"
        '
        'pbMsgFacturacion
        '
        Me.pbMsgFacturacion.BackgroundImage = CType(resources.GetObject("pbMsgFacturacion.BackgroundImage"), System.Drawing.Image)
        Me.pbMsgFacturacion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbMsgFacturacion.Location = New System.Drawing.Point(117, 11)
        Me.pbMsgFacturacion.Name = "pbMsgFacturacion"
        Me.pbMsgFacturacion.Size = New System.Drawing.Size(18, 20)
        Me.pbMsgFacturacion.TabIndex = 10
        Me.pbMsgFacturacion.TabStop = False
        '
        'tbAlmacenExpedidor
        '
        Me.tbAlmacenExpedidor.Location = New System.Drawing.Point(86, 65)
        Me.tbAlmacenExpedidor.Name = "tbAlmacenExpedidor"
        Me.tbAlmacenExpedidor.Size = New System.Drawing.Size(40, 20)
        Me.tbAlmacenExpedidor.TabIndex = 6
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(9, 72)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(39, 13)
        Me.Label111.TabIndex = 4
        Me.Label111.Text = "Expide"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(9, 46)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(33, 13)
        Me.Label110.TabIndex = 1
        Me.Label110.Text = "Emite"
        '
        'rbtnExpedidor
        '
        Me.rbtnExpedidor.AutoSize = True
        Me.rbtnExpedidor.Location = New System.Drawing.Point(54, 72)
        Me.rbtnExpedidor.Name = "rbtnExpedidor"
        Me.rbtnExpedidor.Size = New System.Drawing.Size(14, 13)
        Me.rbtnExpedidor.TabIndex = 5
        Me.rbtnExpedidor.UseVisualStyleBackColor = True
        '
        'rbtnEmisor
        '
        Me.rbtnEmisor.AutoSize = True
        Me.rbtnEmisor.Checked = True
        Me.rbtnEmisor.Location = New System.Drawing.Point(54, 46)
        Me.rbtnEmisor.Name = "rbtnEmisor"
        Me.rbtnEmisor.Size = New System.Drawing.Size(14, 13)
        Me.rbtnEmisor.TabIndex = 2
        Me.rbtnEmisor.TabStop = True
        Me.rbtnEmisor.UseVisualStyleBackColor = True
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(83, 46)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(48, 13)
        Me.Label109.TabIndex = 3
        Me.Label109.Text = "Almacen"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 97)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Facturas"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "El Almacen"
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(874, 3)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 84
        Me.pbVideoTutorial.TabStop = False
        '
        'ucAlmacen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbFechaDeActualizacion)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TabAlmacen)
        Me.Controls.Add(Me.tbNombre)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Name = "ucAlmacen"
        Me.Size = New System.Drawing.Size(901, 520)
        Me.TabAlmacen.ResumeLayout(False)
        Me.tabDatosGenerales.ResumeLayout(False)
        Me.tabDatosGenerales.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.pbLogotipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabConsecutivos.ResumeLayout(False)
        Me.TabConsecutivos.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabConfiguracion.ResumeLayout(False)
        Me.TabConfiguracion.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlImpuestoZona.ResumeLayout(False)
        Me.pnlImpuestoZona.PerformLayout()
        Me.pnlMonedaNacional.ResumeLayout(False)
        Me.pnlMonedaNacional.PerformLayout()
        Me.pnlAutorizaModificaPrecio.ResumeLayout(False)
        Me.pnlAutorizaModificaPrecio.PerformLayout()
        Me.pnlGruposDeUsuarios.ResumeLayout(False)
        Me.pnlGruposDeUsuarios.PerformLayout()
        Me.pnlDescuentos.ResumeLayout(False)
        Me.pnlDescuentos.PerformLayout()
        CType(Me.dgvCuentasBancarias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabVarios.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabSAT.ResumeLayout(False)
        Me.TabSAT.PerformLayout()
        Me.TabTimbresSAT.ResumeLayout(False)
        Me.gbControlTimbres.ResumeLayout(False)
        Me.gbControlTimbres.PerformLayout()
        CType(Me.dgvTimbres, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.pbMsgFacturacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
