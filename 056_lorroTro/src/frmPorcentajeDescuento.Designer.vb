<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPorcentajeDescuento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPorcentajeDescuento))
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbDescuento = New System.Windows.Forms.TextBox()
        Me.lblPorcentaje = New System.Windows.Forms.Label()
        Me.pnlPOI = New System.Windows.Forms.Panel()
        Me.lblImporte = New System.Windows.Forms.Label()
        Me.tbImporteDescuento = New System.Windows.Forms.TextBox()
        Me.tbImporteDescuentoMN = New System.Windows.Forms.TextBox()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.pnlImporteVenta = New System.Windows.Forms.Panel()
        Me.lblImporteVenta = New System.Windows.Forms.Label()
        Me.tbImporteVenta = New System.Windows.Forms.TextBox()
        Me.pnlImporteVentaFinal = New System.Windows.Forms.Panel()
        Me.lblImporteVentaFinal = New System.Windows.Forms.Label()
        Me.tbImporteVentaFinal = New System.Windows.Forms.TextBox()
        Me.pnlImporteVentaMN = New System.Windows.Forms.Panel()
        Me.lblImporteVentaMN = New System.Windows.Forms.Label()
        Me.tbImporteVentaMN = New System.Windows.Forms.TextBox()
        Me.pnlImporteVentaFinalMN = New System.Windows.Forms.Panel()
        Me.lblImporteVentaFinalMN = New System.Windows.Forms.Label()
        Me.tbImporteVentaFinalMN = New System.Windows.Forms.TextBox()
        Me.pnlPOI.SuspendLayout()
        Me.pnlImporteVenta.SuspendLayout()
        Me.pnlImporteVentaFinal.SuspendLayout()
        Me.pnlImporteVentaMN.SuspendLayout()
        Me.pnlImporteVentaFinalMN.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbTipoCambio.Location = New System.Drawing.Point(148, 26)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(66, 20)
        Me.tbTipoCambio.TabIndex = 4
        Me.tbTipoCambio.TabStop = False
        Me.tbTipoCambio.Text = "0.00"
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMoneda
        '
        Me.tbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMoneda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbMoneda.Location = New System.Drawing.Point(148, 3)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(66, 20)
        Me.tbMoneda.TabIndex = 2
        Me.tbMoneda.TabStop = False
        Me.tbMoneda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(47, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tipo Cambio:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(47, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Moneda:"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(3, 171)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(261, 62)
        Me.btnAceptar.TabIndex = 11
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbDescuento
        '
        Me.tbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbDescuento.Location = New System.Drawing.Point(144, 3)
        Me.tbDescuento.Name = "tbDescuento"
        Me.tbDescuento.Size = New System.Drawing.Size(100, 20)
        Me.tbDescuento.TabIndex = 1
        Me.tbDescuento.Text = "0.00"
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.AutoSize = True
        Me.lblPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorcentaje.Location = New System.Drawing.Point(3, 8)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(85, 13)
        Me.lblPorcentaje.TabIndex = 0
        Me.lblPorcentaje.Text = "% de Descuento"
        '
        'pnlPOI
        '
        Me.pnlPOI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPOI.Controls.Add(Me.tbDescuento)
        Me.pnlPOI.Controls.Add(Me.lblImporte)
        Me.pnlPOI.Controls.Add(Me.lblPorcentaje)
        Me.pnlPOI.Controls.Add(Me.tbImporteDescuento)
        Me.pnlPOI.Controls.Add(Me.tbImporteDescuentoMN)
        Me.pnlPOI.Location = New System.Drawing.Point(3, 82)
        Me.pnlPOI.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlPOI.Name = "pnlPOI"
        Me.pnlPOI.Size = New System.Drawing.Size(261, 54)
        Me.pnlPOI.TabIndex = 7
        '
        'lblImporte
        '
        Me.lblImporte.AutoSize = True
        Me.lblImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporte.Location = New System.Drawing.Point(3, 30)
        Me.lblImporte.Name = "lblImporte"
        Me.lblImporte.Size = New System.Drawing.Size(112, 13)
        Me.lblImporte.TabIndex = 2
        Me.lblImporte.Text = "Importe de Descuento"
        '
        'tbImporteDescuento
        '
        Me.tbImporteDescuento.Location = New System.Drawing.Point(144, 26)
        Me.tbImporteDescuento.Margin = New System.Windows.Forms.Padding(2)
        Me.tbImporteDescuento.Name = "tbImporteDescuento"
        Me.tbImporteDescuento.Size = New System.Drawing.Size(100, 20)
        Me.tbImporteDescuento.TabIndex = 3
        '
        'tbImporteDescuentoMN
        '
        Me.tbImporteDescuentoMN.Location = New System.Drawing.Point(144, 26)
        Me.tbImporteDescuentoMN.Margin = New System.Windows.Forms.Padding(2)
        Me.tbImporteDescuentoMN.Name = "tbImporteDescuentoMN"
        Me.tbImporteDescuentoMN.Size = New System.Drawing.Size(100, 20)
        Me.tbImporteDescuentoMN.TabIndex = 7
        '
        'tbSalir
        '
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(10, 11)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.Size = New System.Drawing.Size(17, 20)
        Me.tbSalir.TabIndex = 0
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'pnlImporteVenta
        '
        Me.pnlImporteVenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImporteVenta.Controls.Add(Me.lblImporteVenta)
        Me.pnlImporteVenta.Controls.Add(Me.tbImporteVenta)
        Me.pnlImporteVenta.Location = New System.Drawing.Point(3, 50)
        Me.pnlImporteVenta.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlImporteVenta.Name = "pnlImporteVenta"
        Me.pnlImporteVenta.Size = New System.Drawing.Size(261, 29)
        Me.pnlImporteVenta.TabIndex = 5
        '
        'lblImporteVenta
        '
        Me.lblImporteVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporteVenta.Location = New System.Drawing.Point(3, 7)
        Me.lblImporteVenta.Name = "lblImporteVenta"
        Me.lblImporteVenta.Size = New System.Drawing.Size(96, 16)
        Me.lblImporteVenta.TabIndex = 0
        Me.lblImporteVenta.Text = "Importe venta"
        '
        'tbImporteVenta
        '
        Me.tbImporteVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteVenta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbImporteVenta.Location = New System.Drawing.Point(144, 3)
        Me.tbImporteVenta.Name = "tbImporteVenta"
        Me.tbImporteVenta.ReadOnly = True
        Me.tbImporteVenta.Size = New System.Drawing.Size(100, 20)
        Me.tbImporteVenta.TabIndex = 1
        Me.tbImporteVenta.TabStop = False
        Me.tbImporteVenta.Text = "0.00"
        Me.tbImporteVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlImporteVentaFinal
        '
        Me.pnlImporteVentaFinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImporteVentaFinal.Controls.Add(Me.lblImporteVentaFinal)
        Me.pnlImporteVentaFinal.Controls.Add(Me.tbImporteVentaFinal)
        Me.pnlImporteVentaFinal.Location = New System.Drawing.Point(3, 139)
        Me.pnlImporteVentaFinal.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlImporteVentaFinal.Name = "pnlImporteVentaFinal"
        Me.pnlImporteVentaFinal.Size = New System.Drawing.Size(261, 28)
        Me.pnlImporteVentaFinal.TabIndex = 8
        '
        'lblImporteVentaFinal
        '
        Me.lblImporteVentaFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporteVentaFinal.Location = New System.Drawing.Point(3, 7)
        Me.lblImporteVentaFinal.Name = "lblImporteVentaFinal"
        Me.lblImporteVentaFinal.Size = New System.Drawing.Size(135, 16)
        Me.lblImporteVentaFinal.TabIndex = 0
        Me.lblImporteVentaFinal.Text = "Importe venta final"
        '
        'tbImporteVentaFinal
        '
        Me.tbImporteVentaFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteVentaFinal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbImporteVentaFinal.Location = New System.Drawing.Point(144, 3)
        Me.tbImporteVentaFinal.Name = "tbImporteVentaFinal"
        Me.tbImporteVentaFinal.ReadOnly = True
        Me.tbImporteVentaFinal.Size = New System.Drawing.Size(100, 20)
        Me.tbImporteVentaFinal.TabIndex = 1
        Me.tbImporteVentaFinal.TabStop = False
        Me.tbImporteVentaFinal.Text = "0.00"
        Me.tbImporteVentaFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlImporteVentaMN
        '
        Me.pnlImporteVentaMN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImporteVentaMN.Controls.Add(Me.lblImporteVentaMN)
        Me.pnlImporteVentaMN.Controls.Add(Me.tbImporteVentaMN)
        Me.pnlImporteVentaMN.Location = New System.Drawing.Point(3, 50)
        Me.pnlImporteVentaMN.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlImporteVentaMN.Name = "pnlImporteVentaMN"
        Me.pnlImporteVentaMN.Size = New System.Drawing.Size(261, 29)
        Me.pnlImporteVentaMN.TabIndex = 6
        '
        'lblImporteVentaMN
        '
        Me.lblImporteVentaMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporteVentaMN.Location = New System.Drawing.Point(3, 7)
        Me.lblImporteVentaMN.Name = "lblImporteVentaMN"
        Me.lblImporteVentaMN.Size = New System.Drawing.Size(96, 16)
        Me.lblImporteVentaMN.TabIndex = 0
        Me.lblImporteVentaMN.Text = "Importe venta"
        '
        'tbImporteVentaMN
        '
        Me.tbImporteVentaMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteVentaMN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbImporteVentaMN.Location = New System.Drawing.Point(144, 3)
        Me.tbImporteVentaMN.Name = "tbImporteVentaMN"
        Me.tbImporteVentaMN.ReadOnly = True
        Me.tbImporteVentaMN.Size = New System.Drawing.Size(100, 20)
        Me.tbImporteVentaMN.TabIndex = 1
        Me.tbImporteVentaMN.TabStop = False
        Me.tbImporteVentaMN.Text = "0.00"
        Me.tbImporteVentaMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlImporteVentaFinalMN
        '
        Me.pnlImporteVentaFinalMN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImporteVentaFinalMN.Controls.Add(Me.lblImporteVentaFinalMN)
        Me.pnlImporteVentaFinalMN.Controls.Add(Me.tbImporteVentaFinalMN)
        Me.pnlImporteVentaFinalMN.Location = New System.Drawing.Point(3, 139)
        Me.pnlImporteVentaFinalMN.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlImporteVentaFinalMN.Name = "pnlImporteVentaFinalMN"
        Me.pnlImporteVentaFinalMN.Size = New System.Drawing.Size(261, 28)
        Me.pnlImporteVentaFinalMN.TabIndex = 9
        '
        'lblImporteVentaFinalMN
        '
        Me.lblImporteVentaFinalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporteVentaFinalMN.Location = New System.Drawing.Point(3, 7)
        Me.lblImporteVentaFinalMN.Name = "lblImporteVentaFinalMN"
        Me.lblImporteVentaFinalMN.Size = New System.Drawing.Size(135, 16)
        Me.lblImporteVentaFinalMN.TabIndex = 0
        Me.lblImporteVentaFinalMN.Text = "Importe venta final"
        '
        'tbImporteVentaFinalMN
        '
        Me.tbImporteVentaFinalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteVentaFinalMN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbImporteVentaFinalMN.Location = New System.Drawing.Point(144, 3)
        Me.tbImporteVentaFinalMN.Name = "tbImporteVentaFinalMN"
        Me.tbImporteVentaFinalMN.ReadOnly = True
        Me.tbImporteVentaFinalMN.Size = New System.Drawing.Size(100, 20)
        Me.tbImporteVentaFinalMN.TabIndex = 1
        Me.tbImporteVentaFinalMN.TabStop = False
        Me.tbImporteVentaFinalMN.Text = "0.00"
        Me.tbImporteVentaFinalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmPorcentajeDescuento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(268, 235)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.pnlPOI)
        Me.Controls.Add(Me.tbTipoCambio)
        Me.Controls.Add(Me.tbMoneda)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlImporteVenta)
        Me.Controls.Add(Me.pnlImporteVentaMN)
        Me.Controls.Add(Me.pnlImporteVentaFinal)
        Me.Controls.Add(Me.pnlImporteVentaFinalMN)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(284, 274)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(284, 274)
        Me.Name = "frmPorcentajeDescuento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Descuento por venta"
        Me.pnlPOI.ResumeLayout(False)
        Me.pnlPOI.PerformLayout()
        Me.pnlImporteVenta.ResumeLayout(False)
        Me.pnlImporteVenta.PerformLayout()
        Me.pnlImporteVentaFinal.ResumeLayout(False)
        Me.pnlImporteVentaFinal.PerformLayout()
        Me.pnlImporteVentaMN.ResumeLayout(False)
        Me.pnlImporteVentaMN.PerformLayout()
        Me.pnlImporteVentaFinalMN.ResumeLayout(False)
        Me.pnlImporteVentaFinalMN.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbDescuento As System.Windows.Forms.TextBox
    Friend WithEvents lblPorcentaje As System.Windows.Forms.Label
    Friend WithEvents pnlPOI As System.Windows.Forms.Panel
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents pnlImporteVenta As System.Windows.Forms.Panel
    Friend WithEvents lblImporteVenta As System.Windows.Forms.Label
    Friend WithEvents tbImporteVenta As System.Windows.Forms.TextBox
    Friend WithEvents tbImporteDescuento As System.Windows.Forms.TextBox
    Friend WithEvents lblImporte As System.Windows.Forms.Label
    Friend WithEvents pnlImporteVentaFinal As System.Windows.Forms.Panel
    Friend WithEvents lblImporteVentaFinal As System.Windows.Forms.Label
    Friend WithEvents tbImporteVentaFinal As System.Windows.Forms.TextBox
    Friend WithEvents pnlImporteVentaMN As System.Windows.Forms.Panel
    Friend WithEvents lblImporteVentaMN As System.Windows.Forms.Label
    Friend WithEvents tbImporteVentaMN As System.Windows.Forms.TextBox
    Friend WithEvents tbImporteDescuentoMN As System.Windows.Forms.TextBox
    Friend WithEvents pnlImporteVentaFinalMN As System.Windows.Forms.Panel
    Friend WithEvents lblImporteVentaFinalMN As System.Windows.Forms.Label
    Friend WithEvents tbImporteVentaFinalMN As System.Windows.Forms.TextBox
End Class
