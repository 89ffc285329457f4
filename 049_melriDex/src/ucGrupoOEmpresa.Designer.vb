<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGrupoOEmpresa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucGrupoOEmpresa))
        Me.Label21 = New System.Windows.Forms.Label
        Me.chbRegistroCancelado = New System.Windows.Forms.CheckBox
        Me.tbCliente = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbRegimenDeCapital = New System.Windows.Forms.TextBox
        Me.lblRegimenDeCapital = New System.Windows.Forms.Label
        Me.pbConstanciaSF = New System.Windows.Forms.PictureBox
        Me.lblPersonaFM = New System.Windows.Forms.Label
        Me.tbColonia = New System.Windows.Forms.TextBox
        Me.cmbMunicipio = New System.Windows.Forms.ComboBox
        Me.cmbEstado = New System.Windows.Forms.ComboBox
        Me.cmbPais = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbCelular = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.btnValidarRFC = New System.Windows.Forms.Button
        Me.tbEMail2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.tbEMail1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbTelefono = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.tbCodigoPostal = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.tbNoInterior = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbNoExterior = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbCalle = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbRFC = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbNombre = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnBorraListaAsignada = New System.Windows.Forms.Button
        Me.tbListaAsignada = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.clbListasDePrecios = New System.Windows.Forms.CheckedListBox
        Me.tbLimiteDeCredito = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tbFechaDeActualizacion = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.tbUsuario = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.tbAddendas = New System.Windows.Forms.TextBox
        Me.btnAceptar = New System.Windows.Forms.Button
        CType(Me.pbConstanciaSF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(182, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 13)
        Me.Label21.TabIndex = 205
        Me.Label21.Text = "Registro cancelado"
        '
        'chbRegistroCancelado
        '
        Me.chbRegistroCancelado.AutoSize = True
        Me.chbRegistroCancelado.Location = New System.Drawing.Point(287, 6)
        Me.chbRegistroCancelado.Name = "chbRegistroCancelado"
        Me.chbRegistroCancelado.Size = New System.Drawing.Size(40, 17)
        Me.chbRegistroCancelado.TabIndex = 206
        Me.chbRegistroCancelado.Text = "No"
        Me.chbRegistroCancelado.UseVisualStyleBackColor = True
        '
        'tbCliente
        '
        Me.tbCliente.Location = New System.Drawing.Point(95, 4)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(84, 20)
        Me.tbCliente.TabIndex = 203
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 202
        Me.Label1.Text = "Grupo o Empresa"
        '
        'tbRegimenDeCapital
        '
        Me.tbRegimenDeCapital.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegimenDeCapital.Location = New System.Drawing.Point(480, 62)
        Me.tbRegimenDeCapital.MaxLength = 30
        Me.tbRegimenDeCapital.Name = "tbRegimenDeCapital"
        Me.tbRegimenDeCapital.Size = New System.Drawing.Size(204, 20)
        Me.tbRegimenDeCapital.TabIndex = 169
        '
        'lblRegimenDeCapital
        '
        Me.lblRegimenDeCapital.AutoSize = True
        Me.lblRegimenDeCapital.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegimenDeCapital.Location = New System.Drawing.Point(483, 46)
        Me.lblRegimenDeCapital.Name = "lblRegimenDeCapital"
        Me.lblRegimenDeCapital.Size = New System.Drawing.Size(117, 13)
        Me.lblRegimenDeCapital.TabIndex = 170
        Me.lblRegimenDeCapital.Text = "Régimen de Capital"
        '
        'pbConstanciaSF
        '
        Me.pbConstanciaSF.BackgroundImage = CType(resources.GetObject("pbConstanciaSF.BackgroundImage"), System.Drawing.Image)
        Me.pbConstanciaSF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbConstanciaSF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbConstanciaSF.Location = New System.Drawing.Point(441, 38)
        Me.pbConstanciaSF.Margin = New System.Windows.Forms.Padding(2)
        Me.pbConstanciaSF.Name = "pbConstanciaSF"
        Me.pbConstanciaSF.Size = New System.Drawing.Size(29, 21)
        Me.pbConstanciaSF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbConstanciaSF.TabIndex = 210
        Me.pbConstanciaSF.TabStop = False
        '
        'lblPersonaFM
        '
        Me.lblPersonaFM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPersonaFM.Location = New System.Drawing.Point(271, 37)
        Me.lblPersonaFM.Name = "lblPersonaFM"
        Me.lblPersonaFM.Size = New System.Drawing.Size(169, 23)
        Me.lblPersonaFM.TabIndex = 209
        '
        'tbColonia
        '
        Me.tbColonia.Location = New System.Drawing.Point(69, 125)
        Me.tbColonia.MaxLength = 254
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.Size = New System.Drawing.Size(404, 20)
        Me.tbColonia.TabIndex = 178
        '
        'cmbMunicipio
        '
        Me.cmbMunicipio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMunicipio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMunicipio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMunicipio.FormattingEnabled = True
        Me.cmbMunicipio.Location = New System.Drawing.Point(69, 169)
        Me.cmbMunicipio.Name = "cmbMunicipio"
        Me.cmbMunicipio.Size = New System.Drawing.Size(404, 21)
        Me.cmbMunicipio.TabIndex = 184
        '
        'cmbEstado
        '
        Me.cmbEstado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEstado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Location = New System.Drawing.Point(269, 146)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(204, 21)
        Me.cmbEstado.TabIndex = 182
        '
        'cmbPais
        '
        Me.cmbPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPais.FormattingEnabled = True
        Me.cmbPais.Location = New System.Drawing.Point(69, 146)
        Me.cmbPais.Name = "cmbPais"
        Me.cmbPais.Size = New System.Drawing.Size(157, 21)
        Me.cmbPais.TabIndex = 180
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(226, 149)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 13)
        Me.Label24.TabIndex = 181
        Me.Label24.Text = "Estado"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 149)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 179
        Me.Label12.Text = "Pais"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 172)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 183
        Me.Label11.Text = "Municipio"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 177
        Me.Label8.Text = "Colonia"
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(315, 192)
        Me.tbCelular.MaxLength = 15
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(84, 20)
        Me.tbCelular.TabIndex = 190
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(257, 196)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 13)
        Me.Label25.TabIndex = 189
        Me.Label25.Text = "Telefono2"
        '
        'btnValidarRFC
        '
        Me.btnValidarRFC.BackColor = System.Drawing.Color.Orange
        Me.btnValidarRFC.Location = New System.Drawing.Point(191, 37)
        Me.btnValidarRFC.Name = "btnValidarRFC"
        Me.btnValidarRFC.Size = New System.Drawing.Size(77, 23)
        Me.btnValidarRFC.TabIndex = 166
        Me.btnValidarRFC.Text = "Validar RFC"
        Me.btnValidarRFC.UseVisualStyleBackColor = False
        '
        'tbEMail2
        '
        Me.tbEMail2.Location = New System.Drawing.Point(69, 234)
        Me.tbEMail2.MaxLength = 150
        Me.tbEMail2.Name = "tbEMail2"
        Me.tbEMail2.Size = New System.Drawing.Size(404, 20)
        Me.tbEMail2.TabIndex = 194
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 237)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 193
        Me.Label17.Text = "e-mail 2"
        '
        'tbEMail1
        '
        Me.tbEMail1.Location = New System.Drawing.Point(69, 213)
        Me.tbEMail1.MaxLength = 150
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.Size = New System.Drawing.Size(404, 20)
        Me.tbEMail1.TabIndex = 192
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 216)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 191
        Me.Label16.Text = "e-mail 1"
        '
        'tbTelefono
        '
        Me.tbTelefono.Location = New System.Drawing.Point(170, 192)
        Me.tbTelefono.MaxLength = 15
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(84, 20)
        Me.tbTelefono.TabIndex = 188
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(118, 196)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 187
        Me.Label14.Text = "Telefono1"
        '
        'tbCodigoPostal
        '
        Me.tbCodigoPostal.Location = New System.Drawing.Point(69, 192)
        Me.tbCodigoPostal.MaxLength = 5
        Me.tbCodigoPostal.Name = "tbCodigoPostal"
        Me.tbCodigoPostal.Size = New System.Drawing.Size(46, 20)
        Me.tbCodigoPostal.TabIndex = 186
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 185
        Me.Label13.Text = "C.P"
        '
        'tbNoInterior
        '
        Me.tbNoInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoInterior.Location = New System.Drawing.Point(224, 104)
        Me.tbNoInterior.MaxLength = 10
        Me.tbNoInterior.Name = "tbNoInterior"
        Me.tbNoInterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoInterior.TabIndex = 176
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(166, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 175
        Me.Label7.Text = "No. Int."
        '
        'tbNoExterior
        '
        Me.tbNoExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoExterior.Location = New System.Drawing.Point(69, 104)
        Me.tbNoExterior.MaxLength = 10
        Me.tbNoExterior.Name = "tbNoExterior"
        Me.tbNoExterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoExterior.TabIndex = 174
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 173
        Me.Label6.Text = "No. Ext."
        '
        'tbCalle
        '
        Me.tbCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCalle.Location = New System.Drawing.Point(69, 83)
        Me.tbCalle.MaxLength = 254
        Me.tbCalle.Name = "tbCalle"
        Me.tbCalle.Size = New System.Drawing.Size(404, 20)
        Me.tbCalle.TabIndex = 172
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 171
        Me.Label5.Text = "Calle"
        '
        'tbRFC
        '
        Me.tbRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFC.Location = New System.Drawing.Point(69, 38)
        Me.tbRFC.MaxLength = 15
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.Size = New System.Drawing.Size(116, 20)
        Me.tbRFC.TabIndex = 165
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 164
        Me.Label3.Text = "R.F.C."
        '
        'tbNombre
        '
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(69, 62)
        Me.tbNombre.MaxLength = 254
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(404, 20)
        Me.tbNombre.TabIndex = 168
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 167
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
        Me.GroupBox1.Location = New System.Drawing.Point(479, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(205, 148)
        Me.GroupBox1.TabIndex = 199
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
        'tbFechaDeActualizacion
        '
        Me.tbFechaDeActualizacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbFechaDeActualizacion.Enabled = False
        Me.tbFechaDeActualizacion.Location = New System.Drawing.Point(305, 258)
        Me.tbFechaDeActualizacion.MaxLength = 50
        Me.tbFechaDeActualizacion.Name = "tbFechaDeActualizacion"
        Me.tbFechaDeActualizacion.ReadOnly = True
        Me.tbFechaDeActualizacion.Size = New System.Drawing.Size(105, 20)
        Me.tbFechaDeActualizacion.TabIndex = 215
        Me.tbFechaDeActualizacion.TabStop = False
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(182, 260)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(117, 13)
        Me.Label22.TabIndex = 214
        Me.Label22.Text = "Fecha de actualizacion"
        '
        'tbUsuario
        '
        Me.tbUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbUsuario.Enabled = False
        Me.tbUsuario.Location = New System.Drawing.Point(69, 258)
        Me.tbUsuario.MaxLength = 50
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(105, 20)
        Me.tbUsuario.TabIndex = 213
        Me.tbUsuario.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(3, 260)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 13)
        Me.Label23.TabIndex = 212
        Me.Label23.Text = "Usuario"
        '
        'tbAddendas
        '
        Me.tbAddendas.BackColor = System.Drawing.Color.Yellow
        Me.tbAddendas.Enabled = False
        Me.tbAddendas.Location = New System.Drawing.Point(485, 467)
        Me.tbAddendas.Name = "tbAddendas"
        Me.tbAddendas.ReadOnly = True
        Me.tbAddendas.Size = New System.Drawing.Size(21, 20)
        Me.tbAddendas.TabIndex = 211
        Me.tbAddendas.TabStop = False
        Me.tbAddendas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbAddendas.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(624, 248)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 216
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'ucGrupoOEmpresa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbFechaDeActualizacion)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.tbAddendas)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.chbRegistroCancelado)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbRegimenDeCapital)
        Me.Controls.Add(Me.lblRegimenDeCapital)
        Me.Controls.Add(Me.pbConstanciaSF)
        Me.Controls.Add(Me.lblPersonaFM)
        Me.Controls.Add(Me.tbColonia)
        Me.Controls.Add(Me.cmbMunicipio)
        Me.Controls.Add(Me.cmbEstado)
        Me.Controls.Add(Me.cmbPais)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbCelular)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.btnValidarRFC)
        Me.Controls.Add(Me.tbEMail2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.tbEMail1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.tbTelefono)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.tbCodigoPostal)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.tbNoInterior)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbNoExterior)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbCalle)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbRFC)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbNombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucGrupoOEmpresa"
        Me.Size = New System.Drawing.Size(689, 313)
        CType(Me.pbConstanciaSF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chbRegistroCancelado As System.Windows.Forms.CheckBox
    Friend WithEvents tbCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbRegimenDeCapital As System.Windows.Forms.TextBox
    Friend WithEvents lblRegimenDeCapital As System.Windows.Forms.Label
    Friend WithEvents pbConstanciaSF As System.Windows.Forms.PictureBox
    Friend WithEvents lblPersonaFM As System.Windows.Forms.Label
    Friend WithEvents tbColonia As System.Windows.Forms.TextBox
    Friend WithEvents cmbMunicipio As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPais As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbCelular As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnValidarRFC As System.Windows.Forms.Button
    Friend WithEvents tbEMail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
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
    Friend WithEvents tbRFC As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBorraListaAsignada As System.Windows.Forms.Button
    Friend WithEvents tbListaAsignada As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents clbListasDePrecios As System.Windows.Forms.CheckedListBox
    Friend WithEvents tbLimiteDeCredito As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbFechaDeActualizacion As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbAddendas As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button

End Class
