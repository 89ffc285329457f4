<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDomicilioDeEntrega
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDomicilioDeEntrega))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbCalle = New System.Windows.Forms.TextBox()
        Me.tbEntreCalles = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbColonia = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbMunicipio = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbEstado = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbReferencia = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbRecibe = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbObservaciones = New System.Windows.Forms.TextBox()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.tbNoExterior = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbNoInterior = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbCodigoPostal = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbTelefono = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbDDEntrega = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Calle"
        '
        'tbCalle
        '
        Me.tbCalle.Location = New System.Drawing.Point(84, 6)
        Me.tbCalle.MaxLength = 254
        Me.tbCalle.Name = "tbCalle"
        Me.tbCalle.Size = New System.Drawing.Size(639, 20)
        Me.tbCalle.TabIndex = 1
        '
        'tbEntreCalles
        '
        Me.tbEntreCalles.Location = New System.Drawing.Point(84, 52)
        Me.tbEntreCalles.MaxLength = 254
        Me.tbEntreCalles.Name = "tbEntreCalles"
        Me.tbEntreCalles.Size = New System.Drawing.Size(639, 20)
        Me.tbEntreCalles.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Entre calles"
        '
        'tbColonia
        '
        Me.tbColonia.Location = New System.Drawing.Point(84, 75)
        Me.tbColonia.MaxLength = 60
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.Size = New System.Drawing.Size(639, 20)
        Me.tbColonia.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Colonia"
        '
        'tbMunicipio
        '
        Me.tbMunicipio.Location = New System.Drawing.Point(84, 98)
        Me.tbMunicipio.MaxLength = 60
        Me.tbMunicipio.Name = "tbMunicipio"
        Me.tbMunicipio.Size = New System.Drawing.Size(291, 20)
        Me.tbMunicipio.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Municipio"
        '
        'tbEstado
        '
        Me.tbEstado.Location = New System.Drawing.Point(432, 98)
        Me.tbEstado.MaxLength = 50
        Me.tbEstado.Name = "tbEstado"
        Me.tbEstado.Size = New System.Drawing.Size(291, 20)
        Me.tbEstado.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(389, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Estado"
        '
        'tbReferencia
        '
        Me.tbReferencia.Location = New System.Drawing.Point(84, 121)
        Me.tbReferencia.Name = "tbReferencia"
        Me.tbReferencia.Size = New System.Drawing.Size(639, 20)
        Me.tbReferencia.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Referencia"
        '
        'tbRecibe
        '
        Me.tbRecibe.Location = New System.Drawing.Point(84, 144)
        Me.tbRecibe.Name = "tbRecibe"
        Me.tbRecibe.Size = New System.Drawing.Size(639, 20)
        Me.tbRecibe.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 147)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Recibe"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 169)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Observaciones"
        '
        'tbObservaciones
        '
        Me.tbObservaciones.Location = New System.Drawing.Point(84, 167)
        Me.tbObservaciones.Multiline = True
        Me.tbObservaciones.Name = "tbObservaciones"
        Me.tbObservaciones.Size = New System.Drawing.Size(639, 51)
        Me.tbObservaciones.TabIndex = 22
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Location = New System.Drawing.Point(652, 220)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(71, 66)
        Me.btnRegistrar.TabIndex = 24
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'tbNoExterior
        '
        Me.tbNoExterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoExterior.Location = New System.Drawing.Point(84, 29)
        Me.tbNoExterior.MaxLength = 15
        Me.tbNoExterior.Name = "tbNoExterior"
        Me.tbNoExterior.Size = New System.Drawing.Size(115, 20)
        Me.tbNoExterior.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "No. Exterior"
        '
        'tbNoInterior
        '
        Me.tbNoInterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNoInterior.Location = New System.Drawing.Point(264, 29)
        Me.tbNoInterior.MaxLength = 15
        Me.tbNoInterior.Name = "tbNoInterior"
        Me.tbNoInterior.Size = New System.Drawing.Size(115, 20)
        Me.tbNoInterior.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(202, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "No. Interior"
        '
        'tbCodigoPostal
        '
        Me.tbCodigoPostal.Location = New System.Drawing.Point(412, 29)
        Me.tbCodigoPostal.MaxLength = 5
        Me.tbCodigoPostal.Name = "tbCodigoPostal"
        Me.tbCodigoPostal.Size = New System.Drawing.Size(45, 20)
        Me.tbCodigoPostal.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(382, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "C.P."
        '
        'tbTelefono
        '
        Me.tbTelefono.Location = New System.Drawing.Point(512, 29)
        Me.tbTelefono.MaxLength = 15
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(115, 20)
        Me.tbTelefono.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(460, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Telefono"
        '
        'tbDDEntrega
        '
        Me.tbDDEntrega.BackColor = System.Drawing.Color.Yellow
        Me.tbDDEntrega.Enabled = False
        Me.tbDDEntrega.Location = New System.Drawing.Point(84, 220)
        Me.tbDDEntrega.Name = "tbDDEntrega"
        Me.tbDDEntrega.ReadOnly = True
        Me.tbDDEntrega.Size = New System.Drawing.Size(17, 20)
        Me.tbDDEntrega.TabIndex = 27
        Me.tbDDEntrega.TabStop = False
        Me.tbDDEntrega.Visible = False
        '
        'frmDomicilioDeEntrega
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(726, 286)
        Me.Controls.Add(Me.tbDDEntrega)
        Me.Controls.Add(Me.tbTelefono)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tbCodigoPostal)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbNoInterior)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbNoExterior)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.tbObservaciones)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbRecibe)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbReferencia)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbEstado)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbMunicipio)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbColonia)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbEntreCalles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbCalle)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDomicilioDeEntrega"
        Me.Text = "Domicilio de Entrega"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbCalle As System.Windows.Forms.TextBox
    Friend WithEvents tbNoExterior As System.Windows.Forms.TextBox
    Friend WithEvents tbNoInterior As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbCodigoPostal As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbDDEntrega As System.Windows.Forms.TextBox
End Class
