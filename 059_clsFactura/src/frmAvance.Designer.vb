<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAvance
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAvance))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chbGImpresionOk = New System.Windows.Forms.CheckBox()
        Me.chbGInformacionOk = New System.Windows.Forms.CheckBox()
        Me.chbTFacturaOk = New System.Windows.Forms.CheckBox()
        Me.chbGXMLOk = New System.Windows.Forms.CheckBox()
        Me.chbSFacturaOk = New System.Windows.Forms.CheckBox()
        Me.chbAFacturaOk = New System.Windows.Forms.CheckBox()
        Me.chbRInformacionOk = New System.Windows.Forms.CheckBox()
        Me.chbTDisponiblesOk = New System.Windows.Forms.CheckBox()
        Me.chbSellandoFactura = New System.Windows.Forms.CheckBox()
        Me.txtTDisponibles = New System.Windows.Forms.TextBox()
        Me.chbGenerandoImpresion = New System.Windows.Forms.CheckBox()
        Me.chbGrabandoInformacion = New System.Windows.Forms.CheckBox()
        Me.chbTimbrandoFactura = New System.Windows.Forms.CheckBox()
        Me.chbTimbresDisponibles = New System.Windows.Forms.CheckBox()
        Me.chbGenerandoXML = New System.Windows.Forms.CheckBox()
        Me.chbArmandoFactura = New System.Windows.Forms.CheckBox()
        Me.chbRecopilandoInformacion = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chbGImpresionOk)
        Me.GroupBox1.Controls.Add(Me.chbGInformacionOk)
        Me.GroupBox1.Controls.Add(Me.chbTFacturaOk)
        Me.GroupBox1.Controls.Add(Me.chbGXMLOk)
        Me.GroupBox1.Controls.Add(Me.chbSFacturaOk)
        Me.GroupBox1.Controls.Add(Me.chbAFacturaOk)
        Me.GroupBox1.Controls.Add(Me.chbRInformacionOk)
        Me.GroupBox1.Controls.Add(Me.chbTDisponiblesOk)
        Me.GroupBox1.Controls.Add(Me.chbSellandoFactura)
        Me.GroupBox1.Controls.Add(Me.txtTDisponibles)
        Me.GroupBox1.Controls.Add(Me.chbGenerandoImpresion)
        Me.GroupBox1.Controls.Add(Me.chbGrabandoInformacion)
        Me.GroupBox1.Controls.Add(Me.chbTimbrandoFactura)
        Me.GroupBox1.Controls.Add(Me.chbTimbresDisponibles)
        Me.GroupBox1.Controls.Add(Me.chbGenerandoXML)
        Me.GroupBox1.Controls.Add(Me.chbArmandoFactura)
        Me.GroupBox1.Controls.Add(Me.chbRecopilandoInformacion)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(207, 251)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'chbGImpresionOk
        '
        Me.chbGImpresionOk.AutoSize = True
        Me.chbGImpresionOk.Enabled = False
        Me.chbGImpresionOk.Location = New System.Drawing.Point(184, 226)
        Me.chbGImpresionOk.Margin = New System.Windows.Forms.Padding(2)
        Me.chbGImpresionOk.Name = "chbGImpresionOk"
        Me.chbGImpresionOk.Size = New System.Drawing.Size(15, 14)
        Me.chbGImpresionOk.TabIndex = 33
        Me.chbGImpresionOk.TabStop = False
        Me.chbGImpresionOk.UseVisualStyleBackColor = True
        '
        'chbGInformacionOk
        '
        Me.chbGInformacionOk.AutoSize = True
        Me.chbGInformacionOk.Enabled = False
        Me.chbGInformacionOk.Location = New System.Drawing.Point(184, 197)
        Me.chbGInformacionOk.Margin = New System.Windows.Forms.Padding(2)
        Me.chbGInformacionOk.Name = "chbGInformacionOk"
        Me.chbGInformacionOk.Size = New System.Drawing.Size(15, 14)
        Me.chbGInformacionOk.TabIndex = 31
        Me.chbGInformacionOk.TabStop = False
        Me.chbGInformacionOk.UseVisualStyleBackColor = True
        '
        'chbTFacturaOk
        '
        Me.chbTFacturaOk.AutoSize = True
        Me.chbTFacturaOk.Enabled = False
        Me.chbTFacturaOk.Location = New System.Drawing.Point(184, 167)
        Me.chbTFacturaOk.Margin = New System.Windows.Forms.Padding(2)
        Me.chbTFacturaOk.Name = "chbTFacturaOk"
        Me.chbTFacturaOk.Size = New System.Drawing.Size(15, 14)
        Me.chbTFacturaOk.TabIndex = 29
        Me.chbTFacturaOk.TabStop = False
        Me.chbTFacturaOk.UseVisualStyleBackColor = True
        '
        'chbGXMLOk
        '
        Me.chbGXMLOk.AutoSize = True
        Me.chbGXMLOk.Enabled = False
        Me.chbGXMLOk.Location = New System.Drawing.Point(184, 105)
        Me.chbGXMLOk.Margin = New System.Windows.Forms.Padding(2)
        Me.chbGXMLOk.Name = "chbGXMLOk"
        Me.chbGXMLOk.Size = New System.Drawing.Size(15, 14)
        Me.chbGXMLOk.TabIndex = 27
        Me.chbGXMLOk.TabStop = False
        Me.chbGXMLOk.UseVisualStyleBackColor = True
        '
        'chbSFacturaOk
        '
        Me.chbSFacturaOk.AutoSize = True
        Me.chbSFacturaOk.Enabled = False
        Me.chbSFacturaOk.Location = New System.Drawing.Point(184, 135)
        Me.chbSFacturaOk.Margin = New System.Windows.Forms.Padding(2)
        Me.chbSFacturaOk.Name = "chbSFacturaOk"
        Me.chbSFacturaOk.Size = New System.Drawing.Size(15, 14)
        Me.chbSFacturaOk.TabIndex = 25
        Me.chbSFacturaOk.TabStop = False
        Me.chbSFacturaOk.UseVisualStyleBackColor = True
        '
        'chbAFacturaOk
        '
        Me.chbAFacturaOk.AutoSize = True
        Me.chbAFacturaOk.Enabled = False
        Me.chbAFacturaOk.Location = New System.Drawing.Point(184, 76)
        Me.chbAFacturaOk.Margin = New System.Windows.Forms.Padding(2)
        Me.chbAFacturaOk.Name = "chbAFacturaOk"
        Me.chbAFacturaOk.Size = New System.Drawing.Size(15, 14)
        Me.chbAFacturaOk.TabIndex = 23
        Me.chbAFacturaOk.TabStop = False
        Me.chbAFacturaOk.UseVisualStyleBackColor = True
        '
        'chbRInformacionOk
        '
        Me.chbRInformacionOk.AutoSize = True
        Me.chbRInformacionOk.Enabled = False
        Me.chbRInformacionOk.Location = New System.Drawing.Point(184, 46)
        Me.chbRInformacionOk.Margin = New System.Windows.Forms.Padding(2)
        Me.chbRInformacionOk.Name = "chbRInformacionOk"
        Me.chbRInformacionOk.Size = New System.Drawing.Size(15, 14)
        Me.chbRInformacionOk.TabIndex = 21
        Me.chbRInformacionOk.TabStop = False
        Me.chbRInformacionOk.UseVisualStyleBackColor = True
        '
        'chbTDisponiblesOk
        '
        Me.chbTDisponiblesOk.AutoSize = True
        Me.chbTDisponiblesOk.Enabled = False
        Me.chbTDisponiblesOk.Location = New System.Drawing.Point(184, 19)
        Me.chbTDisponiblesOk.Margin = New System.Windows.Forms.Padding(2)
        Me.chbTDisponiblesOk.Name = "chbTDisponiblesOk"
        Me.chbTDisponiblesOk.Size = New System.Drawing.Size(15, 14)
        Me.chbTDisponiblesOk.TabIndex = 19
        Me.chbTDisponiblesOk.TabStop = False
        Me.chbTDisponiblesOk.UseVisualStyleBackColor = True
        '
        'chbSellandoFactura
        '
        Me.chbSellandoFactura.AutoSize = True
        Me.chbSellandoFactura.Enabled = False
        Me.chbSellandoFactura.Location = New System.Drawing.Point(11, 135)
        Me.chbSellandoFactura.Margin = New System.Windows.Forms.Padding(2)
        Me.chbSellandoFactura.Name = "chbSellandoFactura"
        Me.chbSellandoFactura.Size = New System.Drawing.Size(103, 17)
        Me.chbSellandoFactura.TabIndex = 24
        Me.chbSellandoFactura.TabStop = False
        Me.chbSellandoFactura.Text = "Sellando factura"
        Me.chbSellandoFactura.UseVisualStyleBackColor = True
        '
        'txtTDisponibles
        '
        Me.txtTDisponibles.Enabled = False
        Me.txtTDisponibles.Location = New System.Drawing.Point(134, 17)
        Me.txtTDisponibles.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTDisponibles.Name = "txtTDisponibles"
        Me.txtTDisponibles.Size = New System.Drawing.Size(41, 20)
        Me.txtTDisponibles.TabIndex = 18
        Me.txtTDisponibles.TabStop = False
        '
        'chbGenerandoImpresion
        '
        Me.chbGenerandoImpresion.AutoSize = True
        Me.chbGenerandoImpresion.Enabled = False
        Me.chbGenerandoImpresion.Location = New System.Drawing.Point(11, 226)
        Me.chbGenerandoImpresion.Margin = New System.Windows.Forms.Padding(2)
        Me.chbGenerandoImpresion.Name = "chbGenerandoImpresion"
        Me.chbGenerandoImpresion.Size = New System.Drawing.Size(127, 17)
        Me.chbGenerandoImpresion.TabIndex = 32
        Me.chbGenerandoImpresion.TabStop = False
        Me.chbGenerandoImpresion.Text = "Generando Impresion"
        Me.chbGenerandoImpresion.UseVisualStyleBackColor = True
        '
        'chbGrabandoInformacion
        '
        Me.chbGrabandoInformacion.AutoSize = True
        Me.chbGrabandoInformacion.Enabled = False
        Me.chbGrabandoInformacion.Location = New System.Drawing.Point(11, 197)
        Me.chbGrabandoInformacion.Margin = New System.Windows.Forms.Padding(2)
        Me.chbGrabandoInformacion.Name = "chbGrabandoInformacion"
        Me.chbGrabandoInformacion.Size = New System.Drawing.Size(130, 17)
        Me.chbGrabandoInformacion.TabIndex = 30
        Me.chbGrabandoInformacion.TabStop = False
        Me.chbGrabandoInformacion.Text = "Grabando información"
        Me.chbGrabandoInformacion.UseVisualStyleBackColor = True
        '
        'chbTimbrandoFactura
        '
        Me.chbTimbrandoFactura.AutoSize = True
        Me.chbTimbrandoFactura.Enabled = False
        Me.chbTimbrandoFactura.Location = New System.Drawing.Point(11, 167)
        Me.chbTimbrandoFactura.Margin = New System.Windows.Forms.Padding(2)
        Me.chbTimbrandoFactura.Name = "chbTimbrandoFactura"
        Me.chbTimbrandoFactura.Size = New System.Drawing.Size(112, 17)
        Me.chbTimbrandoFactura.TabIndex = 28
        Me.chbTimbrandoFactura.TabStop = False
        Me.chbTimbrandoFactura.Text = "Timbrando factura"
        Me.chbTimbrandoFactura.UseVisualStyleBackColor = True
        '
        'chbTimbresDisponibles
        '
        Me.chbTimbresDisponibles.AutoSize = True
        Me.chbTimbresDisponibles.Enabled = False
        Me.chbTimbresDisponibles.Location = New System.Drawing.Point(11, 17)
        Me.chbTimbresDisponibles.Margin = New System.Windows.Forms.Padding(2)
        Me.chbTimbresDisponibles.Name = "chbTimbresDisponibles"
        Me.chbTimbresDisponibles.Size = New System.Drawing.Size(118, 17)
        Me.chbTimbresDisponibles.TabIndex = 17
        Me.chbTimbresDisponibles.TabStop = False
        Me.chbTimbresDisponibles.Text = "Timbres disponibles"
        Me.chbTimbresDisponibles.UseVisualStyleBackColor = True
        '
        'chbGenerandoXML
        '
        Me.chbGenerandoXML.AutoSize = True
        Me.chbGenerandoXML.Enabled = False
        Me.chbGenerandoXML.Location = New System.Drawing.Point(11, 105)
        Me.chbGenerandoXML.Margin = New System.Windows.Forms.Padding(2)
        Me.chbGenerandoXML.Name = "chbGenerandoXML"
        Me.chbGenerandoXML.Size = New System.Drawing.Size(104, 17)
        Me.chbGenerandoXML.TabIndex = 26
        Me.chbGenerandoXML.TabStop = False
        Me.chbGenerandoXML.Text = "Generando XML"
        Me.chbGenerandoXML.UseVisualStyleBackColor = True
        '
        'chbArmandoFactura
        '
        Me.chbArmandoFactura.AutoSize = True
        Me.chbArmandoFactura.Enabled = False
        Me.chbArmandoFactura.Location = New System.Drawing.Point(11, 76)
        Me.chbArmandoFactura.Margin = New System.Windows.Forms.Padding(2)
        Me.chbArmandoFactura.Name = "chbArmandoFactura"
        Me.chbArmandoFactura.Size = New System.Drawing.Size(104, 17)
        Me.chbArmandoFactura.TabIndex = 22
        Me.chbArmandoFactura.TabStop = False
        Me.chbArmandoFactura.Text = "Armando factura"
        Me.chbArmandoFactura.UseVisualStyleBackColor = True
        '
        'chbRecopilandoInformacion
        '
        Me.chbRecopilandoInformacion.AutoSize = True
        Me.chbRecopilandoInformacion.Enabled = False
        Me.chbRecopilandoInformacion.Location = New System.Drawing.Point(11, 46)
        Me.chbRecopilandoInformacion.Margin = New System.Windows.Forms.Padding(2)
        Me.chbRecopilandoInformacion.Name = "chbRecopilandoInformacion"
        Me.chbRecopilandoInformacion.Size = New System.Drawing.Size(143, 17)
        Me.chbRecopilandoInformacion.TabIndex = 20
        Me.chbRecopilandoInformacion.TabStop = False
        Me.chbRecopilandoInformacion.Text = "Recopilando informacion"
        Me.chbRecopilandoInformacion.UseVisualStyleBackColor = True
        '
        'frmAvance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(212, 256)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAvance"
        Me.Text = "Facturación"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chbGImpresionOk As CheckBox
    Friend WithEvents chbGInformacionOk As CheckBox
    Friend WithEvents chbTFacturaOk As CheckBox
    Friend WithEvents chbGXMLOk As CheckBox
    Friend WithEvents chbSFacturaOk As CheckBox
    Friend WithEvents chbAFacturaOk As CheckBox
    Friend WithEvents chbRInformacionOk As CheckBox
    Friend WithEvents chbTDisponiblesOk As CheckBox
    Friend WithEvents chbSellandoFactura As CheckBox
    Friend WithEvents txtTDisponibles As TextBox
    Friend WithEvents chbGenerandoImpresion As CheckBox
    Friend WithEvents chbGrabandoInformacion As CheckBox
    Friend WithEvents chbTimbrandoFactura As CheckBox
    Friend WithEvents chbTimbresDisponibles As CheckBox
    Friend WithEvents chbGenerandoXML As CheckBox
    Friend WithEvents chbArmandoFactura As CheckBox
    Friend WithEvents chbRecopilandoInformacion As CheckBox
End Class
