<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDescuento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDescuento))
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.pnlPVME = New System.Windows.Forms.Panel()
        Me.lblPrecioVenta = New System.Windows.Forms.Label()
        Me.tbPrecioVenta = New System.Windows.Forms.TextBox()
        Me.tbPrecioFinal = New System.Windows.Forms.TextBox()
        Me.lblPrecioFinal = New System.Windows.Forms.Label()
        Me.tbDescuento = New System.Windows.Forms.TextBox()
        Me.lblPorcentaje = New System.Windows.Forms.Label()
        Me.lblImporte = New System.Windows.Forms.Label()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.pnlPVMN = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbPrecioVentaMN = New System.Windows.Forms.TextBox()
        Me.tbPrecioFinalMN = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbImporteDescuentoMN = New System.Windows.Forms.TextBox()
        Me.pnlIDME = New System.Windows.Forms.Panel()
        Me.tbImporteDescuento = New System.Windows.Forms.TextBox()
        Me.pnlIDMN = New System.Windows.Forms.Panel()
        Me.pnlPVME.SuspendLayout()
        Me.pnlPVMN.SuspendLayout()
        Me.pnlIDME.SuspendLayout()
        Me.pnlIDMN.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(4, 166)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(238, 62)
        Me.btnAceptar.TabIndex = 11
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'pnlPVME
        '
        Me.pnlPVME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPVME.Controls.Add(Me.lblPrecioVenta)
        Me.pnlPVME.Controls.Add(Me.tbPrecioVenta)
        Me.pnlPVME.Location = New System.Drawing.Point(4, 49)
        Me.pnlPVME.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnlPVME.Name = "pnlPVME"
        Me.pnlPVME.Size = New System.Drawing.Size(239, 29)
        Me.pnlPVME.TabIndex = 5
        '
        'lblPrecioVenta
        '
        Me.lblPrecioVenta.AutoSize = True
        Me.lblPrecioVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrecioVenta.Location = New System.Drawing.Point(3, 7)
        Me.lblPrecioVenta.Name = "lblPrecioVenta"
        Me.lblPrecioVenta.Size = New System.Drawing.Size(79, 13)
        Me.lblPrecioVenta.TabIndex = 0
        Me.lblPrecioVenta.Text = "Precio venta"
        '
        'tbPrecioVenta
        '
        Me.tbPrecioVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioVenta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbPrecioVenta.Location = New System.Drawing.Point(135, 3)
        Me.tbPrecioVenta.Name = "tbPrecioVenta"
        Me.tbPrecioVenta.ReadOnly = True
        Me.tbPrecioVenta.Size = New System.Drawing.Size(100, 20)
        Me.tbPrecioVenta.TabIndex = 1
        Me.tbPrecioVenta.TabStop = False
        Me.tbPrecioVenta.Text = "0.00"
        Me.tbPrecioVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPrecioFinal
        '
        Me.tbPrecioFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioFinal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbPrecioFinal.Location = New System.Drawing.Point(135, 35)
        Me.tbPrecioFinal.Name = "tbPrecioFinal"
        Me.tbPrecioFinal.ReadOnly = True
        Me.tbPrecioFinal.Size = New System.Drawing.Size(100, 20)
        Me.tbPrecioFinal.TabIndex = 3
        Me.tbPrecioFinal.TabStop = False
        Me.tbPrecioFinal.Text = "0.00"
        Me.tbPrecioFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPrecioFinal
        '
        Me.lblPrecioFinal.AutoSize = True
        Me.lblPrecioFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrecioFinal.Location = New System.Drawing.Point(3, 39)
        Me.lblPrecioFinal.Name = "lblPrecioFinal"
        Me.lblPrecioFinal.Size = New System.Drawing.Size(71, 13)
        Me.lblPrecioFinal.TabIndex = 2
        Me.lblPrecioFinal.Text = "Precio final"
        '
        'tbDescuento
        '
        Me.tbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbDescuento.Location = New System.Drawing.Point(140, 81)
        Me.tbDescuento.Name = "tbDescuento"
        Me.tbDescuento.Size = New System.Drawing.Size(100, 20)
        Me.tbDescuento.TabIndex = 8
        Me.tbDescuento.Text = "0.00"
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.AutoSize = True
        Me.lblPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorcentaje.Location = New System.Drawing.Point(8, 85)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(85, 13)
        Me.lblPorcentaje.TabIndex = 7
        Me.lblPorcentaje.Text = "% de Descuento"
        '
        'lblImporte
        '
        Me.lblImporte.AutoSize = True
        Me.lblImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporte.Location = New System.Drawing.Point(3, 8)
        Me.lblImporte.Name = "lblImporte"
        Me.lblImporte.Size = New System.Drawing.Size(112, 13)
        Me.lblImporte.TabIndex = 0
        Me.lblImporte.Text = "Importe de Descuento"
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(48, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Moneda:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(48, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tipo Cambio:"
        '
        'tbMoneda
        '
        Me.tbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMoneda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbMoneda.Location = New System.Drawing.Point(139, 2)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(66, 20)
        Me.tbMoneda.TabIndex = 2
        Me.tbMoneda.TabStop = False
        Me.tbMoneda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoCambio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbTipoCambio.Location = New System.Drawing.Point(139, 26)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = True
        Me.tbTipoCambio.Size = New System.Drawing.Size(66, 20)
        Me.tbTipoCambio.TabIndex = 4
        Me.tbTipoCambio.TabStop = False
        Me.tbTipoCambio.Text = "0.00"
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlPVMN
        '
        Me.pnlPVMN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPVMN.Controls.Add(Me.Label3)
        Me.pnlPVMN.Controls.Add(Me.tbPrecioVentaMN)
        Me.pnlPVMN.Location = New System.Drawing.Point(4, 49)
        Me.pnlPVMN.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnlPVMN.Name = "pnlPVMN"
        Me.pnlPVMN.Size = New System.Drawing.Size(239, 29)
        Me.pnlPVMN.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Precio venta"
        '
        'tbPrecioVentaMN
        '
        Me.tbPrecioVentaMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioVentaMN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbPrecioVentaMN.Location = New System.Drawing.Point(135, 3)
        Me.tbPrecioVentaMN.Name = "tbPrecioVentaMN"
        Me.tbPrecioVentaMN.ReadOnly = True
        Me.tbPrecioVentaMN.Size = New System.Drawing.Size(100, 20)
        Me.tbPrecioVentaMN.TabIndex = 1
        Me.tbPrecioVentaMN.TabStop = False
        Me.tbPrecioVentaMN.Text = "0.00"
        Me.tbPrecioVentaMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPrecioFinalMN
        '
        Me.tbPrecioFinalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrecioFinalMN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbPrecioFinalMN.Location = New System.Drawing.Point(135, 35)
        Me.tbPrecioFinalMN.Name = "tbPrecioFinalMN"
        Me.tbPrecioFinalMN.ReadOnly = True
        Me.tbPrecioFinalMN.Size = New System.Drawing.Size(100, 20)
        Me.tbPrecioFinalMN.TabIndex = 3
        Me.tbPrecioFinalMN.TabStop = False
        Me.tbPrecioFinalMN.Text = "0.00"
        Me.tbPrecioFinalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Importe de Descuento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Precio final"
        '
        'tbImporteDescuentoMN
        '
        Me.tbImporteDescuentoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteDescuentoMN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbImporteDescuentoMN.Location = New System.Drawing.Point(135, 4)
        Me.tbImporteDescuentoMN.Name = "tbImporteDescuentoMN"
        Me.tbImporteDescuentoMN.Size = New System.Drawing.Size(100, 20)
        Me.tbImporteDescuentoMN.TabIndex = 1
        Me.tbImporteDescuentoMN.Text = "0.00"
        Me.tbImporteDescuentoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlIDME
        '
        Me.pnlIDME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIDME.Controls.Add(Me.tbImporteDescuento)
        Me.pnlIDME.Controls.Add(Me.lblPrecioFinal)
        Me.pnlIDME.Controls.Add(Me.lblImporte)
        Me.pnlIDME.Controls.Add(Me.tbPrecioFinal)
        Me.pnlIDME.Location = New System.Drawing.Point(4, 104)
        Me.pnlIDME.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnlIDME.Name = "pnlIDME"
        Me.pnlIDME.Size = New System.Drawing.Size(239, 60)
        Me.pnlIDME.TabIndex = 9
        '
        'tbImporteDescuento
        '
        Me.tbImporteDescuento.Location = New System.Drawing.Point(134, 6)
        Me.tbImporteDescuento.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tbImporteDescuento.Name = "tbImporteDescuento"
        Me.tbImporteDescuento.Size = New System.Drawing.Size(98, 20)
        Me.tbImporteDescuento.TabIndex = 4
        '
        'pnlIDMN
        '
        Me.pnlIDMN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIDMN.Controls.Add(Me.tbPrecioFinalMN)
        Me.pnlIDMN.Controls.Add(Me.tbImporteDescuentoMN)
        Me.pnlIDMN.Controls.Add(Me.Label4)
        Me.pnlIDMN.Controls.Add(Me.Label5)
        Me.pnlIDMN.Location = New System.Drawing.Point(4, 104)
        Me.pnlIDMN.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnlIDMN.Name = "pnlIDMN"
        Me.pnlIDMN.Size = New System.Drawing.Size(239, 60)
        Me.pnlIDMN.TabIndex = 10
        '
        'frmDescuento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(245, 231)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.tbTipoCambio)
        Me.Controls.Add(Me.tbMoneda)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbDescuento)
        Me.Controls.Add(Me.lblPorcentaje)
        Me.Controls.Add(Me.pnlIDME)
        Me.Controls.Add(Me.pnlPVME)
        Me.Controls.Add(Me.pnlPVMN)
        Me.Controls.Add(Me.pnlIDMN)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDescuento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Descuento"
        Me.pnlPVME.ResumeLayout(False)
        Me.pnlPVME.PerformLayout()
        Me.pnlPVMN.ResumeLayout(False)
        Me.pnlPVMN.PerformLayout()
        Me.pnlIDME.ResumeLayout(False)
        Me.pnlIDME.PerformLayout()
        Me.pnlIDMN.ResumeLayout(False)
        Me.pnlIDMN.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAceptar As Button
    Friend WithEvents pnlPVME As Panel
    Friend WithEvents lblPrecioVenta As Label
    Friend WithEvents tbPrecioVenta As TextBox
    Public WithEvents tbSalir As TextBox
    Friend WithEvents tbPrecioFinal As TextBox
    Friend WithEvents lblImporte As Label
    Friend WithEvents lblPrecioFinal As Label
    Friend WithEvents tbDescuento As TextBox
    Friend WithEvents lblPorcentaje As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents tbMoneda As TextBox
    Friend WithEvents tbTipoCambio As TextBox
    Friend WithEvents pnlPVMN As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents tbPrecioVentaMN As TextBox
    Friend WithEvents tbPrecioFinalMN As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents tbImporteDescuentoMN As TextBox
    Friend WithEvents pnlIDME As Panel
    Friend WithEvents pnlIDMN As Panel
    Friend WithEvents tbImporteDescuento As TextBox
End Class
