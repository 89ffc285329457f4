<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCapturaDePagosPOS
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCapturaDePagosPOS))
        Me.tcFormasDePago = New System.Windows.Forms.TabControl()
        Me.tpMonedaNacional = New System.Windows.Forms.TabPage()
        Me.gbImporte = New System.Windows.Forms.GroupBox()
        Me.tbImporteMN = New System.Windows.Forms.TextBox()
        Me.tbBancarizado = New System.Windows.Forms.TextBox()
        Me.pbBELTAVEL = New System.Windows.Forms.PictureBox()
        Me.lblFechaYHoraDePago = New System.Windows.Forms.Label()
        Me.dtpHoraDePago = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaDePago = New System.Windows.Forms.DateTimePicker()
        Me.gbTotalAPagar = New System.Windows.Forms.GroupBox()
        Me.tbTotalAPagarMN = New System.Windows.Forms.TextBox()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.tbTotalAPagar = New System.Windows.Forms.TextBox()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.gbTotalDelPago = New System.Windows.Forms.GroupBox()
        Me.tbTotalDelPago = New System.Windows.Forms.TextBox()
        Me.tbTotalDelPagoMN = New System.Windows.Forms.TextBox()
        Me.tcFormasDePago.SuspendLayout()
        Me.tpMonedaNacional.SuspendLayout()
        Me.gbImporte.SuspendLayout()
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTotalAPagar.SuspendLayout()
        Me.gbTotalDelPago.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcFormasDePago
        '
        Me.tcFormasDePago.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcFormasDePago.Controls.Add(Me.tpMonedaNacional)
        Me.tcFormasDePago.Location = New System.Drawing.Point(4, 69)
        Me.tcFormasDePago.Name = "tcFormasDePago"
        Me.tcFormasDePago.SelectedIndex = 0
        Me.tcFormasDePago.Size = New System.Drawing.Size(484, 101)
        Me.tcFormasDePago.TabIndex = 244
        '
        'tpMonedaNacional
        '
        Me.tpMonedaNacional.BackColor = System.Drawing.Color.LightBlue
        Me.tpMonedaNacional.Controls.Add(Me.gbImporte)
        Me.tpMonedaNacional.Location = New System.Drawing.Point(4, 22)
        Me.tpMonedaNacional.Name = "tpMonedaNacional"
        Me.tpMonedaNacional.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMonedaNacional.Size = New System.Drawing.Size(476, 75)
        Me.tpMonedaNacional.TabIndex = 0
        Me.tpMonedaNacional.Text = "Moneda Nacional"
        '
        'gbImporte
        '
        Me.gbImporte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbImporte.Controls.Add(Me.tbImporteMN)
        Me.gbImporte.Location = New System.Drawing.Point(6, 6)
        Me.gbImporte.Name = "gbImporte"
        Me.gbImporte.Size = New System.Drawing.Size(467, 61)
        Me.gbImporte.TabIndex = 1
        Me.gbImporte.TabStop = False
        Me.gbImporte.Text = "IMPORTE"
        '
        'tbImporteMN
        '
        Me.tbImporteMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImporteMN.ForeColor = System.Drawing.Color.Blue
        Me.tbImporteMN.Location = New System.Drawing.Point(165, 11)
        Me.tbImporteMN.MaxLength = 12
        Me.tbImporteMN.Name = "tbImporteMN"
        Me.tbImporteMN.Size = New System.Drawing.Size(261, 44)
        Me.tbImporteMN.TabIndex = 1
        Me.tbImporteMN.Text = "0.00"
        Me.tbImporteMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbBancarizado
        '
        Me.tbBancarizado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBancarizado.BackColor = System.Drawing.Color.Yellow
        Me.tbBancarizado.Location = New System.Drawing.Point(426, 3)
        Me.tbBancarizado.Name = "tbBancarizado"
        Me.tbBancarizado.ReadOnly = True
        Me.tbBancarizado.Size = New System.Drawing.Size(17, 20)
        Me.tbBancarizado.TabIndex = 243
        Me.tbBancarizado.TabStop = False
        Me.tbBancarizado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbBancarizado.Visible = False
        '
        'pbBELTAVEL
        '
        Me.pbBELTAVEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbBELTAVEL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbBELTAVEL.Image = CType(resources.GetObject("pbBELTAVEL.Image"), System.Drawing.Image)
        Me.pbBELTAVEL.Location = New System.Drawing.Point(449, 3)
        Me.pbBELTAVEL.Name = "pbBELTAVEL"
        Me.pbBELTAVEL.Size = New System.Drawing.Size(39, 38)
        Me.pbBELTAVEL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbBELTAVEL.TabIndex = 242
        Me.pbBELTAVEL.TabStop = False
        '
        'lblFechaYHoraDePago
        '
        Me.lblFechaYHoraDePago.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFechaYHoraDePago.AutoSize = True
        Me.lblFechaYHoraDePago.Location = New System.Drawing.Point(304, 3)
        Me.lblFechaYHoraDePago.Name = "lblFechaYHoraDePago"
        Me.lblFechaYHoraDePago.Size = New System.Drawing.Size(116, 13)
        Me.lblFechaYHoraDePago.TabIndex = 240
        Me.lblFechaYHoraDePago.Text = "Fecha y Hora del Pago"
        '
        'dtpHoraDePago
        '
        Me.dtpHoraDePago.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpHoraDePago.CustomFormat = ""
        Me.dtpHoraDePago.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpHoraDePago.Location = New System.Drawing.Point(314, 40)
        Me.dtpHoraDePago.Name = "dtpHoraDePago"
        Me.dtpHoraDePago.ShowUpDown = True
        Me.dtpHoraDePago.Size = New System.Drawing.Size(98, 20)
        Me.dtpHoraDePago.TabIndex = 239
        '
        'dtpFechaDePago
        '
        Me.dtpFechaDePago.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFechaDePago.CustomFormat = "yyyy-MM-dd"
        Me.dtpFechaDePago.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaDePago.Location = New System.Drawing.Point(314, 19)
        Me.dtpFechaDePago.Name = "dtpFechaDePago"
        Me.dtpFechaDePago.Size = New System.Drawing.Size(98, 20)
        Me.dtpFechaDePago.TabIndex = 238
        '
        'gbTotalAPagar
        '
        Me.gbTotalAPagar.Controls.Add(Me.tbTotalAPagarMN)
        Me.gbTotalAPagar.Controls.Add(Me.tbMoneda)
        Me.gbTotalAPagar.Controls.Add(Me.tbTotalAPagar)
        Me.gbTotalAPagar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.gbTotalAPagar.Location = New System.Drawing.Point(4, 3)
        Me.gbTotalAPagar.Name = "gbTotalAPagar"
        Me.gbTotalAPagar.Size = New System.Drawing.Size(296, 64)
        Me.gbTotalAPagar.TabIndex = 235
        Me.gbTotalAPagar.TabStop = False
        Me.gbTotalAPagar.Text = "TOTAL A PAGAR:"
        '
        'tbTotalAPagarMN
        '
        Me.tbTotalAPagarMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagarMN.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalAPagarMN.Location = New System.Drawing.Point(4, 14)
        Me.tbTotalAPagarMN.Name = "tbTotalAPagarMN"
        Me.tbTotalAPagarMN.ReadOnly = True
        Me.tbTotalAPagarMN.Size = New System.Drawing.Size(205, 44)
        Me.tbTotalAPagarMN.TabIndex = 231
        Me.tbTotalAPagarMN.TabStop = False
        Me.tbTotalAPagarMN.Text = "0.00"
        Me.tbTotalAPagarMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMoneda
        '
        Me.tbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMoneda.ForeColor = System.Drawing.Color.Blue
        Me.tbMoneda.Location = New System.Drawing.Point(210, 14)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(80, 44)
        Me.tbMoneda.TabIndex = 5
        Me.tbMoneda.TabStop = False
        Me.tbMoneda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalAPagar
        '
        Me.tbTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagar.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalAPagar.Location = New System.Drawing.Point(4, 14)
        Me.tbTotalAPagar.Name = "tbTotalAPagar"
        Me.tbTotalAPagar.ReadOnly = True
        Me.tbTotalAPagar.Size = New System.Drawing.Size(205, 44)
        Me.tbTotalAPagar.TabIndex = 4
        Me.tbTotalAPagar.TabStop = False
        Me.tbTotalAPagar.Text = "0.00"
        Me.tbTotalAPagar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Enabled = False
        Me.btnRegistrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegistrar.Location = New System.Drawing.Point(407, 171)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(81, 72)
        Me.btnRegistrar.TabIndex = 234
        Me.btnRegistrar.Text = "&Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'gbTotalDelPago
        '
        Me.gbTotalDelPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbTotalDelPago.Controls.Add(Me.tbTotalDelPago)
        Me.gbTotalDelPago.Controls.Add(Me.tbTotalDelPagoMN)
        Me.gbTotalDelPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTotalDelPago.Location = New System.Drawing.Point(4, 171)
        Me.gbTotalDelPago.Name = "gbTotalDelPago"
        Me.gbTotalDelPago.Size = New System.Drawing.Size(227, 74)
        Me.gbTotalDelPago.TabIndex = 232
        Me.gbTotalDelPago.TabStop = False
        Me.gbTotalDelPago.Text = "TOTAL DEL PAGO"
        '
        'tbTotalDelPago
        '
        Me.tbTotalDelPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalDelPago.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalDelPago.Location = New System.Drawing.Point(7, 19)
        Me.tbTotalDelPago.Name = "tbTotalDelPago"
        Me.tbTotalDelPago.ReadOnly = True
        Me.tbTotalDelPago.Size = New System.Drawing.Size(212, 44)
        Me.tbTotalDelPago.TabIndex = 0
        Me.tbTotalDelPago.TabStop = False
        Me.tbTotalDelPago.Text = "0.00"
        Me.tbTotalDelPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotalDelPagoMN
        '
        Me.tbTotalDelPagoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalDelPagoMN.ForeColor = System.Drawing.Color.Blue
        Me.tbTotalDelPagoMN.Location = New System.Drawing.Point(7, 19)
        Me.tbTotalDelPagoMN.Name = "tbTotalDelPagoMN"
        Me.tbTotalDelPagoMN.ReadOnly = True
        Me.tbTotalDelPagoMN.Size = New System.Drawing.Size(212, 44)
        Me.tbTotalDelPagoMN.TabIndex = 1
        Me.tbTotalDelPagoMN.TabStop = False
        Me.tbTotalDelPagoMN.Text = "0.00"
        Me.tbTotalDelPagoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ucCapturaDePagosPOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tcFormasDePago)
        Me.Controls.Add(Me.tbBancarizado)
        Me.Controls.Add(Me.pbBELTAVEL)
        Me.Controls.Add(Me.lblFechaYHoraDePago)
        Me.Controls.Add(Me.dtpHoraDePago)
        Me.Controls.Add(Me.dtpFechaDePago)
        Me.Controls.Add(Me.gbTotalAPagar)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.gbTotalDelPago)
        Me.Name = "ucCapturaDePagosPOS"
        Me.Size = New System.Drawing.Size(492, 247)
        Me.tcFormasDePago.ResumeLayout(False)
        Me.tpMonedaNacional.ResumeLayout(False)
        Me.gbImporte.ResumeLayout(False)
        Me.gbImporte.PerformLayout()
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTotalAPagar.ResumeLayout(False)
        Me.gbTotalAPagar.PerformLayout()
        Me.gbTotalDelPago.ResumeLayout(False)
        Me.gbTotalDelPago.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tcFormasDePago As System.Windows.Forms.TabControl
    Friend WithEvents tpMonedaNacional As System.Windows.Forms.TabPage
    Friend WithEvents gbImporte As System.Windows.Forms.GroupBox
    Friend WithEvents tbImporteMN As System.Windows.Forms.TextBox
    Friend WithEvents tbBancarizado As System.Windows.Forms.TextBox
    Friend WithEvents pbBELTAVEL As System.Windows.Forms.PictureBox
    Friend WithEvents lblFechaYHoraDePago As System.Windows.Forms.Label
    Friend WithEvents dtpHoraDePago As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaDePago As System.Windows.Forms.DateTimePicker
    Friend WithEvents gbTotalAPagar As System.Windows.Forms.GroupBox
    Friend WithEvents tbTotalAPagarMN As System.Windows.Forms.TextBox
    Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
    Friend WithEvents tbTotalAPagar As System.Windows.Forms.TextBox
    Friend WithEvents btnRegistrar As System.Windows.Forms.Button
    Friend WithEvents gbTotalDelPago As System.Windows.Forms.GroupBox
    Friend WithEvents tbTotalDelPago As System.Windows.Forms.TextBox
    Friend WithEvents tbTotalDelPagoMN As System.Windows.Forms.TextBox

End Class
