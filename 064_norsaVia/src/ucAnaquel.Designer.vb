<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAnaquel
    Inherits System.Windows.Forms.UserControl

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
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.lblStockMinimo = New System.Windows.Forms.Label()
        Me.tbStockMinimo = New System.Windows.Forms.TextBox()
        Me.lblStockMaximo = New System.Windows.Forms.Label()
        Me.tbStockMaximo = New System.Windows.Forms.TextBox()
        Me.lblAlto = New System.Windows.Forms.Label()
        Me.tbAlto = New System.Windows.Forms.TextBox()
        Me.lblAncho = New System.Windows.Forms.Label()
        Me.tbAncho = New System.Windows.Forms.TextBox()
        Me.lblLargo = New System.Windows.Forms.Label()
        Me.tbLargo = New System.Windows.Forms.TextBox()
        Me.lblCapacidad = New System.Windows.Forms.Label()
        Me.tbCapacidad = New System.Windows.Forms.TextBox()
        Me.lblPeso = New System.Windows.Forms.Label()
        Me.tbPeso = New System.Windows.Forms.TextBox()
        Me.chbActivo = New System.Windows.Forms.CheckBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblDescripcion.Location = New System.Drawing.Point(8, 13)
        Me.lblDescripcion.Size = New System.Drawing.Size(90, 13)
        Me.lblDescripcion.Text = "Descripción"
        Me.tbDescripcion.Location = New System.Drawing.Point(104, 10)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(300, 20)
        Me.lblStockMinimo.Location = New System.Drawing.Point(8, 39)
        Me.lblStockMinimo.Size = New System.Drawing.Size(90, 13)
        Me.lblStockMinimo.Text = "Stock mínimo"
        Me.tbStockMinimo.Location = New System.Drawing.Point(104, 36)
        Me.tbStockMinimo.Name = "tbStockMinimo"
        Me.tbStockMinimo.Size = New System.Drawing.Size(100, 20)
        Me.lblStockMaximo.Location = New System.Drawing.Point(8, 65)
        Me.lblStockMaximo.Size = New System.Drawing.Size(90, 13)
        Me.lblStockMaximo.Text = "Stock máximo"
        Me.tbStockMaximo.Location = New System.Drawing.Point(104, 62)
        Me.tbStockMaximo.Name = "tbStockMaximo"
        Me.tbStockMaximo.Size = New System.Drawing.Size(100, 20)
        Me.lblAlto.Location = New System.Drawing.Point(8, 91)
        Me.lblAlto.Size = New System.Drawing.Size(90, 13)
        Me.lblAlto.Text = "Alto"
        Me.tbAlto.Location = New System.Drawing.Point(104, 88)
        Me.tbAlto.Name = "tbAlto"
        Me.tbAlto.Size = New System.Drawing.Size(100, 20)
        Me.lblAncho.Location = New System.Drawing.Point(8, 117)
        Me.lblAncho.Size = New System.Drawing.Size(90, 13)
        Me.lblAncho.Text = "Ancho"
        Me.tbAncho.Location = New System.Drawing.Point(104, 114)
        Me.tbAncho.Name = "tbAncho"
        Me.tbAncho.Size = New System.Drawing.Size(100, 20)
        Me.lblLargo.Location = New System.Drawing.Point(8, 143)
        Me.lblLargo.Size = New System.Drawing.Size(90, 13)
        Me.lblLargo.Text = "Largo"
        Me.tbLargo.Location = New System.Drawing.Point(104, 140)
        Me.tbLargo.Name = "tbLargo"
        Me.tbLargo.Size = New System.Drawing.Size(100, 20)
        Me.lblCapacidad.Location = New System.Drawing.Point(8, 169)
        Me.lblCapacidad.Size = New System.Drawing.Size(90, 13)
        Me.lblCapacidad.Text = "Capacidad"
        Me.tbCapacidad.Location = New System.Drawing.Point(104, 166)
        Me.tbCapacidad.Name = "tbCapacidad"
        Me.tbCapacidad.Size = New System.Drawing.Size(100, 20)
        Me.lblPeso.Location = New System.Drawing.Point(8, 195)
        Me.lblPeso.Size = New System.Drawing.Size(90, 13)
        Me.lblPeso.Text = "Peso"
        Me.tbPeso.Location = New System.Drawing.Point(104, 192)
        Me.tbPeso.Name = "tbPeso"
        Me.tbPeso.Size = New System.Drawing.Size(100, 20)
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.MaxLength = 60
        Me.chbActivo.Location = New System.Drawing.Point(104, 218)
        Me.chbActivo.Name = "chbActivo"
        Me.chbActivo.Text = "Activo"
        Me.btnAceptar.Location = New System.Drawing.Point(330, 214)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 25)
        Me.btnAceptar.Text = "Aceptar"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDescripcion, Me.tbDescripcion, Me.lblStockMinimo, Me.tbStockMinimo, Me.lblStockMaximo, Me.tbStockMaximo, Me.lblAlto, Me.tbAlto, Me.lblAncho, Me.tbAncho, Me.lblLargo, Me.tbLargo, Me.lblCapacidad, Me.tbCapacidad, Me.lblPeso, Me.tbPeso, Me.chbActivo, Me.btnAceptar})
        Me.Name = "ucAnaquel"
        Me.Size = New System.Drawing.Size(420, 250)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblStockMinimo As System.Windows.Forms.Label
    Friend WithEvents tbStockMinimo As System.Windows.Forms.TextBox
    Friend WithEvents lblStockMaximo As System.Windows.Forms.Label
    Friend WithEvents tbStockMaximo As System.Windows.Forms.TextBox
    Friend WithEvents lblAlto As System.Windows.Forms.Label
    Friend WithEvents tbAlto As System.Windows.Forms.TextBox
    Friend WithEvents lblAncho As System.Windows.Forms.Label
    Friend WithEvents tbAncho As System.Windows.Forms.TextBox
    Friend WithEvents lblLargo As System.Windows.Forms.Label
    Friend WithEvents tbLargo As System.Windows.Forms.TextBox
    Friend WithEvents lblCapacidad As System.Windows.Forms.Label
    Friend WithEvents tbCapacidad As System.Windows.Forms.TextBox
    Friend WithEvents lblPeso As System.Windows.Forms.Label
    Friend WithEvents tbPeso As System.Windows.Forms.TextBox
    Friend WithEvents chbActivo As System.Windows.Forms.CheckBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
End Class
