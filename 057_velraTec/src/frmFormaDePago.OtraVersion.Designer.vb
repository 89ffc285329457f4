<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormaDePago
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormaDePago))
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbTotalAPagar = New System.Windows.Forms.TextBox()
        Me.cmbMetodoDePago = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbFormaDePago = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbAnticipo = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.dgvNPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaProgramada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteProgramado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFormaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNOperacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImportePagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvObservaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpAPartirDe = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbPeriodoDeTiempo = New System.Windows.Forms.ComboBox()
        Me.nudAbonos = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbCreditoPor = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAbonos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(12, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Total a pagar"
        '
        'tbTotalAPagar
        '
        Me.tbTotalAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalAPagar.Location = New System.Drawing.Point(3, 21)
        Me.tbTotalAPagar.Name = "tbTotalAPagar"
        Me.tbTotalAPagar.ReadOnly = True
        Me.tbTotalAPagar.Size = New System.Drawing.Size(103, 23)
        Me.tbTotalAPagar.TabIndex = 1
        Me.tbTotalAPagar.TabStop = False
        '
        'cmbMetodoDePago
        '
        Me.cmbMetodoDePago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMetodoDePago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMetodoDePago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMetodoDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMetodoDePago.FormattingEnabled = True
        Me.cmbMetodoDePago.Location = New System.Drawing.Point(181, 4)
        Me.cmbMetodoDePago.Name = "cmbMetodoDePago"
        Me.cmbMetodoDePago.Size = New System.Drawing.Size(395, 23)
        Me.cmbMetodoDePago.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(127, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "M. de P."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(127, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "F. de P."
        '
        'cmbFormaDePago
        '
        Me.cmbFormaDePago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFormaDePago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFormaDePago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormaDePago.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFormaDePago.FormattingEnabled = True
        Me.cmbFormaDePago.Location = New System.Drawing.Point(181, 28)
        Me.cmbFormaDePago.Name = "cmbFormaDePago"
        Me.cmbFormaDePago.Size = New System.Drawing.Size(395, 23)
        Me.cmbFormaDePago.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(624, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Anticipo"
        '
        'tbAnticipo
        '
        Me.tbAnticipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAnticipo.Location = New System.Drawing.Point(599, 21)
        Me.tbAnticipo.Name = "tbAnticipo"
        Me.tbAnticipo.ReadOnly = True
        Me.tbAnticipo.Size = New System.Drawing.Size(103, 23)
        Me.tbAnticipo.TabIndex = 7
        Me.tbAnticipo.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvPagos)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.dtpAPartirDe)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbPeriodoDeTiempo)
        Me.GroupBox1.Controls.Add(Me.nudAbonos)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tbCreditoPor)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(699, 298)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'dgvPagos
        '
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToOrderColumns = True
        Me.dgvPagos.AllowUserToResizeRows = False
        Me.dgvPagos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvPagos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvNPago, Me.dgvFechaProgramada, Me.dgvImporteProgramado, Me.dgvFormaDePago, Me.dgvBanco, Me.dgvNOperacion, Me.dgvFechaPago, Me.dgvImportePagado, Me.dgvObservaciones})
        Me.dgvPagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPagos.Location = New System.Drawing.Point(6, 59)
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.Size = New System.Drawing.Size(687, 233)
        Me.dgvPagos.TabIndex = 8
        '
        'dgvNPago
        '
        Me.dgvNPago.HeaderText = "Núm. Pago"
        Me.dgvNPago.Name = "dgvNPago"
        Me.dgvNPago.ReadOnly = True
        Me.dgvNPago.Width = 79
        '
        'dgvFechaProgramada
        '
        Me.dgvFechaProgramada.HeaderText = "Fecha programada"
        Me.dgvFechaProgramada.Name = "dgvFechaProgramada"
        Me.dgvFechaProgramada.ReadOnly = True
        Me.dgvFechaProgramada.Width = 111
        '
        'dgvImporteProgramado
        '
        Me.dgvImporteProgramado.HeaderText = "Importe programado"
        Me.dgvImporteProgramado.Name = "dgvImporteProgramado"
        Me.dgvImporteProgramado.ReadOnly = True
        Me.dgvImporteProgramado.Width = 115
        '
        'dgvFormaDePago
        '
        Me.dgvFormaDePago.HeaderText = "Forma de pago"
        Me.dgvFormaDePago.Name = "dgvFormaDePago"
        Me.dgvFormaDePago.ReadOnly = True
        Me.dgvFormaDePago.Width = 73
        '
        'dgvBanco
        '
        Me.dgvBanco.HeaderText = "Banco"
        Me.dgvBanco.Name = "dgvBanco"
        Me.dgvBanco.ReadOnly = True
        Me.dgvBanco.Width = 63
        '
        'dgvNOperacion
        '
        Me.dgvNOperacion.HeaderText = "Número de operacion"
        Me.dgvNOperacion.Name = "dgvNOperacion"
        Me.dgvNOperacion.ReadOnly = True
        Me.dgvNOperacion.Width = 123
        '
        'dgvFechaPago
        '
        Me.dgvFechaPago.HeaderText = "Fecha de pago"
        Me.dgvFechaPago.Name = "dgvFechaPago"
        Me.dgvFechaPago.ReadOnly = True
        Me.dgvFechaPago.Width = 74
        '
        'dgvImportePagado
        '
        Me.dgvImportePagado.HeaderText = "Importe pagado"
        Me.dgvImportePagado.Name = "dgvImportePagado"
        Me.dgvImportePagado.ReadOnly = True
        Me.dgvImportePagado.Width = 97
        '
        'dgvObservaciones
        '
        Me.dgvObservaciones.HeaderText = "Observaciones"
        Me.dgvObservaciones.Name = "dgvObservaciones"
        Me.dgvObservaciones.ReadOnly = True
        Me.dgvObservaciones.Width = 103
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(472, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "A partir de:"
        '
        'dtpAPartirDe
        '
        Me.dtpAPartirDe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAPartirDe.Location = New System.Drawing.Point(469, 31)
        Me.dtpAPartirDe.Name = "dtpAPartirDe"
        Me.dtpAPartirDe.Size = New System.Drawing.Size(102, 20)
        Me.dtpAPartirDe.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(295, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "A pagar cada:"
        '
        'cmbPeriodoDeTiempo
        '
        Me.cmbPeriodoDeTiempo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPeriodoDeTiempo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPeriodoDeTiempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodoDeTiempo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodoDeTiempo.FormattingEnabled = True
        Me.cmbPeriodoDeTiempo.Location = New System.Drawing.Point(258, 30)
        Me.cmbPeriodoDeTiempo.Name = "cmbPeriodoDeTiempo"
        Me.cmbPeriodoDeTiempo.Size = New System.Drawing.Size(205, 23)
        Me.cmbPeriodoDeTiempo.TabIndex = 5
        '
        'nudAbonos
        '
        Me.nudAbonos.Location = New System.Drawing.Point(203, 31)
        Me.nudAbonos.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAbonos.Name = "nudAbonos"
        Me.nudAbonos.ReadOnly = True
        Me.nudAbonos.Size = New System.Drawing.Size(49, 20)
        Me.nudAbonos.TabIndex = 3
        Me.nudAbonos.TabStop = False
        Me.nudAbonos.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(208, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "F. de P."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Crédito por:"
        '
        'tbCreditoPor
        '
        Me.tbCreditoPor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCreditoPor.Location = New System.Drawing.Point(84, 30)
        Me.tbCreditoPor.Name = "tbCreditoPor"
        Me.tbCreditoPor.ReadOnly = True
        Me.tbCreditoPor.Size = New System.Drawing.Size(103, 23)
        Me.tbCreditoPor.TabIndex = 1
        Me.tbCreditoPor.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(639, 357)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(63, 63)
        Me.btnAceptar.TabIndex = 10
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(605, 379)
        Me.tbSalir.MaxLength = 7
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(19, 20)
        Me.tbSalir.TabIndex = 9
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'frmFormaDePago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 422)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbAnticipo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbFormaDePago)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbMetodoDePago)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.tbTotalAPagar)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormaDePago"
        Me.Text = "Forma de Pago"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAbonos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbTotalAPagar As System.Windows.Forms.TextBox
    Friend WithEvents cmbMetodoDePago As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFormaDePago As System.Windows.Forms.ComboBox
End Class
