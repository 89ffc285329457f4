<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEmpleado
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEmpleado))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.TabClientes = New System.Windows.Forms.TabControl()
        Me.TabDatosPersonales = New System.Windows.Forms.TabPage()
        Me.tbColonia = New System.Windows.Forms.TextBox()
        Me.tbApMaterno = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbApPaterno = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbCelularNotificar = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tbTelefonoNotificar = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tbNotificarA = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tbFactorRH = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dtpVigenciaLicencia = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tbLicencia = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbNSS = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbCURP = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbRFC = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbMunicipio = New System.Windows.Forms.ComboBox()
        Me.cmbEstado = New System.Windows.Forms.ComboBox()
        Me.cmbPais = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbCelular = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pbFotografia = New System.Windows.Forms.PictureBox()
        Me.btnQuitarDerecho = New System.Windows.Forms.Button()
        Me.btnAgregarFotografia = New System.Windows.Forms.Button()
        Me.btnDedoDerecho = New System.Windows.Forms.Button()
        Me.btnImagenDeArchivo = New System.Windows.Forms.Button()
        Me.btnQuitarIzquierdo = New System.Windows.Forms.Button()
        Me.btnQuitarFotografia = New System.Windows.Forms.Button()
        Me.btnDedoIzquierdo = New System.Windows.Forms.Button()
        Me.pbDedoIzquierdo = New System.Windows.Forms.PictureBox()
        Me.pbDedoDerecho = New System.Windows.Forms.PictureBox()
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
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tpPuestoDeTrabajo = New System.Windows.Forms.TabPage()
        Me.dgvCuentasBancarias = New System.Windows.Forms.DataGridView()
        Me.dgvRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveDeBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnAgregarCuentas = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chbBaja = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.dtpFechaBaja = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tbMotivoBaja = New System.Windows.Forms.TextBox()
        Me.pnlPlaza = New System.Windows.Forms.Panel()
        Me.btnPlaza = New System.Windows.Forms.Button()
        Me.chlbActividades = New System.Windows.Forms.CheckedListBox()
        Me.cmbPlaza = New System.Windows.Forms.ComboBox()
        Me.dtpFechaIngreso = New System.Windows.Forms.DateTimePicker()
        Me.cmbAlmacen = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tbEmpleado = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbActivoBaja = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tbPerfil = New System.Windows.Forms.TextBox()
        Me.TabClientes.SuspendLayout()
        Me.TabDatosPersonales.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDedoIzquierdo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDedoDerecho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPuestoDeTrabajo.SuspendLayout()
        CType(Me.dgvCuentasBancarias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.pnlPlaza.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(653, 473)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'TabClientes
        '
        Me.TabClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabClientes.Controls.Add(Me.TabDatosPersonales)
        Me.TabClientes.Controls.Add(Me.tpPuestoDeTrabajo)
        Me.TabClientes.Location = New System.Drawing.Point(3, 26)
        Me.TabClientes.Name = "TabClientes"
        Me.TabClientes.SelectedIndex = 0
        Me.TabClientes.Size = New System.Drawing.Size(713, 446)
        Me.TabClientes.TabIndex = 5
        '
        'TabDatosPersonales
        '
        Me.TabDatosPersonales.Controls.Add(Me.tbColonia)
        Me.TabDatosPersonales.Controls.Add(Me.tbApMaterno)
        Me.TabDatosPersonales.Controls.Add(Me.Label10)
        Me.TabDatosPersonales.Controls.Add(Me.tbApPaterno)
        Me.TabDatosPersonales.Controls.Add(Me.Label9)
        Me.TabDatosPersonales.Controls.Add(Me.Panel2)
        Me.TabDatosPersonales.Controls.Add(Me.cmbMunicipio)
        Me.TabDatosPersonales.Controls.Add(Me.cmbEstado)
        Me.TabDatosPersonales.Controls.Add(Me.cmbPais)
        Me.TabDatosPersonales.Controls.Add(Me.Label24)
        Me.TabDatosPersonales.Controls.Add(Me.Label12)
        Me.TabDatosPersonales.Controls.Add(Me.Label11)
        Me.TabDatosPersonales.Controls.Add(Me.Label8)
        Me.TabDatosPersonales.Controls.Add(Me.tbCelular)
        Me.TabDatosPersonales.Controls.Add(Me.Label25)
        Me.TabDatosPersonales.Controls.Add(Me.GroupBox2)
        Me.TabDatosPersonales.Controls.Add(Me.tbEMail1)
        Me.TabDatosPersonales.Controls.Add(Me.Label16)
        Me.TabDatosPersonales.Controls.Add(Me.tbTelefono)
        Me.TabDatosPersonales.Controls.Add(Me.Label14)
        Me.TabDatosPersonales.Controls.Add(Me.tbCodigoPostal)
        Me.TabDatosPersonales.Controls.Add(Me.Label13)
        Me.TabDatosPersonales.Controls.Add(Me.tbNoInterior)
        Me.TabDatosPersonales.Controls.Add(Me.Label7)
        Me.TabDatosPersonales.Controls.Add(Me.tbNoExterior)
        Me.TabDatosPersonales.Controls.Add(Me.Label6)
        Me.TabDatosPersonales.Controls.Add(Me.tbCalle)
        Me.TabDatosPersonales.Controls.Add(Me.Label5)
        Me.TabDatosPersonales.Controls.Add(Me.tbNombre)
        Me.TabDatosPersonales.Controls.Add(Me.Label2)
        Me.TabDatosPersonales.Location = New System.Drawing.Point(4, 22)
        Me.TabDatosPersonales.Name = "TabDatosPersonales"
        Me.TabDatosPersonales.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDatosPersonales.Size = New System.Drawing.Size(705, 420)
        Me.TabDatosPersonales.TabIndex = 0
        Me.TabDatosPersonales.Text = "Datos personales"
        Me.TabDatosPersonales.UseVisualStyleBackColor = True
        '
        'tbColonia
        '
        Me.tbColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbColonia.Location = New System.Drawing.Point(71, 160)
        Me.tbColonia.MaxLength = 50
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.Size = New System.Drawing.Size(479, 20)
        Me.tbColonia.TabIndex = 19
        '
        'tbApMaterno
        '
        Me.tbApMaterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbApMaterno.Location = New System.Drawing.Point(71, 46)
        Me.tbApMaterno.MaxLength = 50
        Me.tbApMaterno.Name = "tbApMaterno"
        Me.tbApMaterno.Size = New System.Drawing.Size(479, 20)
        Me.tbApMaterno.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Ap. Materno"
        '
        'tbApPaterno
        '
        Me.tbApPaterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbApPaterno.Location = New System.Drawing.Point(71, 25)
        Me.tbApPaterno.MaxLength = 50
        Me.tbApPaterno.Name = "tbApPaterno"
        Me.tbApPaterno.Size = New System.Drawing.Size(479, 20)
        Me.tbApPaterno.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Ap. Paterno"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tbCelularNotificar)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.tbTelefonoNotificar)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.tbNotificarA)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.tbFactorRH)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.dtpVigenciaLicencia)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.tbLicencia)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.tbNSS)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.tbCURP)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.tbRFC)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Location = New System.Drawing.Point(3, 232)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(548, 181)
        Me.Panel2.TabIndex = 28
        '
        'tbCelularNotificar
        '
        Me.tbCelularNotificar.Location = New System.Drawing.Point(265, 151)
        Me.tbCelularNotificar.MaxLength = 10
        Me.tbCelularNotificar.Name = "tbCelularNotificar"
        Me.tbCelularNotificar.Size = New System.Drawing.Size(130, 20)
        Me.tbCelularNotificar.TabIndex = 17
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(223, 154)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(39, 13)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "Celular"
        '
        'tbTelefonoNotificar
        '
        Me.tbTelefonoNotificar.Location = New System.Drawing.Point(116, 151)
        Me.tbTelefonoNotificar.MaxLength = 10
        Me.tbTelefonoNotificar.Name = "tbTelefonoNotificar"
        Me.tbTelefonoNotificar.Size = New System.Drawing.Size(103, 20)
        Me.tbTelefonoNotificar.TabIndex = 15
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(64, 154)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(49, 13)
        Me.Label31.TabIndex = 14
        Me.Label31.Text = "Telefono"
        '
        'tbNotificarA
        '
        Me.tbNotificarA.Location = New System.Drawing.Point(68, 129)
        Me.tbNotificarA.MaxLength = 100
        Me.tbNotificarA.Name = "tbNotificarA"
        Me.tbNotificarA.Size = New System.Drawing.Size(475, 20)
        Me.tbNotificarA.TabIndex = 13
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 113)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(230, 13)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "En caso de accidente o emergencia notificar a:"
        '
        'tbFactorRH
        '
        Me.tbFactorRH.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbFactorRH.Location = New System.Drawing.Point(68, 89)
        Me.tbFactorRH.MaxLength = 5
        Me.tbFactorRH.Name = "tbFactorRH"
        Me.tbFactorRH.Size = New System.Drawing.Size(103, 20)
        Me.tbFactorRH.TabIndex = 11
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(4, 93)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(33, 13)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "F. Rh"
        '
        'dtpVigenciaLicencia
        '
        Me.dtpVigenciaLicencia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVigenciaLicencia.Location = New System.Drawing.Point(352, 67)
        Me.dtpVigenciaLicencia.Name = "dtpVigenciaLicencia"
        Me.dtpVigenciaLicencia.Size = New System.Drawing.Size(102, 20)
        Me.dtpVigenciaLicencia.TabIndex = 9
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(289, 70)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 15)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "Vigencia"
        '
        'tbLicencia
        '
        Me.tbLicencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbLicencia.Location = New System.Drawing.Point(68, 66)
        Me.tbLicencia.MaxLength = 20
        Me.tbLicencia.Name = "tbLicencia"
        Me.tbLicencia.Size = New System.Drawing.Size(212, 20)
        Me.tbLicencia.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(4, 71)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "LICENCIA"
        '
        'tbNSS
        '
        Me.tbNSS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNSS.Location = New System.Drawing.Point(68, 45)
        Me.tbNSS.MaxLength = 11
        Me.tbNSS.Name = "tbNSS"
        Me.tbNSS.Size = New System.Drawing.Size(103, 20)
        Me.tbNSS.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(4, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "N.S.S."
        '
        'tbCURP
        '
        Me.tbCURP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCURP.Location = New System.Drawing.Point(68, 24)
        Me.tbCURP.MaxLength = 25
        Me.tbCURP.Name = "tbCURP"
        Me.tbCURP.Size = New System.Drawing.Size(212, 20)
        Me.tbCURP.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(4, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "C.U.R.P."
        '
        'tbRFC
        '
        Me.tbRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFC.Location = New System.Drawing.Point(68, 3)
        Me.tbRFC.MaxLength = 13
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.Size = New System.Drawing.Size(103, 20)
        Me.tbRFC.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(4, 7)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(37, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "R.F.C."
        '
        'cmbMunicipio
        '
        Me.cmbMunicipio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMunicipio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMunicipio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMunicipio.FormattingEnabled = True
        Me.cmbMunicipio.Location = New System.Drawing.Point(71, 137)
        Me.cmbMunicipio.Name = "cmbMunicipio"
        Me.cmbMunicipio.Size = New System.Drawing.Size(479, 21)
        Me.cmbMunicipio.TabIndex = 17
        '
        'cmbEstado
        '
        Me.cmbEstado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEstado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Location = New System.Drawing.Point(312, 114)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(238, 21)
        Me.cmbEstado.TabIndex = 15
        '
        'cmbPais
        '
        Me.cmbPais.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPais.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPais.FormattingEnabled = True
        Me.cmbPais.Location = New System.Drawing.Point(71, 114)
        Me.cmbPais.Name = "cmbPais"
        Me.cmbPais.Size = New System.Drawing.Size(188, 21)
        Me.cmbPais.TabIndex = 13
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(266, 117)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 13)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Estado"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 117)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Pais"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Municipio"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Colonia"
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(421, 184)
        Me.tbCelular.MaxLength = 10
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(129, 20)
        Me.tbCelular.TabIndex = 25
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(379, 187)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Celular"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pbFotografia)
        Me.GroupBox2.Controls.Add(Me.btnQuitarDerecho)
        Me.GroupBox2.Controls.Add(Me.btnAgregarFotografia)
        Me.GroupBox2.Controls.Add(Me.btnDedoDerecho)
        Me.GroupBox2.Controls.Add(Me.btnImagenDeArchivo)
        Me.GroupBox2.Controls.Add(Me.btnQuitarIzquierdo)
        Me.GroupBox2.Controls.Add(Me.btnQuitarFotografia)
        Me.GroupBox2.Controls.Add(Me.btnDedoIzquierdo)
        Me.GroupBox2.Controls.Add(Me.pbDedoIzquierdo)
        Me.GroupBox2.Controls.Add(Me.pbDedoDerecho)
        Me.GroupBox2.Location = New System.Drawing.Point(563, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(133, 377)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Foto y huella digital"
        '
        'pbFotografia
        '
        Me.pbFotografia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbFotografia.Location = New System.Drawing.Point(6, 19)
        Me.pbFotografia.Name = "pbFotografia"
        Me.pbFotografia.Size = New System.Drawing.Size(121, 121)
        Me.pbFotografia.TabIndex = 37
        Me.pbFotografia.TabStop = False
        '
        'btnQuitarDerecho
        '
        Me.btnQuitarDerecho.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuitarDerecho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarDerecho.Location = New System.Drawing.Point(69, 345)
        Me.btnQuitarDerecho.Name = "btnQuitarDerecho"
        Me.btnQuitarDerecho.Size = New System.Drawing.Size(57, 28)
        Me.btnQuitarDerecho.TabIndex = 6
        Me.btnQuitarDerecho.Text = "Quitar"
        Me.btnQuitarDerecho.UseVisualStyleBackColor = False
        '
        'btnAgregarFotografia
        '
        Me.btnAgregarFotografia.BackColor = System.Drawing.SystemColors.Control
        Me.btnAgregarFotografia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregarFotografia.Location = New System.Drawing.Point(6, 145)
        Me.btnAgregarFotografia.Name = "btnAgregarFotografia"
        Me.btnAgregarFotografia.Size = New System.Drawing.Size(121, 28)
        Me.btnAgregarFotografia.TabIndex = 0
        Me.btnAgregarFotografia.Text = "Agregar fotografia"
        Me.btnAgregarFotografia.UseVisualStyleBackColor = False
        '
        'btnDedoDerecho
        '
        Me.btnDedoDerecho.BackColor = System.Drawing.SystemColors.Control
        Me.btnDedoDerecho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDedoDerecho.Location = New System.Drawing.Point(69, 303)
        Me.btnDedoDerecho.Name = "btnDedoDerecho"
        Me.btnDedoDerecho.Size = New System.Drawing.Size(57, 42)
        Me.btnDedoDerecho.TabIndex = 5
        Me.btnDedoDerecho.Text = "Huella Der."
        Me.btnDedoDerecho.UseVisualStyleBackColor = False
        '
        'btnImagenDeArchivo
        '
        Me.btnImagenDeArchivo.BackColor = System.Drawing.SystemColors.Control
        Me.btnImagenDeArchivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImagenDeArchivo.Location = New System.Drawing.Point(6, 174)
        Me.btnImagenDeArchivo.Name = "btnImagenDeArchivo"
        Me.btnImagenDeArchivo.Size = New System.Drawing.Size(121, 28)
        Me.btnImagenDeArchivo.TabIndex = 1
        Me.btnImagenDeArchivo.Text = "Desde archivo"
        Me.btnImagenDeArchivo.UseVisualStyleBackColor = False
        '
        'btnQuitarIzquierdo
        '
        Me.btnQuitarIzquierdo.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuitarIzquierdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarIzquierdo.Location = New System.Drawing.Point(6, 345)
        Me.btnQuitarIzquierdo.Name = "btnQuitarIzquierdo"
        Me.btnQuitarIzquierdo.Size = New System.Drawing.Size(57, 28)
        Me.btnQuitarIzquierdo.TabIndex = 4
        Me.btnQuitarIzquierdo.Text = "Quitar"
        Me.btnQuitarIzquierdo.UseVisualStyleBackColor = False
        '
        'btnQuitarFotografia
        '
        Me.btnQuitarFotografia.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuitarFotografia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarFotografia.Location = New System.Drawing.Point(6, 203)
        Me.btnQuitarFotografia.Name = "btnQuitarFotografia"
        Me.btnQuitarFotografia.Size = New System.Drawing.Size(121, 28)
        Me.btnQuitarFotografia.TabIndex = 2
        Me.btnQuitarFotografia.Text = "Quitar imagen"
        Me.btnQuitarFotografia.UseVisualStyleBackColor = False
        '
        'btnDedoIzquierdo
        '
        Me.btnDedoIzquierdo.BackColor = System.Drawing.SystemColors.Control
        Me.btnDedoIzquierdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDedoIzquierdo.Location = New System.Drawing.Point(6, 303)
        Me.btnDedoIzquierdo.Name = "btnDedoIzquierdo"
        Me.btnDedoIzquierdo.Size = New System.Drawing.Size(57, 42)
        Me.btnDedoIzquierdo.TabIndex = 3
        Me.btnDedoIzquierdo.Text = "Huella Izq."
        Me.btnDedoIzquierdo.UseVisualStyleBackColor = False
        '
        'pbDedoIzquierdo
        '
        Me.pbDedoIzquierdo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbDedoIzquierdo.Location = New System.Drawing.Point(6, 237)
        Me.pbDedoIzquierdo.Name = "pbDedoIzquierdo"
        Me.pbDedoIzquierdo.Size = New System.Drawing.Size(57, 60)
        Me.pbDedoIzquierdo.TabIndex = 38
        Me.pbDedoIzquierdo.TabStop = False
        '
        'pbDedoDerecho
        '
        Me.pbDedoDerecho.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbDedoDerecho.Location = New System.Drawing.Point(69, 237)
        Me.pbDedoDerecho.Name = "pbDedoDerecho"
        Me.pbDedoDerecho.Size = New System.Drawing.Size(57, 60)
        Me.pbDedoDerecho.TabIndex = 39
        Me.pbDedoDerecho.TabStop = False
        '
        'tbEMail1
        '
        Me.tbEMail1.Location = New System.Drawing.Point(71, 206)
        Me.tbEMail1.MaxLength = 150
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.Size = New System.Drawing.Size(479, 20)
        Me.tbEMail1.TabIndex = 27
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 209)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "e-mail"
        '
        'tbTelefono
        '
        Me.tbTelefono.Location = New System.Drawing.Point(272, 184)
        Me.tbTelefono.MaxLength = 10
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(103, 20)
        Me.tbTelefono.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(220, 187)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "Telefono"
        '
        'tbCodigoPostal
        '
        Me.tbCodigoPostal.Location = New System.Drawing.Point(71, 184)
        Me.tbCodigoPostal.MaxLength = 5
        Me.tbCodigoPostal.Name = "tbCodigoPostal"
        Me.tbCodigoPostal.Size = New System.Drawing.Size(46, 20)
        Me.tbCodigoPostal.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 191)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "C.P"
        '
        'tbNoInterior
        '
        Me.tbNoInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoInterior.Location = New System.Drawing.Point(312, 90)
        Me.tbNoInterior.MaxLength = 10
        Me.tbNoInterior.Name = "tbNoInterior"
        Me.tbNoInterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoInterior.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(264, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "No. Int."
        '
        'tbNoExterior
        '
        Me.tbNoExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoExterior.Location = New System.Drawing.Point(71, 90)
        Me.tbNoExterior.MaxLength = 10
        Me.tbNoExterior.Name = "tbNoExterior"
        Me.tbNoExterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoExterior.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "No. Ext."
        '
        'tbCalle
        '
        Me.tbCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCalle.Location = New System.Drawing.Point(71, 69)
        Me.tbCalle.MaxLength = 254
        Me.tbCalle.Name = "tbCalle"
        Me.tbCalle.Size = New System.Drawing.Size(479, 20)
        Me.tbCalle.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Calle"
        '
        'tbNombre
        '
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(71, 4)
        Me.tbNombre.MaxLength = 50
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(479, 20)
        Me.tbNombre.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Nombre"
        '
        'tpPuestoDeTrabajo
        '
        Me.tpPuestoDeTrabajo.Controls.Add(Me.Panel4)
        Me.tpPuestoDeTrabajo.Controls.Add(Me.dgvCuentasBancarias)
        Me.tpPuestoDeTrabajo.Controls.Add(Me.btnAgregarCuentas)
        Me.tpPuestoDeTrabajo.Controls.Add(Me.Panel3)
        Me.tpPuestoDeTrabajo.Controls.Add(Me.pnlPlaza)
        Me.tpPuestoDeTrabajo.Location = New System.Drawing.Point(4, 22)
        Me.tpPuestoDeTrabajo.Name = "tpPuestoDeTrabajo"
        Me.tpPuestoDeTrabajo.Size = New System.Drawing.Size(705, 420)
        Me.tpPuestoDeTrabajo.TabIndex = 1
        Me.tpPuestoDeTrabajo.Text = "Puesto de trabajo"
        Me.tpPuestoDeTrabajo.UseVisualStyleBackColor = True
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
        Me.dgvCuentasBancarias.Enabled = False
        Me.dgvCuentasBancarias.Location = New System.Drawing.Point(58, 335)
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
        Me.dgvCuentasBancarias.Size = New System.Drawing.Size(493, 82)
        Me.dgvCuentasBancarias.TabIndex = 48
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
        Me.btnAgregarCuentas.Enabled = False
        Me.btnAgregarCuentas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregarCuentas.Location = New System.Drawing.Point(5, 335)
        Me.btnAgregarCuentas.Name = "btnAgregarCuentas"
        Me.btnAgregarCuentas.Size = New System.Drawing.Size(52, 82)
        Me.btnAgregarCuentas.TabIndex = 47
        Me.btnAgregarCuentas.Text = "Cuenta"
        Me.btnAgregarCuentas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregarCuentas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAgregarCuentas.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightSalmon
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.chbBaja)
        Me.Panel3.Controls.Add(Me.Label50)
        Me.Panel3.Controls.Add(Me.dtpFechaBaja)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.tbMotivoBaja)
        Me.Panel3.Location = New System.Drawing.Point(5, 204)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(546, 128)
        Me.Panel3.TabIndex = 46
        '
        'chbBaja
        '
        Me.chbBaja.AutoSize = True
        Me.chbBaja.Location = New System.Drawing.Point(84, 5)
        Me.chbBaja.Name = "chbBaja"
        Me.chbBaja.Size = New System.Drawing.Size(40, 17)
        Me.chbBaja.TabIndex = 1
        Me.chbBaja.Text = "No"
        Me.chbBaja.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(6, 7)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(72, 13)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "Registrar baja"
        '
        'dtpFechaBaja
        '
        Me.dtpFechaBaja.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaBaja.Location = New System.Drawing.Point(212, 3)
        Me.dtpFechaBaja.Name = "dtpFechaBaja"
        Me.dtpFechaBaja.Size = New System.Drawing.Size(96, 20)
        Me.dtpFechaBaja.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(134, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Fecha de baja"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(341, 7)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(91, 13)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Motivo de baja"
        '
        'tbMotivoBaja
        '
        Me.tbMotivoBaja.Location = New System.Drawing.Point(3, 26)
        Me.tbMotivoBaja.MaxLength = 150
        Me.tbMotivoBaja.Multiline = True
        Me.tbMotivoBaja.Name = "tbMotivoBaja"
        Me.tbMotivoBaja.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbMotivoBaja.Size = New System.Drawing.Size(537, 97)
        Me.tbMotivoBaja.TabIndex = 5
        '
        'pnlPlaza
        '
        Me.pnlPlaza.BackColor = System.Drawing.Color.LightGreen
        Me.pnlPlaza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPlaza.Controls.Add(Me.btnPlaza)
        Me.pnlPlaza.Controls.Add(Me.chlbActividades)
        Me.pnlPlaza.Controls.Add(Me.cmbPlaza)
        Me.pnlPlaza.Controls.Add(Me.dtpFechaIngreso)
        Me.pnlPlaza.Controls.Add(Me.cmbAlmacen)
        Me.pnlPlaza.Controls.Add(Me.Label22)
        Me.pnlPlaza.Controls.Add(Me.Label17)
        Me.pnlPlaza.Controls.Add(Me.Label4)
        Me.pnlPlaza.Location = New System.Drawing.Point(5, 3)
        Me.pnlPlaza.Name = "pnlPlaza"
        Me.pnlPlaza.Size = New System.Drawing.Size(546, 198)
        Me.pnlPlaza.TabIndex = 45
        '
        'btnPlaza
        '
        Me.btnPlaza.BackColor = System.Drawing.Color.Orange
        Me.btnPlaza.Location = New System.Drawing.Point(3, 26)
        Me.btnPlaza.Name = "btnPlaza"
        Me.btnPlaza.Size = New System.Drawing.Size(75, 23)
        Me.btnPlaza.TabIndex = 2
        Me.btnPlaza.Text = "Plaza"
        Me.btnPlaza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPlaza.UseVisualStyleBackColor = False
        '
        'chlbActividades
        '
        Me.chlbActividades.Enabled = False
        Me.chlbActividades.FormattingEnabled = True
        Me.chlbActividades.Location = New System.Drawing.Point(3, 100)
        Me.chlbActividades.Name = "chlbActividades"
        Me.chlbActividades.Size = New System.Drawing.Size(537, 94)
        Me.chlbActividades.TabIndex = 7
        '
        'cmbPlaza
        '
        Me.cmbPlaza.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPlaza.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPlaza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlaza.FormattingEnabled = True
        Me.cmbPlaza.Location = New System.Drawing.Point(96, 27)
        Me.cmbPlaza.Name = "cmbPlaza"
        Me.cmbPlaza.Size = New System.Drawing.Size(444, 21)
        Me.cmbPlaza.TabIndex = 3
        '
        'dtpFechaIngreso
        '
        Me.dtpFechaIngreso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaIngreso.Location = New System.Drawing.Point(96, 51)
        Me.dtpFechaIngreso.Name = "dtpFechaIngreso"
        Me.dtpFechaIngreso.Size = New System.Drawing.Size(96, 20)
        Me.dtpFechaIngreso.TabIndex = 5
        '
        'cmbAlmacen
        '
        Me.cmbAlmacen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmacen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacen.FormattingEnabled = True
        Me.cmbAlmacen.Location = New System.Drawing.Point(96, 3)
        Me.cmbAlmacen.Name = "cmbAlmacen"
        Me.cmbAlmacen.Size = New System.Drawing.Size(444, 21)
        Me.cmbAlmacen.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(3, 55)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Fecha de Ingreso"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Almacen"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Actividades"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(222, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Estatus"
        '
        'tbEmpleado
        '
        Me.tbEmpleado.Location = New System.Drawing.Point(67, 3)
        Me.tbEmpleado.Name = "tbEmpleado"
        Me.tbEmpleado.ReadOnly = True
        Me.tbEmpleado.Size = New System.Drawing.Size(84, 20)
        Me.tbEmpleado.TabIndex = 1
        Me.tbEmpleado.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Empleado"
        '
        'tbActivoBaja
        '
        Me.tbActivoBaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbActivoBaja.Location = New System.Drawing.Point(268, 4)
        Me.tbActivoBaja.Name = "tbActivoBaja"
        Me.tbActivoBaja.ReadOnly = True
        Me.tbActivoBaja.Size = New System.Drawing.Size(84, 20)
        Me.tbActivoBaja.TabIndex = 4
        Me.tbActivoBaja.TabStop = False
        Me.tbActivoBaja.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Perfil de usuario"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.tbPerfil)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(552, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(150, 100)
        Me.Panel4.TabIndex = 49
        '
        'tbPerfil
        '
        Me.tbPerfil.Location = New System.Drawing.Point(5, 23)
        Me.tbPerfil.Name = "tbPerfil"
        Me.tbPerfil.Size = New System.Drawing.Size(142, 20)
        Me.tbPerfil.TabIndex = 1
        '
        'ucEmpleado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbActivoBaja)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.TabClientes)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.tbEmpleado)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucEmpleado"
        Me.Size = New System.Drawing.Size(720, 538)
        Me.TabClientes.ResumeLayout(False)
        Me.TabDatosPersonales.ResumeLayout(False)
        Me.TabDatosPersonales.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDedoIzquierdo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDedoDerecho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPuestoDeTrabajo.ResumeLayout(False)
        CType(Me.dgvCuentasBancarias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlPlaza.ResumeLayout(False)
        Me.pnlPlaza.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
