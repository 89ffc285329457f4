<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatosDelPago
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatosDelPago))
        Me.tbProcesoOK = New System.Windows.Forms.TextBox()
        Me.tbNumeroDeProducto = New System.Windows.Forms.TextBox()
        Me.btnEnviarComprobante = New System.Windows.Forms.Button()
        Me.tbConsecutivo = New System.Windows.Forms.TextBox()
        Me.tbNumeroDeOperacion = New System.Windows.Forms.TextBox()
        Me.cboInstitucion = New System.Windows.Forms.ComboBox()
        Me.cboFormaDePago = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'tbProcesoOK
        '
        Me.tbProcesoOK.BackColor = System.Drawing.Color.Yellow
        Me.tbProcesoOK.Location = New System.Drawing.Point(33, 141)
        Me.tbProcesoOK.Name = "tbProcesoOK"
        Me.tbProcesoOK.ReadOnly = True
        Me.tbProcesoOK.Size = New System.Drawing.Size(20, 20)
        Me.tbProcesoOK.TabIndex = 20
        Me.tbProcesoOK.Visible = False
        '
        'tbNumeroDeProducto
        '
        Me.tbNumeroDeProducto.BackColor = System.Drawing.Color.Yellow
        Me.tbNumeroDeProducto.Location = New System.Drawing.Point(7, 141)
        Me.tbNumeroDeProducto.Name = "tbNumeroDeProducto"
        Me.tbNumeroDeProducto.ReadOnly = True
        Me.tbNumeroDeProducto.Size = New System.Drawing.Size(20, 20)
        Me.tbNumeroDeProducto.TabIndex = 19
        Me.tbNumeroDeProducto.Visible = False
        '
        'btnEnviarComprobante
        '
        Me.btnEnviarComprobante.BackgroundImage = CType(resources.GetObject("btnEnviarComprobante.BackgroundImage"), System.Drawing.Image)
        Me.btnEnviarComprobante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEnviarComprobante.ForeColor = System.Drawing.Color.Blue
        Me.btnEnviarComprobante.Location = New System.Drawing.Point(173, 100)
        Me.btnEnviarComprobante.Name = "btnEnviarComprobante"
        Me.btnEnviarComprobante.Size = New System.Drawing.Size(96, 85)
        Me.btnEnviarComprobante.TabIndex = 21
        Me.btnEnviarComprobante.Text = "Enviar comprobante"
        Me.btnEnviarComprobante.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEnviarComprobante.UseVisualStyleBackColor = True
        '
        'tbConsecutivo
        '
        Me.tbConsecutivo.Location = New System.Drawing.Point(120, 76)
        Me.tbConsecutivo.Name = "tbConsecutivo"
        Me.tbConsecutivo.Size = New System.Drawing.Size(188, 20)
        Me.tbConsecutivo.TabIndex = 18
        '
        'tbNumeroDeOperacion
        '
        Me.tbNumeroDeOperacion.Location = New System.Drawing.Point(120, 53)
        Me.tbNumeroDeOperacion.Name = "tbNumeroDeOperacion"
        Me.tbNumeroDeOperacion.Size = New System.Drawing.Size(188, 20)
        Me.tbNumeroDeOperacion.TabIndex = 16
        '
        'cboInstitucion
        '
        Me.cboInstitucion.FormattingEnabled = True
        Me.cboInstitucion.Location = New System.Drawing.Point(120, 29)
        Me.cboInstitucion.Name = "cboInstitucion"
        Me.cboInstitucion.Size = New System.Drawing.Size(188, 21)
        Me.cboInstitucion.TabIndex = 14
        '
        'cboFormaDePago
        '
        Me.cboFormaDePago.FormattingEnabled = True
        Me.cboFormaDePago.Location = New System.Drawing.Point(120, 5)
        Me.cboFormaDePago.Name = "cboFormaDePago"
        Me.cboFormaDePago.Size = New System.Drawing.Size(188, 21)
        Me.cboFormaDePago.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Consecutivo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Número de operación"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Institucion financiera"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Forma de pago"
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'frmDatosDelPago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(313, 189)
        Me.Controls.Add(Me.tbProcesoOK)
        Me.Controls.Add(Me.tbNumeroDeProducto)
        Me.Controls.Add(Me.btnEnviarComprobante)
        Me.Controls.Add(Me.tbConsecutivo)
        Me.Controls.Add(Me.tbNumeroDeOperacion)
        Me.Controls.Add(Me.cboInstitucion)
        Me.Controls.Add(Me.cboFormaDePago)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatosDelPago"
        Me.Text = "Datos del Pago"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbProcesoOK As System.Windows.Forms.TextBox
    Friend WithEvents tbNumeroDeProducto As System.Windows.Forms.TextBox
    Friend WithEvents btnEnviarComprobante As System.Windows.Forms.Button
    Friend WithEvents tbConsecutivo As System.Windows.Forms.TextBox
    Friend WithEvents tbNumeroDeOperacion As System.Windows.Forms.TextBox
    Friend WithEvents cboInstitucion As System.Windows.Forms.ComboBox
    Friend WithEvents cboFormaDePago As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
End Class
