<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEstadoDeCuenta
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEstadoDeCuenta))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.pbAvance = New System.Windows.Forms.ProgressBar()
        Me.dgvDetalle = New System.Windows.Forms.DataGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbGastosC = New System.Windows.Forms.TextBox()
        Me.lblGastosCobranza = New System.Windows.Forms.Label()
        Me.tbInteres = New System.Windows.Forms.TextBox()
        Me.lblInteres = New System.Windows.Forms.Label()
        Me.tbSaldo = New System.Windows.Forms.TextBox()
        Me.lblSaldo = New System.Windows.Forms.Label()
        Me.pnlSaldoAnterior = New System.Windows.Forms.Panel()
        Me.tbAdeudoTotal = New System.Windows.Forms.TextBox()
        Me.lblAdeudoTotal = New System.Windows.Forms.Label()
        Me.lblInteresMoratorio = New System.Windows.Forms.Label()
        Me.tbInteresM = New System.Windows.Forms.TextBox()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.tbClienteNombre = New System.Windows.Forms.TextBox()
        Me.tbLimiteDeCredito = New System.Windows.Forms.TextBox()
        Me.lblLimiteDeCredito = New System.Windows.Forms.Label()
        Me.tbDisponible = New System.Windows.Forms.TextBox()
        Me.lblDisponible = New System.Windows.Forms.Label()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCargo = New System.Windows.Forms.Label()
        Me.tbCargo = New System.Windows.Forms.TextBox()
        Me.lblPago = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lblSeleccionado = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.lblAbono = New System.Windows.Forms.Label()
        Me.tbAbono = New System.Windows.Forms.TextBox()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.lblSBInteresM = New System.Windows.Forms.Label()
        Me.tbSBInteresM = New System.Windows.Forms.TextBox()
        Me.tbSBGastosC = New System.Windows.Forms.TextBox()
        Me.lblSBGastosC = New System.Windows.Forms.Label()
        Me.lblSBInteres = New System.Windows.Forms.Label()
        Me.tbSBInteres = New System.Windows.Forms.TextBox()
        Me.tbSPago = New System.Windows.Forms.TextBox()
        Me.lblSPago = New System.Windows.Forms.Label()
        Me.tbSAbono = New System.Windows.Forms.TextBox()
        Me.lblSAbono = New System.Windows.Forms.Label()
        Me.tbSTotal = New System.Windows.Forms.TextBox()
        Me.lblSTotal = New System.Windows.Forms.Label()
        Me.lblSInteresM = New System.Windows.Forms.Label()
        Me.tbSInteresM = New System.Windows.Forms.TextBox()
        Me.tbSCredito = New System.Windows.Forms.TextBox()
        Me.tbSGastosC = New System.Windows.Forms.TextBox()
        Me.lblSCredito = New System.Windows.Forms.Label()
        Me.lblSGastosC = New System.Windows.Forms.Label()
        Me.lblSInteres = New System.Windows.Forms.Label()
        Me.tbSInteres = New System.Windows.Forms.TextBox()
        Me.dgvLetra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdAbonoE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOperacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAbonos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvInteres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvInteresM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvGastosC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionIM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionGC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvColorO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvArticulos = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSaldoAnterior.SuspendLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.BackgroundImage = CType(resources.GetObject("btnImprimir.BackgroundImage"), System.Drawing.Image)
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImprimir.Location = New System.Drawing.Point(867, 343)
        Me.btnImprimir.Margin = New System.Windows.Forms.Padding(2)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(79, 71)
        Me.btnImprimir.TabIndex = 13
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'pbAvance
        '
        Me.pbAvance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbAvance.Location = New System.Drawing.Point(4, 82)
        Me.pbAvance.Margin = New System.Windows.Forms.Padding(2)
        Me.pbAvance.Name = "pbAvance"
        Me.pbAvance.Size = New System.Drawing.Size(942, 8)
        Me.pbAvance.TabIndex = 8
        '
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToAddRows = False
        Me.dgvDetalle.AllowUserToDeleteRows = False
        Me.dgvDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvLetra, Me.dgvIdVentaE, Me.dgvIdAbonoE, Me.dgvFecha, Me.dgvHora, Me.dgvAlmacen, Me.dgvCaja, Me.dgvOperacion, Me.dgvAbonos, Me.dgvCargo, Me.dgvAbono, Me.dgvPago, Me.dgvInteres, Me.dgvInteresM, Me.dgvGastosC, Me.dgvBonificacionI, Me.dgvBonificacionIM, Me.dgvBonificacionGC, Me.dgvSaldo, Me.dgvUsuario, Me.dgvColorO, Me.dgvArticulos})
        Me.dgvDetalle.Location = New System.Drawing.Point(4, 93)
        Me.dgvDetalle.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvDetalle.Name = "dgvDetalle"
        Me.dgvDetalle.ReadOnly = True
        Me.dgvDetalle.RowTemplate.Height = 24
        Me.dgvDetalle.Size = New System.Drawing.Size(942, 246)
        Me.dgvDetalle.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(90, 6)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Totales"
        '
        'tbGastosC
        '
        Me.tbGastosC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbGastosC.BackColor = System.Drawing.SystemColors.Window
        Me.tbGastosC.Location = New System.Drawing.Point(657, 2)
        Me.tbGastosC.Margin = New System.Windows.Forms.Padding(2)
        Me.tbGastosC.Name = "tbGastosC"
        Me.tbGastosC.ReadOnly = True
        Me.tbGastosC.Size = New System.Drawing.Size(76, 20)
        Me.tbGastosC.TabIndex = 5
        Me.tbGastosC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGastosCobranza
        '
        Me.lblGastosCobranza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGastosCobranza.AutoSize = True
        Me.lblGastosCobranza.Location = New System.Drawing.Point(566, 6)
        Me.lblGastosCobranza.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGastosCobranza.Name = "lblGastosCobranza"
        Me.lblGastosCobranza.Size = New System.Drawing.Size(88, 13)
        Me.lblGastosCobranza.TabIndex = 4
        Me.lblGastosCobranza.Text = "Gastos Cobranza"
        '
        'tbInteres
        '
        Me.tbInteres.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbInteres.BackColor = System.Drawing.SystemColors.Window
        Me.tbInteres.ForeColor = System.Drawing.Color.Blue
        Me.tbInteres.Location = New System.Drawing.Point(319, 2)
        Me.tbInteres.Margin = New System.Windows.Forms.Padding(2)
        Me.tbInteres.Name = "tbInteres"
        Me.tbInteres.ReadOnly = True
        Me.tbInteres.Size = New System.Drawing.Size(76, 20)
        Me.tbInteres.TabIndex = 3
        Me.tbInteres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInteres
        '
        Me.lblInteres.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInteres.AutoSize = True
        Me.lblInteres.Location = New System.Drawing.Point(277, 6)
        Me.lblInteres.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInteres.Name = "lblInteres"
        Me.lblInteres.Size = New System.Drawing.Size(39, 13)
        Me.lblInteres.TabIndex = 2
        Me.lblInteres.Text = "Interes"
        '
        'tbSaldo
        '
        Me.tbSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSaldo.BackColor = System.Drawing.SystemColors.Window
        Me.tbSaldo.ForeColor = System.Drawing.Color.Red
        Me.tbSaldo.Location = New System.Drawing.Point(198, 2)
        Me.tbSaldo.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSaldo.Name = "tbSaldo"
        Me.tbSaldo.ReadOnly = True
        Me.tbSaldo.Size = New System.Drawing.Size(76, 20)
        Me.tbSaldo.TabIndex = 1
        Me.tbSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaldo
        '
        Me.lblSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldo.AutoSize = True
        Me.lblSaldo.Location = New System.Drawing.Point(161, 6)
        Me.lblSaldo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(34, 13)
        Me.lblSaldo.TabIndex = 0
        Me.lblSaldo.Text = "Saldo"
        '
        'pnlSaldoAnterior
        '
        Me.pnlSaldoAnterior.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSaldoAnterior.BackColor = System.Drawing.Color.LightYellow
        Me.pnlSaldoAnterior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaldoAnterior.Controls.Add(Me.tbAdeudoTotal)
        Me.pnlSaldoAnterior.Controls.Add(Me.lblAdeudoTotal)
        Me.pnlSaldoAnterior.Controls.Add(Me.lblInteresMoratorio)
        Me.pnlSaldoAnterior.Controls.Add(Me.tbInteresM)
        Me.pnlSaldoAnterior.Controls.Add(Me.Label13)
        Me.pnlSaldoAnterior.Controls.Add(Me.tbSaldo)
        Me.pnlSaldoAnterior.Controls.Add(Me.tbGastosC)
        Me.pnlSaldoAnterior.Controls.Add(Me.lblSaldo)
        Me.pnlSaldoAnterior.Controls.Add(Me.lblGastosCobranza)
        Me.pnlSaldoAnterior.Controls.Add(Me.lblInteres)
        Me.pnlSaldoAnterior.Controls.Add(Me.tbInteres)
        Me.pnlSaldoAnterior.Location = New System.Drawing.Point(3, 53)
        Me.pnlSaldoAnterior.Name = "pnlSaldoAnterior"
        Me.pnlSaldoAnterior.Size = New System.Drawing.Size(946, 26)
        Me.pnlSaldoAnterior.TabIndex = 14
        '
        'tbAdeudoTotal
        '
        Me.tbAdeudoTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAdeudoTotal.BackColor = System.Drawing.SystemColors.Window
        Me.tbAdeudoTotal.Location = New System.Drawing.Point(838, 2)
        Me.tbAdeudoTotal.Margin = New System.Windows.Forms.Padding(2)
        Me.tbAdeudoTotal.Name = "tbAdeudoTotal"
        Me.tbAdeudoTotal.ReadOnly = True
        Me.tbAdeudoTotal.Size = New System.Drawing.Size(76, 20)
        Me.tbAdeudoTotal.TabIndex = 10
        Me.tbAdeudoTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAdeudoTotal
        '
        Me.lblAdeudoTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdeudoTotal.AutoSize = True
        Me.lblAdeudoTotal.Location = New System.Drawing.Point(767, 6)
        Me.lblAdeudoTotal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAdeudoTotal.Name = "lblAdeudoTotal"
        Me.lblAdeudoTotal.Size = New System.Drawing.Size(68, 13)
        Me.lblAdeudoTotal.TabIndex = 9
        Me.lblAdeudoTotal.Text = "AdeudoTotal"
        '
        'lblInteresMoratorio
        '
        Me.lblInteresMoratorio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInteresMoratorio.AutoSize = True
        Me.lblInteresMoratorio.Location = New System.Drawing.Point(398, 6)
        Me.lblInteresMoratorio.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInteresMoratorio.Name = "lblInteresMoratorio"
        Me.lblInteresMoratorio.Size = New System.Drawing.Size(86, 13)
        Me.lblInteresMoratorio.TabIndex = 7
        Me.lblInteresMoratorio.Text = "Interes Moratorio"
        '
        'tbInteresM
        '
        Me.tbInteresM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbInteresM.BackColor = System.Drawing.SystemColors.Window
        Me.tbInteresM.ForeColor = System.Drawing.Color.Blue
        Me.tbInteresM.Location = New System.Drawing.Point(487, 2)
        Me.tbInteresM.Margin = New System.Windows.Forms.Padding(2)
        Me.tbInteresM.Name = "tbInteresM"
        Me.tbInteresM.ReadOnly = True
        Me.tbInteresM.Size = New System.Drawing.Size(76, 20)
        Me.tbInteresM.TabIndex = 8
        Me.tbInteresM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbCliente
        '
        Me.tbCliente.Location = New System.Drawing.Point(90, 7)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(63, 20)
        Me.tbCliente.TabIndex = 49
        '
        'btnCliente
        '
        Me.btnCliente.BackColor = System.Drawing.Color.Orange
        Me.btnCliente.Location = New System.Drawing.Point(4, 3)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(80, 26)
        Me.btnCliente.TabIndex = 50
        Me.btnCliente.Text = "Cliente"
        Me.btnCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCliente.UseVisualStyleBackColor = False
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbClienteNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClienteNombre.Location = New System.Drawing.Point(159, 3)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.ReadOnly = True
        Me.tbClienteNombre.Size = New System.Drawing.Size(528, 26)
        Me.tbClienteNombre.TabIndex = 51
        Me.tbClienteNombre.TabStop = False
        '
        'tbLimiteDeCredito
        '
        Me.tbLimiteDeCredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbLimiteDeCredito.BackColor = System.Drawing.SystemColors.Window
        Me.tbLimiteDeCredito.ForeColor = System.Drawing.Color.Red
        Me.tbLimiteDeCredito.Location = New System.Drawing.Point(841, 3)
        Me.tbLimiteDeCredito.Margin = New System.Windows.Forms.Padding(2)
        Me.tbLimiteDeCredito.Name = "tbLimiteDeCredito"
        Me.tbLimiteDeCredito.ReadOnly = True
        Me.tbLimiteDeCredito.Size = New System.Drawing.Size(76, 20)
        Me.tbLimiteDeCredito.TabIndex = 53
        Me.tbLimiteDeCredito.TabStop = False
        Me.tbLimiteDeCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLimiteDeCredito
        '
        Me.lblLimiteDeCredito.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLimiteDeCredito.AutoSize = True
        Me.lblLimiteDeCredito.Location = New System.Drawing.Point(750, 7)
        Me.lblLimiteDeCredito.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLimiteDeCredito.Name = "lblLimiteDeCredito"
        Me.lblLimiteDeCredito.Size = New System.Drawing.Size(87, 13)
        Me.lblLimiteDeCredito.TabIndex = 52
        Me.lblLimiteDeCredito.Text = "Límite de Crédito"
        '
        'tbDisponible
        '
        Me.tbDisponible.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDisponible.BackColor = System.Drawing.SystemColors.Window
        Me.tbDisponible.ForeColor = System.Drawing.Color.Red
        Me.tbDisponible.Location = New System.Drawing.Point(841, 27)
        Me.tbDisponible.Margin = New System.Windows.Forms.Padding(2)
        Me.tbDisponible.Name = "tbDisponible"
        Me.tbDisponible.ReadOnly = True
        Me.tbDisponible.Size = New System.Drawing.Size(76, 20)
        Me.tbDisponible.TabIndex = 55
        Me.tbDisponible.TabStop = False
        Me.tbDisponible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDisponible
        '
        Me.lblDisponible.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDisponible.AutoSize = True
        Me.lblDisponible.Location = New System.Drawing.Point(750, 31)
        Me.lblDisponible.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDisponible.Name = "lblDisponible"
        Me.lblDisponible.Size = New System.Drawing.Size(56, 13)
        Me.lblDisponible.TabIndex = 54
        Me.lblDisponible.Text = "Disponible"
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(921, 2)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 87
        Me.pbVideoTutorial.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightYellow
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblCargo)
        Me.Panel1.Controls.Add(Me.tbCargo)
        Me.Panel1.Controls.Add(Me.lblPago)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.lblSeleccionado)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.lblAbono)
        Me.Panel1.Controls.Add(Me.tbAbono)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 418)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(949, 26)
        Me.Panel1.TabIndex = 94
        '
        'lblCargo
        '
        Me.lblCargo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCargo.AutoSize = True
        Me.lblCargo.Location = New System.Drawing.Point(17, 5)
        Me.lblCargo.Name = "lblCargo"
        Me.lblCargo.Size = New System.Drawing.Size(35, 13)
        Me.lblCargo.TabIndex = 100
        Me.lblCargo.Text = "Cargo"
        '
        'tbCargo
        '
        Me.tbCargo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbCargo.BackColor = System.Drawing.Color.Orange
        Me.tbCargo.Enabled = False
        Me.tbCargo.Location = New System.Drawing.Point(53, 2)
        Me.tbCargo.Name = "tbCargo"
        Me.tbCargo.ReadOnly = True
        Me.tbCargo.Size = New System.Drawing.Size(20, 20)
        Me.tbCargo.TabIndex = 101
        Me.tbCargo.TabStop = False
        '
        'lblPago
        '
        Me.lblPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPago.AutoSize = True
        Me.lblPago.Location = New System.Drawing.Point(143, 5)
        Me.lblPago.Name = "lblPago"
        Me.lblPago.Size = New System.Drawing.Size(32, 13)
        Me.lblPago.TabIndex = 98
        Me.lblPago.Text = "Pago"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.Color.LightGreen
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(178, 2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(20, 20)
        Me.TextBox2.TabIndex = 99
        Me.TextBox2.TabStop = False
        '
        'lblSeleccionado
        '
        Me.lblSeleccionado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSeleccionado.AutoSize = True
        Me.lblSeleccionado.Location = New System.Drawing.Point(211, 5)
        Me.lblSeleccionado.Name = "lblSeleccionado"
        Me.lblSeleccionado.Size = New System.Drawing.Size(72, 13)
        Me.lblSeleccionado.TabIndex = 96
        Me.lblSeleccionado.Text = "Seleccionado"
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.BackColor = System.Drawing.Color.Yellow
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(287, 2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(20, 20)
        Me.TextBox3.TabIndex = 97
        Me.TextBox3.TabStop = False
        '
        'lblAbono
        '
        Me.lblAbono.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAbono.AutoSize = True
        Me.lblAbono.Location = New System.Drawing.Point(77, 5)
        Me.lblAbono.Name = "lblAbono"
        Me.lblAbono.Size = New System.Drawing.Size(38, 13)
        Me.lblAbono.TabIndex = 94
        Me.lblAbono.Text = "Abono"
        '
        'tbAbono
        '
        Me.tbAbono.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbAbono.BackColor = System.Drawing.Color.White
        Me.tbAbono.Enabled = False
        Me.tbAbono.Location = New System.Drawing.Point(116, 2)
        Me.tbAbono.Name = "tbAbono"
        Me.tbAbono.ReadOnly = True
        Me.tbAbono.Size = New System.Drawing.Size(20, 20)
        Me.tbAbono.TabIndex = 95
        Me.tbAbono.TabStop = False
        '
        'btnProcesar
        '
        Me.btnProcesar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcesar.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(693, 2)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(55, 49)
        Me.btnProcesar.TabIndex = 95
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.LightYellow
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnReset)
        Me.Panel2.Controls.Add(Me.lblSBInteresM)
        Me.Panel2.Controls.Add(Me.tbSBInteresM)
        Me.Panel2.Controls.Add(Me.tbSBGastosC)
        Me.Panel2.Controls.Add(Me.lblSBGastosC)
        Me.Panel2.Controls.Add(Me.lblSBInteres)
        Me.Panel2.Controls.Add(Me.tbSBInteres)
        Me.Panel2.Controls.Add(Me.tbSPago)
        Me.Panel2.Controls.Add(Me.lblSPago)
        Me.Panel2.Controls.Add(Me.tbSAbono)
        Me.Panel2.Controls.Add(Me.lblSAbono)
        Me.Panel2.Controls.Add(Me.tbSTotal)
        Me.Panel2.Controls.Add(Me.lblSTotal)
        Me.Panel2.Controls.Add(Me.lblSInteresM)
        Me.Panel2.Controls.Add(Me.tbSInteresM)
        Me.Panel2.Controls.Add(Me.tbSCredito)
        Me.Panel2.Controls.Add(Me.tbSGastosC)
        Me.Panel2.Controls.Add(Me.lblSCredito)
        Me.Panel2.Controls.Add(Me.lblSGastosC)
        Me.Panel2.Controls.Add(Me.lblSInteres)
        Me.Panel2.Controls.Add(Me.tbSInteres)
        Me.Panel2.Location = New System.Drawing.Point(4, 344)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(858, 52)
        Me.Panel2.TabIndex = 96
        '
        'btnReset
        '
        Me.btnReset.BackgroundImage = CType(resources.GetObject("btnReset.BackgroundImage"), System.Drawing.Image)
        Me.btnReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnReset.Location = New System.Drawing.Point(822, 5)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(31, 34)
        Me.btnReset.TabIndex = 21
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'lblSBInteresM
        '
        Me.lblSBInteresM.AutoSize = True
        Me.lblSBInteresM.Location = New System.Drawing.Point(574, 5)
        Me.lblSBInteresM.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSBInteresM.Name = "lblSBInteresM"
        Me.lblSBInteresM.Size = New System.Drawing.Size(67, 13)
        Me.lblSBInteresM.TabIndex = 19
        Me.lblSBInteresM.Text = "B. Interes M."
        '
        'tbSBInteresM
        '
        Me.tbSBInteresM.BackColor = System.Drawing.SystemColors.Window
        Me.tbSBInteresM.ForeColor = System.Drawing.Color.Blue
        Me.tbSBInteresM.Location = New System.Drawing.Point(570, 22)
        Me.tbSBInteresM.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSBInteresM.Name = "tbSBInteresM"
        Me.tbSBInteresM.ReadOnly = True
        Me.tbSBInteresM.Size = New System.Drawing.Size(76, 20)
        Me.tbSBInteresM.TabIndex = 20
        Me.tbSBInteresM.TabStop = False
        Me.tbSBInteresM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSBGastosC
        '
        Me.tbSBGastosC.BackColor = System.Drawing.SystemColors.Window
        Me.tbSBGastosC.Location = New System.Drawing.Point(649, 22)
        Me.tbSBGastosC.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSBGastosC.Name = "tbSBGastosC"
        Me.tbSBGastosC.ReadOnly = True
        Me.tbSBGastosC.Size = New System.Drawing.Size(76, 20)
        Me.tbSBGastosC.TabIndex = 18
        Me.tbSBGastosC.TabStop = False
        Me.tbSBGastosC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSBGastosC
        '
        Me.lblSBGastosC.AutoSize = True
        Me.lblSBGastosC.Location = New System.Drawing.Point(654, 5)
        Me.lblSBGastosC.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSBGastosC.Name = "lblSBGastosC"
        Me.lblSBGastosC.Size = New System.Drawing.Size(66, 13)
        Me.lblSBGastosC.TabIndex = 17
        Me.lblSBGastosC.Text = "B. Gastos C."
        '
        'lblSBInteres
        '
        Me.lblSBInteres.AutoSize = True
        Me.lblSBInteres.Location = New System.Drawing.Point(503, 5)
        Me.lblSBInteres.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSBInteres.Name = "lblSBInteres"
        Me.lblSBInteres.Size = New System.Drawing.Size(52, 13)
        Me.lblSBInteres.TabIndex = 15
        Me.lblSBInteres.Text = "B. Interes"
        '
        'tbSBInteres
        '
        Me.tbSBInteres.BackColor = System.Drawing.SystemColors.Window
        Me.tbSBInteres.ForeColor = System.Drawing.Color.Blue
        Me.tbSBInteres.Location = New System.Drawing.Point(491, 22)
        Me.tbSBInteres.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSBInteres.Name = "tbSBInteres"
        Me.tbSBInteres.ReadOnly = True
        Me.tbSBInteres.Size = New System.Drawing.Size(76, 20)
        Me.tbSBInteres.TabIndex = 16
        Me.tbSBInteres.TabStop = False
        Me.tbSBInteres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSPago
        '
        Me.tbSPago.BackColor = System.Drawing.SystemColors.Window
        Me.tbSPago.ForeColor = System.Drawing.Color.Red
        Me.tbSPago.Location = New System.Drawing.Point(161, 22)
        Me.tbSPago.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSPago.Name = "tbSPago"
        Me.tbSPago.ReadOnly = True
        Me.tbSPago.Size = New System.Drawing.Size(76, 20)
        Me.tbSPago.TabIndex = 14
        Me.tbSPago.TabStop = False
        Me.tbSPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSPago
        '
        Me.lblSPago.AutoSize = True
        Me.lblSPago.Location = New System.Drawing.Point(179, 5)
        Me.lblSPago.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSPago.Name = "lblSPago"
        Me.lblSPago.Size = New System.Drawing.Size(32, 13)
        Me.lblSPago.TabIndex = 13
        Me.lblSPago.Text = "Pago"
        '
        'tbSAbono
        '
        Me.tbSAbono.BackColor = System.Drawing.SystemColors.Window
        Me.tbSAbono.ForeColor = System.Drawing.Color.Red
        Me.tbSAbono.Location = New System.Drawing.Point(82, 22)
        Me.tbSAbono.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSAbono.Name = "tbSAbono"
        Me.tbSAbono.ReadOnly = True
        Me.tbSAbono.Size = New System.Drawing.Size(76, 20)
        Me.tbSAbono.TabIndex = 12
        Me.tbSAbono.TabStop = False
        Me.tbSAbono.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSAbono
        '
        Me.lblSAbono.AutoSize = True
        Me.lblSAbono.Location = New System.Drawing.Point(100, 5)
        Me.lblSAbono.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSAbono.Name = "lblSAbono"
        Me.lblSAbono.Size = New System.Drawing.Size(38, 13)
        Me.lblSAbono.TabIndex = 11
        Me.lblSAbono.Text = "Abono"
        '
        'tbSTotal
        '
        Me.tbSTotal.BackColor = System.Drawing.SystemColors.Window
        Me.tbSTotal.Location = New System.Drawing.Point(736, 22)
        Me.tbSTotal.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSTotal.Name = "tbSTotal"
        Me.tbSTotal.ReadOnly = True
        Me.tbSTotal.Size = New System.Drawing.Size(76, 20)
        Me.tbSTotal.TabIndex = 10
        Me.tbSTotal.TabStop = False
        Me.tbSTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSTotal
        '
        Me.lblSTotal.AutoSize = True
        Me.lblSTotal.Location = New System.Drawing.Point(759, 5)
        Me.lblSTotal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSTotal.Name = "lblSTotal"
        Me.lblSTotal.Size = New System.Drawing.Size(31, 13)
        Me.lblSTotal.TabIndex = 9
        Me.lblSTotal.Text = "Total"
        '
        'lblSInteresM
        '
        Me.lblSInteresM.AutoSize = True
        Me.lblSInteresM.Location = New System.Drawing.Point(338, 5)
        Me.lblSInteresM.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSInteresM.Name = "lblSInteresM"
        Me.lblSInteresM.Size = New System.Drawing.Size(54, 13)
        Me.lblSInteresM.TabIndex = 7
        Me.lblSInteresM.Text = "Interes M."
        '
        'tbSInteresM
        '
        Me.tbSInteresM.BackColor = System.Drawing.SystemColors.Window
        Me.tbSInteresM.ForeColor = System.Drawing.Color.Blue
        Me.tbSInteresM.Location = New System.Drawing.Point(327, 22)
        Me.tbSInteresM.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSInteresM.Name = "tbSInteresM"
        Me.tbSInteresM.ReadOnly = True
        Me.tbSInteresM.Size = New System.Drawing.Size(76, 20)
        Me.tbSInteresM.TabIndex = 8
        Me.tbSInteresM.TabStop = False
        Me.tbSInteresM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSCredito
        '
        Me.tbSCredito.BackColor = System.Drawing.SystemColors.Window
        Me.tbSCredito.ForeColor = System.Drawing.Color.Red
        Me.tbSCredito.Location = New System.Drawing.Point(3, 22)
        Me.tbSCredito.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSCredito.Name = "tbSCredito"
        Me.tbSCredito.ReadOnly = True
        Me.tbSCredito.Size = New System.Drawing.Size(76, 20)
        Me.tbSCredito.TabIndex = 1
        Me.tbSCredito.TabStop = False
        Me.tbSCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSGastosC
        '
        Me.tbSGastosC.BackColor = System.Drawing.SystemColors.Window
        Me.tbSGastosC.Location = New System.Drawing.Point(406, 22)
        Me.tbSGastosC.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSGastosC.Name = "tbSGastosC"
        Me.tbSGastosC.ReadOnly = True
        Me.tbSGastosC.Size = New System.Drawing.Size(76, 20)
        Me.tbSGastosC.TabIndex = 5
        Me.tbSGastosC.TabStop = False
        Me.tbSGastosC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSCredito
        '
        Me.lblSCredito.AutoSize = True
        Me.lblSCredito.Location = New System.Drawing.Point(21, 5)
        Me.lblSCredito.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSCredito.Name = "lblSCredito"
        Me.lblSCredito.Size = New System.Drawing.Size(40, 13)
        Me.lblSCredito.TabIndex = 0
        Me.lblSCredito.Text = "Crédito"
        '
        'lblSGastosC
        '
        Me.lblSGastosC.AutoSize = True
        Me.lblSGastosC.Location = New System.Drawing.Point(413, 5)
        Me.lblSGastosC.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSGastosC.Name = "lblSGastosC"
        Me.lblSGastosC.Size = New System.Drawing.Size(53, 13)
        Me.lblSGastosC.TabIndex = 4
        Me.lblSGastosC.Text = "Gastos C."
        '
        'lblSInteres
        '
        Me.lblSInteres.AutoSize = True
        Me.lblSInteres.Location = New System.Drawing.Point(267, 5)
        Me.lblSInteres.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSInteres.Name = "lblSInteres"
        Me.lblSInteres.Size = New System.Drawing.Size(39, 13)
        Me.lblSInteres.TabIndex = 2
        Me.lblSInteres.Text = "Interes"
        '
        'tbSInteres
        '
        Me.tbSInteres.BackColor = System.Drawing.SystemColors.Window
        Me.tbSInteres.ForeColor = System.Drawing.Color.Blue
        Me.tbSInteres.Location = New System.Drawing.Point(248, 22)
        Me.tbSInteres.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSInteres.Name = "tbSInteres"
        Me.tbSInteres.ReadOnly = True
        Me.tbSInteres.Size = New System.Drawing.Size(76, 20)
        Me.tbSInteres.TabIndex = 3
        Me.tbSInteres.TabStop = False
        Me.tbSInteres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvLetra
        '
        Me.dgvLetra.HeaderText = "Letra"
        Me.dgvLetra.Name = "dgvLetra"
        Me.dgvLetra.ReadOnly = True
        Me.dgvLetra.Visible = False
        '
        'dgvIdVentaE
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvIdVentaE.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvIdVentaE.HeaderText = "Credito"
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        '
        'dgvIdAbonoE
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.NullValue = Nothing
        Me.dgvIdAbonoE.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvIdAbonoE.HeaderText = "IdAbonoE"
        Me.dgvIdAbonoE.Name = "dgvIdAbonoE"
        Me.dgvIdAbonoE.ReadOnly = True
        '
        'dgvFecha
        '
        Me.dgvFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.Format = "d"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.dgvFecha.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 62
        '
        'dgvHora
        '
        Me.dgvHora.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.Format = "T"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.dgvHora.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvHora.HeaderText = "Hora"
        Me.dgvHora.Name = "dgvHora"
        Me.dgvHora.ReadOnly = True
        Me.dgvHora.Width = 55
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "000"
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvAlmacen.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvAlmacen.HeaderText = "A."
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 42
        '
        'dgvCaja
        '
        Me.dgvCaja.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "000"
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgvCaja.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvCaja.HeaderText = "C."
        Me.dgvCaja.Name = "dgvCaja"
        Me.dgvCaja.ReadOnly = True
        Me.dgvCaja.Width = 42
        '
        'dgvOperacion
        '
        Me.dgvOperacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "00000000000000"
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgvOperacion.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvOperacion.HeaderText = "Operacion"
        Me.dgvOperacion.Name = "dgvOperacion"
        Me.dgvOperacion.ReadOnly = True
        Me.dgvOperacion.Width = 81
        '
        'dgvAbonos
        '
        Me.dgvAbonos.HeaderText = "Abonos"
        Me.dgvAbonos.Name = "dgvAbonos"
        Me.dgvAbonos.ReadOnly = True
        Me.dgvAbonos.Visible = False
        '
        'dgvCargo
        '
        Me.dgvCargo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvCargo.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvCargo.HeaderText = "Cargo"
        Me.dgvCargo.Name = "dgvCargo"
        Me.dgvCargo.ReadOnly = True
        Me.dgvCargo.Width = 60
        '
        'dgvAbono
        '
        Me.dgvAbono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgvAbono.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvAbono.HeaderText = "Abono"
        Me.dgvAbono.Name = "dgvAbono"
        Me.dgvAbono.ReadOnly = True
        Me.dgvAbono.Width = 63
        '
        'dgvPago
        '
        Me.dgvPago.HeaderText = "Pago"
        Me.dgvPago.Name = "dgvPago"
        Me.dgvPago.ReadOnly = True
        '
        'dgvInteres
        '
        Me.dgvInteres.HeaderText = "Interes"
        Me.dgvInteres.Name = "dgvInteres"
        Me.dgvInteres.ReadOnly = True
        '
        'dgvInteresM
        '
        Me.dgvInteresM.HeaderText = "Interes M."
        Me.dgvInteresM.Name = "dgvInteresM"
        Me.dgvInteresM.ReadOnly = True
        '
        'dgvGastosC
        '
        Me.dgvGastosC.HeaderText = "Gastos C."
        Me.dgvGastosC.Name = "dgvGastosC"
        Me.dgvGastosC.ReadOnly = True
        '
        'dgvBonificacionI
        '
        Me.dgvBonificacionI.HeaderText = "Bonificacion I"
        Me.dgvBonificacionI.Name = "dgvBonificacionI"
        Me.dgvBonificacionI.ReadOnly = True
        '
        'dgvBonificacionIM
        '
        Me.dgvBonificacionIM.HeaderText = "Bonificacion IM"
        Me.dgvBonificacionIM.Name = "dgvBonificacionIM"
        Me.dgvBonificacionIM.ReadOnly = True
        '
        'dgvBonificacionGC
        '
        Me.dgvBonificacionGC.HeaderText = "Bonificacion GC"
        Me.dgvBonificacionGC.Name = "dgvBonificacionGC"
        Me.dgvBonificacionGC.ReadOnly = True
        '
        'dgvSaldo
        '
        Me.dgvSaldo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = "0"
        Me.dgvSaldo.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSaldo.HeaderText = "Saldo"
        Me.dgvSaldo.Name = "dgvSaldo"
        Me.dgvSaldo.ReadOnly = True
        Me.dgvSaldo.Width = 59
        '
        'dgvUsuario
        '
        Me.dgvUsuario.HeaderText = "Usuario"
        Me.dgvUsuario.Name = "dgvUsuario"
        Me.dgvUsuario.ReadOnly = True
        '
        'dgvColorO
        '
        Me.dgvColorO.HeaderText = "ColorO"
        Me.dgvColorO.Name = "dgvColorO"
        Me.dgvColorO.ReadOnly = True
        Me.dgvColorO.Visible = False
        '
        'dgvArticulos
        '
        Me.dgvArticulos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvArticulos.HeaderText = "Articulos"
        Me.dgvArticulos.Name = "dgvArticulos"
        Me.dgvArticulos.ReadOnly = True
        Me.dgvArticulos.Width = 53
        '
        'ucEstadoDeCuenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnProcesar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbDisponible)
        Me.Controls.Add(Me.lblDisponible)
        Me.Controls.Add(Me.tbLimiteDeCredito)
        Me.Controls.Add(Me.lblLimiteDeCredito)
        Me.Controls.Add(Me.tbClienteNombre)
        Me.Controls.Add(Me.btnCliente)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.pnlSaldoAnterior)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.pbAvance)
        Me.Controls.Add(Me.dgvDetalle)
        Me.Name = "ucEstadoDeCuenta"
        Me.Size = New System.Drawing.Size(949, 444)
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSaldoAnterior.ResumeLayout(False)
        Me.pnlSaldoAnterior.PerformLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnImprimir As Button
    Friend WithEvents pbAvance As ProgressBar
    Friend WithEvents dgvDetalle As DataGridView
    Friend WithEvents Label13 As Label
    Friend WithEvents tbGastosC As TextBox
    Friend WithEvents lblGastosCobranza As Label
    Friend WithEvents tbInteres As TextBox
    Friend WithEvents lblInteres As Label
    Friend WithEvents tbSaldo As TextBox
    Friend WithEvents lblSaldo As Label
    Friend WithEvents pnlSaldoAnterior As Panel
    Friend WithEvents lblInteresMoratorio As Label
    Friend WithEvents tbInteresM As TextBox
    Friend WithEvents tbCliente As TextBox
    Friend WithEvents btnCliente As Button
    Friend WithEvents tbClienteNombre As TextBox
    Friend WithEvents tbLimiteDeCredito As TextBox
    Friend WithEvents lblLimiteDeCredito As Label
    Friend WithEvents tbDisponible As TextBox
    Friend WithEvents lblDisponible As Label
    Friend WithEvents pbVideoTutorial As PictureBox
    Friend WithEvents tbAdeudoTotal As TextBox
    Friend WithEvents lblAdeudoTotal As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblCargo As Label
    Friend WithEvents tbCargo As TextBox
    Friend WithEvents lblPago As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents lblSeleccionado As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents lblAbono As Label
    Friend WithEvents tbAbono As TextBox
    Friend WithEvents btnProcesar As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents tbSTotal As TextBox
    Friend WithEvents lblSTotal As Label
    Friend WithEvents lblSInteresM As Label
    Friend WithEvents tbSInteresM As TextBox
    Friend WithEvents tbSCredito As TextBox
    Friend WithEvents tbSGastosC As TextBox
    Friend WithEvents lblSCredito As Label
    Friend WithEvents lblSGastosC As Label
    Friend WithEvents lblSInteres As Label
    Friend WithEvents tbSInteres As TextBox
    Friend WithEvents tbSAbono As TextBox
    Friend WithEvents lblSAbono As Label
    Friend WithEvents tbSPago As TextBox
    Friend WithEvents lblSPago As Label
    Friend WithEvents lblSBInteresM As Label
    Friend WithEvents tbSBInteresM As TextBox
    Friend WithEvents tbSBGastosC As TextBox
    Friend WithEvents lblSBGastosC As Label
    Friend WithEvents lblSBInteres As Label
    Friend WithEvents tbSBInteres As TextBox
    Friend WithEvents btnReset As Button
    Friend WithEvents dgvLetra As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdVentaE As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdAbonoE As DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As DataGridViewTextBoxColumn
    Friend WithEvents dgvHora As DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents dgvCaja As DataGridViewTextBoxColumn
    Friend WithEvents dgvOperacion As DataGridViewTextBoxColumn
    Friend WithEvents dgvAbonos As DataGridViewTextBoxColumn
    Friend WithEvents dgvCargo As DataGridViewTextBoxColumn
    Friend WithEvents dgvAbono As DataGridViewTextBoxColumn
    Friend WithEvents dgvPago As DataGridViewTextBoxColumn
    Friend WithEvents dgvInteres As DataGridViewTextBoxColumn
    Friend WithEvents dgvInteresM As DataGridViewTextBoxColumn
    Friend WithEvents dgvGastosC As DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionI As DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionIM As DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionGC As DataGridViewTextBoxColumn
    Friend WithEvents dgvSaldo As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuario As DataGridViewTextBoxColumn
    Friend WithEvents dgvColorO As DataGridViewTextBoxColumn
    Friend WithEvents dgvArticulos As DataGridViewButtonColumn
End Class
