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
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDomicilioDeEntrega))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbDomicilio = New System.Windows.Forms.TextBox()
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
        Me.tbTelefono = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbCelular = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Domicilio"
        '
        'tbDomicilio
        '
        Me.tbDomicilio.Location = New System.Drawing.Point(112, 7)
        Me.tbDomicilio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbDomicilio.MaxLength = 254
        Me.tbDomicilio.Name = "tbDomicilio"
        Me.tbDomicilio.Size = New System.Drawing.Size(851, 22)
        Me.tbDomicilio.TabIndex = 1
        '
        'tbEntreCalles
        '
        Me.tbEntreCalles.Location = New System.Drawing.Point(112, 31)
        Me.tbEntreCalles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbEntreCalles.MaxLength = 254
        Me.tbEntreCalles.Name = "tbEntreCalles"
        Me.tbEntreCalles.Size = New System.Drawing.Size(851, 22)
        Me.tbEntreCalles.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 35)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Entre calles"
        '
        'tbColonia
        '
        Me.tbColonia.Location = New System.Drawing.Point(112, 55)
        Me.tbColonia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbColonia.MaxLength = 60
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.Size = New System.Drawing.Size(851, 22)
        Me.tbColonia.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 59)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Colonia"
        '
        'tbMunicipio
        '
        Me.tbMunicipio.Location = New System.Drawing.Point(112, 79)
        Me.tbMunicipio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbMunicipio.MaxLength = 60
        Me.tbMunicipio.Name = "tbMunicipio"
        Me.tbMunicipio.Size = New System.Drawing.Size(387, 22)
        Me.tbMunicipio.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 82)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Municipio"
        '
        'tbEstado
        '
        Me.tbEstado.Location = New System.Drawing.Point(576, 79)
        Me.tbEstado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbEstado.MaxLength = 50
        Me.tbEstado.Name = "tbEstado"
        Me.tbEstado.Size = New System.Drawing.Size(387, 22)
        Me.tbEstado.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(519, 84)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Estado"
        '
        'tbReferencia
        '
        Me.tbReferencia.Location = New System.Drawing.Point(112, 103)
        Me.tbReferencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbReferencia.Name = "tbReferencia"
        Me.tbReferencia.Size = New System.Drawing.Size(851, 22)
        Me.tbReferencia.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 107)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Referencia"
        '
        'tbRecibe
        '
        Me.tbRecibe.Location = New System.Drawing.Point(112, 127)
        Me.tbRecibe.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbRecibe.Name = "tbRecibe"
        Me.tbRecibe.Size = New System.Drawing.Size(851, 22)
        Me.tbRecibe.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 131)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Recibe"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 187)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Observaciones"
        '
        'tbObservaciones
        '
        Me.tbObservaciones.Location = New System.Drawing.Point(112, 185)
        Me.tbObservaciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbObservaciones.Multiline = True
        Me.tbObservaciones.Name = "tbObservaciones"
        Me.tbObservaciones.Size = New System.Drawing.Size(851, 62)
        Me.tbObservaciones.TabIndex = 19
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Location = New System.Drawing.Point(869, 251)
        Me.btnRegistrar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(95, 81)
        Me.btnRegistrar.TabIndex = 21
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'tbTelefono
        '
        Me.tbTelefono.Location = New System.Drawing.Point(112, 151)
        Me.tbTelefono.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbTelefono.MaxLength = 15
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(152, 22)
        Me.tbTelefono.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 155)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 16)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Telefono"
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(331, 151)
        Me.tbCelular.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCelular.MaxLength = 15
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(152, 22)
        Me.tbCelular.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(279, 154)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Celular"
        '
        'frmDomicilioDeEntrega
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(968, 332)
        Me.Controls.Add(Me.tbCelular)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbTelefono)
        Me.Controls.Add(Me.Label12)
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
        Me.Controls.Add(Me.tbDomicilio)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDomicilioDeEntrega"
        Me.Text = "Domicilio de Entrega"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbDomicilio As System.Windows.Forms.TextBox
    Friend WithEvents tbEntreCalles As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbColonia As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbMunicipio As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbEstado As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbReferencia As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbRecibe As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents btnRegistrar As System.Windows.Forms.Button
    Friend WithEvents tbTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbCelular As System.Windows.Forms.TextBox

    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
