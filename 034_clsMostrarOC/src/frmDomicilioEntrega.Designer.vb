<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDomicilioEntrega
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDomicilioEntrega))
        Me.lblDomicilio = New System.Windows.Forms.Label()
        Me.tbDomicilio = New System.Windows.Forms.TextBox()
        Me.tbEntreCalles = New System.Windows.Forms.TextBox()
        Me.lblEntreCalles = New System.Windows.Forms.Label()
        Me.tbColonia = New System.Windows.Forms.TextBox()
        Me.lblColonia = New System.Windows.Forms.Label()
        Me.tbMunicipio = New System.Windows.Forms.TextBox()
        Me.lblMunicipio = New System.Windows.Forms.Label()
        Me.tbEstado = New System.Windows.Forms.TextBox()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.tbReferencia = New System.Windows.Forms.TextBox()
        Me.lblReferencia = New System.Windows.Forms.Label()
        Me.tbRecibe = New System.Windows.Forms.TextBox()
        Me.lblRecibe = New System.Windows.Forms.Label()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.tbTelefono = New System.Windows.Forms.TextBox()
        Me.lblTelefono = New System.Windows.Forms.Label()
        Me.tbCelular = New System.Windows.Forms.TextBox()
        Me.lblCelular = New System.Windows.Forms.Label()
        Me.tbObservaciones = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDomicilio
        '
        Me.lblDomicilio.AutoSize = True
        Me.lblDomicilio.Location = New System.Drawing.Point(3, 5)
        Me.lblDomicilio.Name = "lblDomicilio"
        Me.lblDomicilio.Size = New System.Drawing.Size(63, 16)
        Me.lblDomicilio.TabIndex = 0
        Me.lblDomicilio.Text = "Domicilio"
        '
        'tbDomicilio
        '
        Me.tbDomicilio.Location = New System.Drawing.Point(83, 2)
        Me.tbDomicilio.MaxLength = 254
        Me.tbDomicilio.Name = "tbDomicilio"
        Me.tbDomicilio.Size = New System.Drawing.Size(641, 22)
        Me.tbDomicilio.TabIndex = 1
        '
        'tbEntreCalles
        '
        Me.tbEntreCalles.Location = New System.Drawing.Point(83, 26)
        Me.tbEntreCalles.MaxLength = 254
        Me.tbEntreCalles.Name = "tbEntreCalles"
        Me.tbEntreCalles.Size = New System.Drawing.Size(641, 22)
        Me.tbEntreCalles.TabIndex = 3
        '
        'lblEntreCalles
        '
        Me.lblEntreCalles.AutoSize = True
        Me.lblEntreCalles.Location = New System.Drawing.Point(3, 29)
        Me.lblEntreCalles.Name = "lblEntreCalles"
        Me.lblEntreCalles.Size = New System.Drawing.Size(77, 16)
        Me.lblEntreCalles.TabIndex = 2
        Me.lblEntreCalles.Text = "Entre calles"
        '
        'tbColonia
        '
        Me.tbColonia.Location = New System.Drawing.Point(83, 50)
        Me.tbColonia.MaxLength = 60
        Me.tbColonia.Name = "tbColonia"
        Me.tbColonia.Size = New System.Drawing.Size(641, 22)
        Me.tbColonia.TabIndex = 5
        '
        'lblColonia
        '
        Me.lblColonia.AutoSize = True
        Me.lblColonia.Location = New System.Drawing.Point(3, 53)
        Me.lblColonia.Name = "lblColonia"
        Me.lblColonia.Size = New System.Drawing.Size(53, 16)
        Me.lblColonia.TabIndex = 4
        Me.lblColonia.Text = "Colonia"
        '
        'tbMunicipio
        '
        Me.tbMunicipio.Location = New System.Drawing.Point(83, 74)
        Me.tbMunicipio.MaxLength = 60
        Me.tbMunicipio.Name = "tbMunicipio"
        Me.tbMunicipio.Size = New System.Drawing.Size(297, 22)
        Me.tbMunicipio.TabIndex = 7
        '
        'lblMunicipio
        '
        Me.lblMunicipio.AutoSize = True
        Me.lblMunicipio.Location = New System.Drawing.Point(3, 77)
        Me.lblMunicipio.Name = "lblMunicipio"
        Me.lblMunicipio.Size = New System.Drawing.Size(64, 16)
        Me.lblMunicipio.TabIndex = 6
        Me.lblMunicipio.Text = "Municipio"
        '
        'tbEstado
        '
        Me.tbEstado.Location = New System.Drawing.Point(442, 74)
        Me.tbEstado.MaxLength = 50
        Me.tbEstado.Name = "tbEstado"
        Me.tbEstado.Size = New System.Drawing.Size(282, 22)
        Me.tbEstado.TabIndex = 9
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.Location = New System.Drawing.Point(386, 77)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(50, 16)
        Me.lblEstado.TabIndex = 8
        Me.lblEstado.Text = "Estado"
        '
        'tbReferencia
        '
        Me.tbReferencia.Location = New System.Drawing.Point(83, 98)
        Me.tbReferencia.MaxLength = 254
        Me.tbReferencia.Name = "tbReferencia"
        Me.tbReferencia.Size = New System.Drawing.Size(641, 22)
        Me.tbReferencia.TabIndex = 11
        '
        'lblReferencia
        '
        Me.lblReferencia.AutoSize = True
        Me.lblReferencia.Location = New System.Drawing.Point(3, 101)
        Me.lblReferencia.Name = "lblReferencia"
        Me.lblReferencia.Size = New System.Drawing.Size(73, 16)
        Me.lblReferencia.TabIndex = 10
        Me.lblReferencia.Text = "Referencia"
        '
        'tbRecibe
        '
        Me.tbRecibe.Location = New System.Drawing.Point(83, 122)
        Me.tbRecibe.MaxLength = 254
        Me.tbRecibe.Name = "tbRecibe"
        Me.tbRecibe.Size = New System.Drawing.Size(641, 22)
        Me.tbRecibe.TabIndex = 13
        '
        'lblRecibe
        '
        Me.lblRecibe.AutoSize = True
        Me.lblRecibe.Location = New System.Drawing.Point(3, 125)
        Me.lblRecibe.Name = "lblRecibe"
        Me.lblRecibe.Size = New System.Drawing.Size(51, 16)
        Me.lblRecibe.TabIndex = 12
        Me.lblRecibe.Text = "Recibe"
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Location = New System.Drawing.Point(553, 296)
        Me.btnRegistrar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(83, 72)
        Me.btnRegistrar.TabIndex = 19
        Me.btnRegistrar.Text = "&Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackgroundImage = CType(resources.GetObject("btnEliminar.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminar.Location = New System.Drawing.Point(641, 296)
        Me.btnEliminar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(83, 72)
        Me.btnEliminar.TabIndex = 20
        Me.btnEliminar.Text = "&Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = False
        '
        'tbTelefono
        '
        Me.tbTelefono.Location = New System.Drawing.Point(83, 146)
        Me.tbTelefono.MaxLength = 15
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(162, 22)
        Me.tbTelefono.TabIndex = 15
        '
        'lblTelefono
        '
        Me.lblTelefono.AutoSize = True
        Me.lblTelefono.Location = New System.Drawing.Point(3, 149)
        Me.lblTelefono.Name = "lblTelefono"
        Me.lblTelefono.Size = New System.Drawing.Size(61, 16)
        Me.lblTelefono.TabIndex = 14
        Me.lblTelefono.Text = "Telefono"
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(336, 146)
        Me.tbCelular.MaxLength = 15
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(162, 22)
        Me.tbCelular.TabIndex = 17
        '
        'lblCelular
        '
        Me.lblCelular.AutoSize = True
        Me.lblCelular.Location = New System.Drawing.Point(283, 149)
        Me.lblCelular.Name = "lblCelular"
        Me.lblCelular.Size = New System.Drawing.Size(49, 16)
        Me.lblCelular.TabIndex = 16
        Me.lblCelular.Text = "Celular"
        '
        'tbObservaciones
        '
        Me.tbObservaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbObservaciones.Location = New System.Drawing.Point(5, 23)
        Me.tbObservaciones.MaxLength = 254
        Me.tbObservaciones.Multiline = True
        Me.tbObservaciones.Name = "tbObservaciones"
        Me.tbObservaciones.Size = New System.Drawing.Size(703, 88)
        Me.tbObservaciones.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(293, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Observaciones"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.tbObservaciones)
        Me.Panel1.Location = New System.Drawing.Point(6, 177)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(718, 119)
        Me.Panel1.TabIndex = 18
        '
        'frmDomicilioEntrega
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(727, 372)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tbCelular)
        Me.Controls.Add(Me.lblCelular)
        Me.Controls.Add(Me.tbTelefono)
        Me.Controls.Add(Me.lblTelefono)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.tbRecibe)
        Me.Controls.Add(Me.lblRecibe)
        Me.Controls.Add(Me.tbReferencia)
        Me.Controls.Add(Me.lblReferencia)
        Me.Controls.Add(Me.tbEstado)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.tbMunicipio)
        Me.Controls.Add(Me.lblMunicipio)
        Me.Controls.Add(Me.tbColonia)
        Me.Controls.Add(Me.lblColonia)
        Me.Controls.Add(Me.tbEntreCalles)
        Me.Controls.Add(Me.lblEntreCalles)
        Me.Controls.Add(Me.tbDomicilio)
        Me.Controls.Add(Me.lblDomicilio)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDomicilioEntrega"
        Me.Text = "Domicilio de Entrega"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDomicilio As Label
    Friend WithEvents tbDomicilio As TextBox
    Friend WithEvents tbEntreCalles As TextBox
    Friend WithEvents lblEntreCalles As Label
    Friend WithEvents tbColonia As TextBox
    Friend WithEvents lblColonia As Label
    Friend WithEvents tbMunicipio As TextBox
    Friend WithEvents lblMunicipio As Label
    Friend WithEvents tbEstado As TextBox
    Friend WithEvents lblEstado As Label
    Friend WithEvents tbReferencia As TextBox
    Friend WithEvents lblReferencia As Label
    Friend WithEvents tbRecibe As TextBox
    Friend WithEvents lblRecibe As Label
    Friend WithEvents btnRegistrar As Button
    Friend WithEvents btnEliminar As Button
    Friend WithEvents tbTelefono As TextBox
    Friend WithEvents lblTelefono As Label
    Friend WithEvents tbCelular As TextBox
    Friend WithEvents lblCelular As Label
    Friend WithEvents tbObservaciones As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
End Class
