<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEmpleado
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEmpleado))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pbPerfilDeUsuario = New System.Windows.Forms.PictureBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbPerfil = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.TabClientes.SuspendLayout()
        Me.TabDatosPersonales.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDedoIzquierdo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDedoDerecho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPuestoDeTrabajo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.pbPerfilDeUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCuentasBancarias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.pnlPlaza.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(871, 582)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(83, 76)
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
        Me.TabClientes.Location = New System.Drawing.Point(4, 32)
        Me.TabClientes.Margin = New System.Windows.Forms.Padding(4)
        Me.TabClientes.Name = "TabClientes"
        Me.TabClientes.SelectedIndex = 0
        Me.TabClientes.Size = New System.Drawing.Size(951, 549)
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
        Me.TabDatosPersonales.Location = New System.Drawing.Point(4, 25)
        Me.TabDatosPersonales.Margin = New System.Windows.Forms.Padding(4)
        Me.TabDatosPersonales.Name = "TabDatosPersonales"
        Me.TabDatosPersonales.Padding = New System.Windows.Forms.Padding(4)
        Me.TabDatosPersonales.Size = New System.Drawing.Size(943, 520)
        Me.TabDatosPersonales.TabIndex = 0
        Me.TabDatosPersonales.Text = "Datos personales"
        Me.TabDatosPersonales.UseVisualStyleBackColor = True
        '
        'tbColonia
        '
        Me.tbColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbColonia.Location = New System.Drawing.Point(95, 197)
        Me.tbColonia.Margin = New System.Windows.Forms.Padding(4)
        Me.tbColonia.MaxLength = 50
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.Size = New System.Drawing.Size(637, 22)
        Me.tbColonia.TabIndex = 19
        '
        'tbApMaterno
        '
        Me.tbApMaterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbApMaterno.Location = New System.Drawing.Point(95, 57)
        Me.tbApMaterno.Margin = New System.Windows.Forms.Padding(4)
        Me.tbApMaterno.MaxLength = 50
        Me.tbApMaterno.Name = "tbApMaterno"
        Me.tbApMaterno.Size = New System.Drawing.Size(637, 22)
        Me.tbApMaterno.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 60)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Ap. Materno"
        '
        'tbApPaterno
        '
        Me.tbApPaterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbApPaterno.Location = New System.Drawing.Point(95, 31)
        Me.tbApPaterno.Margin = New System.Windows.Forms.Padding(4)
        Me.tbApPaterno.MaxLength = 50
        Me.tbApPaterno.Name = "tbApPaterno"
        Me.tbApPaterno.Size = New System.Drawing.Size(637, 22)
        Me.tbApPaterno.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 34)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 16)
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
        Me.Panel2.Location = New System.Drawing.Point(4, 286)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(730, 222)
        Me.Panel2.TabIndex = 28
        '
        'tbCelularNotificar
        '
        Me.tbCelularNotificar.Location = New System.Drawing.Point(353, 186)
        Me.tbCelularNotificar.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCelularNotificar.MaxLength = 10
        Me.tbCelularNotificar.Name = "tbCelularNotificar"
        Me.tbCelularNotificar.Size = New System.Drawing.Size(172, 22)
        Me.tbCelularNotificar.TabIndex = 17
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(297, 190)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(49, 16)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "Celular"
        '
        'tbTelefonoNotificar
        '
        Me.tbTelefonoNotificar.Location = New System.Drawing.Point(155, 186)
        Me.tbTelefonoNotificar.Margin = New System.Windows.Forms.Padding(4)
        Me.tbTelefonoNotificar.MaxLength = 10
        Me.tbTelefonoNotificar.Name = "tbTelefonoNotificar"
        Me.tbTelefonoNotificar.Size = New System.Drawing.Size(136, 22)
        Me.tbTelefonoNotificar.TabIndex = 15
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(85, 190)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(61, 16)
        Me.Label31.TabIndex = 14
        Me.Label31.Text = "Telefono"
        '
        'tbNotificarA
        '
        Me.tbNotificarA.Location = New System.Drawing.Point(91, 159)
        Me.tbNotificarA.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNotificarA.MaxLength = 100
        Me.tbNotificarA.Name = "tbNotificarA"
        Me.tbNotificarA.Size = New System.Drawing.Size(632, 22)
        Me.tbNotificarA.TabIndex = 13
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 139)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(286, 16)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "En caso de accidente o emergencia notificar a:"
        '
        'tbFactorRH
        '
        Me.tbFactorRH.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbFactorRH.Location = New System.Drawing.Point(91, 110)
        Me.tbFactorRH.Margin = New System.Windows.Forms.Padding(4)
        Me.tbFactorRH.MaxLength = 5
        Me.tbFactorRH.Name = "tbFactorRH"
        Me.tbFactorRH.Size = New System.Drawing.Size(136, 22)
        Me.tbFactorRH.TabIndex = 11
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(5, 114)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 16)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "F. Rh"
        '
        'dtpVigenciaLicencia
        '
        Me.dtpVigenciaLicencia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVigenciaLicencia.Location = New System.Drawing.Point(469, 82)
        Me.dtpVigenciaLicencia.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpVigenciaLicencia.Name = "dtpVigenciaLicencia"
        Me.dtpVigenciaLicencia.Size = New System.Drawing.Size(135, 22)
        Me.dtpVigenciaLicencia.TabIndex = 9
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(385, 86)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 18)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "Vigencia"
        '
        'tbLicencia
        '
        Me.tbLicencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbLicencia.Location = New System.Drawing.Point(91, 81)
        Me.tbLicencia.Margin = New System.Windows.Forms.Padding(4)
        Me.tbLicencia.MaxLength = 20
        Me.tbLicencia.Name = "tbLicencia"
        Me.tbLicencia.Size = New System.Drawing.Size(281, 22)
        Me.tbLicencia.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 87)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 16)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "LICENCIA"
        '
        'tbNSS
        '
        Me.tbNSS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNSS.Location = New System.Drawing.Point(91, 55)
        Me.tbNSS.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNSS.MaxLength = 11
        Me.tbNSS.Name = "tbNSS"
        Me.tbNSS.Size = New System.Drawing.Size(136, 22)
        Me.tbNSS.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(5, 60)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 16)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "N.S.S."
        '
        'tbCURP
        '
        Me.tbCURP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCURP.Location = New System.Drawing.Point(91, 30)
        Me.tbCURP.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCURP.MaxLength = 25
        Me.tbCURP.Name = "tbCURP"
        Me.tbCURP.Size = New System.Drawing.Size(281, 22)
        Me.tbCURP.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(5, 34)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 16)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "C.U.R.P."
        '
        'tbRFC
        '
        Me.tbRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFC.Location = New System.Drawing.Point(91, 4)
        Me.tbRFC.Margin = New System.Windows.Forms.Padding(4)
        Me.tbRFC.MaxLength = 13
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.Size = New System.Drawing.Size(136, 22)
        Me.tbRFC.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 9)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 16)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "R.F.C."
        '
        'cmbMunicipio
        '
        Me.cmbMunicipio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMunicipio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMunicipio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMunicipio.FormattingEnabled = True
        Me.cmbMunicipio.Location = New System.Drawing.Point(95, 169)
        Me.cmbMunicipio.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMunicipio.Name = "cmbMunicipio"
        Me.cmbMunicipio.Size = New System.Drawing.Size(637, 24)
        Me.cmbMunicipio.TabIndex = 17
        '
        'cmbEstado
        '
        Me.cmbEstado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEstado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Location = New System.Drawing.Point(416, 140)
        Me.cmbEstado.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(316, 24)
        Me.cmbEstado.TabIndex = 15
        '
        'cmbPais
        '
        Me.cmbPais.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPais.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPais.FormattingEnabled = True
        Me.cmbPais.Location = New System.Drawing.Point(95, 140)
        Me.cmbPais.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPais.Name = "cmbPais"
        Me.cmbPais.Size = New System.Drawing.Size(249, 24)
        Me.cmbPais.TabIndex = 13
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(355, 144)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(50, 16)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Estado"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 144)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 16)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Pais"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 172)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Municipio"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 201)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Colonia"
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(561, 226)
        Me.tbCelular.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCelular.MaxLength = 10
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(171, 22)
        Me.tbCelular.TabIndex = 25
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(505, 230)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 16)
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
        Me.GroupBox2.Location = New System.Drawing.Point(751, 9)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(177, 464)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Foto y huella digital"
        '
        'pbFotografia
        '
        Me.pbFotografia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbFotografia.Location = New System.Drawing.Point(8, 23)
        Me.pbFotografia.Margin = New System.Windows.Forms.Padding(4)
        Me.pbFotografia.Name = "pbFotografia"
        Me.pbFotografia.Size = New System.Drawing.Size(160, 148)
        Me.pbFotografia.TabIndex = 37
        Me.pbFotografia.TabStop = False
        '
        'btnQuitarDerecho
        '
        Me.btnQuitarDerecho.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuitarDerecho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarDerecho.Location = New System.Drawing.Point(92, 425)
        Me.btnQuitarDerecho.Margin = New System.Windows.Forms.Padding(4)
        Me.btnQuitarDerecho.Name = "btnQuitarDerecho"
        Me.btnQuitarDerecho.Size = New System.Drawing.Size(76, 34)
        Me.btnQuitarDerecho.TabIndex = 6
        Me.btnQuitarDerecho.Text = "Quitar"
        Me.btnQuitarDerecho.UseVisualStyleBackColor = False
        '
        'btnAgregarFotografia
        '
        Me.btnAgregarFotografia.BackColor = System.Drawing.SystemColors.Control
        Me.btnAgregarFotografia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregarFotografia.Location = New System.Drawing.Point(8, 178)
        Me.btnAgregarFotografia.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAgregarFotografia.Name = "btnAgregarFotografia"
        Me.btnAgregarFotografia.Size = New System.Drawing.Size(161, 34)
        Me.btnAgregarFotografia.TabIndex = 0
        Me.btnAgregarFotografia.Text = "Agregar fotografia"
        Me.btnAgregarFotografia.UseVisualStyleBackColor = False
        '
        'btnDedoDerecho
        '
        Me.btnDedoDerecho.BackColor = System.Drawing.SystemColors.Control
        Me.btnDedoDerecho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDedoDerecho.Location = New System.Drawing.Point(92, 373)
        Me.btnDedoDerecho.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDedoDerecho.Name = "btnDedoDerecho"
        Me.btnDedoDerecho.Size = New System.Drawing.Size(76, 52)
        Me.btnDedoDerecho.TabIndex = 5
        Me.btnDedoDerecho.Text = "Huella Der."
        Me.btnDedoDerecho.UseVisualStyleBackColor = False
        '
        'btnImagenDeArchivo
        '
        Me.btnImagenDeArchivo.BackColor = System.Drawing.SystemColors.Control
        Me.btnImagenDeArchivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImagenDeArchivo.Location = New System.Drawing.Point(8, 214)
        Me.btnImagenDeArchivo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImagenDeArchivo.Name = "btnImagenDeArchivo"
        Me.btnImagenDeArchivo.Size = New System.Drawing.Size(161, 34)
        Me.btnImagenDeArchivo.TabIndex = 1
        Me.btnImagenDeArchivo.Text = "Desde archivo"
        Me.btnImagenDeArchivo.UseVisualStyleBackColor = False
        '
        'btnQuitarIzquierdo
        '
        Me.btnQuitarIzquierdo.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuitarIzquierdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarIzquierdo.Location = New System.Drawing.Point(8, 425)
        Me.btnQuitarIzquierdo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnQuitarIzquierdo.Name = "btnQuitarIzquierdo"
        Me.btnQuitarIzquierdo.Size = New System.Drawing.Size(76, 34)
        Me.btnQuitarIzquierdo.TabIndex = 4
        Me.btnQuitarIzquierdo.Text = "Quitar"
        Me.btnQuitarIzquierdo.UseVisualStyleBackColor = False
        '
        'btnQuitarFotografia
        '
        Me.btnQuitarFotografia.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuitarFotografia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarFotografia.Location = New System.Drawing.Point(8, 250)
        Me.btnQuitarFotografia.Margin = New System.Windows.Forms.Padding(4)
        Me.btnQuitarFotografia.Name = "btnQuitarFotografia"
        Me.btnQuitarFotografia.Size = New System.Drawing.Size(161, 34)
        Me.btnQuitarFotografia.TabIndex = 2
        Me.btnQuitarFotografia.Text = "Quitar imagen"
        Me.btnQuitarFotografia.UseVisualStyleBackColor = False
        '
        'btnDedoIzquierdo
        '
        Me.btnDedoIzquierdo.BackColor = System.Drawing.SystemColors.Control
        Me.btnDedoIzquierdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDedoIzquierdo.Location = New System.Drawing.Point(8, 373)
        Me.btnDedoIzquierdo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDedoIzquierdo.Name = "btnDedoIzquierdo"
        Me.btnDedoIzquierdo.Size = New System.Drawing.Size(76, 52)
        Me.btnDedoIzquierdo.TabIndex = 3
        Me.btnDedoIzquierdo.Text = "Huella Izq."
        Me.btnDedoIzquierdo.UseVisualStyleBackColor = False
        '
        'pbDedoIzquierdo
        '
        Me.pbDedoIzquierdo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbDedoIzquierdo.Location = New System.Drawing.Point(8, 292)
        Me.pbDedoIzquierdo.Margin = New System.Windows.Forms.Padding(4)
        Me.pbDedoIzquierdo.Name = "pbDedoIzquierdo"
        Me.pbDedoIzquierdo.Size = New System.Drawing.Size(75, 73)
        Me.pbDedoIzquierdo.TabIndex = 38
        Me.pbDedoIzquierdo.TabStop = False
        '
        'pbDedoDerecho
        '
        Me.pbDedoDerecho.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbDedoDerecho.Location = New System.Drawing.Point(92, 292)
        Me.pbDedoDerecho.Margin = New System.Windows.Forms.Padding(4)
        Me.pbDedoDerecho.Name = "pbDedoDerecho"
        Me.pbDedoDerecho.Size = New System.Drawing.Size(75, 73)
        Me.pbDedoDerecho.TabIndex = 39
        Me.pbDedoDerecho.TabStop = False
        '
        'tbEMail1
        '
        Me.tbEMail1.Location = New System.Drawing.Point(95, 254)
        Me.tbEMail1.Margin = New System.Windows.Forms.Padding(4)
        Me.tbEMail1.MaxLength = 150
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.Size = New System.Drawing.Size(637, 22)
        Me.tbEMail1.TabIndex = 27
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 257)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 16)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "e-mail"
        '
        'tbTelefono
        '
        Me.tbTelefono.Location = New System.Drawing.Point(363, 226)
        Me.tbTelefono.Margin = New System.Windows.Forms.Padding(4)
        Me.tbTelefono.MaxLength = 10
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(136, 22)
        Me.tbTelefono.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(293, 230)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 16)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "Telefono"
        '
        'tbCodigoPostal
        '
        Me.tbCodigoPostal.Location = New System.Drawing.Point(95, 226)
        Me.tbCodigoPostal.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCodigoPostal.MaxLength = 5
        Me.tbCodigoPostal.Name = "tbCodigoPostal"
        Me.tbCodigoPostal.Size = New System.Drawing.Size(60, 22)
        Me.tbCodigoPostal.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 235)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 16)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "C.P"
        '
        'tbNoInterior
        '
        Me.tbNoInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoInterior.Location = New System.Drawing.Point(416, 111)
        Me.tbNoInterior.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNoInterior.MaxLength = 10
        Me.tbNoInterior.Name = "tbNoInterior"
        Me.tbNoInterior.Size = New System.Drawing.Size(111, 22)
        Me.tbNoInterior.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(352, 116)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "No. Int."
        '
        'tbNoExterior
        '
        Me.tbNoExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoExterior.Location = New System.Drawing.Point(95, 111)
        Me.tbNoExterior.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNoExterior.MaxLength = 10
        Me.tbNoExterior.Name = "tbNoExterior"
        Me.tbNoExterior.Size = New System.Drawing.Size(111, 22)
        Me.tbNoExterior.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 116)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "No. Ext."
        '
        'tbCalle
        '
        Me.tbCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCalle.Location = New System.Drawing.Point(95, 85)
        Me.tbCalle.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCalle.MaxLength = 254
        Me.tbCalle.Name = "tbCalle"
        Me.tbCalle.Size = New System.Drawing.Size(637, 22)
        Me.tbCalle.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 89)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Calle"
        '
        'tbNombre
        '
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(95, 5)
        Me.tbNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNombre.MaxLength = 50
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(637, 22)
        Me.tbNombre.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 9)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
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
        Me.tpPuestoDeTrabajo.Location = New System.Drawing.Point(4, 25)
        Me.tpPuestoDeTrabajo.Margin = New System.Windows.Forms.Padding(4)
        Me.tpPuestoDeTrabajo.Name = "tpPuestoDeTrabajo"
        Me.tpPuestoDeTrabajo.Size = New System.Drawing.Size(943, 520)
        Me.tpPuestoDeTrabajo.TabIndex = 1
        Me.tpPuestoDeTrabajo.Text = "Puesto de trabajo"
        Me.tpPuestoDeTrabajo.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.pbPerfilDeUsuario)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.tbPerfil)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(736, 4)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 200)
        Me.Panel4.TabIndex = 49
        '
        'pbPerfilDeUsuario
        '
        Me.pbPerfilDeUsuario.BackgroundImage = CType(resources.GetObject("pbPerfilDeUsuario.BackgroundImage"), System.Drawing.Image)
        Me.pbPerfilDeUsuario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbPerfilDeUsuario.Enabled = False
        Me.pbPerfilDeUsuario.Location = New System.Drawing.Point(156, 67)
        Me.pbPerfilDeUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.pbPerfilDeUsuario.Name = "pbPerfilDeUsuario"
        Me.pbPerfilDeUsuario.Size = New System.Drawing.Size(27, 25)
        Me.pbPerfilDeUsuario.TabIndex = 39
        Me.pbPerfilDeUsuario.TabStop = False
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(6, 137)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(189, 56)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "La contraseña la asignará el empleado la primera vez que ingrese al sistema."
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(6, 5)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(189, 56)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Si el empleado utilizará el sistema debe crear un perfil de ingreso único."
        '
        'tbPerfil
        '
        Me.tbPerfil.Location = New System.Drawing.Point(7, 95)
        Me.tbPerfil.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPerfil.Name = "tbPerfil"
        Me.tbPerfil.Size = New System.Drawing.Size(188, 22)
        Me.tbPerfil.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(45, 76)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Perfil de usuario"
        '
        'dgvCuentasBancarias
        '
        Me.dgvCuentasBancarias.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvCuentasBancarias.AllowUserToAddRows = False
        Me.dgvCuentasBancarias.AllowUserToDeleteRows = False
        Me.dgvCuentasBancarias.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.PaleTurquoise
        Me.dgvCuentasBancarias.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCuentasBancarias.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasBancarias.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCuentasBancarias.ColumnHeadersHeight = 29
        Me.dgvCuentasBancarias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCuentasBancarias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvRegistro, Me.dgvClaveDeBanco, Me.dgvBanco, Me.dgvRFC, Me.dgvDocumento, Me.dgvBorrar})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCuentasBancarias.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCuentasBancarias.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCuentasBancarias.Enabled = False
        Me.dgvCuentasBancarias.Location = New System.Drawing.Point(77, 412)
        Me.dgvCuentasBancarias.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCuentasBancarias.MultiSelect = False
        Me.dgvCuentasBancarias.Name = "dgvCuentasBancarias"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasBancarias.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCuentasBancarias.RowHeadersWidth = 51
        Me.dgvCuentasBancarias.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCuentasBancarias.Size = New System.Drawing.Size(657, 101)
        Me.dgvCuentasBancarias.TabIndex = 48
        '
        'dgvRegistro
        '
        Me.dgvRegistro.HeaderText = "Registro"
        Me.dgvRegistro.MinimumWidth = 6
        Me.dgvRegistro.Name = "dgvRegistro"
        Me.dgvRegistro.ReadOnly = True
        Me.dgvRegistro.Visible = False
        Me.dgvRegistro.Width = 125
        '
        'dgvClaveDeBanco
        '
        Me.dgvClaveDeBanco.HeaderText = "Clave de Banco"
        Me.dgvClaveDeBanco.MinimumWidth = 6
        Me.dgvClaveDeBanco.Name = "dgvClaveDeBanco"
        Me.dgvClaveDeBanco.Visible = False
        Me.dgvClaveDeBanco.Width = 125
        '
        'dgvBanco
        '
        Me.dgvBanco.HeaderText = "Banco"
        Me.dgvBanco.MinimumWidth = 6
        Me.dgvBanco.Name = "dgvBanco"
        Me.dgvBanco.Width = 77
        '
        'dgvRFC
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvRFC.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvRFC.HeaderText = "R.F.C."
        Me.dgvRFC.MinimumWidth = 6
        Me.dgvRFC.Name = "dgvRFC"
        Me.dgvRFC.ReadOnly = True
        Me.dgvRFC.Width = 76
        '
        'dgvDocumento
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvDocumento.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDocumento.HeaderText = "Cuenta Emisora/Receptora"
        Me.dgvDocumento.MinimumWidth = 6
        Me.dgvDocumento.Name = "dgvDocumento"
        Me.dgvDocumento.ReadOnly = True
        Me.dgvDocumento.Width = 207
        '
        'dgvBorrar
        '
        Me.dgvBorrar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.MinimumWidth = 6
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 54
        '
        'btnAgregarCuentas
        '
        Me.btnAgregarCuentas.BackColor = System.Drawing.Color.Orange
        Me.btnAgregarCuentas.BackgroundImage = CType(resources.GetObject("btnAgregarCuentas.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarCuentas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAgregarCuentas.Enabled = False
        Me.btnAgregarCuentas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregarCuentas.Location = New System.Drawing.Point(7, 412)
        Me.btnAgregarCuentas.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAgregarCuentas.Name = "btnAgregarCuentas"
        Me.btnAgregarCuentas.Size = New System.Drawing.Size(69, 101)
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
        Me.Panel3.Location = New System.Drawing.Point(7, 251)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(727, 157)
        Me.Panel3.TabIndex = 46
        '
        'chbBaja
        '
        Me.chbBaja.AutoSize = True
        Me.chbBaja.Location = New System.Drawing.Point(112, 6)
        Me.chbBaja.Margin = New System.Windows.Forms.Padding(4)
        Me.chbBaja.Name = "chbBaja"
        Me.chbBaja.Size = New System.Drawing.Size(47, 20)
        Me.chbBaja.TabIndex = 1
        Me.chbBaja.Text = "No"
        Me.chbBaja.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(8, 9)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(92, 16)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "Registrar baja"
        '
        'dtpFechaBaja
        '
        Me.dtpFechaBaja.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaBaja.Location = New System.Drawing.Point(283, 4)
        Me.dtpFechaBaja.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaBaja.Name = "dtpFechaBaja"
        Me.dtpFechaBaja.Size = New System.Drawing.Size(127, 22)
        Me.dtpFechaBaja.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(179, 9)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Fecha de baja"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(455, 9)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(114, 17)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Motivo de baja"
        '
        'tbMotivoBaja
        '
        Me.tbMotivoBaja.Location = New System.Drawing.Point(4, 32)
        Me.tbMotivoBaja.Margin = New System.Windows.Forms.Padding(4)
        Me.tbMotivoBaja.MaxLength = 150
        Me.tbMotivoBaja.Multiline = True
        Me.tbMotivoBaja.Name = "tbMotivoBaja"
        Me.tbMotivoBaja.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbMotivoBaja.Size = New System.Drawing.Size(715, 118)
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
        Me.pnlPlaza.Location = New System.Drawing.Point(7, 4)
        Me.pnlPlaza.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPlaza.Name = "pnlPlaza"
        Me.pnlPlaza.Size = New System.Drawing.Size(727, 243)
        Me.pnlPlaza.TabIndex = 45
        '
        'btnPlaza
        '
        Me.btnPlaza.BackColor = System.Drawing.Color.Orange
        Me.btnPlaza.Location = New System.Drawing.Point(4, 32)
        Me.btnPlaza.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPlaza.Name = "btnPlaza"
        Me.btnPlaza.Size = New System.Drawing.Size(100, 28)
        Me.btnPlaza.TabIndex = 2
        Me.btnPlaza.Text = "Plaza"
        Me.btnPlaza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPlaza.UseVisualStyleBackColor = False
        '
        'chlbActividades
        '
        Me.chlbActividades.Enabled = False
        Me.chlbActividades.FormattingEnabled = True
        Me.chlbActividades.Location = New System.Drawing.Point(4, 123)
        Me.chlbActividades.Margin = New System.Windows.Forms.Padding(4)
        Me.chlbActividades.Name = "chlbActividades"
        Me.chlbActividades.Size = New System.Drawing.Size(715, 106)
        Me.chlbActividades.TabIndex = 7
        '
        'cmbPlaza
        '
        Me.cmbPlaza.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPlaza.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPlaza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlaza.FormattingEnabled = True
        Me.cmbPlaza.Location = New System.Drawing.Point(128, 33)
        Me.cmbPlaza.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPlaza.Name = "cmbPlaza"
        Me.cmbPlaza.Size = New System.Drawing.Size(591, 24)
        Me.cmbPlaza.TabIndex = 3
        '
        'dtpFechaIngreso
        '
        Me.dtpFechaIngreso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaIngreso.Location = New System.Drawing.Point(128, 63)
        Me.dtpFechaIngreso.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaIngreso.Name = "dtpFechaIngreso"
        Me.dtpFechaIngreso.Size = New System.Drawing.Size(127, 22)
        Me.dtpFechaIngreso.TabIndex = 5
        '
        'cmbAlmacen
        '
        Me.cmbAlmacen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmacen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlmacen.FormattingEnabled = True
        Me.cmbAlmacen.Location = New System.Drawing.Point(128, 4)
        Me.cmbAlmacen.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAlmacen.Name = "cmbAlmacen"
        Me.cmbAlmacen.Size = New System.Drawing.Size(591, 24)
        Me.cmbAlmacen.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(4, 68)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Fecha de Ingreso"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 7)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 16)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Almacen"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 103)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Actividades"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(296, 7)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 16)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Estatus"
        '
        'tbEmpleado
        '
        Me.tbEmpleado.Location = New System.Drawing.Point(89, 4)
        Me.tbEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.tbEmpleado.Name = "tbEmpleado"
        Me.tbEmpleado.ReadOnly = True
        Me.tbEmpleado.Size = New System.Drawing.Size(111, 22)
        Me.tbEmpleado.TabIndex = 1
        Me.tbEmpleado.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Empleado"
        '
        'tbActivoBaja
        '
        Me.tbActivoBaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbActivoBaja.Location = New System.Drawing.Point(357, 5)
        Me.tbActivoBaja.Margin = New System.Windows.Forms.Padding(4)
        Me.tbActivoBaja.Name = "tbActivoBaja"
        Me.tbActivoBaja.ReadOnly = True
        Me.tbActivoBaja.Size = New System.Drawing.Size(111, 23)
        Me.tbActivoBaja.TabIndex = 4
        Me.tbActivoBaja.TabStop = False
        Me.tbActivoBaja.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ucEmpleado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbActivoBaja)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.TabClientes)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.tbEmpleado)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucEmpleado"
        Me.Size = New System.Drawing.Size(960, 662)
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
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.pbPerfilDeUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCuentasBancarias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlPlaza.ResumeLayout(False)
        Me.pnlPlaza.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents TabClientes As System.Windows.Forms.TabControl
    Friend WithEvents TabDatosPersonales As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbCelularNotificar As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents tbTelefonoNotificar As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents tbNotificarA As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents tbFactorRH As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents dtpVigenciaLicencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents tbLicencia As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbNSS As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbCURP As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tbRFC As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbMunicipio As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPais As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbCelular As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pbFotografia As System.Windows.Forms.PictureBox
    Friend WithEvents btnQuitarDerecho As System.Windows.Forms.Button
    Friend WithEvents btnAgregarFotografia As System.Windows.Forms.Button
    Friend WithEvents btnDedoDerecho As System.Windows.Forms.Button
    Friend WithEvents btnImagenDeArchivo As System.Windows.Forms.Button
    Friend WithEvents btnQuitarIzquierdo As System.Windows.Forms.Button
    Friend WithEvents btnQuitarFotografia As System.Windows.Forms.Button
    Friend WithEvents btnDedoIzquierdo As System.Windows.Forms.Button
    Friend WithEvents pbDedoIzquierdo As System.Windows.Forms.PictureBox
    Friend WithEvents pbDedoDerecho As System.Windows.Forms.PictureBox
    Friend WithEvents tbEMail1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tbCodigoPostal As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tbNoInterior As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbNoExterior As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbCalle As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tpPuestoDeTrabajo As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dtpFechaBaja As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents pnlPlaza As System.Windows.Forms.Panel
    Friend WithEvents cmbPlaza As System.Windows.Forms.ComboBox
    Friend WithEvents dtpFechaIngreso As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbMotivoBaja As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tbEmpleado As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chlbActividades As System.Windows.Forms.CheckedListBox
    Friend WithEvents tbActivoBaja As System.Windows.Forms.TextBox
    Friend WithEvents tbApMaterno As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbApPaterno As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chbBaja As System.Windows.Forms.CheckBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents dgvCuentasBancarias As DataGridView
    Friend WithEvents dgvRegistro As DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveDeBanco As DataGridViewTextBoxColumn
    Friend WithEvents dgvBanco As DataGridViewTextBoxColumn
    Friend WithEvents dgvRFC As DataGridViewTextBoxColumn
    Friend WithEvents dgvDocumento As DataGridViewTextBoxColumn
    Friend WithEvents dgvBorrar As DataGridViewButtonColumn
    Friend WithEvents btnAgregarCuentas As Button
    Friend WithEvents tbColonia As TextBox
    Friend WithEvents btnPlaza As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents tbPerfil As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents pbPerfilDeUsuario As PictureBox
End Class
