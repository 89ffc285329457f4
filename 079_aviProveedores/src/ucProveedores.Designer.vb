<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucProveedores
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProveedores))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbUltimaCompra = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tbFechaDeActualizacion = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chbProveedorActivo = New System.Windows.Forms.CheckBox()
        Me.TabProveedores = New System.Windows.Forms.TabControl()
        Me.tpDatosGenerales = New System.Windows.Forms.TabPage()
        Me.tbEMail2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbLocalidad = New System.Windows.Forms.TextBox()
        Me.tbColonia = New System.Windows.Forms.TextBox()
        Me.tbTelefono2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbTelefono1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbMunicipios = New System.Windows.Forms.ComboBox()
        Me.cmbEstados = New System.Windows.Forms.ComboBox()
        Me.cmbPaises = New System.Windows.Forms.ComboBox()
        Me.tbPaginaWeb = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tbEMail1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbCelular = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbCodigoPostal = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbReferencia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbNoInterior = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbNoExterior = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbCalle = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tpCuentasParaDeposito = New System.Windows.Forms.TabPage()
        Me.btnAgregarCPD = New System.Windows.Forms.Button()
        Me.dgvCuentasParaDeposito = New System.Windows.Forms.DataGridView()
        Me.dgvBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNombreBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClabeBancaria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNombreMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvModificar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvEliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tpDocumentos = New System.Windows.Forms.TabPage()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbTiposDeDocumento = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.dgvTiposDeDocumento = New System.Windows.Forms.DataGridView()
        Me.dgvTipoDeDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNombreDeDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvRutaDeDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvModificarDocumento = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvEliminarDocumento = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnAgregarTDD = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chbPermiteCredito = New System.Windows.Forms.CheckBox()
        Me.tbPlazo = New System.Windows.Forms.TextBox()
        Me.cmbPeriodoDeTiempo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbRFC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnRegimenFiscal = New System.Windows.Forms.Button()
        Me.tbRFDescripcion = New System.Windows.Forms.TextBox()
        Me.tbRegimenFiscal = New System.Windows.Forms.TextBox()
        Me.TabProveedores.SuspendLayout()
        Me.tpDatosGenerales.SuspendLayout()
        Me.tpCuentasParaDeposito.SuspendLayout()
        CType(Me.dgvCuentasParaDeposito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpDocumentos.SuspendLayout()
        CType(Me.dgvTiposDeDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbUltimaCompra
        '
        Me.tbUltimaCompra.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbUltimaCompra.Location = New System.Drawing.Point(591, 15)
        Me.tbUltimaCompra.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUltimaCompra.MaxLength = 15
        Me.tbUltimaCompra.Name = "tbUltimaCompra"
        Me.tbUltimaCompra.ReadOnly = True
        Me.tbUltimaCompra.Size = New System.Drawing.Size(157, 22)
        Me.tbUltimaCompra.TabIndex = 6
        Me.tbUltimaCompra.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(483, 20)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(96, 16)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Ultima Compra"
        '
        'tbFechaDeActualizacion
        '
        Me.tbFechaDeActualizacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbFechaDeActualizacion.Enabled = False
        Me.tbFechaDeActualizacion.Location = New System.Drawing.Point(424, 489)
        Me.tbFechaDeActualizacion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbFechaDeActualizacion.MaxLength = 50
        Me.tbFechaDeActualizacion.Name = "tbFechaDeActualizacion"
        Me.tbFechaDeActualizacion.ReadOnly = True
        Me.tbFechaDeActualizacion.Size = New System.Drawing.Size(139, 22)
        Me.tbFechaDeActualizacion.TabIndex = 16
        Me.tbFechaDeActualizacion.TabStop = False
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(260, 491)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(145, 16)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Fecha de actualizacion"
        '
        'tbUsuario
        '
        Me.tbUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbUsuario.Enabled = False
        Me.tbUsuario.Location = New System.Drawing.Point(109, 489)
        Me.tbUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUsuario.MaxLength = 50
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(139, 22)
        Me.tbUsuario.TabIndex = 14
        Me.tbUsuario.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(7, 491)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 16)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "Usuario"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(208, 9)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 16)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Activo"
        '
        'chbProveedorActivo
        '
        Me.chbProveedorActivo.AutoSize = True
        Me.chbProveedorActivo.Location = New System.Drawing.Point(264, 6)
        Me.chbProveedorActivo.Margin = New System.Windows.Forms.Padding(4)
        Me.chbProveedorActivo.Name = "chbProveedorActivo"
        Me.chbProveedorActivo.Size = New System.Drawing.Size(47, 20)
        Me.chbProveedorActivo.TabIndex = 3
        Me.chbProveedorActivo.Text = "No"
        Me.chbProveedorActivo.UseVisualStyleBackColor = True
        '
        'TabProveedores
        '
        Me.TabProveedores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabProveedores.Controls.Add(Me.tpDatosGenerales)
        Me.TabProveedores.Controls.Add(Me.tpCuentasParaDeposito)
        Me.TabProveedores.Controls.Add(Me.tpDocumentos)
        Me.TabProveedores.Location = New System.Drawing.Point(1, 144)
        Me.TabProveedores.Margin = New System.Windows.Forms.Padding(4)
        Me.TabProveedores.Name = "TabProveedores"
        Me.TabProveedores.SelectedIndex = 0
        Me.TabProveedores.Size = New System.Drawing.Size(928, 341)
        Me.TabProveedores.TabIndex = 12
        '
        'tpDatosGenerales
        '
        Me.tpDatosGenerales.Controls.Add(Me.tbEMail2)
        Me.tpDatosGenerales.Controls.Add(Me.Label4)
        Me.tpDatosGenerales.Controls.Add(Me.tbLocalidad)
        Me.tpDatosGenerales.Controls.Add(Me.tbColonia)
        Me.tpDatosGenerales.Controls.Add(Me.tbTelefono2)
        Me.tpDatosGenerales.Controls.Add(Me.Label19)
        Me.tpDatosGenerales.Controls.Add(Me.tbTelefono1)
        Me.tpDatosGenerales.Controls.Add(Me.Label18)
        Me.tpDatosGenerales.Controls.Add(Me.cmbMunicipios)
        Me.tpDatosGenerales.Controls.Add(Me.cmbEstados)
        Me.tpDatosGenerales.Controls.Add(Me.cmbPaises)
        Me.tpDatosGenerales.Controls.Add(Me.tbPaginaWeb)
        Me.tpDatosGenerales.Controls.Add(Me.Label17)
        Me.tpDatosGenerales.Controls.Add(Me.Label24)
        Me.tpDatosGenerales.Controls.Add(Me.tbEMail1)
        Me.tpDatosGenerales.Controls.Add(Me.Label16)
        Me.tpDatosGenerales.Controls.Add(Me.tbCelular)
        Me.tpDatosGenerales.Controls.Add(Me.Label14)
        Me.tpDatosGenerales.Controls.Add(Me.tbCodigoPostal)
        Me.tpDatosGenerales.Controls.Add(Me.Label13)
        Me.tpDatosGenerales.Controls.Add(Me.Label12)
        Me.tpDatosGenerales.Controls.Add(Me.Label11)
        Me.tpDatosGenerales.Controls.Add(Me.tbReferencia)
        Me.tpDatosGenerales.Controls.Add(Me.Label10)
        Me.tpDatosGenerales.Controls.Add(Me.Label9)
        Me.tpDatosGenerales.Controls.Add(Me.Label8)
        Me.tpDatosGenerales.Controls.Add(Me.tbNoInterior)
        Me.tpDatosGenerales.Controls.Add(Me.Label7)
        Me.tpDatosGenerales.Controls.Add(Me.tbNoExterior)
        Me.tpDatosGenerales.Controls.Add(Me.Label6)
        Me.tpDatosGenerales.Controls.Add(Me.tbCalle)
        Me.tpDatosGenerales.Controls.Add(Me.Label5)
        Me.tpDatosGenerales.Location = New System.Drawing.Point(4, 25)
        Me.tpDatosGenerales.Margin = New System.Windows.Forms.Padding(4)
        Me.tpDatosGenerales.Name = "tpDatosGenerales"
        Me.tpDatosGenerales.Padding = New System.Windows.Forms.Padding(4)
        Me.tpDatosGenerales.Size = New System.Drawing.Size(920, 312)
        Me.tpDatosGenerales.TabIndex = 0
        Me.tpDatosGenerales.Text = "Datos generales"
        Me.tpDatosGenerales.UseVisualStyleBackColor = True
        '
        'tbEMail2
        '
        Me.tbEMail2.Location = New System.Drawing.Point(105, 279)
        Me.tbEMail2.Margin = New System.Windows.Forms.Padding(4)
        Me.tbEMail2.MaxLength = 150
        Me.tbEMail2.Name = "tbEMail2"
        Me.tbEMail2.Size = New System.Drawing.Size(803, 22)
        Me.tbEMail2.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 283)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 16)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "e-mail 2"
        '
        'tbLocalidad
        '
        Me.tbLocalidad.Location = New System.Drawing.Point(105, 144)
        Me.tbLocalidad.Margin = New System.Windows.Forms.Padding(4)
        Me.tbLocalidad.MaxLength = 254
        Me.tbLocalidad.Name = "tbLocalidad"
        Me.tbLocalidad.Size = New System.Drawing.Size(803, 22)
        Me.tbLocalidad.TabIndex = 15
        '
        'tbColonia
        '
        Me.tbColonia.Location = New System.Drawing.Point(105, 117)
        Me.tbColonia.Margin = New System.Windows.Forms.Padding(4)
        Me.tbColonia.MaxLength = 254
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.Size = New System.Drawing.Size(803, 22)
        Me.tbColonia.TabIndex = 13
        '
        'tbTelefono2
        '
        Me.tbTelefono2.Location = New System.Drawing.Point(793, 198)
        Me.tbTelefono2.Margin = New System.Windows.Forms.Padding(4)
        Me.tbTelefono2.MaxLength = 10
        Me.tbTelefono2.Name = "tbTelefono2"
        Me.tbTelefono2.Size = New System.Drawing.Size(115, 22)
        Me.tbTelefono2.TabIndex = 25
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(712, 203)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 16)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Telefono 2"
        '
        'tbTelefono1
        '
        Me.tbTelefono1.Location = New System.Drawing.Point(592, 198)
        Me.tbTelefono1.Margin = New System.Windows.Forms.Padding(4)
        Me.tbTelefono1.MaxLength = 10
        Me.tbTelefono1.Name = "tbTelefono1"
        Me.tbTelefono1.Size = New System.Drawing.Size(115, 22)
        Me.tbTelefono1.TabIndex = 23
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(511, 203)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 16)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "Telefono 1"
        '
        'cmbMunicipios
        '
        Me.cmbMunicipios.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMunicipios.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMunicipios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMunicipios.FormattingEnabled = True
        Me.cmbMunicipios.Location = New System.Drawing.Point(533, 89)
        Me.cmbMunicipios.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMunicipios.Name = "cmbMunicipios"
        Me.cmbMunicipios.Size = New System.Drawing.Size(375, 24)
        Me.cmbMunicipios.TabIndex = 11
        '
        'cmbEstados
        '
        Me.cmbEstados.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEstados.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstados.FormattingEnabled = True
        Me.cmbEstados.Location = New System.Drawing.Point(105, 89)
        Me.cmbEstados.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbEstados.Name = "cmbEstados"
        Me.cmbEstados.Size = New System.Drawing.Size(349, 24)
        Me.cmbEstados.TabIndex = 9
        '
        'cmbPaises
        '
        Me.cmbPaises.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPaises.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPaises.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaises.FormattingEnabled = True
        Me.cmbPaises.Location = New System.Drawing.Point(105, 60)
        Me.cmbPaises.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPaises.Name = "cmbPaises"
        Me.cmbPaises.Size = New System.Drawing.Size(349, 24)
        Me.cmbPaises.TabIndex = 7
        '
        'tbPaginaWeb
        '
        Me.tbPaginaWeb.Location = New System.Drawing.Point(105, 225)
        Me.tbPaginaWeb.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPaginaWeb.MaxLength = 150
        Me.tbPaginaWeb.Name = "tbPaginaWeb"
        Me.tbPaginaWeb.Size = New System.Drawing.Size(803, 22)
        Me.tbPaginaWeb.TabIndex = 27
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(13, 229)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 16)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Página web"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 94)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(50, 16)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Estado"
        '
        'tbEMail1
        '
        Me.tbEMail1.Location = New System.Drawing.Point(105, 252)
        Me.tbEMail1.Margin = New System.Windows.Forms.Padding(4)
        Me.tbEMail1.MaxLength = 150
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.Size = New System.Drawing.Size(803, 22)
        Me.tbEMail1.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 256)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 16)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "e-mail 1"
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(391, 198)
        Me.tbCelular.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCelular.MaxLength = 10
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(115, 22)
        Me.tbCelular.TabIndex = 21
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(335, 203)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 16)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Celular"
        '
        'tbCodigoPostal
        '
        Me.tbCodigoPostal.Location = New System.Drawing.Point(105, 198)
        Me.tbCodigoPostal.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCodigoPostal.MaxLength = 5
        Me.tbCodigoPostal.Name = "tbCodigoPostal"
        Me.tbCodigoPostal.Size = New System.Drawing.Size(60, 22)
        Me.tbCodigoPostal.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 203)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 16)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "C.P"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 65)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 16)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Pais"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(460, 94)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Municipio"
        '
        'tbReferencia
        '
        Me.tbReferencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbReferencia.Location = New System.Drawing.Point(105, 171)
        Me.tbReferencia.Margin = New System.Windows.Forms.Padding(4)
        Me.tbReferencia.MaxLength = 254
        Me.tbReferencia.Name = "tbReferencia"
        Me.tbReferencia.Size = New System.Drawing.Size(803, 22)
        Me.tbReferencia.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 176)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Referencia"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 149)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 16)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Localidad"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 122)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 16)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Colonia"
        '
        'tbNoInterior
        '
        Me.tbNoInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoInterior.Location = New System.Drawing.Point(316, 33)
        Me.tbNoInterior.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNoInterior.MaxLength = 10
        Me.tbNoInterior.Name = "tbNoInterior"
        Me.tbNoInterior.Size = New System.Drawing.Size(111, 22)
        Me.tbNoInterior.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(239, 38)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "No. Int."
        '
        'tbNoExterior
        '
        Me.tbNoExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoExterior.Location = New System.Drawing.Point(105, 33)
        Me.tbNoExterior.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNoExterior.MaxLength = 10
        Me.tbNoExterior.Name = "tbNoExterior"
        Me.tbNoExterior.Size = New System.Drawing.Size(111, 22)
        Me.tbNoExterior.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 38)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "No. Ext."
        '
        'tbCalle
        '
        Me.tbCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCalle.Location = New System.Drawing.Point(105, 6)
        Me.tbCalle.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCalle.MaxLength = 254
        Me.tbCalle.Name = "tbCalle"
        Me.tbCalle.Size = New System.Drawing.Size(803, 22)
        Me.tbCalle.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 11)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Calle"
        '
        'tpCuentasParaDeposito
        '
        Me.tpCuentasParaDeposito.Controls.Add(Me.btnAgregarCPD)
        Me.tpCuentasParaDeposito.Controls.Add(Me.dgvCuentasParaDeposito)
        Me.tpCuentasParaDeposito.Location = New System.Drawing.Point(4, 25)
        Me.tpCuentasParaDeposito.Margin = New System.Windows.Forms.Padding(4)
        Me.tpCuentasParaDeposito.Name = "tpCuentasParaDeposito"
        Me.tpCuentasParaDeposito.Size = New System.Drawing.Size(920, 312)
        Me.tpCuentasParaDeposito.TabIndex = 3
        Me.tpCuentasParaDeposito.Text = "Cuentas para depósito"
        Me.tpCuentasParaDeposito.UseVisualStyleBackColor = True
        '
        'btnAgregarCPD
        '
        Me.btnAgregarCPD.BackColor = System.Drawing.Color.Orange
        Me.btnAgregarCPD.BackgroundImage = CType(resources.GetObject("btnAgregarCPD.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarCPD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAgregarCPD.Enabled = False
        Me.btnAgregarCPD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregarCPD.Location = New System.Drawing.Point(12, 4)
        Me.btnAgregarCPD.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAgregarCPD.Name = "btnAgregarCPD"
        Me.btnAgregarCPD.Size = New System.Drawing.Size(69, 101)
        Me.btnAgregarCPD.TabIndex = 50
        Me.btnAgregarCPD.Text = "Cuenta"
        Me.btnAgregarCPD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregarCPD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAgregarCPD.UseVisualStyleBackColor = False
        '
        'dgvCuentasParaDeposito
        '
        Me.dgvCuentasParaDeposito.AllowUserToAddRows = False
        Me.dgvCuentasParaDeposito.AllowUserToDeleteRows = False
        Me.dgvCuentasParaDeposito.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCuentasParaDeposito.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvCuentasParaDeposito.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCuentasParaDeposito.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCuentasParaDeposito.ColumnHeadersHeight = 29
        Me.dgvCuentasParaDeposito.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCuentasParaDeposito.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvBanco, Me.dgvNombreBanco, Me.dgvCuenta, Me.dgvClabeBancaria, Me.dgvMoneda, Me.dgvNombreMoneda, Me.dgvModificar, Me.dgvEliminar})
        Me.dgvCuentasParaDeposito.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCuentasParaDeposito.Location = New System.Drawing.Point(89, 4)
        Me.dgvCuentasParaDeposito.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCuentasParaDeposito.Name = "dgvCuentasParaDeposito"
        Me.dgvCuentasParaDeposito.RowHeadersWidth = 51
        Me.dgvCuentasParaDeposito.Size = New System.Drawing.Size(824, 302)
        Me.dgvCuentasParaDeposito.TabIndex = 31
        '
        'dgvBanco
        '
        Me.dgvBanco.HeaderText = "Banco"
        Me.dgvBanco.MinimumWidth = 6
        Me.dgvBanco.Name = "dgvBanco"
        Me.dgvBanco.ReadOnly = True
        Me.dgvBanco.Width = 75
        '
        'dgvNombreBanco
        '
        Me.dgvNombreBanco.HeaderText = "Nombre banco"
        Me.dgvNombreBanco.MinimumWidth = 6
        Me.dgvNombreBanco.Name = "dgvNombreBanco"
        Me.dgvNombreBanco.ReadOnly = True
        Me.dgvNombreBanco.Width = 126
        '
        'dgvCuenta
        '
        Me.dgvCuenta.HeaderText = "Cuenta"
        Me.dgvCuenta.MinimumWidth = 6
        Me.dgvCuenta.Name = "dgvCuenta"
        Me.dgvCuenta.ReadOnly = True
        Me.dgvCuenta.Width = 78
        '
        'dgvClabeBancaria
        '
        Me.dgvClabeBancaria.HeaderText = "Clabe Bancaria"
        Me.dgvClabeBancaria.MinimumWidth = 6
        Me.dgvClabeBancaria.Name = "dgvClabeBancaria"
        Me.dgvClabeBancaria.ReadOnly = True
        Me.dgvClabeBancaria.Width = 129
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.MinimumWidth = 6
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 86
        '
        'dgvNombreMoneda
        '
        Me.dgvNombreMoneda.HeaderText = "Nombre moneda"
        Me.dgvNombreMoneda.MinimumWidth = 6
        Me.dgvNombreMoneda.Name = "dgvNombreMoneda"
        Me.dgvNombreMoneda.ReadOnly = True
        Me.dgvNombreMoneda.Width = 138
        '
        'dgvModificar
        '
        Me.dgvModificar.HeaderText = "Modificar"
        Me.dgvModificar.MinimumWidth = 6
        Me.dgvModificar.Name = "dgvModificar"
        Me.dgvModificar.Width = 68
        '
        'dgvEliminar
        '
        Me.dgvEliminar.HeaderText = "Eliminar"
        Me.dgvEliminar.MinimumWidth = 6
        Me.dgvEliminar.Name = "dgvEliminar"
        Me.dgvEliminar.Width = 61
        '
        'tpDocumentos
        '
        Me.tpDocumentos.Controls.Add(Me.Label30)
        Me.tpDocumentos.Controls.Add(Me.cmbTiposDeDocumento)
        Me.tpDocumentos.Controls.Add(Me.Label25)
        Me.tpDocumentos.Controls.Add(Me.dgvTiposDeDocumento)
        Me.tpDocumentos.Controls.Add(Me.btnAgregarTDD)
        Me.tpDocumentos.Location = New System.Drawing.Point(4, 25)
        Me.tpDocumentos.Margin = New System.Windows.Forms.Padding(4)
        Me.tpDocumentos.Name = "tpDocumentos"
        Me.tpDocumentos.Size = New System.Drawing.Size(920, 312)
        Me.tpDocumentos.TabIndex = 4
        Me.tpDocumentos.Text = "Documentos"
        Me.tpDocumentos.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(81, 50)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(132, 25)
        Me.Label30.TabIndex = 36
        Me.Label30.Text = "Documentos"
        '
        'cmbTiposDeDocumento
        '
        Me.cmbTiposDeDocumento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTiposDeDocumento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTiposDeDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTiposDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTiposDeDocumento.FormattingEnabled = True
        Me.cmbTiposDeDocumento.Location = New System.Drawing.Point(141, 6)
        Me.cmbTiposDeDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTiposDeDocumento.Name = "cmbTiposDeDocumento"
        Me.cmbTiposDeDocumento.Size = New System.Drawing.Size(427, 26)
        Me.cmbTiposDeDocumento.TabIndex = 35
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 12)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(124, 16)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "Tipo de documento"
        '
        'dgvTiposDeDocumento
        '
        Me.dgvTiposDeDocumento.AllowUserToAddRows = False
        Me.dgvTiposDeDocumento.AllowUserToDeleteRows = False
        Me.dgvTiposDeDocumento.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvTiposDeDocumento.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvTiposDeDocumento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTiposDeDocumento.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTiposDeDocumento.ColumnHeadersHeight = 29
        Me.dgvTiposDeDocumento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTiposDeDocumento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvTipoDeDocumento, Me.dgvNombreDeDocumento, Me.dgvRutaDeDocumento, Me.dgvModificarDocumento, Me.dgvEliminarDocumento})
        Me.dgvTiposDeDocumento.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTiposDeDocumento.Location = New System.Drawing.Point(83, 81)
        Me.dgvTiposDeDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvTiposDeDocumento.Name = "dgvTiposDeDocumento"
        Me.dgvTiposDeDocumento.RowHeadersWidth = 51
        Me.dgvTiposDeDocumento.Size = New System.Drawing.Size(824, 224)
        Me.dgvTiposDeDocumento.TabIndex = 33
        '
        'dgvTipoDeDocumento
        '
        Me.dgvTipoDeDocumento.HeaderText = "Tipo de documento"
        Me.dgvTipoDeDocumento.MinimumWidth = 6
        Me.dgvTipoDeDocumento.Name = "dgvTipoDeDocumento"
        Me.dgvTipoDeDocumento.ReadOnly = True
        Me.dgvTipoDeDocumento.Width = 153
        '
        'dgvNombreDeDocumento
        '
        Me.dgvNombreDeDocumento.HeaderText = "Nombre de documento"
        Me.dgvNombreDeDocumento.MinimumWidth = 6
        Me.dgvNombreDeDocumento.Name = "dgvNombreDeDocumento"
        Me.dgvNombreDeDocumento.ReadOnly = True
        Me.dgvNombreDeDocumento.Width = 174
        '
        'dgvRutaDeDocumento
        '
        Me.dgvRutaDeDocumento.HeaderText = "Ruta de documento"
        Me.dgvRutaDeDocumento.MinimumWidth = 6
        Me.dgvRutaDeDocumento.Name = "dgvRutaDeDocumento"
        Me.dgvRutaDeDocumento.ReadOnly = True
        Me.dgvRutaDeDocumento.Width = 153
        '
        'dgvModificarDocumento
        '
        Me.dgvModificarDocumento.HeaderText = "Modificar"
        Me.dgvModificarDocumento.MinimumWidth = 6
        Me.dgvModificarDocumento.Name = "dgvModificarDocumento"
        Me.dgvModificarDocumento.Width = 68
        '
        'dgvEliminarDocumento
        '
        Me.dgvEliminarDocumento.HeaderText = "Eliminar"
        Me.dgvEliminarDocumento.MinimumWidth = 6
        Me.dgvEliminarDocumento.Name = "dgvEliminarDocumento"
        Me.dgvEliminarDocumento.Width = 61
        '
        'btnAgregarTDD
        '
        Me.btnAgregarTDD.BackColor = System.Drawing.SystemColors.Control
        Me.btnAgregarTDD.BackgroundImage = CType(resources.GetObject("btnAgregarTDD.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarTDD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAgregarTDD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregarTDD.Location = New System.Drawing.Point(12, 81)
        Me.btnAgregarTDD.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAgregarTDD.Name = "btnAgregarTDD"
        Me.btnAgregarTDD.Size = New System.Drawing.Size(64, 58)
        Me.btnAgregarTDD.TabIndex = 32
        Me.btnAgregarTDD.Text = "Nuevo"
        Me.btnAgregarTDD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregarTDD.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.chbPermiteCredito)
        Me.GroupBox1.Controls.Add(Me.tbPlazo)
        Me.GroupBox1.Controls.Add(Me.cmbPeriodoDeTiempo)
        Me.GroupBox1.Controls.Add(Me.tbUltimaCompra)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 90)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(919, 47)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 18)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Permite crédito"
        '
        'chbPermiteCredito
        '
        Me.chbPermiteCredito.AutoSize = True
        Me.chbPermiteCredito.Location = New System.Drawing.Point(119, 16)
        Me.chbPermiteCredito.Margin = New System.Windows.Forms.Padding(4)
        Me.chbPermiteCredito.Name = "chbPermiteCredito"
        Me.chbPermiteCredito.Size = New System.Drawing.Size(47, 20)
        Me.chbPermiteCredito.TabIndex = 1
        Me.chbPermiteCredito.Text = "No"
        Me.chbPermiteCredito.UseVisualStyleBackColor = True
        '
        'tbPlazo
        '
        Me.tbPlazo.Location = New System.Drawing.Point(244, 14)
        Me.tbPlazo.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPlazo.MaxLength = 5
        Me.tbPlazo.Name = "tbPlazo"
        Me.tbPlazo.Size = New System.Drawing.Size(60, 22)
        Me.tbPlazo.TabIndex = 3
        '
        'cmbPeriodoDeTiempo
        '
        Me.cmbPeriodoDeTiempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodoDeTiempo.FormattingEnabled = True
        Me.cmbPeriodoDeTiempo.Location = New System.Drawing.Point(313, 14)
        Me.cmbPeriodoDeTiempo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPeriodoDeTiempo.Name = "cmbPeriodoDeTiempo"
        Me.cmbPeriodoDeTiempo.Size = New System.Drawing.Size(144, 24)
        Me.cmbPeriodoDeTiempo.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(192, 18)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 16)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Plazo"
        '
        'tbRFC
        '
        Me.tbRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFC.Location = New System.Drawing.Point(92, 55)
        Me.tbRFC.Margin = New System.Windows.Forms.Padding(4)
        Me.tbRFC.MaxLength = 15
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.Size = New System.Drawing.Size(157, 22)
        Me.tbRFC.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 60)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "R.F.C."
        '
        'tbNombre
        '
        Me.tbNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(92, 30)
        Me.tbNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNombre.MaxLength = 254
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(835, 22)
        Me.tbNombre.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 34)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nombre"
        '
        'tbProveedor
        '
        Me.tbProveedor.Location = New System.Drawing.Point(92, 4)
        Me.tbProveedor.Margin = New System.Windows.Forms.Padding(4)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.ReadOnly = True
        Me.tbProveedor.Size = New System.Drawing.Size(84, 22)
        Me.tbProveedor.TabIndex = 1
        Me.tbProveedor.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Proveedor"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(845, 487)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(83, 76)
        Me.btnAceptar.TabIndex = 17
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnRegimenFiscal
        '
        Me.btnRegimenFiscal.BackColor = System.Drawing.Color.Orange
        Me.btnRegimenFiscal.Location = New System.Drawing.Point(259, 54)
        Me.btnRegimenFiscal.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRegimenFiscal.Name = "btnRegimenFiscal"
        Me.btnRegimenFiscal.Size = New System.Drawing.Size(104, 28)
        Me.btnRegimenFiscal.TabIndex = 8
        Me.btnRegimenFiscal.Text = "Reg. Fiscal"
        Me.btnRegimenFiscal.UseVisualStyleBackColor = False
        '
        'tbRFDescripcion
        '
        Me.tbRFDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRFDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFDescripcion.Location = New System.Drawing.Point(420, 57)
        Me.tbRFDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbRFDescripcion.MaxLength = 254
        Me.tbRFDescripcion.Name = "tbRFDescripcion"
        Me.tbRFDescripcion.ReadOnly = True
        Me.tbRFDescripcion.Size = New System.Drawing.Size(508, 22)
        Me.tbRFDescripcion.TabIndex = 10
        Me.tbRFDescripcion.TabStop = False
        '
        'tbRegimenFiscal
        '
        Me.tbRegimenFiscal.Location = New System.Drawing.Point(363, 57)
        Me.tbRegimenFiscal.Margin = New System.Windows.Forms.Padding(4)
        Me.tbRegimenFiscal.MaxLength = 3
        Me.tbRegimenFiscal.Name = "tbRegimenFiscal"
        Me.tbRegimenFiscal.Size = New System.Drawing.Size(52, 22)
        Me.tbRegimenFiscal.TabIndex = 9
        '
        'ucProveedores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbRegimenFiscal)
        Me.Controls.Add(Me.tbRFDescripcion)
        Me.Controls.Add(Me.btnRegimenFiscal)
        Me.Controls.Add(Me.tbFechaDeActualizacion)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.chbProveedorActivo)
        Me.Controls.Add(Me.TabProveedores)
        Me.Controls.Add(Me.tbProveedor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbNombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbRFC)
        Me.Controls.Add(Me.Label3)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucProveedores"
        Me.Size = New System.Drawing.Size(933, 570)
        Me.TabProveedores.ResumeLayout(False)
        Me.tpDatosGenerales.ResumeLayout(False)
        Me.tpDatosGenerales.PerformLayout()
        Me.tpCuentasParaDeposito.ResumeLayout(False)
        CType(Me.dgvCuentasParaDeposito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpDocumentos.ResumeLayout(False)
        Me.tpDocumentos.PerformLayout()
        CType(Me.dgvTiposDeDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbUltimaCompra As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents tbFechaDeActualizacion As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents tbUsuario As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents chbProveedorActivo As CheckBox
    Friend WithEvents TabProveedores As TabControl
    Friend WithEvents tpDatosGenerales As TabPage
    Friend WithEvents tbLocalidad As TextBox
    Friend WithEvents tbColonia As TextBox
    Friend WithEvents tbTelefono2 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents tbTelefono1 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents cmbMunicipios As ComboBox
    Friend WithEvents cmbEstados As ComboBox
    Friend WithEvents cmbPaises As ComboBox
    Friend WithEvents tbPaginaWeb As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tbPlazo As TextBox
    Friend WithEvents cmbPeriodoDeTiempo As ComboBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents tbEMail1 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents tbCelular As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents tbCodigoPostal As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents tbReferencia As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents tbNoInterior As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents tbNoExterior As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tbCalle As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents tbRFC As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents tbNombre As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tpCuentasParaDeposito As TabPage
    Friend WithEvents tpDocumentos As TabPage
    Friend WithEvents tbProveedor As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnRegimenFiscal As Button
    Friend WithEvents tbRFDescripcion As TextBox
    Friend WithEvents tbRegimenFiscal As TextBox
    Friend WithEvents tbEMail2 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents chbPermiteCredito As CheckBox
    Friend WithEvents Label15 As Label
    Friend WithEvents dgvCuentasParaDeposito As DataGridView
    Friend WithEvents dgvBanco As DataGridViewTextBoxColumn
    Friend WithEvents dgvNombreBanco As DataGridViewTextBoxColumn
    Friend WithEvents dgvCuenta As DataGridViewTextBoxColumn
    Friend WithEvents dgvClabeBancaria As DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As DataGridViewTextBoxColumn
    Friend WithEvents dgvNombreMoneda As DataGridViewTextBoxColumn
    Friend WithEvents dgvModificar As DataGridViewButtonColumn
    Friend WithEvents dgvEliminar As DataGridViewButtonColumn
    Friend WithEvents Label25 As Label
    Friend WithEvents dgvTiposDeDocumento As DataGridView
    Friend WithEvents btnAgregarTDD As Button
    Friend WithEvents Label30 As Label
    Friend WithEvents cmbTiposDeDocumento As ComboBox
    Friend WithEvents dgvTipoDeDocumento As DataGridViewTextBoxColumn
    Friend WithEvents dgvNombreDeDocumento As DataGridViewTextBoxColumn
    Friend WithEvents dgvRutaDeDocumento As DataGridViewTextBoxColumn
    Friend WithEvents dgvModificarDocumento As DataGridViewButtonColumn
    Friend WithEvents dgvEliminarDocumento As DataGridViewButtonColumn
    Friend WithEvents btnAgregarCPD As Button
End Class
