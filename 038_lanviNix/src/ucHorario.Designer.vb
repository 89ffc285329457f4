Partial Class ucHorario
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucHorario))
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbIdHorarioE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbHorario = New System.Windows.Forms.GroupBox()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.pnlDescansoEF = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudMMDescansoEF = New System.Windows.Forms.NumericUpDown()
        Me.nudHHDescansoEF = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlDescansoEI = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudMMDescansoEI = New System.Windows.Forms.NumericUpDown()
        Me.nudHHDescansoEI = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlAlimentosEF = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudMMAlimentosEF = New System.Windows.Forms.NumericUpDown()
        Me.nudHHAlimentosEF = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pnlAlimentosEI = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudMMAlimentosEI = New System.Windows.Forms.NumericUpDown()
        Me.nudHHAlimentosEI = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlDescansoF2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudMMDescansoF2 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHDescansoF2 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlDescansoI2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudMMDescansoI2 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHDescansoI2 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlSalidaE = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.nudMMSalidaE = New System.Windows.Forms.NumericUpDown()
        Me.nudHHSalidaE = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.pnlIngresoE = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.nudMMIngresoE = New System.Windows.Forms.NumericUpDown()
        Me.nudHHIngresoE = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.pnlAlimentosF2 = New System.Windows.Forms.Panel()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.nudMMAlimentosF2 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHAlimentosF2 = New System.Windows.Forms.NumericUpDown()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.pnlAlimentosI2 = New System.Windows.Forms.Panel()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.nudMMAlimentosI2 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHAlimentosI2 = New System.Windows.Forms.NumericUpDown()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.pnlsSalida2 = New System.Windows.Forms.Panel()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.nudMMSalida2 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHSalida2 = New System.Windows.Forms.NumericUpDown()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.pnlIngreso2 = New System.Windows.Forms.Panel()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.nudMMIngreso2 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHIngreso2 = New System.Windows.Forms.NumericUpDown()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.pnlDescansoF1 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.nudMMDescansoF1 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHDescansoF1 = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.pnlDescansoI1 = New System.Windows.Forms.Panel()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.nudMMDescansoI1 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHDescansoI1 = New System.Windows.Forms.NumericUpDown()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.pnlSalida1 = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.nudMMSalida1 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHSalida1 = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.pnlAlimentosF1 = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.nudMMAlimentosF1 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHAlimentosF1 = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.pnlAlimentosI1 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.nudMMAlimentosI1 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHAlimentosI1 = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.pnlIngreso1 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.nudMMIngreso1 = New System.Windows.Forms.NumericUpDown()
        Me.nudHHIngreso1 = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtnDomingo = New System.Windows.Forms.RadioButton()
        Me.rbtnSabado = New System.Windows.Forms.RadioButton()
        Me.rbtnViernes = New System.Windows.Forms.RadioButton()
        Me.rbtnJueves = New System.Windows.Forms.RadioButton()
        Me.rbtnMiercoles = New System.Windows.Forms.RadioButton()
        Me.rbtnMartes = New System.Windows.Forms.RadioButton()
        Me.rbtnLunes = New System.Windows.Forms.RadioButton()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chbCADomingo = New System.Windows.Forms.CheckBox()
        Me.chbCASabado = New System.Windows.Forms.CheckBox()
        Me.chbCAViernes = New System.Windows.Forms.CheckBox()
        Me.chbCAJueves = New System.Windows.Forms.CheckBox()
        Me.chbCAMiercoles = New System.Windows.Forms.CheckBox()
        Me.chbCAMartes = New System.Windows.Forms.CheckBox()
        Me.chbCALunes = New System.Windows.Forms.CheckBox()
        Me.pnlCopiar = New System.Windows.Forms.Panel()
        Me.clbSemana = New System.Windows.Forms.CheckedListBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.gbHorario.SuspendLayout()
        Me.pnlDescansoEF.SuspendLayout()
        CType(Me.nudMMDescansoEF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHDescansoEF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDescansoEI.SuspendLayout()
        CType(Me.nudMMDescansoEI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHDescansoEI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAlimentosEF.SuspendLayout()
        CType(Me.nudMMAlimentosEF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHAlimentosEF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAlimentosEI.SuspendLayout()
        CType(Me.nudMMAlimentosEI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHAlimentosEI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDescansoF2.SuspendLayout()
        CType(Me.nudMMDescansoF2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHDescansoF2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDescansoI2.SuspendLayout()
        CType(Me.nudMMDescansoI2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHDescansoI2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSalidaE.SuspendLayout()
        CType(Me.nudMMSalidaE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHSalidaE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIngresoE.SuspendLayout()
        CType(Me.nudMMIngresoE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHIngresoE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAlimentosF2.SuspendLayout()
        CType(Me.nudMMAlimentosF2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHAlimentosF2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAlimentosI2.SuspendLayout()
        CType(Me.nudMMAlimentosI2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHAlimentosI2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlsSalida2.SuspendLayout()
        CType(Me.nudMMSalida2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHSalida2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIngreso2.SuspendLayout()
        CType(Me.nudMMIngreso2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHIngreso2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDescansoF1.SuspendLayout()
        CType(Me.nudMMDescansoF1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHDescansoF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDescansoI1.SuspendLayout()
        CType(Me.nudMMDescansoI1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHDescansoI1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSalida1.SuspendLayout()
        CType(Me.nudMMSalida1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHSalida1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAlimentosF1.SuspendLayout()
        CType(Me.nudMMAlimentosF1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHAlimentosF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAlimentosI1.SuspendLayout()
        CType(Me.nudMMAlimentosI1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHAlimentosI1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIngreso1.SuspendLayout()
        CType(Me.nudMMIngreso1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHHIngreso1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlCopiar.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbDescripcion
        '
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Location = New System.Drawing.Point(92, 32)
        Me.tbDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbDescripcion.MaxLength = 50
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(637, 22)
        Me.tbDescripcion.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 36)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descripción"
        '
        'tbIdHorarioE
        '
        Me.tbIdHorarioE.Location = New System.Drawing.Point(92, 4)
        Me.tbIdHorarioE.Margin = New System.Windows.Forms.Padding(4)
        Me.tbIdHorarioE.Name = "tbIdHorarioE"
        Me.tbIdHorarioE.ReadOnly = True
        Me.tbIdHorarioE.Size = New System.Drawing.Size(63, 22)
        Me.tbIdHorarioE.TabIndex = 1
        Me.tbIdHorarioE.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Horario"
        '
        'gbHorario
        '
        Me.gbHorario.Controls.Add(Me.btnGuardar)
        Me.gbHorario.Controls.Add(Me.pnlDescansoEF)
        Me.gbHorario.Controls.Add(Me.pnlDescansoEI)
        Me.gbHorario.Controls.Add(Me.pnlAlimentosEF)
        Me.gbHorario.Controls.Add(Me.pnlAlimentosEI)
        Me.gbHorario.Controls.Add(Me.pnlDescansoF2)
        Me.gbHorario.Controls.Add(Me.pnlDescansoI2)
        Me.gbHorario.Controls.Add(Me.pnlSalidaE)
        Me.gbHorario.Controls.Add(Me.pnlIngresoE)
        Me.gbHorario.Controls.Add(Me.pnlAlimentosF2)
        Me.gbHorario.Controls.Add(Me.pnlAlimentosI2)
        Me.gbHorario.Controls.Add(Me.pnlsSalida2)
        Me.gbHorario.Controls.Add(Me.pnlIngreso2)
        Me.gbHorario.Controls.Add(Me.pnlDescansoF1)
        Me.gbHorario.Controls.Add(Me.pnlDescansoI1)
        Me.gbHorario.Controls.Add(Me.pnlSalida1)
        Me.gbHorario.Controls.Add(Me.pnlAlimentosF1)
        Me.gbHorario.Controls.Add(Me.pnlAlimentosI1)
        Me.gbHorario.Controls.Add(Me.pnlIngreso1)
        Me.gbHorario.Location = New System.Drawing.Point(115, 73)
        Me.gbHorario.Margin = New System.Windows.Forms.Padding(4)
        Me.gbHorario.Name = "gbHorario"
        Me.gbHorario.Padding = New System.Windows.Forms.Padding(4)
        Me.gbHorario.Size = New System.Drawing.Size(407, 590)
        Me.gbHorario.TabIndex = 6
        Me.gbHorario.TabStop = False
        Me.gbHorario.Text = "Horario"
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.BackColor = System.Drawing.SystemColors.Control
        Me.btnGuardar.BackgroundImage = CType(resources.GetObject("btnGuardar.BackgroundImage"), System.Drawing.Image)
        Me.btnGuardar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGuardar.Location = New System.Drawing.Point(7, 523)
        Me.btnGuardar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(397, 59)
        Me.btnGuardar.TabIndex = 18
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'pnlDescansoEF
        '
        Me.pnlDescansoEF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDescansoEF.Controls.Add(Me.Label9)
        Me.pnlDescansoEF.Controls.Add(Me.Label10)
        Me.pnlDescansoEF.Controls.Add(Me.nudMMDescansoEF)
        Me.pnlDescansoEF.Controls.Add(Me.nudHHDescansoEF)
        Me.pnlDescansoEF.Controls.Add(Me.Label11)
        Me.pnlDescansoEF.Location = New System.Drawing.Point(215, 466)
        Me.pnlDescansoEF.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDescansoEF.Name = "pnlDescansoEF"
        Me.pnlDescansoEF.Size = New System.Drawing.Size(189, 49)
        Me.pnlDescansoEF.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.LightYellow
        Me.Label9.Location = New System.Drawing.Point(-1, 0)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(189, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Descanso Extra fin"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 23)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "HH"
        '
        'nudMMDescansoEF
        '
        Me.nudMMDescansoEF.Location = New System.Drawing.Point(121, 18)
        Me.nudMMDescansoEF.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMDescansoEF.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMDescansoEF.Name = "nudMMDescansoEF"
        Me.nudMMDescansoEF.Size = New System.Drawing.Size(51, 22)
        Me.nudMMDescansoEF.TabIndex = 4
        '
        'nudHHDescansoEF
        '
        Me.nudHHDescansoEF.Location = New System.Drawing.Point(36, 18)
        Me.nudHHDescansoEF.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHDescansoEF.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHDescansoEF.Name = "nudHHDescansoEF"
        Me.nudHHDescansoEF.Size = New System.Drawing.Size(51, 22)
        Me.nudHHDescansoEF.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(91, 23)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 16)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "MM"
        '
        'pnlDescansoEI
        '
        Me.pnlDescansoEI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDescansoEI.Controls.Add(Me.Label12)
        Me.pnlDescansoEI.Controls.Add(Me.Label13)
        Me.pnlDescansoEI.Controls.Add(Me.nudMMDescansoEI)
        Me.pnlDescansoEI.Controls.Add(Me.nudHHDescansoEI)
        Me.pnlDescansoEI.Controls.Add(Me.Label14)
        Me.pnlDescansoEI.Location = New System.Drawing.Point(7, 466)
        Me.pnlDescansoEI.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDescansoEI.Name = "pnlDescansoEI"
        Me.pnlDescansoEI.Size = New System.Drawing.Size(189, 49)
        Me.pnlDescansoEI.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.LightYellow
        Me.Label12.Location = New System.Drawing.Point(-1, 0)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(189, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Descanso Extra inicio"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 23)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 16)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "HH"
        '
        'nudMMDescansoEI
        '
        Me.nudMMDescansoEI.Location = New System.Drawing.Point(121, 18)
        Me.nudMMDescansoEI.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMDescansoEI.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMDescansoEI.Name = "nudMMDescansoEI"
        Me.nudMMDescansoEI.Size = New System.Drawing.Size(51, 22)
        Me.nudMMDescansoEI.TabIndex = 4
        '
        'nudHHDescansoEI
        '
        Me.nudHHDescansoEI.Location = New System.Drawing.Point(36, 18)
        Me.nudHHDescansoEI.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHDescansoEI.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHDescansoEI.Name = "nudHHDescansoEI"
        Me.nudHHDescansoEI.Size = New System.Drawing.Size(51, 22)
        Me.nudHHDescansoEI.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(91, 23)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 16)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "MM"
        '
        'pnlAlimentosEF
        '
        Me.pnlAlimentosEF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlimentosEF.Controls.Add(Me.Label15)
        Me.pnlAlimentosEF.Controls.Add(Me.Label16)
        Me.pnlAlimentosEF.Controls.Add(Me.nudMMAlimentosEF)
        Me.pnlAlimentosEF.Controls.Add(Me.nudHHAlimentosEF)
        Me.pnlAlimentosEF.Controls.Add(Me.Label17)
        Me.pnlAlimentosEF.Location = New System.Drawing.Point(215, 414)
        Me.pnlAlimentosEF.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlAlimentosEF.Name = "pnlAlimentosEF"
        Me.pnlAlimentosEF.Size = New System.Drawing.Size(189, 49)
        Me.pnlAlimentosEF.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.LightGreen
        Me.Label15.Location = New System.Drawing.Point(-1, 0)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(189, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Alimentos Extra fin"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 23)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 16)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "HH"
        '
        'nudMMAlimentosEF
        '
        Me.nudMMAlimentosEF.Location = New System.Drawing.Point(121, 18)
        Me.nudMMAlimentosEF.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMAlimentosEF.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMAlimentosEF.Name = "nudMMAlimentosEF"
        Me.nudMMAlimentosEF.Size = New System.Drawing.Size(51, 22)
        Me.nudMMAlimentosEF.TabIndex = 4
        '
        'nudHHAlimentosEF
        '
        Me.nudHHAlimentosEF.Location = New System.Drawing.Point(36, 18)
        Me.nudHHAlimentosEF.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHAlimentosEF.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHAlimentosEF.Name = "nudHHAlimentosEF"
        Me.nudHHAlimentosEF.Size = New System.Drawing.Size(51, 22)
        Me.nudHHAlimentosEF.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(91, 23)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 16)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "MM"
        '
        'pnlAlimentosEI
        '
        Me.pnlAlimentosEI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlimentosEI.Controls.Add(Me.Label18)
        Me.pnlAlimentosEI.Controls.Add(Me.Label19)
        Me.pnlAlimentosEI.Controls.Add(Me.nudMMAlimentosEI)
        Me.pnlAlimentosEI.Controls.Add(Me.nudHHAlimentosEI)
        Me.pnlAlimentosEI.Controls.Add(Me.Label20)
        Me.pnlAlimentosEI.Location = New System.Drawing.Point(7, 414)
        Me.pnlAlimentosEI.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlAlimentosEI.Name = "pnlAlimentosEI"
        Me.pnlAlimentosEI.Size = New System.Drawing.Size(189, 49)
        Me.pnlAlimentosEI.TabIndex = 14
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.Color.LightGreen
        Me.Label18.Location = New System.Drawing.Point(-1, 0)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(189, 16)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Alimentos Extra inicio"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(4, 23)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 16)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "HH"
        '
        'nudMMAlimentosEI
        '
        Me.nudMMAlimentosEI.Location = New System.Drawing.Point(121, 18)
        Me.nudMMAlimentosEI.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMAlimentosEI.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMAlimentosEI.Name = "nudMMAlimentosEI"
        Me.nudMMAlimentosEI.Size = New System.Drawing.Size(51, 22)
        Me.nudMMAlimentosEI.TabIndex = 4
        '
        'nudHHAlimentosEI
        '
        Me.nudHHAlimentosEI.Location = New System.Drawing.Point(36, 18)
        Me.nudHHAlimentosEI.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHAlimentosEI.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHAlimentosEI.Name = "nudHHAlimentosEI"
        Me.nudHHAlimentosEI.Size = New System.Drawing.Size(51, 22)
        Me.nudHHAlimentosEI.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(91, 23)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 16)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "MM"
        '
        'pnlDescansoF2
        '
        Me.pnlDescansoF2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDescansoF2.Controls.Add(Me.Label3)
        Me.pnlDescansoF2.Controls.Add(Me.Label4)
        Me.pnlDescansoF2.Controls.Add(Me.nudMMDescansoF2)
        Me.pnlDescansoF2.Controls.Add(Me.nudHHDescansoF2)
        Me.pnlDescansoF2.Controls.Add(Me.Label5)
        Me.pnlDescansoF2.Location = New System.Drawing.Point(215, 299)
        Me.pnlDescansoF2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDescansoF2.Name = "pnlDescansoF2"
        Me.pnlDescansoF2.Size = New System.Drawing.Size(189, 49)
        Me.pnlDescansoF2.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.LightYellow
        Me.Label3.Location = New System.Drawing.Point(-1, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Descanso 2 fin"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 23)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "HH"
        '
        'nudMMDescansoF2
        '
        Me.nudMMDescansoF2.Location = New System.Drawing.Point(121, 18)
        Me.nudMMDescansoF2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMDescansoF2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMDescansoF2.Name = "nudMMDescansoF2"
        Me.nudMMDescansoF2.Size = New System.Drawing.Size(51, 22)
        Me.nudMMDescansoF2.TabIndex = 4
        '
        'nudHHDescansoF2
        '
        Me.nudHHDescansoF2.Location = New System.Drawing.Point(36, 18)
        Me.nudHHDescansoF2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHDescansoF2.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHDescansoF2.Name = "nudHHDescansoF2"
        Me.nudHHDescansoF2.Size = New System.Drawing.Size(51, 22)
        Me.nudHHDescansoF2.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(91, 23)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "MM"
        '
        'pnlDescansoI2
        '
        Me.pnlDescansoI2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDescansoI2.Controls.Add(Me.Label6)
        Me.pnlDescansoI2.Controls.Add(Me.Label7)
        Me.pnlDescansoI2.Controls.Add(Me.nudMMDescansoI2)
        Me.pnlDescansoI2.Controls.Add(Me.nudHHDescansoI2)
        Me.pnlDescansoI2.Controls.Add(Me.Label8)
        Me.pnlDescansoI2.Location = New System.Drawing.Point(7, 299)
        Me.pnlDescansoI2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDescansoI2.Name = "pnlDescansoI2"
        Me.pnlDescansoI2.Size = New System.Drawing.Size(189, 49)
        Me.pnlDescansoI2.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.LightYellow
        Me.Label6.Location = New System.Drawing.Point(-1, 0)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(189, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Descanso 2 inicio"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 23)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "HH"
        '
        'nudMMDescansoI2
        '
        Me.nudMMDescansoI2.Location = New System.Drawing.Point(121, 18)
        Me.nudMMDescansoI2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMDescansoI2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMDescansoI2.Name = "nudMMDescansoI2"
        Me.nudMMDescansoI2.Size = New System.Drawing.Size(51, 22)
        Me.nudMMDescansoI2.TabIndex = 4
        '
        'nudHHDescansoI2
        '
        Me.nudHHDescansoI2.Location = New System.Drawing.Point(36, 18)
        Me.nudHHDescansoI2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHDescansoI2.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHDescansoI2.Name = "nudHHDescansoI2"
        Me.nudHHDescansoI2.Size = New System.Drawing.Size(51, 22)
        Me.nudHHDescansoI2.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(91, 23)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 16)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "MM"
        '
        'pnlSalidaE
        '
        Me.pnlSalidaE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSalidaE.Controls.Add(Me.Label44)
        Me.pnlSalidaE.Controls.Add(Me.Label45)
        Me.pnlSalidaE.Controls.Add(Me.nudMMSalidaE)
        Me.pnlSalidaE.Controls.Add(Me.nudHHSalidaE)
        Me.pnlSalidaE.Controls.Add(Me.Label46)
        Me.pnlSalidaE.Location = New System.Drawing.Point(215, 362)
        Me.pnlSalidaE.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlSalidaE.Name = "pnlSalidaE"
        Me.pnlSalidaE.Size = New System.Drawing.Size(189, 49)
        Me.pnlSalidaE.TabIndex = 13
        '
        'Label44
        '
        Me.Label44.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label44.BackColor = System.Drawing.Color.IndianRed
        Me.Label44.Location = New System.Drawing.Point(-1, 0)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(189, 16)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Salida Extra"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(4, 23)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(27, 16)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "HH"
        '
        'nudMMSalidaE
        '
        Me.nudMMSalidaE.Location = New System.Drawing.Point(121, 18)
        Me.nudMMSalidaE.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMSalidaE.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMSalidaE.Name = "nudMMSalidaE"
        Me.nudMMSalidaE.Size = New System.Drawing.Size(51, 22)
        Me.nudMMSalidaE.TabIndex = 4
        '
        'nudHHSalidaE
        '
        Me.nudHHSalidaE.Location = New System.Drawing.Point(36, 18)
        Me.nudHHSalidaE.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHSalidaE.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHSalidaE.Name = "nudHHSalidaE"
        Me.nudHHSalidaE.Size = New System.Drawing.Size(51, 22)
        Me.nudHHSalidaE.TabIndex = 2
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(91, 23)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(29, 16)
        Me.Label46.TabIndex = 3
        Me.Label46.Text = "MM"
        '
        'pnlIngresoE
        '
        Me.pnlIngresoE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIngresoE.Controls.Add(Me.Label47)
        Me.pnlIngresoE.Controls.Add(Me.Label48)
        Me.pnlIngresoE.Controls.Add(Me.nudMMIngresoE)
        Me.pnlIngresoE.Controls.Add(Me.nudHHIngresoE)
        Me.pnlIngresoE.Controls.Add(Me.Label49)
        Me.pnlIngresoE.Location = New System.Drawing.Point(7, 362)
        Me.pnlIngresoE.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlIngresoE.Name = "pnlIngresoE"
        Me.pnlIngresoE.Size = New System.Drawing.Size(189, 49)
        Me.pnlIngresoE.TabIndex = 12
        '
        'Label47
        '
        Me.Label47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.BackColor = System.Drawing.Color.IndianRed
        Me.Label47.Location = New System.Drawing.Point(-1, 0)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(189, 16)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "Ingreso Extra"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(4, 23)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(27, 16)
        Me.Label48.TabIndex = 1
        Me.Label48.Text = "HH"
        '
        'nudMMIngresoE
        '
        Me.nudMMIngresoE.Location = New System.Drawing.Point(121, 18)
        Me.nudMMIngresoE.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMIngresoE.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMIngresoE.Name = "nudMMIngresoE"
        Me.nudMMIngresoE.Size = New System.Drawing.Size(51, 22)
        Me.nudMMIngresoE.TabIndex = 4
        '
        'nudHHIngresoE
        '
        Me.nudHHIngresoE.Location = New System.Drawing.Point(36, 18)
        Me.nudHHIngresoE.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHIngresoE.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHIngresoE.Name = "nudHHIngresoE"
        Me.nudHHIngresoE.Size = New System.Drawing.Size(51, 22)
        Me.nudHHIngresoE.TabIndex = 2
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(91, 23)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 16)
        Me.Label49.TabIndex = 3
        Me.Label49.Text = "MM"
        '
        'pnlAlimentosF2
        '
        Me.pnlAlimentosF2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlimentosF2.Controls.Add(Me.Label71)
        Me.pnlAlimentosF2.Controls.Add(Me.Label72)
        Me.pnlAlimentosF2.Controls.Add(Me.nudMMAlimentosF2)
        Me.pnlAlimentosF2.Controls.Add(Me.nudHHAlimentosF2)
        Me.pnlAlimentosF2.Controls.Add(Me.Label73)
        Me.pnlAlimentosF2.Location = New System.Drawing.Point(215, 246)
        Me.pnlAlimentosF2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlAlimentosF2.Name = "pnlAlimentosF2"
        Me.pnlAlimentosF2.Size = New System.Drawing.Size(189, 49)
        Me.pnlAlimentosF2.TabIndex = 9
        '
        'Label71
        '
        Me.Label71.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label71.BackColor = System.Drawing.Color.LightGreen
        Me.Label71.Location = New System.Drawing.Point(-1, 0)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(189, 16)
        Me.Label71.TabIndex = 0
        Me.Label71.Text = "Alimentos 2 fin"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(4, 23)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(27, 16)
        Me.Label72.TabIndex = 1
        Me.Label72.Text = "HH"
        '
        'nudMMAlimentosF2
        '
        Me.nudMMAlimentosF2.Location = New System.Drawing.Point(121, 18)
        Me.nudMMAlimentosF2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMAlimentosF2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMAlimentosF2.Name = "nudMMAlimentosF2"
        Me.nudMMAlimentosF2.Size = New System.Drawing.Size(51, 22)
        Me.nudMMAlimentosF2.TabIndex = 4
        '
        'nudHHAlimentosF2
        '
        Me.nudHHAlimentosF2.Location = New System.Drawing.Point(36, 18)
        Me.nudHHAlimentosF2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHAlimentosF2.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHAlimentosF2.Name = "nudHHAlimentosF2"
        Me.nudHHAlimentosF2.Size = New System.Drawing.Size(51, 22)
        Me.nudHHAlimentosF2.TabIndex = 2
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(91, 23)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(29, 16)
        Me.Label73.TabIndex = 3
        Me.Label73.Text = "MM"
        '
        'pnlAlimentosI2
        '
        Me.pnlAlimentosI2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlimentosI2.Controls.Add(Me.Label74)
        Me.pnlAlimentosI2.Controls.Add(Me.Label75)
        Me.pnlAlimentosI2.Controls.Add(Me.nudMMAlimentosI2)
        Me.pnlAlimentosI2.Controls.Add(Me.nudHHAlimentosI2)
        Me.pnlAlimentosI2.Controls.Add(Me.Label76)
        Me.pnlAlimentosI2.Location = New System.Drawing.Point(7, 246)
        Me.pnlAlimentosI2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlAlimentosI2.Name = "pnlAlimentosI2"
        Me.pnlAlimentosI2.Size = New System.Drawing.Size(189, 49)
        Me.pnlAlimentosI2.TabIndex = 8
        '
        'Label74
        '
        Me.Label74.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label74.BackColor = System.Drawing.Color.LightGreen
        Me.Label74.Location = New System.Drawing.Point(-1, 0)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(189, 16)
        Me.Label74.TabIndex = 0
        Me.Label74.Text = "Alimentos 2 inicio"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(4, 23)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(27, 16)
        Me.Label75.TabIndex = 1
        Me.Label75.Text = "HH"
        '
        'nudMMAlimentosI2
        '
        Me.nudMMAlimentosI2.Location = New System.Drawing.Point(121, 18)
        Me.nudMMAlimentosI2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMAlimentosI2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMAlimentosI2.Name = "nudMMAlimentosI2"
        Me.nudMMAlimentosI2.Size = New System.Drawing.Size(51, 22)
        Me.nudMMAlimentosI2.TabIndex = 4
        '
        'nudHHAlimentosI2
        '
        Me.nudHHAlimentosI2.Location = New System.Drawing.Point(36, 18)
        Me.nudHHAlimentosI2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHAlimentosI2.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHAlimentosI2.Name = "nudHHAlimentosI2"
        Me.nudHHAlimentosI2.Size = New System.Drawing.Size(51, 22)
        Me.nudHHAlimentosI2.TabIndex = 2
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(91, 23)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(29, 16)
        Me.Label76.TabIndex = 3
        Me.Label76.Text = "MM"
        '
        'pnlsSalida2
        '
        Me.pnlsSalida2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlsSalida2.Controls.Add(Me.Label65)
        Me.pnlsSalida2.Controls.Add(Me.Label66)
        Me.pnlsSalida2.Controls.Add(Me.nudMMSalida2)
        Me.pnlsSalida2.Controls.Add(Me.nudHHSalida2)
        Me.pnlsSalida2.Controls.Add(Me.Label67)
        Me.pnlsSalida2.Location = New System.Drawing.Point(215, 193)
        Me.pnlsSalida2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlsSalida2.Name = "pnlsSalida2"
        Me.pnlsSalida2.Size = New System.Drawing.Size(189, 49)
        Me.pnlsSalida2.TabIndex = 7
        '
        'Label65
        '
        Me.Label65.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label65.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label65.Location = New System.Drawing.Point(-1, 0)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(189, 16)
        Me.Label65.TabIndex = 0
        Me.Label65.Text = "Salida 2"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(4, 23)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(27, 16)
        Me.Label66.TabIndex = 1
        Me.Label66.Text = "HH"
        '
        'nudMMSalida2
        '
        Me.nudMMSalida2.Location = New System.Drawing.Point(121, 18)
        Me.nudMMSalida2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMSalida2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMSalida2.Name = "nudMMSalida2"
        Me.nudMMSalida2.Size = New System.Drawing.Size(51, 22)
        Me.nudMMSalida2.TabIndex = 4
        '
        'nudHHSalida2
        '
        Me.nudHHSalida2.Location = New System.Drawing.Point(36, 18)
        Me.nudHHSalida2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHSalida2.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHSalida2.Name = "nudHHSalida2"
        Me.nudHHSalida2.Size = New System.Drawing.Size(51, 22)
        Me.nudHHSalida2.TabIndex = 2
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(91, 23)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(29, 16)
        Me.Label67.TabIndex = 3
        Me.Label67.Text = "MM"
        '
        'pnlIngreso2
        '
        Me.pnlIngreso2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIngreso2.Controls.Add(Me.Label68)
        Me.pnlIngreso2.Controls.Add(Me.Label69)
        Me.pnlIngreso2.Controls.Add(Me.nudMMIngreso2)
        Me.pnlIngreso2.Controls.Add(Me.nudHHIngreso2)
        Me.pnlIngreso2.Controls.Add(Me.Label70)
        Me.pnlIngreso2.Location = New System.Drawing.Point(7, 193)
        Me.pnlIngreso2.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlIngreso2.Name = "pnlIngreso2"
        Me.pnlIngreso2.Size = New System.Drawing.Size(189, 49)
        Me.pnlIngreso2.TabIndex = 6
        '
        'Label68
        '
        Me.Label68.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label68.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label68.Location = New System.Drawing.Point(-1, 0)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(189, 16)
        Me.Label68.TabIndex = 0
        Me.Label68.Text = "Ingreso 2"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(4, 23)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(27, 16)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "HH"
        '
        'nudMMIngreso2
        '
        Me.nudMMIngreso2.Location = New System.Drawing.Point(121, 18)
        Me.nudMMIngreso2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMIngreso2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMIngreso2.Name = "nudMMIngreso2"
        Me.nudMMIngreso2.Size = New System.Drawing.Size(51, 22)
        Me.nudMMIngreso2.TabIndex = 4
        '
        'nudHHIngreso2
        '
        Me.nudHHIngreso2.Location = New System.Drawing.Point(36, 18)
        Me.nudHHIngreso2.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHIngreso2.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHIngreso2.Name = "nudHHIngreso2"
        Me.nudHHIngreso2.Size = New System.Drawing.Size(51, 22)
        Me.nudHHIngreso2.TabIndex = 2
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(91, 23)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(29, 16)
        Me.Label70.TabIndex = 3
        Me.Label70.Text = "MM"
        '
        'pnlDescansoF1
        '
        Me.pnlDescansoF1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDescansoF1.Controls.Add(Me.Label59)
        Me.pnlDescansoF1.Controls.Add(Me.Label60)
        Me.pnlDescansoF1.Controls.Add(Me.nudMMDescansoF1)
        Me.pnlDescansoF1.Controls.Add(Me.nudHHDescansoF1)
        Me.pnlDescansoF1.Controls.Add(Me.Label61)
        Me.pnlDescansoF1.Location = New System.Drawing.Point(215, 128)
        Me.pnlDescansoF1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDescansoF1.Name = "pnlDescansoF1"
        Me.pnlDescansoF1.Size = New System.Drawing.Size(189, 49)
        Me.pnlDescansoF1.TabIndex = 5
        '
        'Label59
        '
        Me.Label59.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label59.BackColor = System.Drawing.Color.LightYellow
        Me.Label59.Location = New System.Drawing.Point(-1, 0)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(189, 16)
        Me.Label59.TabIndex = 0
        Me.Label59.Text = "Descanso 1 fin"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(4, 23)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(27, 16)
        Me.Label60.TabIndex = 1
        Me.Label60.Text = "HH"
        '
        'nudMMDescansoF1
        '
        Me.nudMMDescansoF1.Location = New System.Drawing.Point(121, 18)
        Me.nudMMDescansoF1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMDescansoF1.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMDescansoF1.Name = "nudMMDescansoF1"
        Me.nudMMDescansoF1.Size = New System.Drawing.Size(51, 22)
        Me.nudMMDescansoF1.TabIndex = 4
        '
        'nudHHDescansoF1
        '
        Me.nudHHDescansoF1.Location = New System.Drawing.Point(36, 18)
        Me.nudHHDescansoF1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHDescansoF1.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHDescansoF1.Name = "nudHHDescansoF1"
        Me.nudHHDescansoF1.Size = New System.Drawing.Size(51, 22)
        Me.nudHHDescansoF1.TabIndex = 2
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(91, 23)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(29, 16)
        Me.Label61.TabIndex = 3
        Me.Label61.Text = "MM"
        '
        'pnlDescansoI1
        '
        Me.pnlDescansoI1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDescansoI1.Controls.Add(Me.Label62)
        Me.pnlDescansoI1.Controls.Add(Me.Label63)
        Me.pnlDescansoI1.Controls.Add(Me.nudMMDescansoI1)
        Me.pnlDescansoI1.Controls.Add(Me.nudHHDescansoI1)
        Me.pnlDescansoI1.Controls.Add(Me.Label64)
        Me.pnlDescansoI1.Location = New System.Drawing.Point(7, 128)
        Me.pnlDescansoI1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDescansoI1.Name = "pnlDescansoI1"
        Me.pnlDescansoI1.Size = New System.Drawing.Size(189, 49)
        Me.pnlDescansoI1.TabIndex = 4
        '
        'Label62
        '
        Me.Label62.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label62.BackColor = System.Drawing.Color.LightYellow
        Me.Label62.Location = New System.Drawing.Point(-1, 0)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(189, 16)
        Me.Label62.TabIndex = 0
        Me.Label62.Text = "Descanso 1 inicio"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(4, 23)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(27, 16)
        Me.Label63.TabIndex = 1
        Me.Label63.Text = "HH"
        '
        'nudMMDescansoI1
        '
        Me.nudMMDescansoI1.Location = New System.Drawing.Point(121, 18)
        Me.nudMMDescansoI1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMDescansoI1.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMDescansoI1.Name = "nudMMDescansoI1"
        Me.nudMMDescansoI1.Size = New System.Drawing.Size(51, 22)
        Me.nudMMDescansoI1.TabIndex = 4
        '
        'nudHHDescansoI1
        '
        Me.nudHHDescansoI1.Location = New System.Drawing.Point(36, 18)
        Me.nudHHDescansoI1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHDescansoI1.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHDescansoI1.Name = "nudHHDescansoI1"
        Me.nudHHDescansoI1.Size = New System.Drawing.Size(51, 22)
        Me.nudHHDescansoI1.TabIndex = 2
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(91, 23)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(29, 16)
        Me.Label64.TabIndex = 3
        Me.Label64.Text = "MM"
        '
        'pnlSalida1
        '
        Me.pnlSalida1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSalida1.Controls.Add(Me.Label35)
        Me.pnlSalida1.Controls.Add(Me.Label36)
        Me.pnlSalida1.Controls.Add(Me.nudMMSalida1)
        Me.pnlSalida1.Controls.Add(Me.nudHHSalida1)
        Me.pnlSalida1.Controls.Add(Me.Label37)
        Me.pnlSalida1.Location = New System.Drawing.Point(215, 20)
        Me.pnlSalida1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlSalida1.Name = "pnlSalida1"
        Me.pnlSalida1.Size = New System.Drawing.Size(189, 49)
        Me.pnlSalida1.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label35.Location = New System.Drawing.Point(-1, 0)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(189, 16)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Salida 1"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(4, 23)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 16)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "HH"
        '
        'nudMMSalida1
        '
        Me.nudMMSalida1.Location = New System.Drawing.Point(121, 18)
        Me.nudMMSalida1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMSalida1.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMSalida1.Name = "nudMMSalida1"
        Me.nudMMSalida1.Size = New System.Drawing.Size(51, 22)
        Me.nudMMSalida1.TabIndex = 4
        '
        'nudHHSalida1
        '
        Me.nudHHSalida1.Location = New System.Drawing.Point(36, 18)
        Me.nudHHSalida1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHSalida1.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHSalida1.Name = "nudHHSalida1"
        Me.nudHHSalida1.Size = New System.Drawing.Size(51, 22)
        Me.nudHHSalida1.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(91, 23)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 16)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "MM"
        '
        'pnlAlimentosF1
        '
        Me.pnlAlimentosF1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlimentosF1.Controls.Add(Me.Label41)
        Me.pnlAlimentosF1.Controls.Add(Me.Label42)
        Me.pnlAlimentosF1.Controls.Add(Me.nudMMAlimentosF1)
        Me.pnlAlimentosF1.Controls.Add(Me.nudHHAlimentosF1)
        Me.pnlAlimentosF1.Controls.Add(Me.Label43)
        Me.pnlAlimentosF1.Location = New System.Drawing.Point(215, 75)
        Me.pnlAlimentosF1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlAlimentosF1.Name = "pnlAlimentosF1"
        Me.pnlAlimentosF1.Size = New System.Drawing.Size(189, 49)
        Me.pnlAlimentosF1.TabIndex = 3
        '
        'Label41
        '
        Me.Label41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label41.BackColor = System.Drawing.Color.LightGreen
        Me.Label41.Location = New System.Drawing.Point(-1, 0)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(189, 16)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Alimentos 1 fin"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(4, 23)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(27, 16)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "HH"
        '
        'nudMMAlimentosF1
        '
        Me.nudMMAlimentosF1.Location = New System.Drawing.Point(121, 18)
        Me.nudMMAlimentosF1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMAlimentosF1.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMAlimentosF1.Name = "nudMMAlimentosF1"
        Me.nudMMAlimentosF1.Size = New System.Drawing.Size(51, 22)
        Me.nudMMAlimentosF1.TabIndex = 4
        '
        'nudHHAlimentosF1
        '
        Me.nudHHAlimentosF1.Location = New System.Drawing.Point(36, 18)
        Me.nudHHAlimentosF1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHAlimentosF1.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHAlimentosF1.Name = "nudHHAlimentosF1"
        Me.nudHHAlimentosF1.Size = New System.Drawing.Size(51, 22)
        Me.nudHHAlimentosF1.TabIndex = 2
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(91, 23)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(29, 16)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "MM"
        '
        'pnlAlimentosI1
        '
        Me.pnlAlimentosI1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlimentosI1.Controls.Add(Me.Label38)
        Me.pnlAlimentosI1.Controls.Add(Me.Label39)
        Me.pnlAlimentosI1.Controls.Add(Me.nudMMAlimentosI1)
        Me.pnlAlimentosI1.Controls.Add(Me.nudHHAlimentosI1)
        Me.pnlAlimentosI1.Controls.Add(Me.Label40)
        Me.pnlAlimentosI1.Location = New System.Drawing.Point(7, 75)
        Me.pnlAlimentosI1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlAlimentosI1.Name = "pnlAlimentosI1"
        Me.pnlAlimentosI1.Size = New System.Drawing.Size(189, 49)
        Me.pnlAlimentosI1.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label38.BackColor = System.Drawing.Color.LightGreen
        Me.Label38.Location = New System.Drawing.Point(-1, 0)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(189, 16)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Alimentos 1 inicio"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(4, 23)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(27, 16)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "HH"
        '
        'nudMMAlimentosI1
        '
        Me.nudMMAlimentosI1.Location = New System.Drawing.Point(121, 18)
        Me.nudMMAlimentosI1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMAlimentosI1.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMAlimentosI1.Name = "nudMMAlimentosI1"
        Me.nudMMAlimentosI1.Size = New System.Drawing.Size(51, 22)
        Me.nudMMAlimentosI1.TabIndex = 4
        '
        'nudHHAlimentosI1
        '
        Me.nudHHAlimentosI1.Location = New System.Drawing.Point(36, 18)
        Me.nudHHAlimentosI1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHAlimentosI1.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHAlimentosI1.Name = "nudHHAlimentosI1"
        Me.nudHHAlimentosI1.Size = New System.Drawing.Size(51, 22)
        Me.nudHHAlimentosI1.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(91, 23)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 16)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "MM"
        '
        'pnlIngreso1
        '
        Me.pnlIngreso1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIngreso1.Controls.Add(Me.Label34)
        Me.pnlIngreso1.Controls.Add(Me.Label32)
        Me.pnlIngreso1.Controls.Add(Me.nudMMIngreso1)
        Me.pnlIngreso1.Controls.Add(Me.nudHHIngreso1)
        Me.pnlIngreso1.Controls.Add(Me.Label33)
        Me.pnlIngreso1.Location = New System.Drawing.Point(7, 20)
        Me.pnlIngreso1.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlIngreso1.Name = "pnlIngreso1"
        Me.pnlIngreso1.Size = New System.Drawing.Size(189, 49)
        Me.pnlIngreso1.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label34.Location = New System.Drawing.Point(-1, 0)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(189, 16)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Ingreso 1"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(4, 23)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 16)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "HH"
        '
        'nudMMIngreso1
        '
        Me.nudMMIngreso1.Location = New System.Drawing.Point(121, 18)
        Me.nudMMIngreso1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudMMIngreso1.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMMIngreso1.Name = "nudMMIngreso1"
        Me.nudMMIngreso1.Size = New System.Drawing.Size(51, 22)
        Me.nudMMIngreso1.TabIndex = 4
        '
        'nudHHIngreso1
        '
        Me.nudHHIngreso1.Location = New System.Drawing.Point(36, 18)
        Me.nudHHIngreso1.Margin = New System.Windows.Forms.Padding(4)
        Me.nudHHIngreso1.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHHIngreso1.Name = "nudHHIngreso1"
        Me.nudHHIngreso1.Size = New System.Drawing.Size(51, 22)
        Me.nudHHIngreso1.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(91, 23)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 16)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "MM"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(648, 585)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(83, 76)
        Me.btnAceptar.TabIndex = 7
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtnDomingo)
        Me.GroupBox2.Controls.Add(Me.rbtnSabado)
        Me.GroupBox2.Controls.Add(Me.rbtnViernes)
        Me.GroupBox2.Controls.Add(Me.rbtnJueves)
        Me.GroupBox2.Controls.Add(Me.rbtnMiercoles)
        Me.GroupBox2.Controls.Add(Me.rbtnMartes)
        Me.GroupBox2.Controls.Add(Me.rbtnLunes)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(91, 205)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Copiar de:"
        '
        'rbtnDomingo
        '
        Me.rbtnDomingo.AutoSize = True
        Me.rbtnDomingo.Location = New System.Drawing.Point(13, 178)
        Me.rbtnDomingo.Name = "rbtnDomingo"
        Me.rbtnDomingo.Size = New System.Drawing.Size(38, 20)
        Me.rbtnDomingo.TabIndex = 6
        Me.rbtnDomingo.TabStop = True
        Me.rbtnDomingo.Text = "D"
        Me.rbtnDomingo.UseVisualStyleBackColor = True
        '
        'rbtnSabado
        '
        Me.rbtnSabado.AutoSize = True
        Me.rbtnSabado.Location = New System.Drawing.Point(13, 152)
        Me.rbtnSabado.Name = "rbtnSabado"
        Me.rbtnSabado.Size = New System.Drawing.Size(37, 20)
        Me.rbtnSabado.TabIndex = 5
        Me.rbtnSabado.TabStop = True
        Me.rbtnSabado.Text = "S"
        Me.rbtnSabado.UseVisualStyleBackColor = True
        '
        'rbtnViernes
        '
        Me.rbtnViernes.AutoSize = True
        Me.rbtnViernes.Location = New System.Drawing.Point(13, 126)
        Me.rbtnViernes.Name = "rbtnViernes"
        Me.rbtnViernes.Size = New System.Drawing.Size(37, 20)
        Me.rbtnViernes.TabIndex = 4
        Me.rbtnViernes.TabStop = True
        Me.rbtnViernes.Text = "V"
        Me.rbtnViernes.UseVisualStyleBackColor = True
        '
        'rbtnJueves
        '
        Me.rbtnJueves.AutoSize = True
        Me.rbtnJueves.Location = New System.Drawing.Point(13, 100)
        Me.rbtnJueves.Name = "rbtnJueves"
        Me.rbtnJueves.Size = New System.Drawing.Size(35, 20)
        Me.rbtnJueves.TabIndex = 3
        Me.rbtnJueves.TabStop = True
        Me.rbtnJueves.Text = "J"
        Me.rbtnJueves.UseVisualStyleBackColor = True
        '
        'rbtnMiercoles
        '
        Me.rbtnMiercoles.AutoSize = True
        Me.rbtnMiercoles.Location = New System.Drawing.Point(13, 74)
        Me.rbtnMiercoles.Name = "rbtnMiercoles"
        Me.rbtnMiercoles.Size = New System.Drawing.Size(39, 20)
        Me.rbtnMiercoles.TabIndex = 2
        Me.rbtnMiercoles.TabStop = True
        Me.rbtnMiercoles.Text = "M"
        Me.rbtnMiercoles.UseVisualStyleBackColor = True
        '
        'rbtnMartes
        '
        Me.rbtnMartes.AutoSize = True
        Me.rbtnMartes.Location = New System.Drawing.Point(13, 48)
        Me.rbtnMartes.Name = "rbtnMartes"
        Me.rbtnMartes.Size = New System.Drawing.Size(39, 20)
        Me.rbtnMartes.TabIndex = 1
        Me.rbtnMartes.TabStop = True
        Me.rbtnMartes.Text = "M"
        Me.rbtnMartes.UseVisualStyleBackColor = True
        '
        'rbtnLunes
        '
        Me.rbtnLunes.AutoSize = True
        Me.rbtnLunes.Location = New System.Drawing.Point(13, 22)
        Me.rbtnLunes.Name = "rbtnLunes"
        Me.rbtnLunes.Size = New System.Drawing.Size(35, 20)
        Me.rbtnLunes.TabIndex = 0
        Me.rbtnLunes.TabStop = True
        Me.rbtnLunes.Text = "L"
        Me.rbtnLunes.UseVisualStyleBackColor = True
        '
        'btnProcesar
        '
        Me.btnProcesar.BackColor = System.Drawing.SystemColors.Control
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcesar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnProcesar.Location = New System.Drawing.Point(99, 173)
        Me.btnProcesar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(95, 78)
        Me.btnProcesar.TabIndex = 19
        Me.btnProcesar.Text = "Procesar"
        Me.btnProcesar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProcesar.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chbCADomingo)
        Me.GroupBox3.Controls.Add(Me.chbCASabado)
        Me.GroupBox3.Controls.Add(Me.chbCAViernes)
        Me.GroupBox3.Controls.Add(Me.chbCAJueves)
        Me.GroupBox3.Controls.Add(Me.chbCAMiercoles)
        Me.GroupBox3.Controls.Add(Me.chbCAMartes)
        Me.GroupBox3.Controls.Add(Me.chbCALunes)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 211)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(91, 223)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Copiar a:"
        '
        'chbCADomingo
        '
        Me.chbCADomingo.Location = New System.Drawing.Point(13, 195)
        Me.chbCADomingo.Margin = New System.Windows.Forms.Padding(4)
        Me.chbCADomingo.Name = "chbCADomingo"
        Me.chbCADomingo.Size = New System.Drawing.Size(45, 21)
        Me.chbCADomingo.TabIndex = 6
        Me.chbCADomingo.Tag = "6"
        Me.chbCADomingo.Text = "D"
        Me.chbCADomingo.UseVisualStyleBackColor = True
        '
        'chbCASabado
        '
        Me.chbCASabado.AutoSize = True
        Me.chbCASabado.Location = New System.Drawing.Point(13, 167)
        Me.chbCASabado.Margin = New System.Windows.Forms.Padding(4)
        Me.chbCASabado.Name = "chbCASabado"
        Me.chbCASabado.Size = New System.Drawing.Size(38, 20)
        Me.chbCASabado.TabIndex = 5
        Me.chbCASabado.Tag = "5"
        Me.chbCASabado.Text = "S"
        Me.chbCASabado.UseVisualStyleBackColor = True
        '
        'chbCAViernes
        '
        Me.chbCAViernes.AutoSize = True
        Me.chbCAViernes.Location = New System.Drawing.Point(13, 138)
        Me.chbCAViernes.Margin = New System.Windows.Forms.Padding(4)
        Me.chbCAViernes.Name = "chbCAViernes"
        Me.chbCAViernes.Size = New System.Drawing.Size(38, 20)
        Me.chbCAViernes.TabIndex = 4
        Me.chbCAViernes.Tag = "4"
        Me.chbCAViernes.Text = "V"
        Me.chbCAViernes.UseVisualStyleBackColor = True
        '
        'chbCAJueves
        '
        Me.chbCAJueves.AutoSize = True
        Me.chbCAJueves.Location = New System.Drawing.Point(13, 110)
        Me.chbCAJueves.Margin = New System.Windows.Forms.Padding(4)
        Me.chbCAJueves.Name = "chbCAJueves"
        Me.chbCAJueves.Size = New System.Drawing.Size(36, 20)
        Me.chbCAJueves.TabIndex = 3
        Me.chbCAJueves.Tag = "3"
        Me.chbCAJueves.Text = "J"
        Me.chbCAJueves.UseVisualStyleBackColor = True
        '
        'chbCAMiercoles
        '
        Me.chbCAMiercoles.AutoSize = True
        Me.chbCAMiercoles.Location = New System.Drawing.Point(13, 82)
        Me.chbCAMiercoles.Margin = New System.Windows.Forms.Padding(4)
        Me.chbCAMiercoles.Name = "chbCAMiercoles"
        Me.chbCAMiercoles.Size = New System.Drawing.Size(40, 20)
        Me.chbCAMiercoles.TabIndex = 2
        Me.chbCAMiercoles.Tag = "2"
        Me.chbCAMiercoles.Text = "M"
        Me.chbCAMiercoles.UseVisualStyleBackColor = True
        '
        'chbCAMartes
        '
        Me.chbCAMartes.AutoSize = True
        Me.chbCAMartes.Location = New System.Drawing.Point(13, 54)
        Me.chbCAMartes.Margin = New System.Windows.Forms.Padding(4)
        Me.chbCAMartes.Name = "chbCAMartes"
        Me.chbCAMartes.Size = New System.Drawing.Size(40, 20)
        Me.chbCAMartes.TabIndex = 1
        Me.chbCAMartes.Tag = "1"
        Me.chbCAMartes.Text = "M"
        Me.chbCAMartes.UseVisualStyleBackColor = True
        '
        'chbCALunes
        '
        Me.chbCALunes.AutoSize = True
        Me.chbCALunes.Location = New System.Drawing.Point(13, 25)
        Me.chbCALunes.Margin = New System.Windows.Forms.Padding(4)
        Me.chbCALunes.Name = "chbCALunes"
        Me.chbCALunes.Size = New System.Drawing.Size(36, 20)
        Me.chbCALunes.TabIndex = 0
        Me.chbCALunes.Tag = "0"
        Me.chbCALunes.Text = "L"
        Me.chbCALunes.UseVisualStyleBackColor = True
        '
        'pnlCopiar
        '
        Me.pnlCopiar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCopiar.Controls.Add(Me.GroupBox2)
        Me.pnlCopiar.Controls.Add(Me.btnProcesar)
        Me.pnlCopiar.Controls.Add(Me.GroupBox3)
        Me.pnlCopiar.Location = New System.Drawing.Point(526, 80)
        Me.pnlCopiar.Name = "pnlCopiar"
        Me.pnlCopiar.Size = New System.Drawing.Size(200, 439)
        Me.pnlCopiar.TabIndex = 21
        '
        'clbSemana
        '
        Me.clbSemana.FormattingEnabled = True
        Me.clbSemana.Items.AddRange(New Object() {"Lunes", "Martes", "Miercoles", "Jueves", "Viernes", "Sabado", "Domingo"})
        Me.clbSemana.Location = New System.Drawing.Point(7, 80)
        Me.clbSemana.Name = "clbSemana"
        Me.clbSemana.Size = New System.Drawing.Size(101, 140)
        Me.clbSemana.TabIndex = 22
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 61)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 16)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "Días laborales"
        '
        'ucHorario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.clbSemana)
        Me.Controls.Add(Me.pnlCopiar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.gbHorario)
        Me.Controls.Add(Me.tbIdHorarioE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.Label2)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucHorario"
        Me.Size = New System.Drawing.Size(735, 665)
        Me.gbHorario.ResumeLayout(False)
        Me.pnlDescansoEF.ResumeLayout(False)
        Me.pnlDescansoEF.PerformLayout()
        CType(Me.nudMMDescansoEF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHDescansoEF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDescansoEI.ResumeLayout(False)
        Me.pnlDescansoEI.PerformLayout()
        CType(Me.nudMMDescansoEI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHDescansoEI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAlimentosEF.ResumeLayout(False)
        Me.pnlAlimentosEF.PerformLayout()
        CType(Me.nudMMAlimentosEF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHAlimentosEF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAlimentosEI.ResumeLayout(False)
        Me.pnlAlimentosEI.PerformLayout()
        CType(Me.nudMMAlimentosEI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHAlimentosEI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDescansoF2.ResumeLayout(False)
        Me.pnlDescansoF2.PerformLayout()
        CType(Me.nudMMDescansoF2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHDescansoF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDescansoI2.ResumeLayout(False)
        Me.pnlDescansoI2.PerformLayout()
        CType(Me.nudMMDescansoI2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHDescansoI2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSalidaE.ResumeLayout(False)
        Me.pnlSalidaE.PerformLayout()
        CType(Me.nudMMSalidaE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHSalidaE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIngresoE.ResumeLayout(False)
        Me.pnlIngresoE.PerformLayout()
        CType(Me.nudMMIngresoE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHIngresoE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAlimentosF2.ResumeLayout(False)
        Me.pnlAlimentosF2.PerformLayout()
        CType(Me.nudMMAlimentosF2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHAlimentosF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAlimentosI2.ResumeLayout(False)
        Me.pnlAlimentosI2.PerformLayout()
        CType(Me.nudMMAlimentosI2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHAlimentosI2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlsSalida2.ResumeLayout(False)
        Me.pnlsSalida2.PerformLayout()
        CType(Me.nudMMSalida2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHSalida2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIngreso2.ResumeLayout(False)
        Me.pnlIngreso2.PerformLayout()
        CType(Me.nudMMIngreso2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHIngreso2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDescansoF1.ResumeLayout(False)
        Me.pnlDescansoF1.PerformLayout()
        CType(Me.nudMMDescansoF1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHDescansoF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDescansoI1.ResumeLayout(False)
        Me.pnlDescansoI1.PerformLayout()
        CType(Me.nudMMDescansoI1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHDescansoI1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSalida1.ResumeLayout(False)
        Me.pnlSalida1.PerformLayout()
        CType(Me.nudMMSalida1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHSalida1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAlimentosF1.ResumeLayout(False)
        Me.pnlAlimentosF1.PerformLayout()
        CType(Me.nudMMAlimentosF1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHAlimentosF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAlimentosI1.ResumeLayout(False)
        Me.pnlAlimentosI1.PerformLayout()
        CType(Me.nudMMAlimentosI1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHAlimentosI1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIngreso1.ResumeLayout(False)
        Me.pnlIngreso1.PerformLayout()
        CType(Me.nudMMIngreso1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHHIngreso1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.pnlCopiar.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
