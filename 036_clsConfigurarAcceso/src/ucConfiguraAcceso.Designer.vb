<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConfiguraAcceso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucConfiguraAcceso))
        Me.pbLogotipoBELTAVEL = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpDatosPersonales = New System.Windows.Forms.TabPage()
        Me.pbIguales = New System.Windows.Forms.PictureBox()
        Me.pbCorreoDiferente = New System.Windows.Forms.PictureBox()
        Me.pbCorreoIgual = New System.Windows.Forms.PictureBox()
        Me.pbDktRed = New System.Windows.Forms.PictureBox()
        Me.pbDktGreen = New System.Windows.Forms.PictureBox()
        Me.btnSiguienteDP = New System.Windows.Forms.Button()
        Me.tbConfirmarCorreo = New System.Windows.Forms.TextBox()
        Me.tbCorreoElectronico = New System.Windows.Forms.TextBox()
        Me.tbTelefonoFijo = New System.Windows.Forms.TextBox()
        Me.tbCelular = New System.Windows.Forms.TextBox()
        Me.tbRazonSocial = New System.Windows.Forms.TextBox()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.lblConfirmarCorreo = New System.Windows.Forms.Label()
        Me.lblCorreoElectronico = New System.Windows.Forms.Label()
        Me.lblTelefonoFijo = New System.Windows.Forms.Label()
        Me.lblCelular = New System.Windows.Forms.Label()
        Me.lblRazonSocial = New System.Windows.Forms.Label()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.pbRegistrarDatos = New System.Windows.Forms.PictureBox()
        Me.btnRegistrarDatos = New System.Windows.Forms.Button()
        Me.tpLicenciaDePrueba = New System.Windows.Forms.TabPage()
        Me.pbLicenciaProvisional = New System.Windows.Forms.PictureBox()
        Me.btnSiguienteLDP = New System.Windows.Forms.Button()
        Me.btnValidar = New System.Windows.Forms.Button()
        Me.tbNumeroDeProducto = New System.Windows.Forms.TextBox()
        Me.lblNumeroDeProducto = New System.Windows.Forms.Label()
        Me.lblCaracteristicasBDD = New System.Windows.Forms.Label()
        Me.lblDefinaBDD = New System.Windows.Forms.Label()
        Me.lblRestriccionesBDD = New System.Windows.Forms.Label()
        Me.lblEjemplos = New System.Windows.Forms.Label()
        Me.lblBaseDeDatos = New System.Windows.Forms.Label()
        Me.tbBaseDeDatos = New System.Windows.Forms.TextBox()
        Me.tpLicenciaDefinitiva = New System.Windows.Forms.TabPage()
        Me.pbLicenciaDefinitiva = New System.Windows.Forms.PictureBox()
        Me.tbLicenciaDefinitiva = New System.Windows.Forms.TextBox()
        Me.btnLicenciaDefinitiva = New System.Windows.Forms.Button()
        Me.lblLicenciaDefinitiva = New System.Windows.Forms.Label()
        Me.lblRecordatorio = New System.Windows.Forms.Label()
        Me.lblTelefonosBELTAVEL = New System.Windows.Forms.Label()
        Me.lblDomicilioBELTAVEL = New System.Windows.Forms.Label()
        Me.lblMEPG3S = New System.Windows.Forms.Label()
        Me.lblCorreoSTG3S = New System.Windows.Forms.Label()
        Me.lblPaginaWebBELTAVEL = New System.Windows.Forms.Label()
        Me.lblSyraLor = New System.Windows.Forms.Label()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.lblVersionAVI = New System.Windows.Forms.Label()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbInstanciaL = New System.Windows.Forms.TextBox()
        Me.lblServidor = New System.Windows.Forms.Label()
        Me.tbPuertoL = New System.Windows.Forms.TextBox()
        Me.lblInstancia = New System.Windows.Forms.Label()
        Me.tbServidorL = New System.Windows.Forms.TextBox()
        Me.lblPuerto = New System.Windows.Forms.Label()
        Me.tbInstancia = New System.Windows.Forms.TextBox()
        Me.tbServidor = New System.Windows.Forms.TextBox()
        Me.tbPuerto = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        CType(Me.pbLogotipoBELTAVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tpDatosPersonales.SuspendLayout()
        CType(Me.pbIguales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCorreoDiferente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCorreoIgual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDktRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDktGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRegistrarDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLicenciaDePrueba.SuspendLayout()
        CType(Me.pbLicenciaProvisional, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLicenciaDefinitiva.SuspendLayout()
        CType(Me.pbLicenciaDefinitiva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbLogotipoBELTAVEL
        '
        Me.pbLogotipoBELTAVEL.BackgroundImage = CType(resources.GetObject("pbLogotipoBELTAVEL.BackgroundImage"), System.Drawing.Image)
        Me.pbLogotipoBELTAVEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbLogotipoBELTAVEL.Location = New System.Drawing.Point(0, 0)
        Me.pbLogotipoBELTAVEL.Name = "pbLogotipoBELTAVEL"
        Me.pbLogotipoBELTAVEL.Size = New System.Drawing.Size(109, 108)
        Me.pbLogotipoBELTAVEL.TabIndex = 0
        Me.pbLogotipoBELTAVEL.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpDatosPersonales)
        Me.TabControl1.Controls.Add(Me.tpLicenciaDePrueba)
        Me.TabControl1.Controls.Add(Me.tpLicenciaDefinitiva)
        Me.TabControl1.Location = New System.Drawing.Point(3, 145)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(566, 244)
        Me.TabControl1.TabIndex = 1
        '
        'tpDatosPersonales
        '
        Me.tpDatosPersonales.Controls.Add(Me.pbIguales)
        Me.tpDatosPersonales.Controls.Add(Me.pbCorreoDiferente)
        Me.tpDatosPersonales.Controls.Add(Me.pbCorreoIgual)
        Me.tpDatosPersonales.Controls.Add(Me.pbDktRed)
        Me.tpDatosPersonales.Controls.Add(Me.pbDktGreen)
        Me.tpDatosPersonales.Controls.Add(Me.btnSiguienteDP)
        Me.tpDatosPersonales.Controls.Add(Me.tbConfirmarCorreo)
        Me.tpDatosPersonales.Controls.Add(Me.tbCorreoElectronico)
        Me.tpDatosPersonales.Controls.Add(Me.tbTelefonoFijo)
        Me.tpDatosPersonales.Controls.Add(Me.tbCelular)
        Me.tpDatosPersonales.Controls.Add(Me.tbRazonSocial)
        Me.tpDatosPersonales.Controls.Add(Me.tbNombre)
        Me.tpDatosPersonales.Controls.Add(Me.lblConfirmarCorreo)
        Me.tpDatosPersonales.Controls.Add(Me.lblCorreoElectronico)
        Me.tpDatosPersonales.Controls.Add(Me.lblTelefonoFijo)
        Me.tpDatosPersonales.Controls.Add(Me.lblCelular)
        Me.tpDatosPersonales.Controls.Add(Me.lblRazonSocial)
        Me.tpDatosPersonales.Controls.Add(Me.lblNombre)
        Me.tpDatosPersonales.Controls.Add(Me.btnRegistrarDatos)
        Me.tpDatosPersonales.Controls.Add(Me.pbRegistrarDatos)
        Me.tpDatosPersonales.Location = New System.Drawing.Point(4, 22)
        Me.tpDatosPersonales.Name = "tpDatosPersonales"
        Me.tpDatosPersonales.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDatosPersonales.Size = New System.Drawing.Size(558, 218)
        Me.tpDatosPersonales.TabIndex = 0
        Me.tpDatosPersonales.Text = "Datos personales"
        Me.tpDatosPersonales.UseVisualStyleBackColor = True
        '
        'pbIguales
        '
        Me.pbIguales.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbIguales.BackgroundImage = CType(resources.GetObject("pbIguales.BackgroundImage"), System.Drawing.Image)
        Me.pbIguales.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbIguales.Location = New System.Drawing.Point(512, 95)
        Me.pbIguales.Name = "pbIguales"
        Me.pbIguales.Size = New System.Drawing.Size(40, 43)
        Me.pbIguales.TabIndex = 30
        Me.pbIguales.TabStop = False
        '
        'pbCorreoDiferente
        '
        Me.pbCorreoDiferente.BackgroundImage = CType(resources.GetObject("pbCorreoDiferente.BackgroundImage"), System.Drawing.Image)
        Me.pbCorreoDiferente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbCorreoDiferente.Location = New System.Drawing.Point(416, 169)
        Me.pbCorreoDiferente.Name = "pbCorreoDiferente"
        Me.pbCorreoDiferente.Size = New System.Drawing.Size(48, 42)
        Me.pbCorreoDiferente.TabIndex = 29
        Me.pbCorreoDiferente.TabStop = False
        Me.pbCorreoDiferente.Visible = False
        '
        'pbCorreoIgual
        '
        Me.pbCorreoIgual.BackgroundImage = CType(resources.GetObject("pbCorreoIgual.BackgroundImage"), System.Drawing.Image)
        Me.pbCorreoIgual.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbCorreoIgual.Location = New System.Drawing.Point(368, 169)
        Me.pbCorreoIgual.Name = "pbCorreoIgual"
        Me.pbCorreoIgual.Size = New System.Drawing.Size(48, 42)
        Me.pbCorreoIgual.TabIndex = 28
        Me.pbCorreoIgual.TabStop = False
        Me.pbCorreoIgual.Visible = False
        '
        'pbDktRed
        '
        Me.pbDktRed.BackgroundImage = CType(resources.GetObject("pbDktRed.BackgroundImage"), System.Drawing.Image)
        Me.pbDktRed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbDktRed.Location = New System.Drawing.Point(51, 169)
        Me.pbDktRed.Name = "pbDktRed"
        Me.pbDktRed.Size = New System.Drawing.Size(48, 42)
        Me.pbDktRed.TabIndex = 27
        Me.pbDktRed.TabStop = False
        Me.pbDktRed.Visible = False
        '
        'pbDktGreen
        '
        Me.pbDktGreen.BackgroundImage = CType(resources.GetObject("pbDktGreen.BackgroundImage"), System.Drawing.Image)
        Me.pbDktGreen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbDktGreen.Location = New System.Drawing.Point(3, 169)
        Me.pbDktGreen.Name = "pbDktGreen"
        Me.pbDktGreen.Size = New System.Drawing.Size(48, 42)
        Me.pbDktGreen.TabIndex = 26
        Me.pbDktGreen.TabStop = False
        Me.pbDktGreen.Visible = False
        '
        'btnSiguienteDP
        '
        Me.btnSiguienteDP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSiguienteDP.Enabled = False
        Me.btnSiguienteDP.Location = New System.Drawing.Point(470, 169)
        Me.btnSiguienteDP.Name = "btnSiguienteDP"
        Me.btnSiguienteDP.Size = New System.Drawing.Size(82, 43)
        Me.btnSiguienteDP.TabIndex = 23
        Me.btnSiguienteDP.Text = "Siguiente >>"
        Me.btnSiguienteDP.UseVisualStyleBackColor = True
        Me.btnSiguienteDP.Visible = False
        '
        'tbConfirmarCorreo
        '
        Me.tbConfirmarCorreo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbConfirmarCorreo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.tbConfirmarCorreo.Location = New System.Drawing.Point(101, 118)
        Me.tbConfirmarCorreo.MaxLength = 150
        Me.tbConfirmarCorreo.Name = "tbConfirmarCorreo"
        Me.tbConfirmarCorreo.Size = New System.Drawing.Size(408, 20)
        Me.tbConfirmarCorreo.TabIndex = 22
        '
        'tbCorreoElectronico
        '
        Me.tbCorreoElectronico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCorreoElectronico.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.tbCorreoElectronico.Location = New System.Drawing.Point(101, 95)
        Me.tbCorreoElectronico.MaxLength = 150
        Me.tbCorreoElectronico.Name = "tbCorreoElectronico"
        Me.tbCorreoElectronico.Size = New System.Drawing.Size(408, 20)
        Me.tbCorreoElectronico.TabIndex = 21
        '
        'tbTelefonoFijo
        '
        Me.tbTelefonoFijo.Location = New System.Drawing.Point(296, 65)
        Me.tbTelefonoFijo.MaxLength = 10
        Me.tbTelefonoFijo.Name = "tbTelefonoFijo"
        Me.tbTelefonoFijo.Size = New System.Drawing.Size(113, 20)
        Me.tbTelefonoFijo.TabIndex = 20
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(101, 65)
        Me.tbCelular.MaxLength = 10
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(113, 20)
        Me.tbCelular.TabIndex = 19
        '
        'tbRazonSocial
        '
        Me.tbRazonSocial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRazonSocial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRazonSocial.Location = New System.Drawing.Point(101, 34)
        Me.tbRazonSocial.MaxLength = 254
        Me.tbRazonSocial.Name = "tbRazonSocial"
        Me.tbRazonSocial.Size = New System.Drawing.Size(451, 20)
        Me.tbRazonSocial.TabIndex = 18
        '
        'tbNombre
        '
        Me.tbNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(101, 11)
        Me.tbNombre.MaxLength = 60
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(451, 20)
        Me.tbNombre.TabIndex = 17
        '
        'lblConfirmarCorreo
        '
        Me.lblConfirmarCorreo.AutoSize = True
        Me.lblConfirmarCorreo.Location = New System.Drawing.Point(6, 121)
        Me.lblConfirmarCorreo.Name = "lblConfirmarCorreo"
        Me.lblConfirmarCorreo.Size = New System.Drawing.Size(85, 13)
        Me.lblConfirmarCorreo.TabIndex = 16
        Me.lblConfirmarCorreo.Text = "Confirmar Correo"
        '
        'lblCorreoElectronico
        '
        Me.lblCorreoElectronico.AutoSize = True
        Me.lblCorreoElectronico.Location = New System.Drawing.Point(6, 98)
        Me.lblCorreoElectronico.Name = "lblCorreoElectronico"
        Me.lblCorreoElectronico.Size = New System.Drawing.Size(93, 13)
        Me.lblCorreoElectronico.TabIndex = 15
        Me.lblCorreoElectronico.Text = "Correo electrónico"
        '
        'lblTelefonoFijo
        '
        Me.lblTelefonoFijo.AutoSize = True
        Me.lblTelefonoFijo.Location = New System.Drawing.Point(227, 68)
        Me.lblTelefonoFijo.Name = "lblTelefonoFijo"
        Me.lblTelefonoFijo.Size = New System.Drawing.Size(65, 13)
        Me.lblTelefonoFijo.TabIndex = 14
        Me.lblTelefonoFijo.Text = "Telefono fijo"
        '
        'lblCelular
        '
        Me.lblCelular.AutoSize = True
        Me.lblCelular.Location = New System.Drawing.Point(6, 68)
        Me.lblCelular.Name = "lblCelular"
        Me.lblCelular.Size = New System.Drawing.Size(39, 13)
        Me.lblCelular.TabIndex = 13
        Me.lblCelular.Text = "Celular"
        '
        'lblRazonSocial
        '
        Me.lblRazonSocial.AutoSize = True
        Me.lblRazonSocial.Location = New System.Drawing.Point(6, 37)
        Me.lblRazonSocial.Name = "lblRazonSocial"
        Me.lblRazonSocial.Size = New System.Drawing.Size(70, 13)
        Me.lblRazonSocial.TabIndex = 12
        Me.lblRazonSocial.Text = "Razón Social"
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Location = New System.Drawing.Point(6, 14)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(47, 13)
        Me.lblNombre.TabIndex = 11
        Me.lblNombre.Text = "Nombre:"
        '
        'pbRegistrarDatos
        '
        Me.pbRegistrarDatos.BackgroundImage = CType(resources.GetObject("pbRegistrarDatos.BackgroundImage"), System.Drawing.Image)
        Me.pbRegistrarDatos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbRegistrarDatos.Location = New System.Drawing.Point(100, 144)
        Me.pbRegistrarDatos.Name = "pbRegistrarDatos"
        Me.pbRegistrarDatos.Size = New System.Drawing.Size(83, 68)
        Me.pbRegistrarDatos.TabIndex = 25
        Me.pbRegistrarDatos.TabStop = False
        '
        'btnRegistrarDatos
        '
        Me.btnRegistrarDatos.BackgroundImage = CType(resources.GetObject("btnRegistrarDatos.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrarDatos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrarDatos.Enabled = False
        Me.btnRegistrarDatos.Location = New System.Drawing.Point(100, 144)
        Me.btnRegistrarDatos.Name = "btnRegistrarDatos"
        Me.btnRegistrarDatos.Size = New System.Drawing.Size(83, 68)
        Me.btnRegistrarDatos.TabIndex = 24
        Me.btnRegistrarDatos.Text = "Registrar datos"
        Me.btnRegistrarDatos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrarDatos.UseVisualStyleBackColor = True
        '
        'tpLicenciaDePrueba
        '
        Me.tpLicenciaDePrueba.Controls.Add(Me.pbLicenciaProvisional)
        Me.tpLicenciaDePrueba.Controls.Add(Me.btnSiguienteLDP)
        Me.tpLicenciaDePrueba.Controls.Add(Me.btnValidar)
        Me.tpLicenciaDePrueba.Controls.Add(Me.tbNumeroDeProducto)
        Me.tpLicenciaDePrueba.Controls.Add(Me.lblNumeroDeProducto)
        Me.tpLicenciaDePrueba.Controls.Add(Me.lblCaracteristicasBDD)
        Me.tpLicenciaDePrueba.Controls.Add(Me.lblDefinaBDD)
        Me.tpLicenciaDePrueba.Controls.Add(Me.lblRestriccionesBDD)
        Me.tpLicenciaDePrueba.Controls.Add(Me.lblEjemplos)
        Me.tpLicenciaDePrueba.Controls.Add(Me.lblBaseDeDatos)
        Me.tpLicenciaDePrueba.Controls.Add(Me.tbBaseDeDatos)
        Me.tpLicenciaDePrueba.Location = New System.Drawing.Point(4, 22)
        Me.tpLicenciaDePrueba.Name = "tpLicenciaDePrueba"
        Me.tpLicenciaDePrueba.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLicenciaDePrueba.Size = New System.Drawing.Size(558, 218)
        Me.tpLicenciaDePrueba.TabIndex = 1
        Me.tpLicenciaDePrueba.Text = "Licencia de prueba"
        Me.tpLicenciaDePrueba.UseVisualStyleBackColor = True
        '
        'pbLicenciaProvisional
        '
        Me.pbLicenciaProvisional.BackgroundImage = CType(resources.GetObject("pbLicenciaProvisional.BackgroundImage"), System.Drawing.Image)
        Me.pbLicenciaProvisional.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbLicenciaProvisional.Location = New System.Drawing.Point(3, 146)
        Me.pbLicenciaProvisional.Name = "pbLicenciaProvisional"
        Me.pbLicenciaProvisional.Size = New System.Drawing.Size(67, 69)
        Me.pbLicenciaProvisional.TabIndex = 40
        Me.pbLicenciaProvisional.TabStop = False
        '
        'btnSiguienteLDP
        '
        Me.btnSiguienteLDP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSiguienteLDP.Enabled = False
        Me.btnSiguienteLDP.Location = New System.Drawing.Point(470, 169)
        Me.btnSiguienteLDP.Name = "btnSiguienteLDP"
        Me.btnSiguienteLDP.Size = New System.Drawing.Size(82, 43)
        Me.btnSiguienteLDP.TabIndex = 39
        Me.btnSiguienteLDP.Text = "Siguiente >>"
        Me.btnSiguienteLDP.UseVisualStyleBackColor = True
        Me.btnSiguienteLDP.Visible = False
        '
        'btnValidar
        '
        Me.btnValidar.Enabled = False
        Me.btnValidar.Location = New System.Drawing.Point(367, 17)
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.Size = New System.Drawing.Size(75, 23)
        Me.btnValidar.TabIndex = 38
        Me.btnValidar.Text = "Validar"
        Me.btnValidar.UseVisualStyleBackColor = True
        '
        'tbNumeroDeProducto
        '
        Me.tbNumeroDeProducto.Location = New System.Drawing.Point(119, 19)
        Me.tbNumeroDeProducto.MaxLength = 23
        Me.tbNumeroDeProducto.Name = "tbNumeroDeProducto"
        Me.tbNumeroDeProducto.ReadOnly = True
        Me.tbNumeroDeProducto.Size = New System.Drawing.Size(242, 20)
        Me.tbNumeroDeProducto.TabIndex = 36
        '
        'lblNumeroDeProducto
        '
        Me.lblNumeroDeProducto.AutoSize = True
        Me.lblNumeroDeProducto.Location = New System.Drawing.Point(6, 22)
        Me.lblNumeroDeProducto.Name = "lblNumeroDeProducto"
        Me.lblNumeroDeProducto.Size = New System.Drawing.Size(107, 13)
        Me.lblNumeroDeProducto.TabIndex = 30
        Me.lblNumeroDeProducto.Text = "Número de producto:"
        '
        'lblCaracteristicasBDD
        '
        Me.lblCaracteristicasBDD.AutoSize = True
        Me.lblCaracteristicasBDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaracteristicasBDD.ForeColor = System.Drawing.Color.Red
        Me.lblCaracteristicasBDD.Location = New System.Drawing.Point(247, 63)
        Me.lblCaracteristicasBDD.Name = "lblCaracteristicasBDD"
        Me.lblCaracteristicasBDD.Size = New System.Drawing.Size(292, 13)
        Me.lblCaracteristicasBDD.TabIndex = 34
        Me.lblCaracteristicasBDD.Text = "(Sin espacios intermedios y maximo 15 caracteres)"
        Me.lblCaracteristicasBDD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblDefinaBDD
        '
        Me.lblDefinaBDD.AutoSize = True
        Me.lblDefinaBDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefinaBDD.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblDefinaBDD.Location = New System.Drawing.Point(6, 64)
        Me.lblDefinaBDD.Name = "lblDefinaBDD"
        Me.lblDefinaBDD.Size = New System.Drawing.Size(241, 13)
        Me.lblDefinaBDD.TabIndex = 31
        Me.lblDefinaBDD.Text = "Defina un nombre para su base de datos."
        Me.lblDefinaBDD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblRestriccionesBDD
        '
        Me.lblRestriccionesBDD.AutoSize = True
        Me.lblRestriccionesBDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestriccionesBDD.ForeColor = System.Drawing.Color.Red
        Me.lblRestriccionesBDD.Location = New System.Drawing.Point(61, 130)
        Me.lblRestriccionesBDD.Name = "lblRestriccionesBDD"
        Me.lblRestriccionesBDD.Size = New System.Drawing.Size(480, 13)
        Me.lblRestriccionesBDD.TabIndex = 35
        Me.lblRestriccionesBDD.Text = "Incluya más de 5 cinco letras/números. Las palabras altisonantes serán eliminadas" & _
            "."
        Me.lblRestriccionesBDD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblEjemplos
        '
        Me.lblEjemplos.AutoSize = True
        Me.lblEjemplos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEjemplos.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblEjemplos.Location = New System.Drawing.Point(113, 80)
        Me.lblEjemplos.Name = "lblEjemplos"
        Me.lblEjemplos.Size = New System.Drawing.Size(362, 13)
        Me.lblEjemplos.TabIndex = 33
        Me.lblEjemplos.Text = "Ejemplos: TEQUILABRAVO, FARMACIASX, ABARROTERAXYZ"
        Me.lblEjemplos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblBaseDeDatos
        '
        Me.lblBaseDeDatos.AutoSize = True
        Me.lblBaseDeDatos.Location = New System.Drawing.Point(6, 103)
        Me.lblBaseDeDatos.Name = "lblBaseDeDatos"
        Me.lblBaseDeDatos.Size = New System.Drawing.Size(80, 13)
        Me.lblBaseDeDatos.TabIndex = 32
        Me.lblBaseDeDatos.Text = "Base de Datos:"
        '
        'tbBaseDeDatos
        '
        Me.tbBaseDeDatos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBaseDeDatos.Location = New System.Drawing.Point(119, 100)
        Me.tbBaseDeDatos.MaxLength = 15
        Me.tbBaseDeDatos.Name = "tbBaseDeDatos"
        Me.tbBaseDeDatos.Size = New System.Drawing.Size(241, 20)
        Me.tbBaseDeDatos.TabIndex = 37
        '
        'tpLicenciaDefinitiva
        '
        Me.tpLicenciaDefinitiva.Controls.Add(Me.pbLicenciaDefinitiva)
        Me.tpLicenciaDefinitiva.Controls.Add(Me.tbLicenciaDefinitiva)
        Me.tpLicenciaDefinitiva.Controls.Add(Me.btnLicenciaDefinitiva)
        Me.tpLicenciaDefinitiva.Controls.Add(Me.lblLicenciaDefinitiva)
        Me.tpLicenciaDefinitiva.Controls.Add(Me.lblRecordatorio)
        Me.tpLicenciaDefinitiva.Location = New System.Drawing.Point(4, 22)
        Me.tpLicenciaDefinitiva.Name = "tpLicenciaDefinitiva"
        Me.tpLicenciaDefinitiva.Size = New System.Drawing.Size(558, 218)
        Me.tpLicenciaDefinitiva.TabIndex = 2
        Me.tpLicenciaDefinitiva.Text = "Licencia definitiva"
        Me.tpLicenciaDefinitiva.UseVisualStyleBackColor = True
        '
        'pbLicenciaDefinitiva
        '
        Me.pbLicenciaDefinitiva.BackgroundImage = CType(resources.GetObject("pbLicenciaDefinitiva.BackgroundImage"), System.Drawing.Image)
        Me.pbLicenciaDefinitiva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbLicenciaDefinitiva.Location = New System.Drawing.Point(3, 146)
        Me.pbLicenciaDefinitiva.Name = "pbLicenciaDefinitiva"
        Me.pbLicenciaDefinitiva.Size = New System.Drawing.Size(67, 69)
        Me.pbLicenciaDefinitiva.TabIndex = 41
        Me.pbLicenciaDefinitiva.TabStop = False
        '
        'tbLicenciaDefinitiva
        '
        Me.tbLicenciaDefinitiva.Location = New System.Drawing.Point(168, 43)
        Me.tbLicenciaDefinitiva.MaxLength = 23
        Me.tbLicenciaDefinitiva.Name = "tbLicenciaDefinitiva"
        Me.tbLicenciaDefinitiva.ReadOnly = True
        Me.tbLicenciaDefinitiva.Size = New System.Drawing.Size(242, 20)
        Me.tbLicenciaDefinitiva.TabIndex = 37
        '
        'btnLicenciaDefinitiva
        '
        Me.btnLicenciaDefinitiva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLicenciaDefinitiva.BackgroundImage = CType(resources.GetObject("btnLicenciaDefinitiva.BackgroundImage"), System.Drawing.Image)
        Me.btnLicenciaDefinitiva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLicenciaDefinitiva.Location = New System.Drawing.Point(218, 131)
        Me.btnLicenciaDefinitiva.Name = "btnLicenciaDefinitiva"
        Me.btnLicenciaDefinitiva.Size = New System.Drawing.Size(113, 78)
        Me.btnLicenciaDefinitiva.TabIndex = 36
        Me.btnLicenciaDefinitiva.Text = "Licencia definitiva"
        Me.btnLicenciaDefinitiva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLicenciaDefinitiva.UseVisualStyleBackColor = True
        '
        'lblLicenciaDefinitiva
        '
        Me.lblLicenciaDefinitiva.AutoSize = True
        Me.lblLicenciaDefinitiva.Location = New System.Drawing.Point(55, 46)
        Me.lblLicenciaDefinitiva.Name = "lblLicenciaDefinitiva"
        Me.lblLicenciaDefinitiva.Size = New System.Drawing.Size(107, 13)
        Me.lblLicenciaDefinitiva.TabIndex = 35
        Me.lblLicenciaDefinitiva.Text = "Número de producto:"
        '
        'lblRecordatorio
        '
        Me.lblRecordatorio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecordatorio.ForeColor = System.Drawing.Color.Blue
        Me.lblRecordatorio.Location = New System.Drawing.Point(13, 91)
        Me.lblRecordatorio.Name = "lblRecordatorio"
        Me.lblRecordatorio.Size = New System.Drawing.Size(533, 32)
        Me.lblRecordatorio.TabIndex = 34
        Me.lblRecordatorio.Text = "Recuerde tener una imagen de su ticket de deposito para enviar el comprobante a " & _
            "SyraLor y puedan liberar su licencia definitiva lo mas pronto posible. Gracias."
        Me.lblRecordatorio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTelefonosBELTAVEL
        '
        Me.lblTelefonosBELTAVEL.AutoSize = True
        Me.lblTelefonosBELTAVEL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTelefonosBELTAVEL.ForeColor = System.Drawing.Color.Blue
        Me.lblTelefonosBELTAVEL.Location = New System.Drawing.Point(212, 73)
        Me.lblTelefonosBELTAVEL.Name = "lblTelefonosBELTAVEL"
        Me.lblTelefonosBELTAVEL.Size = New System.Drawing.Size(220, 13)
        Me.lblTelefonosBELTAVEL.TabIndex = 40
        Me.lblTelefonosBELTAVEL.Text = "Tel: 00.0000.0000 Cel: 00.0000.0001"
        Me.lblTelefonosBELTAVEL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDomicilioBELTAVEL
        '
        Me.lblDomicilioBELTAVEL.AutoSize = True
        Me.lblDomicilioBELTAVEL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDomicilioBELTAVEL.ForeColor = System.Drawing.Color.Blue
        Me.lblDomicilioBELTAVEL.Location = New System.Drawing.Point(183, 60)
        Me.lblDomicilioBELTAVEL.Name = "lblDomicilioBELTAVEL"
        Me.lblDomicilioBELTAVEL.Size = New System.Drawing.Size(279, 13)
        Me.lblDomicilioBELTAVEL.TabIndex = 39
        Me.lblDomicilioBELTAVEL.Text = "Calle Ejemplo 100. Colonia Centro. CP 00000"
        Me.lblDomicilioBELTAVEL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMEPG3S
        '
        Me.lblMEPG3S.AutoSize = True
        Me.lblMEPG3S.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMEPG3S.ForeColor = System.Drawing.Color.Blue
        Me.lblMEPG3S.Location = New System.Drawing.Point(234, 47)
        Me.lblMEPG3S.Name = "lblMEPG3S"
        Me.lblMEPG3S.Size = New System.Drawing.Size(177, 13)
        Me.lblMEPG3S.TabIndex = 38
        Me.lblMEPG3S.Text = "Ciudad Ejemplo; México."
        Me.lblMEPG3S.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCorreoSTG3S
        '
        Me.lblCorreoSTG3S.AutoSize = True
        Me.lblCorreoSTG3S.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorreoSTG3S.ForeColor = System.Drawing.Color.Blue
        Me.lblCorreoSTG3S.Location = New System.Drawing.Point(233, 86)
        Me.lblCorreoSTG3S.Name = "lblCorreoSTG3S"
        Me.lblCorreoSTG3S.Size = New System.Drawing.Size(179, 13)
        Me.lblCorreoSTG3S.TabIndex = 37
        Me.lblCorreoSTG3S.Text = "soporte@soporte-avi.example"
        Me.lblCorreoSTG3S.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPaginaWebBELTAVEL
        '
        Me.lblPaginaWebBELTAVEL.AutoSize = True
        Me.lblPaginaWebBELTAVEL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaginaWebBELTAVEL.ForeColor = System.Drawing.Color.Blue
        Me.lblPaginaWebBELTAVEL.Location = New System.Drawing.Point(264, 34)
        Me.lblPaginaWebBELTAVEL.Name = "lblPaginaWebBELTAVEL"
        Me.lblPaginaWebBELTAVEL.Size = New System.Drawing.Size(117, 13)
        Me.lblPaginaWebBELTAVEL.TabIndex = 36
        Me.lblPaginaWebBELTAVEL.Text = "www.soporte-avi.example"
        Me.lblPaginaWebBELTAVEL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSyraLor
        '
        Me.lblSyraLor.AutoSize = True
        Me.lblSyraLor.Font = New System.Drawing.Font("Verdana", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSyraLor.ForeColor = System.Drawing.Color.Blue
        Me.lblSyraLor.Location = New System.Drawing.Point(235, 0)
        Me.lblSyraLor.Name = "lblSyraLor"
        Me.lblSyraLor.Size = New System.Drawing.Size(173, 32)
        Me.lblSyraLor.TabIndex = 35
        Me.lblSyraLor.Text = "SYRALOR"
        Me.lblSyraLor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCliente
        '
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliente.ForeColor = System.Drawing.Color.Blue
        Me.lblCliente.Location = New System.Drawing.Point(384, 111)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(92, 25)
        Me.lblCliente.TabIndex = 42
        Me.lblCliente.Text = "Cliente:"
        '
        'lblVersionAVI
        '
        Me.lblVersionAVI.AutoSize = True
        Me.lblVersionAVI.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionAVI.ForeColor = System.Drawing.Color.Blue
        Me.lblVersionAVI.Location = New System.Drawing.Point(3, 111)
        Me.lblVersionAVI.Name = "lblVersionAVI"
        Me.lblVersionAVI.Size = New System.Drawing.Size(100, 25)
        Me.lblVersionAVI.TabIndex = 41
        Me.lblVersionAVI.Text = "AVI7.net"
        '
        'tbCliente
        '
        Me.tbCliente.BackColor = System.Drawing.SystemColors.Control
        Me.tbCliente.Enabled = False
        Me.tbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCliente.Location = New System.Drawing.Point(477, 113)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.ReadOnly = True
        Me.tbCliente.Size = New System.Drawing.Size(82, 26)
        Me.tbCliente.TabIndex = 43
        Me.tbCliente.TabStop = False
        '
        'tbInstanciaL
        '
        Me.tbInstanciaL.BackColor = System.Drawing.Color.Yellow
        Me.tbInstanciaL.Enabled = False
        Me.tbInstanciaL.Location = New System.Drawing.Point(298, 242)
        Me.tbInstanciaL.Name = "tbInstanciaL"
        Me.tbInstanciaL.ReadOnly = True
        Me.tbInstanciaL.Size = New System.Drawing.Size(19, 20)
        Me.tbInstanciaL.TabIndex = 57
        Me.tbInstanciaL.Visible = False
        '
        'lblServidor
        '
        Me.lblServidor.AutoSize = True
        Me.lblServidor.Enabled = False
        Me.lblServidor.Location = New System.Drawing.Point(43, 199)
        Me.lblServidor.Name = "lblServidor"
        Me.lblServidor.Size = New System.Drawing.Size(155, 13)
        Me.lblServidor.TabIndex = 47
        Me.lblServidor.Text = "Servidor (Nombre/Direccion IP)"
        Me.lblServidor.Visible = False
        '
        'tbPuertoL
        '
        Me.tbPuertoL.BackColor = System.Drawing.Color.Yellow
        Me.tbPuertoL.Enabled = False
        Me.tbPuertoL.Location = New System.Drawing.Point(273, 242)
        Me.tbPuertoL.Name = "tbPuertoL"
        Me.tbPuertoL.ReadOnly = True
        Me.tbPuertoL.Size = New System.Drawing.Size(19, 20)
        Me.tbPuertoL.TabIndex = 56
        Me.tbPuertoL.Visible = False
        '
        'lblInstancia
        '
        Me.lblInstancia.AutoSize = True
        Me.lblInstancia.Enabled = False
        Me.lblInstancia.Location = New System.Drawing.Point(43, 222)
        Me.lblInstancia.Name = "lblInstancia"
        Me.lblInstancia.Size = New System.Drawing.Size(107, 13)
        Me.lblInstancia.TabIndex = 51
        Me.lblInstancia.Text = "Nombre de instancia:"
        Me.lblInstancia.Visible = False
        '
        'tbServidorL
        '
        Me.tbServidorL.BackColor = System.Drawing.Color.Yellow
        Me.tbServidorL.Enabled = False
        Me.tbServidorL.Location = New System.Drawing.Point(248, 242)
        Me.tbServidorL.Name = "tbServidorL"
        Me.tbServidorL.ReadOnly = True
        Me.tbServidorL.Size = New System.Drawing.Size(19, 20)
        Me.tbServidorL.TabIndex = 55
        Me.tbServidorL.Visible = False
        '
        'lblPuerto
        '
        Me.lblPuerto.AutoSize = True
        Me.lblPuerto.Enabled = False
        Me.lblPuerto.Location = New System.Drawing.Point(407, 199)
        Me.lblPuerto.Name = "lblPuerto"
        Me.lblPuerto.Size = New System.Drawing.Size(38, 13)
        Me.lblPuerto.TabIndex = 49
        Me.lblPuerto.Text = "Puerto"
        Me.lblPuerto.Visible = False
        '
        'tbInstancia
        '
        Me.tbInstancia.Enabled = False
        Me.tbInstancia.Location = New System.Drawing.Point(204, 219)
        Me.tbInstancia.Name = "tbInstancia"
        Me.tbInstancia.ReadOnly = True
        Me.tbInstancia.Size = New System.Drawing.Size(197, 20)
        Me.tbInstancia.TabIndex = 52
        Me.tbInstancia.Visible = False
        '
        'tbServidor
        '
        Me.tbServidor.Enabled = False
        Me.tbServidor.Location = New System.Drawing.Point(204, 196)
        Me.tbServidor.Name = "tbServidor"
        Me.tbServidor.ReadOnly = True
        Me.tbServidor.Size = New System.Drawing.Size(197, 20)
        Me.tbServidor.TabIndex = 48
        Me.tbServidor.Visible = False
        '
        'tbPuerto
        '
        Me.tbPuerto.Enabled = False
        Me.tbPuerto.Location = New System.Drawing.Point(452, 196)
        Me.tbPuerto.Name = "tbPuerto"
        Me.tbPuerto.ReadOnly = True
        Me.tbPuerto.Size = New System.Drawing.Size(75, 20)
        Me.tbPuerto.TabIndex = 50
        Me.tbPuerto.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Enabled = False
        Me.btnAceptar.Location = New System.Drawing.Point(502, 392)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(64, 59)
        Me.btnAceptar.TabIndex = 58
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'ucConfiguraAcceso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbInstanciaL)
        Me.Controls.Add(Me.lblServidor)
        Me.Controls.Add(Me.tbPuertoL)
        Me.Controls.Add(Me.lblInstancia)
        Me.Controls.Add(Me.tbServidorL)
        Me.Controls.Add(Me.lblPuerto)
        Me.Controls.Add(Me.tbInstancia)
        Me.Controls.Add(Me.tbServidor)
        Me.Controls.Add(Me.tbPuerto)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.lblCliente)
        Me.Controls.Add(Me.lblTelefonosBELTAVEL)
        Me.Controls.Add(Me.lblDomicilioBELTAVEL)
        Me.Controls.Add(Me.lblMEPG3S)
        Me.Controls.Add(Me.lblCorreoSTG3S)
        Me.Controls.Add(Me.lblPaginaWebBELTAVEL)
        Me.Controls.Add(Me.lblSyraLor)
        Me.Controls.Add(Me.pbLogotipoBELTAVEL)
        Me.Controls.Add(Me.lblVersionAVI)
        Me.Name = "ucConfiguraAcceso"
        Me.Size = New System.Drawing.Size(571, 454)
        CType(Me.pbLogotipoBELTAVEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tpDatosPersonales.ResumeLayout(False)
        Me.tpDatosPersonales.PerformLayout()
        CType(Me.pbIguales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCorreoDiferente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCorreoIgual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDktRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDktGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRegistrarDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLicenciaDePrueba.ResumeLayout(False)
        Me.tpLicenciaDePrueba.PerformLayout()
        CType(Me.pbLicenciaProvisional, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLicenciaDefinitiva.ResumeLayout(False)
        Me.tpLicenciaDefinitiva.PerformLayout()
        CType(Me.pbLicenciaDefinitiva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbLogotipoBELTAVEL As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpDatosPersonales As System.Windows.Forms.TabPage
    Friend WithEvents tbConfirmarCorreo As System.Windows.Forms.TextBox
    Friend WithEvents tbCorreoElectronico As System.Windows.Forms.TextBox
    Friend WithEvents tbTelefonoFijo As System.Windows.Forms.TextBox
    Friend WithEvents tbCelular As System.Windows.Forms.TextBox
    Friend WithEvents tbRazonSocial As System.Windows.Forms.TextBox
    Friend WithEvents tbNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmarCorreo As System.Windows.Forms.Label
    Friend WithEvents lblCorreoElectronico As System.Windows.Forms.Label
    Friend WithEvents lblTelefonoFijo As System.Windows.Forms.Label
    Friend WithEvents lblCelular As System.Windows.Forms.Label
    Friend WithEvents lblRazonSocial As System.Windows.Forms.Label
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents tpLicenciaDePrueba As System.Windows.Forms.TabPage
    Friend WithEvents lblNumeroDeProducto As System.Windows.Forms.Label
    Friend WithEvents lblCaracteristicasBDD As System.Windows.Forms.Label
    Friend WithEvents lblDefinaBDD As System.Windows.Forms.Label
    Friend WithEvents lblRestriccionesBDD As System.Windows.Forms.Label
    Friend WithEvents lblEjemplos As System.Windows.Forms.Label
    Friend WithEvents lblBaseDeDatos As System.Windows.Forms.Label
    Friend WithEvents tpLicenciaDefinitiva As System.Windows.Forms.TabPage
    Friend WithEvents lblLicenciaDefinitiva As System.Windows.Forms.Label
    Friend WithEvents lblRecordatorio As System.Windows.Forms.Label
    Friend WithEvents lblTelefonosBELTAVEL As System.Windows.Forms.Label
    Friend WithEvents lblDomicilioBELTAVEL As System.Windows.Forms.Label
    Friend WithEvents lblMEPG3S As System.Windows.Forms.Label
    Friend WithEvents lblCorreoSTG3S As System.Windows.Forms.Label
    Friend WithEvents lblPaginaWebBELTAVEL As System.Windows.Forms.Label
    Friend WithEvents lblSyraLor As System.Windows.Forms.Label
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents lblVersionAVI As System.Windows.Forms.Label
    Friend WithEvents btnRegistrarDatos As System.Windows.Forms.Button
    Friend WithEvents btnSiguienteDP As System.Windows.Forms.Button
    Friend WithEvents tbBaseDeDatos As System.Windows.Forms.TextBox
    Friend WithEvents tbNumeroDeProducto As System.Windows.Forms.TextBox
    Friend WithEvents btnSiguienteLDP As System.Windows.Forms.Button
    Friend WithEvents btnValidar As System.Windows.Forms.Button
    Friend WithEvents tbLicenciaDefinitiva As System.Windows.Forms.TextBox
    Friend WithEvents btnLicenciaDefinitiva As System.Windows.Forms.Button
    Friend WithEvents tbCliente As System.Windows.Forms.TextBox
    Friend WithEvents pbLicenciaProvisional As System.Windows.Forms.PictureBox
    Friend WithEvents tbInstanciaL As System.Windows.Forms.TextBox
    Friend WithEvents lblServidor As System.Windows.Forms.Label
    Friend WithEvents tbPuertoL As System.Windows.Forms.TextBox
    Friend WithEvents lblInstancia As System.Windows.Forms.Label
    Friend WithEvents tbServidorL As System.Windows.Forms.TextBox
    Friend WithEvents lblPuerto As System.Windows.Forms.Label
    Friend WithEvents tbInstancia As System.Windows.Forms.TextBox
    Friend WithEvents tbServidor As System.Windows.Forms.TextBox
    Friend WithEvents tbPuerto As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents pbRegistrarDatos As System.Windows.Forms.PictureBox
    Friend WithEvents pbLicenciaDefinitiva As System.Windows.Forms.PictureBox
    Friend WithEvents pbDktGreen As System.Windows.Forms.PictureBox
    Friend WithEvents pbDktRed As System.Windows.Forms.PictureBox
    Friend WithEvents pbIguales As System.Windows.Forms.PictureBox
    Friend WithEvents pbCorreoDiferente As System.Windows.Forms.PictureBox
    Friend WithEvents pbCorreoIgual As System.Windows.Forms.PictureBox

End Class
