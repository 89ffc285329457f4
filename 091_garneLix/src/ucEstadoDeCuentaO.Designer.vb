<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEstadoDeCuentaO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEstadoDeCuentaO))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlSaldoGlobal = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCargosGlo = New System.Windows.Forms.TextBox()
        Me.txtSaldoGlo = New System.Windows.Forms.TextBox()
        Me.lblCargosGlo = New System.Windows.Forms.Label()
        Me.lblSaldoGlo = New System.Windows.Forms.Label()
        Me.lblAbonosGlo = New System.Windows.Forms.Label()
        Me.txtAbonosGlo = New System.Windows.Forms.TextBox()
        Me.pnlSaldoPosterior = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCargosPos = New System.Windows.Forms.TextBox()
        Me.txtSaldoPos = New System.Windows.Forms.TextBox()
        Me.lblCargosPos = New System.Windows.Forms.Label()
        Me.lblSaldoPos = New System.Windows.Forms.Label()
        Me.lblAbonosPos = New System.Windows.Forms.Label()
        Me.txtAbonosPos = New System.Windows.Forms.TextBox()
        Me.pnlSaldoDelPeriodo = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCargosAct = New System.Windows.Forms.TextBox()
        Me.txtSaldoAct = New System.Windows.Forms.TextBox()
        Me.lblCargosAct = New System.Windows.Forms.Label()
        Me.lblSaldoAct = New System.Windows.Forms.Label()
        Me.lblAbonosAct = New System.Windows.Forms.Label()
        Me.txtAbonosAct = New System.Windows.Forms.TextBox()
        Me.pnlSaldoAnterior = New System.Windows.Forms.Panel()
        Me.lblPagos = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCargosAnt = New System.Windows.Forms.TextBox()
        Me.txtSaldoAnt = New System.Windows.Forms.TextBox()
        Me.lblCargosAnt = New System.Windows.Forms.Label()
        Me.lblSaldoAnt = New System.Windows.Forms.Label()
        Me.lblAbonosAnt = New System.Windows.Forms.Label()
        Me.txtAbonosAnt = New System.Windows.Forms.TextBox()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.pbAvance = New System.Windows.Forms.ProgressBar()
        Me.dgvDetalle = New System.Windows.Forms.DataGridView()
        Me.dgvCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecHora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecOperacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecConsecutivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecCargos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecAbonos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvInteres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvInteresMoratorio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvGastosCobranza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionIM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBonificacionGC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvColorOriginal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ecVenta = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ecPagos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.pnlSaldoGlobal.SuspendLayout()
        Me.pnlSaldoPosterior.SuspendLayout()
        Me.pnlSaldoDelPeriodo.SuspendLayout()
        Me.pnlSaldoAnterior.SuspendLayout()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSaldoGlobal
        '
        Me.pnlSaldoGlobal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSaldoGlobal.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlSaldoGlobal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaldoGlobal.Controls.Add(Me.Label16)
        Me.pnlSaldoGlobal.Controls.Add(Me.txtCargosGlo)
        Me.pnlSaldoGlobal.Controls.Add(Me.txtSaldoGlo)
        Me.pnlSaldoGlobal.Controls.Add(Me.lblCargosGlo)
        Me.pnlSaldoGlobal.Controls.Add(Me.lblSaldoGlo)
        Me.pnlSaldoGlobal.Controls.Add(Me.lblAbonosGlo)
        Me.pnlSaldoGlobal.Controls.Add(Me.txtAbonosGlo)
        Me.pnlSaldoGlobal.Location = New System.Drawing.Point(1, 343)
        Me.pnlSaldoGlobal.Name = "pnlSaldoGlobal"
        Me.pnlSaldoGlobal.Size = New System.Drawing.Size(713, 26)
        Me.pnlSaldoGlobal.TabIndex = 24
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 6)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Saldo global"
        '
        'txtCargosGlo
        '
        Me.txtCargosGlo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCargosGlo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCargosGlo.ForeColor = System.Drawing.Color.Red
        Me.txtCargosGlo.Location = New System.Drawing.Point(381, 2)
        Me.txtCargosGlo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCargosGlo.Name = "txtCargosGlo"
        Me.txtCargosGlo.ReadOnly = True
        Me.txtCargosGlo.Size = New System.Drawing.Size(76, 20)
        Me.txtCargosGlo.TabIndex = 1
        Me.txtCargosGlo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaldoGlo
        '
        Me.txtSaldoGlo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaldoGlo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaldoGlo.Location = New System.Drawing.Point(631, 2)
        Me.txtSaldoGlo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSaldoGlo.Name = "txtSaldoGlo"
        Me.txtSaldoGlo.ReadOnly = True
        Me.txtSaldoGlo.Size = New System.Drawing.Size(76, 20)
        Me.txtSaldoGlo.TabIndex = 5
        Me.txtSaldoGlo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCargosGlo
        '
        Me.lblCargosGlo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCargosGlo.AutoSize = True
        Me.lblCargosGlo.Location = New System.Drawing.Point(338, 6)
        Me.lblCargosGlo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCargosGlo.Name = "lblCargosGlo"
        Me.lblCargosGlo.Size = New System.Drawing.Size(40, 13)
        Me.lblCargosGlo.TabIndex = 0
        Me.lblCargosGlo.Text = "Cargos"
        '
        'lblSaldoGlo
        '
        Me.lblSaldoGlo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldoGlo.AutoSize = True
        Me.lblSaldoGlo.Location = New System.Drawing.Point(594, 6)
        Me.lblSaldoGlo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSaldoGlo.Name = "lblSaldoGlo"
        Me.lblSaldoGlo.Size = New System.Drawing.Size(34, 13)
        Me.lblSaldoGlo.TabIndex = 4
        Me.lblSaldoGlo.Text = "Saldo"
        '
        'lblAbonosGlo
        '
        Me.lblAbonosGlo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbonosGlo.AutoSize = True
        Me.lblAbonosGlo.Location = New System.Drawing.Point(460, 6)
        Me.lblAbonosGlo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAbonosGlo.Name = "lblAbonosGlo"
        Me.lblAbonosGlo.Size = New System.Drawing.Size(43, 13)
        Me.lblAbonosGlo.TabIndex = 2
        Me.lblAbonosGlo.Text = "Abonos"
        '
        'txtAbonosGlo
        '
        Me.txtAbonosGlo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAbonosGlo.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbonosGlo.ForeColor = System.Drawing.Color.Blue
        Me.txtAbonosGlo.Location = New System.Drawing.Point(506, 2)
        Me.txtAbonosGlo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAbonosGlo.Name = "txtAbonosGlo"
        Me.txtAbonosGlo.ReadOnly = True
        Me.txtAbonosGlo.Size = New System.Drawing.Size(76, 20)
        Me.txtAbonosGlo.TabIndex = 3
        Me.txtAbonosGlo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlSaldoPosterior
        '
        Me.pnlSaldoPosterior.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSaldoPosterior.BackColor = System.Drawing.Color.LightBlue
        Me.pnlSaldoPosterior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaldoPosterior.Controls.Add(Me.Label15)
        Me.pnlSaldoPosterior.Controls.Add(Me.txtCargosPos)
        Me.pnlSaldoPosterior.Controls.Add(Me.txtSaldoPos)
        Me.pnlSaldoPosterior.Controls.Add(Me.lblCargosPos)
        Me.pnlSaldoPosterior.Controls.Add(Me.lblSaldoPos)
        Me.pnlSaldoPosterior.Controls.Add(Me.lblAbonosPos)
        Me.pnlSaldoPosterior.Controls.Add(Me.txtAbonosPos)
        Me.pnlSaldoPosterior.Location = New System.Drawing.Point(1, 314)
        Me.pnlSaldoPosterior.Name = "pnlSaldoPosterior"
        Me.pnlSaldoPosterior.Size = New System.Drawing.Size(713, 26)
        Me.pnlSaldoPosterior.TabIndex = 23
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(5, 6)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(143, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Saldo del posterior al periodo"
        '
        'txtCargosPos
        '
        Me.txtCargosPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCargosPos.BackColor = System.Drawing.SystemColors.Window
        Me.txtCargosPos.ForeColor = System.Drawing.Color.Red
        Me.txtCargosPos.Location = New System.Drawing.Point(381, 2)
        Me.txtCargosPos.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCargosPos.Name = "txtCargosPos"
        Me.txtCargosPos.ReadOnly = True
        Me.txtCargosPos.Size = New System.Drawing.Size(76, 20)
        Me.txtCargosPos.TabIndex = 1
        Me.txtCargosPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaldoPos
        '
        Me.txtSaldoPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaldoPos.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaldoPos.Location = New System.Drawing.Point(631, 2)
        Me.txtSaldoPos.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSaldoPos.Name = "txtSaldoPos"
        Me.txtSaldoPos.ReadOnly = True
        Me.txtSaldoPos.Size = New System.Drawing.Size(76, 20)
        Me.txtSaldoPos.TabIndex = 5
        Me.txtSaldoPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCargosPos
        '
        Me.lblCargosPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCargosPos.AutoSize = True
        Me.lblCargosPos.Location = New System.Drawing.Point(338, 6)
        Me.lblCargosPos.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCargosPos.Name = "lblCargosPos"
        Me.lblCargosPos.Size = New System.Drawing.Size(40, 13)
        Me.lblCargosPos.TabIndex = 0
        Me.lblCargosPos.Text = "Cargos"
        '
        'lblSaldoPos
        '
        Me.lblSaldoPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldoPos.AutoSize = True
        Me.lblSaldoPos.Location = New System.Drawing.Point(594, 6)
        Me.lblSaldoPos.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSaldoPos.Name = "lblSaldoPos"
        Me.lblSaldoPos.Size = New System.Drawing.Size(34, 13)
        Me.lblSaldoPos.TabIndex = 4
        Me.lblSaldoPos.Text = "Saldo"
        '
        'lblAbonosPos
        '
        Me.lblAbonosPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbonosPos.AutoSize = True
        Me.lblAbonosPos.Location = New System.Drawing.Point(460, 6)
        Me.lblAbonosPos.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAbonosPos.Name = "lblAbonosPos"
        Me.lblAbonosPos.Size = New System.Drawing.Size(43, 13)
        Me.lblAbonosPos.TabIndex = 2
        Me.lblAbonosPos.Text = "Abonos"
        '
        'txtAbonosPos
        '
        Me.txtAbonosPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAbonosPos.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbonosPos.ForeColor = System.Drawing.Color.Blue
        Me.txtAbonosPos.Location = New System.Drawing.Point(506, 2)
        Me.txtAbonosPos.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAbonosPos.Name = "txtAbonosPos"
        Me.txtAbonosPos.ReadOnly = True
        Me.txtAbonosPos.Size = New System.Drawing.Size(76, 20)
        Me.txtAbonosPos.TabIndex = 3
        Me.txtAbonosPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlSaldoDelPeriodo
        '
        Me.pnlSaldoDelPeriodo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSaldoDelPeriodo.BackColor = System.Drawing.Color.LightCyan
        Me.pnlSaldoDelPeriodo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaldoDelPeriodo.Controls.Add(Me.Label14)
        Me.pnlSaldoDelPeriodo.Controls.Add(Me.txtCargosAct)
        Me.pnlSaldoDelPeriodo.Controls.Add(Me.txtSaldoAct)
        Me.pnlSaldoDelPeriodo.Controls.Add(Me.lblCargosAct)
        Me.pnlSaldoDelPeriodo.Controls.Add(Me.lblSaldoAct)
        Me.pnlSaldoDelPeriodo.Controls.Add(Me.lblAbonosAct)
        Me.pnlSaldoDelPeriodo.Controls.Add(Me.txtAbonosAct)
        Me.pnlSaldoDelPeriodo.Location = New System.Drawing.Point(1, 285)
        Me.pnlSaldoDelPeriodo.Name = "pnlSaldoDelPeriodo"
        Me.pnlSaldoDelPeriodo.Size = New System.Drawing.Size(713, 26)
        Me.pnlSaldoDelPeriodo.TabIndex = 22
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 6)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Saldo del Periodo"
        '
        'txtCargosAct
        '
        Me.txtCargosAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCargosAct.BackColor = System.Drawing.SystemColors.Window
        Me.txtCargosAct.ForeColor = System.Drawing.Color.Red
        Me.txtCargosAct.Location = New System.Drawing.Point(381, 2)
        Me.txtCargosAct.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCargosAct.Name = "txtCargosAct"
        Me.txtCargosAct.ReadOnly = True
        Me.txtCargosAct.Size = New System.Drawing.Size(76, 20)
        Me.txtCargosAct.TabIndex = 1
        Me.txtCargosAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaldoAct
        '
        Me.txtSaldoAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaldoAct.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaldoAct.Location = New System.Drawing.Point(631, 2)
        Me.txtSaldoAct.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSaldoAct.Name = "txtSaldoAct"
        Me.txtSaldoAct.ReadOnly = True
        Me.txtSaldoAct.Size = New System.Drawing.Size(76, 20)
        Me.txtSaldoAct.TabIndex = 5
        Me.txtSaldoAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCargosAct
        '
        Me.lblCargosAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCargosAct.AutoSize = True
        Me.lblCargosAct.Location = New System.Drawing.Point(338, 6)
        Me.lblCargosAct.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCargosAct.Name = "lblCargosAct"
        Me.lblCargosAct.Size = New System.Drawing.Size(40, 13)
        Me.lblCargosAct.TabIndex = 0
        Me.lblCargosAct.Text = "Cargos"
        '
        'lblSaldoAct
        '
        Me.lblSaldoAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldoAct.AutoSize = True
        Me.lblSaldoAct.Location = New System.Drawing.Point(594, 6)
        Me.lblSaldoAct.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSaldoAct.Name = "lblSaldoAct"
        Me.lblSaldoAct.Size = New System.Drawing.Size(34, 13)
        Me.lblSaldoAct.TabIndex = 4
        Me.lblSaldoAct.Text = "Saldo"
        '
        'lblAbonosAct
        '
        Me.lblAbonosAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbonosAct.AutoSize = True
        Me.lblAbonosAct.Location = New System.Drawing.Point(460, 6)
        Me.lblAbonosAct.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAbonosAct.Name = "lblAbonosAct"
        Me.lblAbonosAct.Size = New System.Drawing.Size(43, 13)
        Me.lblAbonosAct.TabIndex = 2
        Me.lblAbonosAct.Text = "Abonos"
        '
        'txtAbonosAct
        '
        Me.txtAbonosAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAbonosAct.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbonosAct.ForeColor = System.Drawing.Color.Blue
        Me.txtAbonosAct.Location = New System.Drawing.Point(506, 2)
        Me.txtAbonosAct.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAbonosAct.Name = "txtAbonosAct"
        Me.txtAbonosAct.ReadOnly = True
        Me.txtAbonosAct.Size = New System.Drawing.Size(76, 20)
        Me.txtAbonosAct.TabIndex = 3
        Me.txtAbonosAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlSaldoAnterior
        '
        Me.pnlSaldoAnterior.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSaldoAnterior.BackColor = System.Drawing.Color.LightYellow
        Me.pnlSaldoAnterior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaldoAnterior.Controls.Add(Me.lblPagos)
        Me.pnlSaldoAnterior.Controls.Add(Me.TextBox1)
        Me.pnlSaldoAnterior.Controls.Add(Me.Label13)
        Me.pnlSaldoAnterior.Controls.Add(Me.txtCargosAnt)
        Me.pnlSaldoAnterior.Controls.Add(Me.txtSaldoAnt)
        Me.pnlSaldoAnterior.Controls.Add(Me.lblCargosAnt)
        Me.pnlSaldoAnterior.Controls.Add(Me.lblSaldoAnt)
        Me.pnlSaldoAnterior.Controls.Add(Me.lblAbonosAnt)
        Me.pnlSaldoAnterior.Controls.Add(Me.txtAbonosAnt)
        Me.pnlSaldoAnterior.Location = New System.Drawing.Point(2, 3)
        Me.pnlSaldoAnterior.Name = "pnlSaldoAnterior"
        Me.pnlSaldoAnterior.Size = New System.Drawing.Size(713, 26)
        Me.pnlSaldoAnterior.TabIndex = 21
        '
        'lblPagos
        '
        Me.lblPagos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPagos.AutoSize = True
        Me.lblPagos.Location = New System.Drawing.Point(436, 6)
        Me.lblPagos.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPagos.Name = "lblPagos"
        Me.lblPagos.Size = New System.Drawing.Size(37, 13)
        Me.lblPagos.TabIndex = 7
        Me.lblPagos.Text = "Pagos"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.ForeColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(482, 2)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(5, 6)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(122, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Saldo Anterior al periodo"
        '
        'txtCargosAnt
        '
        Me.txtCargosAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCargosAnt.BackColor = System.Drawing.SystemColors.Window
        Me.txtCargosAnt.ForeColor = System.Drawing.Color.Red
        Me.txtCargosAnt.Location = New System.Drawing.Point(232, 2)
        Me.txtCargosAnt.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCargosAnt.Name = "txtCargosAnt"
        Me.txtCargosAnt.ReadOnly = True
        Me.txtCargosAnt.Size = New System.Drawing.Size(76, 20)
        Me.txtCargosAnt.TabIndex = 1
        Me.txtCargosAnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaldoAnt
        '
        Me.txtSaldoAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaldoAnt.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaldoAnt.Location = New System.Drawing.Point(631, 2)
        Me.txtSaldoAnt.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSaldoAnt.Name = "txtSaldoAnt"
        Me.txtSaldoAnt.ReadOnly = True
        Me.txtSaldoAnt.Size = New System.Drawing.Size(76, 20)
        Me.txtSaldoAnt.TabIndex = 5
        Me.txtSaldoAnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCargosAnt
        '
        Me.lblCargosAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCargosAnt.AutoSize = True
        Me.lblCargosAnt.Location = New System.Drawing.Point(189, 6)
        Me.lblCargosAnt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCargosAnt.Name = "lblCargosAnt"
        Me.lblCargosAnt.Size = New System.Drawing.Size(40, 13)
        Me.lblCargosAnt.TabIndex = 0
        Me.lblCargosAnt.Text = "Cargos"
        '
        'lblSaldoAnt
        '
        Me.lblSaldoAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldoAnt.AutoSize = True
        Me.lblSaldoAnt.Location = New System.Drawing.Point(594, 6)
        Me.lblSaldoAnt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSaldoAnt.Name = "lblSaldoAnt"
        Me.lblSaldoAnt.Size = New System.Drawing.Size(34, 13)
        Me.lblSaldoAnt.TabIndex = 4
        Me.lblSaldoAnt.Text = "Saldo"
        '
        'lblAbonosAnt
        '
        Me.lblAbonosAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbonosAnt.AutoSize = True
        Me.lblAbonosAnt.Location = New System.Drawing.Point(311, 6)
        Me.lblAbonosAnt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAbonosAnt.Name = "lblAbonosAnt"
        Me.lblAbonosAnt.Size = New System.Drawing.Size(43, 13)
        Me.lblAbonosAnt.TabIndex = 2
        Me.lblAbonosAnt.Text = "Abonos"
        '
        'txtAbonosAnt
        '
        Me.txtAbonosAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAbonosAnt.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbonosAnt.ForeColor = System.Drawing.Color.Blue
        Me.txtAbonosAnt.Location = New System.Drawing.Point(357, 2)
        Me.txtAbonosAnt.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAbonosAnt.Name = "txtAbonosAnt"
        Me.txtAbonosAnt.ReadOnly = True
        Me.txtAbonosAnt.Size = New System.Drawing.Size(76, 20)
        Me.txtAbonosAnt.TabIndex = 3
        Me.txtAbonosAnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.BackgroundImage = CType(resources.GetObject("btnImprimir.BackgroundImage"), System.Drawing.Image)
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImprimir.Location = New System.Drawing.Point(633, 371)
        Me.btnImprimir.Margin = New System.Windows.Forms.Padding(2)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(79, 71)
        Me.btnImprimir.TabIndex = 20
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'pbAvance
        '
        Me.pbAvance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbAvance.Location = New System.Drawing.Point(3, 32)
        Me.pbAvance.Margin = New System.Windows.Forms.Padding(2)
        Me.pbAvance.Name = "pbAvance"
        Me.pbAvance.Size = New System.Drawing.Size(709, 8)
        Me.pbAvance.TabIndex = 18
        '
        'dgvDetalle
        '
        Me.dgvDetalle.AllowUserToAddRows = False
        Me.dgvDetalle.AllowUserToDeleteRows = False
        Me.dgvDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvCredito, Me.ecFecha, Me.ecHora, Me.ecAlmacen, Me.ecCaja, Me.ecOperacion, Me.ecConsecutivo, Me.ecCargos, Me.ecAbonos, Me.dgvInteres, Me.dgvInteresMoratorio, Me.dgvGastosCobranza, Me.dgvBonificacionI, Me.dgvBonificacionIM, Me.dgvBonificacionGC, Me.dgvUsuario, Me.ecSaldo, Me.dgvColorOriginal, Me.ecVenta, Me.ecPagos})
        Me.dgvDetalle.Location = New System.Drawing.Point(3, 44)
        Me.dgvDetalle.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvDetalle.Name = "dgvDetalle"
        Me.dgvDetalle.ReadOnly = True
        Me.dgvDetalle.RowTemplate.Height = 24
        Me.dgvDetalle.Size = New System.Drawing.Size(709, 236)
        Me.dgvDetalle.TabIndex = 19
        '
        'dgvCredito
        '
        Me.dgvCredito.HeaderText = "Credito"
        Me.dgvCredito.Name = "dgvCredito"
        Me.dgvCredito.ReadOnly = True
        '
        'ecFecha
        '
        Me.ecFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ecFecha.DefaultCellStyle = DataGridViewCellStyle1
        Me.ecFecha.HeaderText = "Fecha"
        Me.ecFecha.Name = "ecFecha"
        Me.ecFecha.ReadOnly = True
        Me.ecFecha.Width = 62
        '
        'ecHora
        '
        Me.ecHora.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Format = "T"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.ecHora.DefaultCellStyle = DataGridViewCellStyle2
        Me.ecHora.HeaderText = "Hora"
        Me.ecHora.Name = "ecHora"
        Me.ecHora.ReadOnly = True
        Me.ecHora.Width = 55
        '
        'ecAlmacen
        '
        Me.ecAlmacen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "000"
        DataGridViewCellStyle3.NullValue = "0"
        Me.ecAlmacen.DefaultCellStyle = DataGridViewCellStyle3
        Me.ecAlmacen.HeaderText = "A."
        Me.ecAlmacen.Name = "ecAlmacen"
        Me.ecAlmacen.ReadOnly = True
        Me.ecAlmacen.Width = 42
        '
        'ecCaja
        '
        Me.ecCaja.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "000"
        DataGridViewCellStyle4.NullValue = "0"
        Me.ecCaja.DefaultCellStyle = DataGridViewCellStyle4
        Me.ecCaja.HeaderText = "C."
        Me.ecCaja.Name = "ecCaja"
        Me.ecCaja.ReadOnly = True
        Me.ecCaja.Width = 42
        '
        'ecOperacion
        '
        Me.ecOperacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "00000000000000"
        DataGridViewCellStyle5.NullValue = "0"
        Me.ecOperacion.DefaultCellStyle = DataGridViewCellStyle5
        Me.ecOperacion.HeaderText = "Operacion"
        Me.ecOperacion.Name = "ecOperacion"
        Me.ecOperacion.ReadOnly = True
        Me.ecOperacion.Width = 81
        '
        'ecConsecutivo
        '
        Me.ecConsecutivo.HeaderText = "Consecutivo"
        Me.ecConsecutivo.Name = "ecConsecutivo"
        Me.ecConsecutivo.ReadOnly = True
        Me.ecConsecutivo.Visible = False
        '
        'ecCargos
        '
        Me.ecCargos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.ecCargos.DefaultCellStyle = DataGridViewCellStyle6
        Me.ecCargos.HeaderText = "Cargos"
        Me.ecCargos.Name = "ecCargos"
        Me.ecCargos.ReadOnly = True
        Me.ecCargos.Width = 65
        '
        'ecAbonos
        '
        Me.ecAbonos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.ecAbonos.DefaultCellStyle = DataGridViewCellStyle7
        Me.ecAbonos.HeaderText = "Abono"
        Me.ecAbonos.Name = "ecAbonos"
        Me.ecAbonos.ReadOnly = True
        Me.ecAbonos.Width = 63
        '
        'dgvInteres
        '
        Me.dgvInteres.HeaderText = "Interes"
        Me.dgvInteres.Name = "dgvInteres"
        Me.dgvInteres.ReadOnly = True
        '
        'dgvInteresMoratorio
        '
        Me.dgvInteresMoratorio.HeaderText = "Interes M."
        Me.dgvInteresMoratorio.Name = "dgvInteresMoratorio"
        Me.dgvInteresMoratorio.ReadOnly = True
        '
        'dgvGastosCobranza
        '
        Me.dgvGastosCobranza.HeaderText = "Gastos C."
        Me.dgvGastosCobranza.Name = "dgvGastosCobranza"
        Me.dgvGastosCobranza.ReadOnly = True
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
        'dgvUsuario
        '
        Me.dgvUsuario.HeaderText = "Usuario"
        Me.dgvUsuario.Name = "dgvUsuario"
        Me.dgvUsuario.ReadOnly = True
        '
        'ecSaldo
        '
        Me.ecSaldo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.ecSaldo.DefaultCellStyle = DataGridViewCellStyle8
        Me.ecSaldo.HeaderText = "Saldo"
        Me.ecSaldo.Name = "ecSaldo"
        Me.ecSaldo.ReadOnly = True
        Me.ecSaldo.Width = 59
        '
        'dgvColorOriginal
        '
        Me.dgvColorOriginal.HeaderText = "ColorO"
        Me.dgvColorOriginal.Name = "dgvColorOriginal"
        Me.dgvColorOriginal.ReadOnly = True
        Me.dgvColorOriginal.Visible = False
        '
        'ecVenta
        '
        Me.ecVenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ecVenta.HeaderText = "Venta"
        Me.ecVenta.Name = "ecVenta"
        Me.ecVenta.ReadOnly = True
        Me.ecVenta.Width = 41
        '
        'ecPagos
        '
        Me.ecPagos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ecPagos.HeaderText = "Pagos"
        Me.ecPagos.Name = "ecPagos"
        Me.ecPagos.ReadOnly = True
        Me.ecPagos.Width = 43
        '
        'ucEstadoDeCuentaO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlSaldoGlobal)
        Me.Controls.Add(Me.pnlSaldoPosterior)
        Me.Controls.Add(Me.pnlSaldoDelPeriodo)
        Me.Controls.Add(Me.pnlSaldoAnterior)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.pbAvance)
        Me.Controls.Add(Me.dgvDetalle)
        Me.Name = "ucEstadoDeCuentaO"
        Me.Size = New System.Drawing.Size(716, 444)
        Me.pnlSaldoGlobal.ResumeLayout(False)
        Me.pnlSaldoGlobal.PerformLayout()
        Me.pnlSaldoPosterior.ResumeLayout(False)
        Me.pnlSaldoPosterior.PerformLayout()
        Me.pnlSaldoDelPeriodo.ResumeLayout(False)
        Me.pnlSaldoDelPeriodo.PerformLayout()
        Me.pnlSaldoAnterior.ResumeLayout(False)
        Me.pnlSaldoAnterior.PerformLayout()
        CType(Me.dgvDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlSaldoGlobal As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents txtCargosGlo As TextBox
    Friend WithEvents txtSaldoGlo As TextBox
    Friend WithEvents lblCargosGlo As Label
    Friend WithEvents lblSaldoGlo As Label
    Friend WithEvents lblAbonosGlo As Label
    Friend WithEvents txtAbonosGlo As TextBox
    Friend WithEvents pnlSaldoPosterior As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents txtCargosPos As TextBox
    Friend WithEvents txtSaldoPos As TextBox
    Friend WithEvents lblCargosPos As Label
    Friend WithEvents lblSaldoPos As Label
    Friend WithEvents lblAbonosPos As Label
    Friend WithEvents txtAbonosPos As TextBox
    Friend WithEvents pnlSaldoDelPeriodo As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents txtCargosAct As TextBox
    Friend WithEvents txtSaldoAct As TextBox
    Friend WithEvents lblCargosAct As Label
    Friend WithEvents lblSaldoAct As Label
    Friend WithEvents lblAbonosAct As Label
    Friend WithEvents txtAbonosAct As TextBox
    Friend WithEvents pnlSaldoAnterior As Panel
    Friend WithEvents lblPagos As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtCargosAnt As TextBox
    Friend WithEvents txtSaldoAnt As TextBox
    Friend WithEvents lblCargosAnt As Label
    Friend WithEvents lblSaldoAnt As Label
    Friend WithEvents lblAbonosAnt As Label
    Friend WithEvents txtAbonosAnt As TextBox
    Friend WithEvents btnImprimir As Button
    Friend WithEvents pbAvance As ProgressBar
    Friend WithEvents dgvDetalle As DataGridView
    Friend WithEvents dgvCredito As DataGridViewTextBoxColumn
    Friend WithEvents ecFecha As DataGridViewTextBoxColumn
    Friend WithEvents ecHora As DataGridViewTextBoxColumn
    Friend WithEvents ecAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents ecCaja As DataGridViewTextBoxColumn
    Friend WithEvents ecOperacion As DataGridViewTextBoxColumn
    Friend WithEvents ecConsecutivo As DataGridViewTextBoxColumn
    Friend WithEvents ecCargos As DataGridViewTextBoxColumn
    Friend WithEvents ecAbonos As DataGridViewTextBoxColumn
    Friend WithEvents dgvInteres As DataGridViewTextBoxColumn
    Friend WithEvents dgvInteresMoratorio As DataGridViewTextBoxColumn
    Friend WithEvents dgvGastosCobranza As DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionI As DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionIM As DataGridViewTextBoxColumn
    Friend WithEvents dgvBonificacionGC As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuario As DataGridViewTextBoxColumn
    Friend WithEvents ecSaldo As DataGridViewTextBoxColumn
    Friend WithEvents dgvColorOriginal As DataGridViewTextBoxColumn
    Friend WithEvents ecVenta As DataGridViewButtonColumn
    Friend WithEvents ecPagos As DataGridViewButtonColumn
End Class
