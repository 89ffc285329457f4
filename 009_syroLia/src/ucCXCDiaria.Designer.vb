<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucCXCDiaria
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCXCDiaria))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSXCF = New System.Windows.Forms.TextBox()
        Me.txtSXCH = New System.Windows.Forms.TextBox()
        Me.txtSXCR = New System.Windows.Forms.TextBox()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpFechaActual = New System.Windows.Forms.DateTimePicker()
        Me.dgvMatrizCXC = New System.Windows.Forms.DataGridView()
        Me.rbtnTodo = New System.Windows.Forms.RadioButton()
        Me.rbtnMonedaExtranjera = New System.Windows.Forms.RadioButton()
        Me.rbtnMonedaNacional = New System.Windows.Forms.RadioButton()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpFechaDeOperacion = New System.Windows.Forms.DateTimePicker()
        Me.btnConfiguracion = New System.Windows.Forms.Button()
        Me.cmbCaja = New System.Windows.Forms.ComboBox()
        Me.lblCaja = New System.Windows.Forms.Label()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.btnBuscarCliente = New System.Windows.Forms.Button()
        Me.chbCongelarColumnas = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.dgvMatrizCXC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBuscar.Location = New System.Drawing.Point(590, 6)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(51, 43)
        Me.btnBuscar.TabIndex = 9
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(420, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Saldo por cobrar a futuro"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(257, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Saldo por cobrar hoy"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(96, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Saldo por cobrar retrasado"
        '
        'txtSXCF
        '
        Me.txtSXCF.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.txtSXCF.Location = New System.Drawing.Point(423, 69)
        Me.txtSXCF.Name = "txtSXCF"
        Me.txtSXCF.Size = New System.Drawing.Size(129, 20)
        Me.txtSXCF.TabIndex = 16
        '
        'txtSXCH
        '
        Me.txtSXCH.Location = New System.Drawing.Point(260, 69)
        Me.txtSXCH.Name = "txtSXCH"
        Me.txtSXCH.Size = New System.Drawing.Size(129, 20)
        Me.txtSXCH.TabIndex = 14
        '
        'txtSXCR
        '
        Me.txtSXCR.BackColor = System.Drawing.SystemColors.Info
        Me.txtSXCR.Location = New System.Drawing.Point(99, 69)
        Me.txtSXCR.Name = "txtSXCR"
        Me.txtSXCR.Size = New System.Drawing.Size(129, 20)
        Me.txtSXCR.TabIndex = 12
        '
        'tbNombre
        '
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(157, 29)
        Me.tbNombre.MaxLength = 150
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(429, 20)
        Me.tbNombre.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fecha Actual"
        '
        'dtpFechaActual
        '
        Me.dtpFechaActual.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaActual.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaActual.Location = New System.Drawing.Point(98, 5)
        Me.dtpFechaActual.Name = "dtpFechaActual"
        Me.dtpFechaActual.Size = New System.Drawing.Size(96, 20)
        Me.dtpFechaActual.TabIndex = 1
        '
        'dgvMatrizCXC
        '
        Me.dgvMatrizCXC.AllowUserToAddRows = False
        Me.dgvMatrizCXC.AllowUserToDeleteRows = False
        Me.dgvMatrizCXC.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvMatrizCXC.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMatrizCXC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMatrizCXC.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMatrizCXC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMatrizCXC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMatrizCXC.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMatrizCXC.Location = New System.Drawing.Point(3, 95)
        Me.dgvMatrizCXC.Name = "dgvMatrizCXC"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMatrizCXC.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMatrizCXC.Size = New System.Drawing.Size(896, 416)
        Me.dgvMatrizCXC.TabIndex = 17
        '
        'rbtnTodo
        '
        Me.rbtnTodo.AutoSize = True
        Me.rbtnTodo.Location = New System.Drawing.Point(302, 9)
        Me.rbtnTodo.Name = "rbtnTodo"
        Me.rbtnTodo.Size = New System.Drawing.Size(50, 17)
        Me.rbtnTodo.TabIndex = 3
        Me.rbtnTodo.TabStop = True
        Me.rbtnTodo.Text = "Todo"
        Me.rbtnTodo.UseVisualStyleBackColor = True
        '
        'rbtnMonedaExtranjera
        '
        Me.rbtnMonedaExtranjera.AutoSize = True
        Me.rbtnMonedaExtranjera.Location = New System.Drawing.Point(358, 9)
        Me.rbtnMonedaExtranjera.Name = "rbtnMonedaExtranjera"
        Me.rbtnMonedaExtranjera.Size = New System.Drawing.Size(113, 17)
        Me.rbtnMonedaExtranjera.TabIndex = 4
        Me.rbtnMonedaExtranjera.TabStop = True
        Me.rbtnMonedaExtranjera.Text = "Moneda extranjera"
        Me.rbtnMonedaExtranjera.UseVisualStyleBackColor = True
        '
        'rbtnMonedaNacional
        '
        Me.rbtnMonedaNacional.AutoSize = True
        Me.rbtnMonedaNacional.Location = New System.Drawing.Point(477, 9)
        Me.rbtnMonedaNacional.Name = "rbtnMonedaNacional"
        Me.rbtnMonedaNacional.Size = New System.Drawing.Size(107, 17)
        Me.rbtnMonedaNacional.TabIndex = 5
        Me.rbtnMonedaNacional.TabStop = True
        Me.rbtnMonedaNacional.Text = "Moneda nacional"
        Me.rbtnMonedaNacional.UseVisualStyleBackColor = True
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.Location = New System.Drawing.Point(266, 9)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(26, 13)
        Me.lblVer.TabIndex = 2
        Me.lblVer.Text = "Ver:"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.dtpFechaDeOperacion)
        Me.Panel1.Controls.Add(Me.btnConfiguracion)
        Me.Panel1.Controls.Add(Me.cmbCaja)
        Me.Panel1.Controls.Add(Me.lblCaja)
        Me.Panel1.Location = New System.Drawing.Point(682, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(217, 85)
        Me.Panel1.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Fecha de operación"
        '
        'dtpFechaDeOperacion
        '
        Me.dtpFechaDeOperacion.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaDeOperacion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaDeOperacion.Location = New System.Drawing.Point(109, 27)
        Me.dtpFechaDeOperacion.Name = "dtpFechaDeOperacion"
        Me.dtpFechaDeOperacion.Size = New System.Drawing.Size(103, 20)
        Me.dtpFechaDeOperacion.TabIndex = 3
        '
        'btnConfiguracion
        '
        Me.btnConfiguracion.Location = New System.Drawing.Point(3, 48)
        Me.btnConfiguracion.Name = "btnConfiguracion"
        Me.btnConfiguracion.Size = New System.Drawing.Size(209, 34)
        Me.btnConfiguracion.TabIndex = 4
        Me.btnConfiguracion.Text = "Configuración"
        Me.btnConfiguracion.UseVisualStyleBackColor = True
        '
        'cmbCaja
        '
        Me.cmbCaja.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCaja.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCaja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaja.FormattingEnabled = True
        Me.cmbCaja.Location = New System.Drawing.Point(109, 3)
        Me.cmbCaja.Name = "cmbCaja"
        Me.cmbCaja.Size = New System.Drawing.Size(103, 21)
        Me.cmbCaja.TabIndex = 1
        '
        'lblCaja
        '
        Me.lblCaja.AutoSize = True
        Me.lblCaja.Location = New System.Drawing.Point(3, 8)
        Me.lblCaja.Name = "lblCaja"
        Me.lblCaja.Size = New System.Drawing.Size(69, 13)
        Me.lblCaja.TabIndex = 0
        Me.lblCaja.Text = "Caja a utilizar"
        '
        'tbCliente
        '
        Me.tbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCliente.Location = New System.Drawing.Point(101, 28)
        Me.tbCliente.MaxLength = 7
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(50, 21)
        Me.tbCliente.TabIndex = 7
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarCliente.Location = New System.Drawing.Point(6, 27)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(88, 23)
        Me.btnBuscarCliente.TabIndex = 6
        Me.btnBuscarCliente.Text = "Cliente"
        Me.btnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarCliente.UseVisualStyleBackColor = False
        '
        'chbCongelarColumnas
        '
        Me.chbCongelarColumnas.AutoSize = True
        Me.chbCongelarColumnas.Checked = True
        Me.chbCongelarColumnas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbCongelarColumnas.Location = New System.Drawing.Point(681, 68)
        Me.chbCongelarColumnas.Name = "chbCongelarColumnas"
        Me.chbCongelarColumnas.Size = New System.Drawing.Size(35, 17)
        Me.chbCongelarColumnas.TabIndex = 20
        Me.chbCongelarColumnas.Text = "Si"
        Me.chbCongelarColumnas.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(578, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Congelar columnas"
        '
        'ucCXCDiaria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chbCongelarColumnas)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.btnBuscarCliente)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.rbtnMonedaNacional)
        Me.Controls.Add(Me.rbtnMonedaExtranjera)
        Me.Controls.Add(Me.rbtnTodo)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSXCF)
        Me.Controls.Add(Me.txtSXCH)
        Me.Controls.Add(Me.txtSXCR)
        Me.Controls.Add(Me.tbNombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpFechaActual)
        Me.Controls.Add(Me.dgvMatrizCXC)
        Me.Name = "ucCXCDiaria"
        Me.Size = New System.Drawing.Size(902, 514)
        CType(Me.dgvMatrizCXC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnBuscar As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtSXCF As TextBox
    Friend WithEvents txtSXCH As TextBox
    Friend WithEvents txtSXCR As TextBox
    Friend WithEvents tbNombre As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dtpFechaActual As DateTimePicker
    Friend WithEvents dgvMatrizCXC As DataGridView
    Friend WithEvents rbtnTodo As RadioButton
    Friend WithEvents rbtnMonedaExtranjera As RadioButton
    Friend WithEvents rbtnMonedaNacional As RadioButton
    Friend WithEvents lblVer As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblCaja As Label
    Friend WithEvents cmbCaja As ComboBox
    Friend WithEvents btnConfiguracion As Button
    Friend WithEvents dtpFechaDeOperacion As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents tbCliente As TextBox
    Friend WithEvents btnBuscarCliente As Button
    Friend WithEvents chbCongelarColumnas As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
