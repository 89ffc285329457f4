<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConsultaInformacion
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
        Me.tbClaveRegimenFiscal = New System.Windows.Forms.TextBox()
        Me.tbRegimenFiscal = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbCelular = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tbEstado = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.tbEMail2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbEMail1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbTelefono = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbCodigoPostal = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbPais = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbMunicipio = New System.Windows.Forms.TextBox()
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
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tbClaveRegimenFiscal
        '
        Me.tbClaveRegimenFiscal.Location = New System.Drawing.Point(62, 261)
        Me.tbClaveRegimenFiscal.MaxLength = 5
        Me.tbClaveRegimenFiscal.Name = "tbClaveRegimenFiscal"
        Me.tbClaveRegimenFiscal.ReadOnly = True
        Me.tbClaveRegimenFiscal.Size = New System.Drawing.Size(46, 20)
        Me.tbClaveRegimenFiscal.TabIndex = 220
        Me.tbClaveRegimenFiscal.TabStop = False
        '
        'tbRegimenFiscal
        '
        Me.tbRegimenFiscal.Location = New System.Drawing.Point(114, 261)
        Me.tbRegimenFiscal.MaxLength = 150
        Me.tbRegimenFiscal.Name = "tbRegimenFiscal"
        Me.tbRegimenFiscal.ReadOnly = True
        Me.tbRegimenFiscal.Size = New System.Drawing.Size(435, 20)
        Me.tbRegimenFiscal.TabIndex = 219
        Me.tbRegimenFiscal.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(4, 264)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 13)
        Me.Label20.TabIndex = 218
        Me.Label20.Text = "Regimen"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 176
        Me.Label1.Text = "Proveedor"
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(356, 193)
        Me.tbCelular.MaxLength = 15
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.ReadOnly = True
        Me.tbCelular.Size = New System.Drawing.Size(193, 20)
        Me.tbCelular.TabIndex = 205
        Me.tbCelular.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(314, 196)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 204
        Me.Label25.Text = "Celular"
        '
        'tbEstado
        '
        Me.tbEstado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbEstado.Location = New System.Drawing.Point(62, 172)
        Me.tbEstado.MaxLength = 40
        Me.tbEstado.Name = "tbEstado"
        Me.tbEstado.ReadOnly = True
        Me.tbEstado.Size = New System.Drawing.Size(242, 20)
        Me.tbEstado.TabIndex = 197
        Me.tbEstado.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(4, 175)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 13)
        Me.Label24.TabIndex = 196
        Me.Label24.Text = "Estado"
        '
        'tbProveedor
        '
        Me.tbProveedor.Location = New System.Drawing.Point(62, 4)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.ReadOnly = True
        Me.tbProveedor.Size = New System.Drawing.Size(84, 20)
        Me.tbProveedor.TabIndex = 179
        Me.tbProveedor.TabStop = False
        '
        'tbEMail2
        '
        Me.tbEMail2.Location = New System.Drawing.Point(62, 235)
        Me.tbEMail2.MaxLength = 150
        Me.tbEMail2.Name = "tbEMail2"
        Me.tbEMail2.ReadOnly = True
        Me.tbEMail2.Size = New System.Drawing.Size(487, 20)
        Me.tbEMail2.TabIndex = 209
        Me.tbEMail2.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 238)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 208
        Me.Label17.Text = "e-mail"
        '
        'tbEMail1
        '
        Me.tbEMail1.Location = New System.Drawing.Point(62, 214)
        Me.tbEMail1.MaxLength = 150
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.ReadOnly = True
        Me.tbEMail1.Size = New System.Drawing.Size(487, 20)
        Me.tbEMail1.TabIndex = 207
        Me.tbEMail1.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 217)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 206
        Me.Label16.Text = "e-mail"
        '
        'tbTelefono
        '
        Me.tbTelefono.Location = New System.Drawing.Point(169, 193)
        Me.tbTelefono.MaxLength = 15
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.ReadOnly = True
        Me.tbTelefono.Size = New System.Drawing.Size(135, 20)
        Me.tbTelefono.TabIndex = 203
        Me.tbTelefono.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(114, 196)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 202
        Me.Label14.Text = "Telefono"
        '
        'tbCodigoPostal
        '
        Me.tbCodigoPostal.Location = New System.Drawing.Point(62, 193)
        Me.tbCodigoPostal.MaxLength = 5
        Me.tbCodigoPostal.Name = "tbCodigoPostal"
        Me.tbCodigoPostal.ReadOnly = True
        Me.tbCodigoPostal.Size = New System.Drawing.Size(46, 20)
        Me.tbCodigoPostal.TabIndex = 201
        Me.tbCodigoPostal.TabStop = False
        Me.tbCodigoPostal.Text = "00000"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 200
        Me.Label13.Text = "C.P"
        '
        'tbPais
        '
        Me.tbPais.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPais.Location = New System.Drawing.Point(356, 172)
        Me.tbPais.MaxLength = 60
        Me.tbPais.Name = "tbPais"
        Me.tbPais.ReadOnly = True
        Me.tbPais.Size = New System.Drawing.Size(193, 20)
        Me.tbPais.TabIndex = 199
        Me.tbPais.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(313, 175)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 198
        Me.Label12.Text = "Pais"
        '
        'tbMunicipio
        '
        Me.tbMunicipio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMunicipio.Location = New System.Drawing.Point(62, 151)
        Me.tbMunicipio.MaxLength = 60
        Me.tbMunicipio.Name = "tbMunicipio"
        Me.tbMunicipio.ReadOnly = True
        Me.tbMunicipio.Size = New System.Drawing.Size(487, 20)
        Me.tbMunicipio.TabIndex = 195
        Me.tbMunicipio.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 154)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 194
        Me.Label11.Text = "Municipio"
        '
        'tbReferencia
        '
        Me.tbReferencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbReferencia.Location = New System.Drawing.Point(62, 130)
        Me.tbReferencia.MaxLength = 254
        Me.tbReferencia.Name = "tbReferencia"
        Me.tbReferencia.ReadOnly = True
        Me.tbReferencia.Size = New System.Drawing.Size(487, 20)
        Me.tbReferencia.TabIndex = 193
        Me.tbReferencia.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 133)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 192
        Me.Label10.Text = "Referencia"
        '
        'tbLocalidad
        '
        Me.tbLocalidad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbLocalidad.Location = New System.Drawing.Point(62, 109)
        Me.tbLocalidad.MaxLength = 254
        Me.tbLocalidad.Name = "tbLocalidad"
        Me.tbLocalidad.ReadOnly = True
        Me.tbLocalidad.Size = New System.Drawing.Size(487, 20)
        Me.tbLocalidad.TabIndex = 191
        Me.tbLocalidad.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 190
        Me.Label9.Text = "Localidad"
        '
        'tbColonia
        '
        Me.tbColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbColonia.Location = New System.Drawing.Point(62, 88)
        Me.tbColonia.MaxLength = 254
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.ReadOnly = True
        Me.tbColonia.Size = New System.Drawing.Size(487, 20)
        Me.tbColonia.TabIndex = 189
        Me.tbColonia.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 188
        Me.Label8.Text = "Colonia"
        '
        'tbNoInterior
        '
        Me.tbNoInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoInterior.Location = New System.Drawing.Point(220, 67)
        Me.tbNoInterior.MaxLength = 10
        Me.tbNoInterior.Name = "tbNoInterior"
        Me.tbNoInterior.ReadOnly = True
        Me.tbNoInterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoInterior.TabIndex = 187
        Me.tbNoInterior.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(162, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 186
        Me.Label7.Text = "No. Int."
        '
        'tbNoExterior
        '
        Me.tbNoExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoExterior.Location = New System.Drawing.Point(62, 67)
        Me.tbNoExterior.MaxLength = 10
        Me.tbNoExterior.Name = "tbNoExterior"
        Me.tbNoExterior.ReadOnly = True
        Me.tbNoExterior.Size = New System.Drawing.Size(84, 20)
        Me.tbNoExterior.TabIndex = 185
        Me.tbNoExterior.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 184
        Me.Label6.Text = "No. Ext."
        '
        'tbCalle
        '
        Me.tbCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCalle.Location = New System.Drawing.Point(62, 46)
        Me.tbCalle.MaxLength = 254
        Me.tbCalle.Name = "tbCalle"
        Me.tbCalle.ReadOnly = True
        Me.tbCalle.Size = New System.Drawing.Size(487, 20)
        Me.tbCalle.TabIndex = 183
        Me.tbCalle.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 182
        Me.Label5.Text = "Calle"
        '
        'tbRFC
        '
        Me.tbRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFC.Location = New System.Drawing.Point(187, 4)
        Me.tbRFC.MaxLength = 15
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.ReadOnly = True
        Me.tbRFC.Size = New System.Drawing.Size(119, 20)
        Me.tbRFC.TabIndex = 178
        Me.tbRFC.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(148, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 177
        Me.Label3.Text = "R.F.C."
        '
        'tbNombre
        '
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(62, 25)
        Me.tbNombre.MaxLength = 254
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.ReadOnly = True
        Me.tbNombre.Size = New System.Drawing.Size(487, 20)
        Me.tbNombre.TabIndex = 181
        Me.tbNombre.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Nombre"
        '
        'ucConsultaInformacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbClaveRegimenFiscal)
        Me.Controls.Add(Me.tbRegimenFiscal)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbCelular)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.tbEstado)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.tbProveedor)
        Me.Controls.Add(Me.tbEMail2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.tbEMail1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.tbTelefono)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.tbCodigoPostal)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.tbPais)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tbMunicipio)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbReferencia)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbLocalidad)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbColonia)
        Me.Controls.Add(Me.Label8)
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
        Me.Name = "ucConsultaInformacion"
        Me.Size = New System.Drawing.Size(552, 284)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbClaveRegimenFiscal As TextBox
    Friend WithEvents tbRegimenFiscal As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents tbCelular As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents tbEstado As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents tbProveedor As TextBox
    Friend WithEvents tbEMail2 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents tbEMail1 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents tbTelefono As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents tbCodigoPostal As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents tbPais As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents tbMunicipio As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents tbReferencia As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents tbLocalidad As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents tbColonia As TextBox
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
End Class
