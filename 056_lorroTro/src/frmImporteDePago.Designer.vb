<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImporteDePago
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImporteDePago))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbImporteDelPago = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.tbImporteDelPagoMN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbImporteMaximoMN = New System.Windows.Forms.TextBox()
        Me.tbImporteMaximo = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlMoneda.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Importe del pago"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tbImporteDelPago
        '
        Me.tbImporteDelPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteDelPago.Location = New System.Drawing.Point(142, 81)
        Me.tbImporteDelPago.Name = "tbImporteDelPago"
        Me.tbImporteDelPago.Size = New System.Drawing.Size(122, 23)
        Me.tbImporteDelPago.TabIndex = 2
        Me.tbImporteDelPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAceptar
        '
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.Location = New System.Drawing.Point(142, 133)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(122, 45)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbSalir
        '
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(113, 146)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(16, 20)
        Me.tbSalir.TabIndex = 5
        Me.tbSalir.TabStop = False
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'tbImporteDelPagoMN
        '
        Me.tbImporteDelPagoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteDelPagoMN.Location = New System.Drawing.Point(142, 107)
        Me.tbImporteDelPagoMN.Name = "tbImporteDelPagoMN"
        Me.tbImporteDelPagoMN.Size = New System.Drawing.Size(122, 23)
        Me.tbImporteDelPagoMN.TabIndex = 4
        Me.tbImporteDelPagoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(104, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "MN"
        '
        'pnlMoneda
        '
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Controls.Add(Me.Label9)
        Me.pnlMoneda.Location = New System.Drawing.Point(172, 13)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(86, 55)
        Me.pnlMoneda.TabIndex = 4
        '
        'chbMonedaNacional
        '
        Me.chbMonedaNacional.AutoSize = True
        Me.chbMonedaNacional.Checked = True
        Me.chbMonedaNacional.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbMonedaNacional.Location = New System.Drawing.Point(61, 6)
        Me.chbMonedaNacional.Name = "chbMonedaNacional"
        Me.chbMonedaNacional.Size = New System.Drawing.Size(15, 14)
        Me.chbMonedaNacional.TabIndex = 1
        Me.chbMonedaNacional.UseVisualStyleBackColor = True
        '
        'tbMonedaNacional
        '
        Me.tbMonedaNacional.Enabled = False
        Me.tbMonedaNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMonedaNacional.Location = New System.Drawing.Point(3, 27)
        Me.tbMonedaNacional.Name = "tbMonedaNacional"
        Me.tbMonedaNacional.ReadOnly = True
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, 21)
        Me.tbMonedaNacional.TabIndex = 2
        Me.tbMonedaNacional.TabStop = False
        Me.tbMonedaNacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(3, 27)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(78, 21)
        Me.cmbMoneda.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 28)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Moneda Nacional"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Importe maximo a ingresar"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "MN"
        '
        'tbImporteMaximoMN
        '
        Me.tbImporteMaximoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteMaximoMN.Location = New System.Drawing.Point(41, 45)
        Me.tbImporteMaximoMN.Name = "tbImporteMaximoMN"
        Me.tbImporteMaximoMN.ReadOnly = True
        Me.tbImporteMaximoMN.Size = New System.Drawing.Size(122, 23)
        Me.tbImporteMaximoMN.TabIndex = 2
        Me.tbImporteMaximoMN.TabStop = False
        Me.tbImporteMaximoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbImporteMaximo
        '
        Me.tbImporteMaximo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteMaximo.Location = New System.Drawing.Point(41, 21)
        Me.tbImporteMaximo.Name = "tbImporteMaximo"
        Me.tbImporteMaximo.ReadOnly = True
        Me.tbImporteMaximo.Size = New System.Drawing.Size(122, 23)
        Me.tbImporteMaximo.TabIndex = 1
        Me.tbImporteMaximo.TabStop = False
        Me.tbImporteMaximo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.pnlMoneda)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.tbImporteMaximoMN)
        Me.Panel1.Controls.Add(Me.tbImporteMaximo)
        Me.Panel1.Location = New System.Drawing.Point(1, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(263, 73)
        Me.Panel1.TabIndex = 0
        '
        'frmImporteDePago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 180)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbImporteDelPagoMN)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbImporteDelPago)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(283, 219)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(283, 219)
        Me.Name = "frmImporteDePago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importe de Pago"
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbImporteDelPago As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents tbImporteDelPagoMN As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlMoneda As System.Windows.Forms.Panel
    Friend WithEvents chbMonedaNacional As System.Windows.Forms.CheckBox
    Friend WithEvents tbMonedaNacional As System.Windows.Forms.TextBox
    Friend WithEvents cmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbImporteMaximoMN As System.Windows.Forms.TextBox
    Friend WithEvents tbImporteMaximo As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
