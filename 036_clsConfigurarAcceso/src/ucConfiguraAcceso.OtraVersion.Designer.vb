<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConfiguraAcceso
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucConfiguraAcceso))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpDatosPersonales = New System.Windows.Forms.TabPage()
        Me.pbIguales = New System.Windows.Forms.PictureBox()
        Me.pbCorreoDiferente = New System.Windows.Forms.PictureBox()
        Me.pbCorreoIgual = New System.Windows.Forms.PictureBox()
        Me.pbDktRed = New System.Windows.Forms.PictureBox()
        Me.pbDktGreen = New System.Windows.Forms.PictureBox()
        Me.btnRegistrarDatos = New System.Windows.Forms.Button()
        Me.btnSiguienteDP = New System.Windows.Forms.Button()
        Me.tbConfirmarCorreo = New System.Windows.Forms.TextBox()
        Me.tbCorreoElectronico = New System.Windows.Forms.TextBox()
        Me.tbTelefonoFijo = New System.Windows.Forms.TextBox()
        Me.tbCelular = New System.Windows.Forms.TextBox()
        Me.tbRazonSocial = New System.Windows.Forms.TextBox()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pbRegistrarDatos = New System.Windows.Forms.PictureBox()
        Me.tpLicenciaDePrueba = New System.Windows.Forms.TabPage()
        Me.pbLicenciaProvisional = New System.Windows.Forms.PictureBox()
        Me.btnSiguienteLDP = New System.Windows.Forms.Button()
        Me.btnValidar = New System.Windows.Forms.Button()
        Me.tbNumeroDeProducto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCaracteristicasBDD = New System.Windows.Forms.Label()
        Me.lblDefinaBDD = New System.Windows.Forms.Label()
        Me.lblRestriccionesBDD = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbBaseDeDatos = New System.Windows.Forms.TextBox()
        Me.tpLicenciaDefinitiva = New System.Windows.Forms.TabPage()
        Me.pbLicenciaDefinitiva = New System.Windows.Forms.PictureBox()
        Me.tbLicenciaDefinitiva = New System.Windows.Forms.TextBox()
        Me.btnLicenciaDefinitiva = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbInstanciaL = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbPuertoL = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbServidorL = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbInstancia = New System.Windows.Forms.TextBox()
        Me.tbServidor = New System.Windows.Forms.TextBox()
        Me.tbPuerto = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(109, 108)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabControl1
        '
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
        Me.tpDatosPersonales.Controls.Add(Me.btnRegistrarDatos)
        Me.tpDatosPersonales.Controls.Add(Me.btnSiguienteDP)
        Me.tpDatosPersonales.Controls.Add(Me.tbConfirmarCorreo)
        Me.tpDatosPersonales.Controls.Add(Me.tbCorreoElectronico)
        Me.tpDatosPersonales.Controls.Add(Me.tbTelefonoFijo)
        Me.tpDatosPersonales.Controls.Add(Me.tbCelular)
        Me.tpDatosPersonales.Controls.Add(Me.tbRazonSocial)
        Me.tpDatosPersonales.Controls.Add(Me.tbNombre)
        Me.tpDatosPersonales.Controls.Add(Me.Label21)
        Me.tpDatosPersonales.Controls.Add(Me.Label20)
        Me.tpDatosPersonales.Controls.Add(Me.Label19)
        Me.tpDatosPersonales.Controls.Add(Me.Label18)
        Me.tpDatosPersonales.Controls.Add(Me.Label17)
        Me.tpDatosPersonales.Controls.Add(Me.Label16)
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
        'btnRegistrarDatos
        '
        Me.btnRegistrarDatos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.tbConfirmarCorreo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.tbConfirmarCorreo.Location = New System.Drawing.Point(101, 118)
        Me.tbConfirmarCorreo.MaxLength = 150
        Me.tbConfirmarCorreo.Name = "tbConfirmarCorreo"
        Me.tbConfirmarCorreo.Size = New System.Drawing.Size(408, 20)
        Me.tbConfirmarCorreo.TabIndex = 22
        '
        'tbCorreoElectronico
        '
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
        Me.tbRazonSocial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRazonSocial.Location = New System.Drawing.Point(101, 34)
        Me.tbRazonSocial.MaxLength = 254
        Me.tbRazonSocial.Name = "tbRazonSocial"
        Me.tbRazonSocial.Size = New System.Drawing.Size(451, 20)
        Me.tbRazonSocial.TabIndex = 18
        '
        'tbNombre
        '
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(101, 11)
        Me.tbNombre.MaxLength = 60
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(451, 20)
        Me.tbNombre.TabIndex = 17
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 121)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 13)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Confirmar Correo"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 98)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Correo electrónico"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(227, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Telefono fijo"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 13)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Celular"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Razón Social"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Nombre:"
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
        'tpLicenciaDePrueba
        '
        Me.tpLicenciaDePrueba.Controls.Add(Me.pbLicenciaProvisional)
        Me.tpLicenciaDePrueba.Controls.Add(Me.btnSiguienteLDP)
        Me.tpLicenciaDePrueba.Controls.Add(Me.btnValidar)
        Me.tpLicenciaDePrueba.Controls.Add(Me.tbNumeroDeProducto)
        Me.tpLicenciaDePrueba.Controls.Add(Me.Label4)
        Me.tpLicenciaDePrueba.Controls.Add(Me.lblCaracteristicasBDD)
        Me.tpLicenciaDePrueba.Controls.Add(Me.lblDefinaBDD)
        Me.tpLicenciaDePrueba.Controls.Add(Me.lblRestriccionesBDD)
        Me.tpLicenciaDePrueba.Controls.Add(Me.Label13)
        Me.tpLicenciaDePrueba.Controls.Add(Me.Label5)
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Número de producto:"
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
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label13.Location = New System.Drawing.Point(113, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(362, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Ejemplos: TEQUILABRAVO, FARMACIASX, ABARROTERAXYZ"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Base de Datos:"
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
        Me.tpLicenciaDefinitiva.Controls.Add(Me.Label11)
        Me.tpLicenciaDefinitiva.Controls.Add(Me.Label26)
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
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(55, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Número de producto:"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(13, 91)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(533, 32)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "Recuerde tener una imagen de su ticket de deposito para enviar el comprobante a SyraLor y puedan liberar su licencia definitiva lo mas pronto posible. Gracias."
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(212, 73)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(220, 13)
        Me.Label25.TabIndex = 40
        Me.Label25.Text = "Tel: 55.5555.0100 Cel: 55.5555.0199"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(183, 60)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(279, 13)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "Calle Ejemplo 100. Colonia Centro. CP 00000"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(234, 47)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(177, 13)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "Ciudad Ejemplo, Estado; México."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(233, 86)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(179, 13)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "soporte@proveedor.example"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(264, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "www.proveedor.example"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(235, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 32)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "SYRALOR"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(3, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 25)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "AVI7.net"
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Enabled = False
        Me.Label7.Location = New System.Drawing.Point(43, 199)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Servidor (Nombre/Direccion IP)"
        Me.Label7.Visible = False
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
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Enabled = False
        Me.Label8.Location = New System.Drawing.Point(43, 222)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 13)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "Nombre de instancia:"
        Me.Label8.Visible = False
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
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Enabled = False
        Me.Label10.Location = New System.Drawing.Point(407, 199)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "Puerto"
        Me.Label10.Visible = False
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
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbPuertoL)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbServidorL)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbInstancia)
        Me.Controls.Add(Me.tbServidor)
        Me.Controls.Add(Me.tbPuerto)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.lblCliente)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "ucConfiguraAcceso"
        Me.Size = New System.Drawing.Size(571, 454)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
