<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGeneradorDeCodigos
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEstructura = New System.Windows.Forms.Label()
        Me.cmbEstructura = New System.Windows.Forms.ComboBox()
        Me.lblNivel1 = New System.Windows.Forms.Label()
        Me.cmbNivel1 = New System.Windows.Forms.ComboBox()
        Me.lblNivel2 = New System.Windows.Forms.Label()
        Me.cmbNivel2 = New System.Windows.Forms.ComboBox()
        Me.lblNivel3 = New System.Windows.Forms.Label()
        Me.cmbNivel3 = New System.Windows.Forms.ComboBox()
        Me.lblNivel4 = New System.Windows.Forms.Label()
        Me.cmbNivel4 = New System.Windows.Forms.ComboBox()
        Me.lblNivel5 = New System.Windows.Forms.Label()
        Me.cmbNivel5 = New System.Windows.Forms.ComboBox()
        Me.lblNivel6 = New System.Windows.Forms.Label()
        Me.cmbNivel6 = New System.Windows.Forms.ComboBox()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.tbCodigo = New System.Windows.Forms.TextBox()
        Me.btnGenerar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblEstructura
        '
        Me.lblEstructura.Location = New System.Drawing.Point(12, 15)
        Me.lblEstructura.Name = "lblEstructura"
        Me.lblEstructura.Size = New System.Drawing.Size(120, 20)
        Me.lblEstructura.TabIndex = 0
        Me.lblEstructura.Text = "Estructura:"
        '
        'cmbEstructura
        '
        Me.cmbEstructura.Location = New System.Drawing.Point(140, 12)
        Me.cmbEstructura.Name = "cmbEstructura"
        Me.cmbEstructura.Size = New System.Drawing.Size(380, 21)
        Me.cmbEstructura.TabIndex = 1
        Me.cmbEstructura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblNivel1
        '
        Me.lblNivel1.Location = New System.Drawing.Point(12, 53)
        Me.lblNivel1.Name = "lblNivel1"
        Me.lblNivel1.Size = New System.Drawing.Size(240, 20)
        Me.lblNivel1.TabIndex = 2
        Me.lblNivel1.Text = "Nivel 1"
        '
        'cmbNivel1
        '
        Me.cmbNivel1.Location = New System.Drawing.Point(260, 50)
        Me.cmbNivel1.Name = "cmbNivel1"
        Me.cmbNivel1.Size = New System.Drawing.Size(150, 21)
        Me.cmbNivel1.TabIndex = 3
        '
        'lblNivel2
        '
        Me.lblNivel2.Location = New System.Drawing.Point(12, 88)
        Me.lblNivel2.Name = "lblNivel2"
        Me.lblNivel2.Size = New System.Drawing.Size(240, 20)
        Me.lblNivel2.TabIndex = 4
        Me.lblNivel2.Text = "Nivel 2"
        '
        'cmbNivel2
        '
        Me.cmbNivel2.Location = New System.Drawing.Point(260, 85)
        Me.cmbNivel2.Name = "cmbNivel2"
        Me.cmbNivel2.Size = New System.Drawing.Size(150, 21)
        Me.cmbNivel2.TabIndex = 5
        '
        'lblNivel3
        '
        Me.lblNivel3.Location = New System.Drawing.Point(12, 123)
        Me.lblNivel3.Name = "lblNivel3"
        Me.lblNivel3.Size = New System.Drawing.Size(240, 20)
        Me.lblNivel3.TabIndex = 6
        Me.lblNivel3.Text = "Nivel 3"
        '
        'cmbNivel3
        '
        Me.cmbNivel3.Location = New System.Drawing.Point(260, 120)
        Me.cmbNivel3.Name = "cmbNivel3"
        Me.cmbNivel3.Size = New System.Drawing.Size(150, 21)
        Me.cmbNivel3.TabIndex = 7
        '
        'lblNivel4
        '
        Me.lblNivel4.Location = New System.Drawing.Point(12, 158)
        Me.lblNivel4.Name = "lblNivel4"
        Me.lblNivel4.Size = New System.Drawing.Size(240, 20)
        Me.lblNivel4.TabIndex = 8
        Me.lblNivel4.Text = "Nivel 4"
        '
        'cmbNivel4
        '
        Me.cmbNivel4.Location = New System.Drawing.Point(260, 155)
        Me.cmbNivel4.Name = "cmbNivel4"
        Me.cmbNivel4.Size = New System.Drawing.Size(150, 21)
        Me.cmbNivel4.TabIndex = 9
        '
        'lblNivel5
        '
        Me.lblNivel5.Location = New System.Drawing.Point(12, 193)
        Me.lblNivel5.Name = "lblNivel5"
        Me.lblNivel5.Size = New System.Drawing.Size(240, 20)
        Me.lblNivel5.TabIndex = 10
        Me.lblNivel5.Text = "Nivel 5"
        '
        'cmbNivel5
        '
        Me.cmbNivel5.Location = New System.Drawing.Point(260, 190)
        Me.cmbNivel5.Name = "cmbNivel5"
        Me.cmbNivel5.Size = New System.Drawing.Size(150, 21)
        Me.cmbNivel5.TabIndex = 11
        '
        'lblNivel6
        '
        Me.lblNivel6.Location = New System.Drawing.Point(12, 228)
        Me.lblNivel6.Name = "lblNivel6"
        Me.lblNivel6.Size = New System.Drawing.Size(240, 20)
        Me.lblNivel6.TabIndex = 12
        Me.lblNivel6.Text = "Nivel 6"
        '
        'cmbNivel6
        '
        Me.cmbNivel6.Location = New System.Drawing.Point(260, 225)
        Me.cmbNivel6.Name = "cmbNivel6"
        Me.cmbNivel6.Size = New System.Drawing.Size(150, 21)
        Me.cmbNivel6.TabIndex = 13
        '
        'lblCodigo
        '
        Me.lblCodigo.Location = New System.Drawing.Point(12, 273)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(120, 20)
        Me.lblCodigo.TabIndex = 14
        Me.lblCodigo.Text = "Código:"
        '
        'tbCodigo
        '
        Me.tbCodigo.Location = New System.Drawing.Point(140, 270)
        Me.tbCodigo.Name = "tbCodigo"
        Me.tbCodigo.Size = New System.Drawing.Size(270, 20)
        Me.tbCodigo.TabIndex = 15
        Me.tbCodigo.ReadOnly = True
        '
        'btnGenerar
        '
        Me.btnGenerar.Location = New System.Drawing.Point(420, 268)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(100, 25)
        Me.btnGenerar.TabIndex = 16
        Me.btnGenerar.Text = "Generar"
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(310, 315)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(100, 30)
        Me.btnAceptar.TabIndex = 17
        Me.btnAceptar.Text = "Aceptar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(420, 315)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(100, 30)
        Me.btnCancelar.TabIndex = 18
        Me.btnCancelar.Text = "Cancelar"
        '
        'ucGeneradorDeCodigos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblEstructura)
        Me.Controls.Add(Me.cmbEstructura)
        Me.Controls.Add(Me.lblNivel1)
        Me.Controls.Add(Me.cmbNivel1)
        Me.Controls.Add(Me.lblNivel2)
        Me.Controls.Add(Me.cmbNivel2)
        Me.Controls.Add(Me.lblNivel3)
        Me.Controls.Add(Me.cmbNivel3)
        Me.Controls.Add(Me.lblNivel4)
        Me.Controls.Add(Me.cmbNivel4)
        Me.Controls.Add(Me.lblNivel5)
        Me.Controls.Add(Me.cmbNivel5)
        Me.Controls.Add(Me.lblNivel6)
        Me.Controls.Add(Me.cmbNivel6)
        Me.Controls.Add(Me.lblCodigo)
        Me.Controls.Add(Me.tbCodigo)
        Me.Controls.Add(Me.btnGenerar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Name = "ucGeneradorDeCodigos"
        Me.Size = New System.Drawing.Size(539, 360)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEstructura As System.Windows.Forms.Label
    Friend WithEvents cmbEstructura As System.Windows.Forms.ComboBox
    Friend WithEvents lblNivel1 As System.Windows.Forms.Label
    Friend WithEvents cmbNivel1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNivel2 As System.Windows.Forms.Label
    Friend WithEvents cmbNivel2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNivel3 As System.Windows.Forms.Label
    Friend WithEvents cmbNivel3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNivel4 As System.Windows.Forms.Label
    Friend WithEvents cmbNivel4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNivel5 As System.Windows.Forms.Label
    Friend WithEvents cmbNivel5 As System.Windows.Forms.ComboBox
    Friend WithEvents lblNivel6 As System.Windows.Forms.Label
    Friend WithEvents cmbNivel6 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents tbCodigo As System.Windows.Forms.TextBox
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
