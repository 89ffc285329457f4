Partial Class ucCapturarEstructura
    Inherits System.Windows.Forms.UserControl

'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCapturarEstructura))
        Me.lblN5 = New System.Windows.Forms.Label
        Me.lblN4 = New System.Windows.Forms.Label
        Me.lblN3 = New System.Windows.Forms.Label
        Me.lblN2 = New System.Windows.Forms.Label
        Me.lblN1 = New System.Windows.Forms.Label
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.lblRN5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblRN4 = New System.Windows.Forms.Label
        Me.tcConfiguracion = New System.Windows.Forms.TabControl
        Me.tpNivel1 = New System.Windows.Forms.TabPage
        Me.cmbTablaAUtilizarN1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.tbDescripcionN1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblEjemploRealN1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudCdeCN1 = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.rbtnNumericoN1 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfanumericoN1 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfabeticoN1 = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.tpNivel2 = New System.Windows.Forms.TabPage
        Me.cmbTablaAUtilizarN2 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chbUltimoNivelN2 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.tbDescripcionN2 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblEjemploRealN2 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.nudCdeCN2 = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.rbtnNumericoN2 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfanumericoN2 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfabeticoN2 = New System.Windows.Forms.RadioButton
        Me.Label18 = New System.Windows.Forms.Label
        Me.tpNivel3 = New System.Windows.Forms.TabPage
        Me.cmbTablaAUtilizarN3 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chbUltimoNivelN3 = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tbDescripcionN3 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblEjemploRealN3 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.nudCdeCN3 = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.rbtnNumericoN3 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfanumericoN3 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfabeticoN3 = New System.Windows.Forms.RadioButton
        Me.Label25 = New System.Windows.Forms.Label
        Me.tpNivel4 = New System.Windows.Forms.TabPage
        Me.cmbTablaAUtilizarN4 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chbUltimoNivelN4 = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.tbDescripcionN4 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblEjemploRealN4 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.nudCdeCN4 = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.rbtnNumericoN4 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfanumericoN4 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfabeticoN4 = New System.Windows.Forms.RadioButton
        Me.Label31 = New System.Windows.Forms.Label
        Me.tpNivel5 = New System.Windows.Forms.TabPage
        Me.cmbTablaAUtilizarN5 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chbUltimoNivelN5 = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.tbDescripcionN5 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblEjemploRealN5 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.nudCdeCN5 = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.rbtnNumericoN5 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfanumericoN5 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfabeticoN5 = New System.Windows.Forms.RadioButton
        Me.Label37 = New System.Windows.Forms.Label
        Me.tpNivel6 = New System.Windows.Forms.TabPage
        Me.cmbTablaAUtilizarN6 = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.rbtnNumericoN6 = New System.Windows.Forms.RadioButton
        Me.chbUltimoNivelN6 = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.tbDescripcionN6 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblEjemploRealN6 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.nudCdeCN6 = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.rbtnAlfanumericoN6 = New System.Windows.Forms.RadioButton
        Me.rbtnAlfabeticoN6 = New System.Windows.Forms.RadioButton
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblRN3 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblRN2 = New System.Windows.Forms.Label
        Me.lblRN1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbUso = New System.Windows.Forms.TextBox
        Me.lblN6 = New System.Windows.Forms.Label
        Me.lblRN6 = New System.Windows.Forms.Label
        Me.tcConfiguracion.SuspendLayout()
        Me.tpNivel1.SuspendLayout()
        CType(Me.nudCdeCN1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNivel2.SuspendLayout()
        CType(Me.nudCdeCN2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNivel3.SuspendLayout()
        CType(Me.nudCdeCN3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNivel4.SuspendLayout()
        CType(Me.nudCdeCN4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNivel5.SuspendLayout()
        CType(Me.nudCdeCN5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNivel6.SuspendLayout()
        CType(Me.nudCdeCN6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblN5
        '
        Me.lblN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN5.Location = New System.Drawing.Point(486, 33)
        Me.lblN5.Name = "lblN5"
        Me.lblN5.Size = New System.Drawing.Size(55, 19)
        Me.lblN5.TabIndex = 46
        Me.lblN5.Text = "Nivel:5"
        Me.lblN5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN4
        '
        Me.lblN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN4.Location = New System.Drawing.Point(431, 33)
        Me.lblN4.Name = "lblN4"
        Me.lblN4.Size = New System.Drawing.Size(55, 19)
        Me.lblN4.TabIndex = 45
        Me.lblN4.Text = "Nivel:4"
        Me.lblN4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN3
        '
        Me.lblN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN3.Location = New System.Drawing.Point(376, 33)
        Me.lblN3.Name = "lblN3"
        Me.lblN3.Size = New System.Drawing.Size(55, 19)
        Me.lblN3.TabIndex = 44
        Me.lblN3.Text = "Nivel:3"
        Me.lblN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN2
        '
        Me.lblN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN2.Location = New System.Drawing.Point(321, 33)
        Me.lblN2.Name = "lblN2"
        Me.lblN2.Size = New System.Drawing.Size(55, 19)
        Me.lblN2.TabIndex = 43
        Me.lblN2.Text = "Nivel:2"
        Me.lblN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN1
        '
        Me.lblN1.BackColor = System.Drawing.SystemColors.Control
        Me.lblN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN1.Location = New System.Drawing.Point(266, 33)
        Me.lblN1.Name = "lblN1"
        Me.lblN1.Size = New System.Drawing.Size(55, 19)
        Me.lblN1.TabIndex = 42
        Me.lblN1.Text = "Nivel:1"
        Me.lblN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(655, 349)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(60, 58)
        Me.btnAceptar.TabIndex = 41
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'lblRN5
        '
        Me.lblRN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN5.Location = New System.Drawing.Point(486, 52)
        Me.lblRN5.Name = "lblRN5"
        Me.lblRN5.Size = New System.Drawing.Size(55, 19)
        Me.lblRN5.TabIndex = 38
        Me.lblRN5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(470, 17)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Defina las caracteristicas de cada nivel del código del producto"
        '
        'lblRN4
        '
        Me.lblRN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN4.Location = New System.Drawing.Point(431, 52)
        Me.lblRN4.Name = "lblRN4"
        Me.lblRN4.Size = New System.Drawing.Size(55, 19)
        Me.lblRN4.TabIndex = 37
        Me.lblRN4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tcConfiguracion
        '
        Me.tcConfiguracion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel1)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel2)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel3)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel4)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel5)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel6)
        Me.tcConfiguracion.Location = New System.Drawing.Point(3, 100)
        Me.tcConfiguracion.Name = "tcConfiguracion"
        Me.tcConfiguracion.SelectedIndex = 0
        Me.tcConfiguracion.Size = New System.Drawing.Size(712, 246)
        Me.tcConfiguracion.TabIndex = 40
        '
        'tpNivel1
        '
        Me.tpNivel1.Controls.Add(Me.cmbTablaAUtilizarN1)
        Me.tpNivel1.Controls.Add(Me.Label3)
        Me.tpNivel1.Controls.Add(Me.Label12)
        Me.tpNivel1.Controls.Add(Me.tbDescripcionN1)
        Me.tpNivel1.Controls.Add(Me.Label11)
        Me.tpNivel1.Controls.Add(Me.lblEjemploRealN1)
        Me.tpNivel1.Controls.Add(Me.Label10)
        Me.tpNivel1.Controls.Add(Me.nudCdeCN1)
        Me.tpNivel1.Controls.Add(Me.Label9)
        Me.tpNivel1.Controls.Add(Me.rbtnNumericoN1)
        Me.tpNivel1.Controls.Add(Me.rbtnAlfanumericoN1)
        Me.tpNivel1.Controls.Add(Me.rbtnAlfabeticoN1)
        Me.tpNivel1.Controls.Add(Me.Label8)
        Me.tpNivel1.Location = New System.Drawing.Point(4, 22)
        Me.tpNivel1.Name = "tpNivel1"
        Me.tpNivel1.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNivel1.Size = New System.Drawing.Size(704, 220)
        Me.tpNivel1.TabIndex = 1
        Me.tpNivel1.Text = "Nivel 1"
        Me.tpNivel1.UseVisualStyleBackColor = True
        '
        'cmbTablaAUtilizarN1
        '
        Me.cmbTablaAUtilizarN1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTablaAUtilizarN1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTablaAUtilizarN1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTablaAUtilizarN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTablaAUtilizarN1.FormattingEnabled = True
        Me.cmbTablaAUtilizarN1.Location = New System.Drawing.Point(371, 67)
        Me.cmbTablaAUtilizarN1.Name = "cmbTablaAUtilizarN1"
        Me.cmbTablaAUtilizarN1.Size = New System.Drawing.Size(327, 23)
        Me.cmbTablaAUtilizarN1.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(287, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Tabla a utilizar:"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 182)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(502, 31)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "(Esta descripción corresponde al concepto de mayor jerarquia respecto a los sigui" & _
            "entes niveles del producto que usted maneja.)"
        '
        'tbDescripcionN1
        '
        Me.tbDescripcionN1.Location = New System.Drawing.Point(9, 159)
        Me.tbDescripcionN1.Name = "tbDescripcionN1"
        Me.tbDescripcionN1.Size = New System.Drawing.Size(499, 20)
        Me.tbDescripcionN1.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 143)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(127, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Éste nivel corresponde a:"
        '
        'lblEjemploRealN1
        '
        Me.lblEjemploRealN1.AutoSize = True
        Me.lblEjemploRealN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEjemploRealN1.Location = New System.Drawing.Point(59, 107)
        Me.lblEjemploRealN1.Name = "lblEjemploRealN1"
        Me.lblEjemploRealN1.Size = New System.Drawing.Size(2, 15)
        Me.lblEjemploRealN1.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Ejemplo:"
        '
        'nudCdeCN1
        '
        Me.nudCdeCN1.Location = New System.Drawing.Point(215, 70)
        Me.nudCdeCN1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCdeCN1.Name = "nudCdeCN1"
        Me.nudCdeCN1.Size = New System.Drawing.Size(41, 20)
        Me.nudCdeCN1.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(183, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Cantidad de caracteres en este nivel."
        '
        'rbtnNumericoN1
        '
        Me.rbtnNumericoN1.AutoSize = True
        Me.rbtnNumericoN1.Location = New System.Drawing.Point(428, 37)
        Me.rbtnNumericoN1.Name = "rbtnNumericoN1"
        Me.rbtnNumericoN1.Size = New System.Drawing.Size(70, 17)
        Me.rbtnNumericoN1.TabIndex = 3
        Me.rbtnNumericoN1.Text = "Numérico"
        Me.rbtnNumericoN1.UseVisualStyleBackColor = True
        '
        'rbtnAlfanumericoN1
        '
        Me.rbtnAlfanumericoN1.AutoSize = True
        Me.rbtnAlfanumericoN1.Location = New System.Drawing.Point(311, 37)
        Me.rbtnAlfanumericoN1.Name = "rbtnAlfanumericoN1"
        Me.rbtnAlfanumericoN1.Size = New System.Drawing.Size(86, 17)
        Me.rbtnAlfanumericoN1.TabIndex = 2
        Me.rbtnAlfanumericoN1.Text = "Alfanumérico"
        Me.rbtnAlfanumericoN1.UseVisualStyleBackColor = True
        '
        'rbtnAlfabeticoN1
        '
        Me.rbtnAlfabeticoN1.AutoSize = True
        Me.rbtnAlfabeticoN1.Checked = True
        Me.rbtnAlfabeticoN1.Location = New System.Drawing.Point(215, 37)
        Me.rbtnAlfabeticoN1.Name = "rbtnAlfabeticoN1"
        Me.rbtnAlfabeticoN1.Size = New System.Drawing.Size(72, 17)
        Me.rbtnAlfabeticoN1.TabIndex = 1
        Me.rbtnAlfabeticoN1.TabStop = True
        Me.rbtnAlfabeticoN1.Text = "Alfabético"
        Me.rbtnAlfabeticoN1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Tipo de caracteres en este nivel."
        '
        'tpNivel2
        '
        Me.tpNivel2.Controls.Add(Me.cmbTablaAUtilizarN2)
        Me.tpNivel2.Controls.Add(Me.Label4)
        Me.tpNivel2.Controls.Add(Me.chbUltimoNivelN2)
        Me.tpNivel2.Controls.Add(Me.Label19)
        Me.tpNivel2.Controls.Add(Me.Label13)
        Me.tpNivel2.Controls.Add(Me.tbDescripcionN2)
        Me.tpNivel2.Controls.Add(Me.Label14)
        Me.tpNivel2.Controls.Add(Me.lblEjemploRealN2)
        Me.tpNivel2.Controls.Add(Me.Label16)
        Me.tpNivel2.Controls.Add(Me.nudCdeCN2)
        Me.tpNivel2.Controls.Add(Me.Label17)
        Me.tpNivel2.Controls.Add(Me.rbtnNumericoN2)
        Me.tpNivel2.Controls.Add(Me.rbtnAlfanumericoN2)
        Me.tpNivel2.Controls.Add(Me.rbtnAlfabeticoN2)
        Me.tpNivel2.Controls.Add(Me.Label18)
        Me.tpNivel2.Location = New System.Drawing.Point(4, 22)
        Me.tpNivel2.Name = "tpNivel2"
        Me.tpNivel2.Size = New System.Drawing.Size(704, 220)
        Me.tpNivel2.TabIndex = 2
        Me.tpNivel2.Text = "Nivel 2"
        Me.tpNivel2.UseVisualStyleBackColor = True
        '
        'cmbTablaAUtilizarN2
        '
        Me.cmbTablaAUtilizarN2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTablaAUtilizarN2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTablaAUtilizarN2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTablaAUtilizarN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTablaAUtilizarN2.FormattingEnabled = True
        Me.cmbTablaAUtilizarN2.Location = New System.Drawing.Point(371, 67)
        Me.cmbTablaAUtilizarN2.Name = "cmbTablaAUtilizarN2"
        Me.cmbTablaAUtilizarN2.Size = New System.Drawing.Size(327, 23)
        Me.cmbTablaAUtilizarN2.TabIndex = 25
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(287, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Tabla a utilizar:"
        '
        'chbUltimoNivelN2
        '
        Me.chbUltimoNivelN2.AutoSize = True
        Me.chbUltimoNivelN2.Location = New System.Drawing.Point(108, 5)
        Me.chbUltimoNivelN2.Name = "chbUltimoNivelN2"
        Me.chbUltimoNivelN2.Size = New System.Drawing.Size(40, 17)
        Me.chbUltimoNivelN2.TabIndex = 23
        Me.chbUltimoNivelN2.Text = "No"
        Me.chbUltimoNivelN2.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "Último nivel..?"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 182)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(502, 31)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "(Esta descripción corresponde al concepto de mayor jerarquia respecto a los sigui" & _
            "entes niveles del producto que usted maneja.)"
        '
        'tbDescripcionN2
        '
        Me.tbDescripcionN2.Location = New System.Drawing.Point(9, 159)
        Me.tbDescripcionN2.Name = "tbDescripcionN2"
        Me.tbDescripcionN2.Size = New System.Drawing.Size(499, 20)
        Me.tbDescripcionN2.TabIndex = 20
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 143)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(127, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Éste nivel corresponde a:"
        '
        'lblEjemploRealN2
        '
        Me.lblEjemploRealN2.AutoSize = True
        Me.lblEjemploRealN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEjemploRealN2.Location = New System.Drawing.Point(59, 107)
        Me.lblEjemploRealN2.Name = "lblEjemploRealN2"
        Me.lblEjemploRealN2.Size = New System.Drawing.Size(2, 15)
        Me.lblEjemploRealN2.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Ejemplo:"
        '
        'nudCdeCN2
        '
        Me.nudCdeCN2.Location = New System.Drawing.Point(215, 70)
        Me.nudCdeCN2.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCdeCN2.Name = "nudCdeCN2"
        Me.nudCdeCN2.Size = New System.Drawing.Size(41, 20)
        Me.nudCdeCN2.TabIndex = 16
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(183, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Cantidad de caracteres en este nivel."
        '
        'rbtnNumericoN2
        '
        Me.rbtnNumericoN2.AutoSize = True
        Me.rbtnNumericoN2.Location = New System.Drawing.Point(428, 37)
        Me.rbtnNumericoN2.Name = "rbtnNumericoN2"
        Me.rbtnNumericoN2.Size = New System.Drawing.Size(70, 17)
        Me.rbtnNumericoN2.TabIndex = 14
        Me.rbtnNumericoN2.Text = "Numérico"
        Me.rbtnNumericoN2.UseVisualStyleBackColor = True
        '
        'rbtnAlfanumericoN2
        '
        Me.rbtnAlfanumericoN2.AutoSize = True
        Me.rbtnAlfanumericoN2.Location = New System.Drawing.Point(311, 37)
        Me.rbtnAlfanumericoN2.Name = "rbtnAlfanumericoN2"
        Me.rbtnAlfanumericoN2.Size = New System.Drawing.Size(86, 17)
        Me.rbtnAlfanumericoN2.TabIndex = 13
        Me.rbtnAlfanumericoN2.Text = "Alfanumérico"
        Me.rbtnAlfanumericoN2.UseVisualStyleBackColor = True
        '
        'rbtnAlfabeticoN2
        '
        Me.rbtnAlfabeticoN2.AutoSize = True
        Me.rbtnAlfabeticoN2.Checked = True
        Me.rbtnAlfabeticoN2.Location = New System.Drawing.Point(215, 37)
        Me.rbtnAlfabeticoN2.Name = "rbtnAlfabeticoN2"
        Me.rbtnAlfabeticoN2.Size = New System.Drawing.Size(72, 17)
        Me.rbtnAlfabeticoN2.TabIndex = 12
        Me.rbtnAlfabeticoN2.TabStop = True
        Me.rbtnAlfabeticoN2.Text = "Alfabético"
        Me.rbtnAlfabeticoN2.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(162, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Tipo de caracteres en este nivel."
        '
        'tpNivel3
        '
        Me.tpNivel3.Controls.Add(Me.cmbTablaAUtilizarN3)
        Me.tpNivel3.Controls.Add(Me.Label5)
        Me.tpNivel3.Controls.Add(Me.chbUltimoNivelN3)
        Me.tpNivel3.Controls.Add(Me.Label15)
        Me.tpNivel3.Controls.Add(Me.Label20)
        Me.tpNivel3.Controls.Add(Me.tbDescripcionN3)
        Me.tpNivel3.Controls.Add(Me.Label21)
        Me.tpNivel3.Controls.Add(Me.lblEjemploRealN3)
        Me.tpNivel3.Controls.Add(Me.Label23)
        Me.tpNivel3.Controls.Add(Me.nudCdeCN3)
        Me.tpNivel3.Controls.Add(Me.Label24)
        Me.tpNivel3.Controls.Add(Me.rbtnNumericoN3)
        Me.tpNivel3.Controls.Add(Me.rbtnAlfanumericoN3)
        Me.tpNivel3.Controls.Add(Me.rbtnAlfabeticoN3)
        Me.tpNivel3.Controls.Add(Me.Label25)
        Me.tpNivel3.Location = New System.Drawing.Point(4, 22)
        Me.tpNivel3.Name = "tpNivel3"
        Me.tpNivel3.Size = New System.Drawing.Size(704, 220)
        Me.tpNivel3.TabIndex = 3
        Me.tpNivel3.Text = "Nivel 3"
        Me.tpNivel3.UseVisualStyleBackColor = True
        '
        'cmbTablaAUtilizarN3
        '
        Me.cmbTablaAUtilizarN3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTablaAUtilizarN3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTablaAUtilizarN3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTablaAUtilizarN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTablaAUtilizarN3.FormattingEnabled = True
        Me.cmbTablaAUtilizarN3.Location = New System.Drawing.Point(371, 67)
        Me.cmbTablaAUtilizarN3.Name = "cmbTablaAUtilizarN3"
        Me.cmbTablaAUtilizarN3.Size = New System.Drawing.Size(327, 23)
        Me.cmbTablaAUtilizarN3.TabIndex = 38
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(287, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Tabla a utilizar:"
        '
        'chbUltimoNivelN3
        '
        Me.chbUltimoNivelN3.AutoSize = True
        Me.chbUltimoNivelN3.Location = New System.Drawing.Point(108, 5)
        Me.chbUltimoNivelN3.Name = "chbUltimoNivelN3"
        Me.chbUltimoNivelN3.Size = New System.Drawing.Size(40, 17)
        Me.chbUltimoNivelN3.TabIndex = 36
        Me.chbUltimoNivelN3.Text = "No"
        Me.chbUltimoNivelN3.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Último nivel..?"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 182)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(502, 31)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "(Esta descripción corresponde al concepto de mayor jerarquia respecto a los sigui" & _
            "entes niveles del producto que usted maneja.)"
        '
        'tbDescripcionN3
        '
        Me.tbDescripcionN3.Location = New System.Drawing.Point(9, 159)
        Me.tbDescripcionN3.Name = "tbDescripcionN3"
        Me.tbDescripcionN3.Size = New System.Drawing.Size(499, 20)
        Me.tbDescripcionN3.TabIndex = 33
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 143)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(127, 13)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "Éste nivel corresponde a:"
        '
        'lblEjemploRealN3
        '
        Me.lblEjemploRealN3.AutoSize = True
        Me.lblEjemploRealN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEjemploRealN3.Location = New System.Drawing.Point(59, 107)
        Me.lblEjemploRealN3.Name = "lblEjemploRealN3"
        Me.lblEjemploRealN3.Size = New System.Drawing.Size(2, 15)
        Me.lblEjemploRealN3.TabIndex = 31
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 107)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 13)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "Ejemplo:"
        '
        'nudCdeCN3
        '
        Me.nudCdeCN3.Location = New System.Drawing.Point(215, 70)
        Me.nudCdeCN3.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCdeCN3.Name = "nudCdeCN3"
        Me.nudCdeCN3.Size = New System.Drawing.Size(41, 20)
        Me.nudCdeCN3.TabIndex = 29
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(183, 13)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "Cantidad de caracteres en este nivel."
        '
        'rbtnNumericoN3
        '
        Me.rbtnNumericoN3.AutoSize = True
        Me.rbtnNumericoN3.Location = New System.Drawing.Point(428, 37)
        Me.rbtnNumericoN3.Name = "rbtnNumericoN3"
        Me.rbtnNumericoN3.Size = New System.Drawing.Size(70, 17)
        Me.rbtnNumericoN3.TabIndex = 27
        Me.rbtnNumericoN3.Text = "Numérico"
        Me.rbtnNumericoN3.UseVisualStyleBackColor = True
        '
        'rbtnAlfanumericoN3
        '
        Me.rbtnAlfanumericoN3.AutoSize = True
        Me.rbtnAlfanumericoN3.Location = New System.Drawing.Point(311, 37)
        Me.rbtnAlfanumericoN3.Name = "rbtnAlfanumericoN3"
        Me.rbtnAlfanumericoN3.Size = New System.Drawing.Size(86, 17)
        Me.rbtnAlfanumericoN3.TabIndex = 26
        Me.rbtnAlfanumericoN3.Text = "Alfanumérico"
        Me.rbtnAlfanumericoN3.UseVisualStyleBackColor = True
        '
        'rbtnAlfabeticoN3
        '
        Me.rbtnAlfabeticoN3.AutoSize = True
        Me.rbtnAlfabeticoN3.Checked = True
        Me.rbtnAlfabeticoN3.Location = New System.Drawing.Point(215, 37)
        Me.rbtnAlfabeticoN3.Name = "rbtnAlfabeticoN3"
        Me.rbtnAlfabeticoN3.Size = New System.Drawing.Size(72, 17)
        Me.rbtnAlfabeticoN3.TabIndex = 25
        Me.rbtnAlfabeticoN3.TabStop = True
        Me.rbtnAlfabeticoN3.Text = "Alfabético"
        Me.rbtnAlfabeticoN3.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 39)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(162, 13)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Tipo de caracteres en este nivel."
        '
        'tpNivel4
        '
        Me.tpNivel4.Controls.Add(Me.cmbTablaAUtilizarN4)
        Me.tpNivel4.Controls.Add(Me.Label6)
        Me.tpNivel4.Controls.Add(Me.chbUltimoNivelN4)
        Me.tpNivel4.Controls.Add(Me.Label22)
        Me.tpNivel4.Controls.Add(Me.Label26)
        Me.tpNivel4.Controls.Add(Me.tbDescripcionN4)
        Me.tpNivel4.Controls.Add(Me.Label27)
        Me.tpNivel4.Controls.Add(Me.lblEjemploRealN4)
        Me.tpNivel4.Controls.Add(Me.Label29)
        Me.tpNivel4.Controls.Add(Me.nudCdeCN4)
        Me.tpNivel4.Controls.Add(Me.Label30)
        Me.tpNivel4.Controls.Add(Me.rbtnNumericoN4)
        Me.tpNivel4.Controls.Add(Me.rbtnAlfanumericoN4)
        Me.tpNivel4.Controls.Add(Me.rbtnAlfabeticoN4)
        Me.tpNivel4.Controls.Add(Me.Label31)
        Me.tpNivel4.Location = New System.Drawing.Point(4, 22)
        Me.tpNivel4.Name = "tpNivel4"
        Me.tpNivel4.Size = New System.Drawing.Size(704, 220)
        Me.tpNivel4.TabIndex = 4
        Me.tpNivel4.Text = "Nivel 4"
        Me.tpNivel4.UseVisualStyleBackColor = True
        '
        'cmbTablaAUtilizarN4
        '
        Me.cmbTablaAUtilizarN4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTablaAUtilizarN4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTablaAUtilizarN4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTablaAUtilizarN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTablaAUtilizarN4.FormattingEnabled = True
        Me.cmbTablaAUtilizarN4.Location = New System.Drawing.Point(371, 67)
        Me.cmbTablaAUtilizarN4.Name = "cmbTablaAUtilizarN4"
        Me.cmbTablaAUtilizarN4.Size = New System.Drawing.Size(327, 23)
        Me.cmbTablaAUtilizarN4.TabIndex = 51
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(287, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Tabla a utilizar:"
        '
        'chbUltimoNivelN4
        '
        Me.chbUltimoNivelN4.AutoSize = True
        Me.chbUltimoNivelN4.Location = New System.Drawing.Point(108, 5)
        Me.chbUltimoNivelN4.Name = "chbUltimoNivelN4"
        Me.chbUltimoNivelN4.Size = New System.Drawing.Size(40, 17)
        Me.chbUltimoNivelN4.TabIndex = 49
        Me.chbUltimoNivelN4.Text = "No"
        Me.chbUltimoNivelN4.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 13)
        Me.Label22.TabIndex = 48
        Me.Label22.Text = "Último nivel..?"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 182)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(502, 31)
        Me.Label26.TabIndex = 47
        Me.Label26.Text = "(Esta descripción corresponde al concepto de mayor jerarquia respecto a los sigui" & _
            "entes niveles del producto que usted maneja.)"
        '
        'tbDescripcionN4
        '
        Me.tbDescripcionN4.Location = New System.Drawing.Point(9, 159)
        Me.tbDescripcionN4.Name = "tbDescripcionN4"
        Me.tbDescripcionN4.Size = New System.Drawing.Size(499, 20)
        Me.tbDescripcionN4.TabIndex = 46
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 143)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(127, 13)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "Éste nivel corresponde a:"
        '
        'lblEjemploRealN4
        '
        Me.lblEjemploRealN4.AutoSize = True
        Me.lblEjemploRealN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEjemploRealN4.Location = New System.Drawing.Point(59, 107)
        Me.lblEjemploRealN4.Name = "lblEjemploRealN4"
        Me.lblEjemploRealN4.Size = New System.Drawing.Size(2, 15)
        Me.lblEjemploRealN4.TabIndex = 44
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 107)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(47, 13)
        Me.Label29.TabIndex = 43
        Me.Label29.Text = "Ejemplo:"
        '
        'nudCdeCN4
        '
        Me.nudCdeCN4.Location = New System.Drawing.Point(215, 70)
        Me.nudCdeCN4.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCdeCN4.Name = "nudCdeCN4"
        Me.nudCdeCN4.Size = New System.Drawing.Size(41, 20)
        Me.nudCdeCN4.TabIndex = 42
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(183, 13)
        Me.Label30.TabIndex = 41
        Me.Label30.Text = "Cantidad de caracteres en este nivel."
        '
        'rbtnNumericoN4
        '
        Me.rbtnNumericoN4.AutoSize = True
        Me.rbtnNumericoN4.Location = New System.Drawing.Point(428, 37)
        Me.rbtnNumericoN4.Name = "rbtnNumericoN4"
        Me.rbtnNumericoN4.Size = New System.Drawing.Size(70, 17)
        Me.rbtnNumericoN4.TabIndex = 40
        Me.rbtnNumericoN4.Text = "Numérico"
        Me.rbtnNumericoN4.UseVisualStyleBackColor = True
        '
        'rbtnAlfanumericoN4
        '
        Me.rbtnAlfanumericoN4.AutoSize = True
        Me.rbtnAlfanumericoN4.Location = New System.Drawing.Point(311, 37)
        Me.rbtnAlfanumericoN4.Name = "rbtnAlfanumericoN4"
        Me.rbtnAlfanumericoN4.Size = New System.Drawing.Size(86, 17)
        Me.rbtnAlfanumericoN4.TabIndex = 39
        Me.rbtnAlfanumericoN4.Text = "Alfanumérico"
        Me.rbtnAlfanumericoN4.UseVisualStyleBackColor = True
        '
        'rbtnAlfabeticoN4
        '
        Me.rbtnAlfabeticoN4.AutoSize = True
        Me.rbtnAlfabeticoN4.Checked = True
        Me.rbtnAlfabeticoN4.Location = New System.Drawing.Point(215, 37)
        Me.rbtnAlfabeticoN4.Name = "rbtnAlfabeticoN4"
        Me.rbtnAlfabeticoN4.Size = New System.Drawing.Size(72, 17)
        Me.rbtnAlfabeticoN4.TabIndex = 38
        Me.rbtnAlfabeticoN4.TabStop = True
        Me.rbtnAlfabeticoN4.Text = "Alfabético"
        Me.rbtnAlfabeticoN4.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(162, 13)
        Me.Label31.TabIndex = 37
        Me.Label31.Text = "Tipo de caracteres en este nivel."
        '
        'tpNivel5
        '
        Me.tpNivel5.Controls.Add(Me.cmbTablaAUtilizarN5)
        Me.tpNivel5.Controls.Add(Me.Label7)
        Me.tpNivel5.Controls.Add(Me.chbUltimoNivelN5)
        Me.tpNivel5.Controls.Add(Me.Label28)
        Me.tpNivel5.Controls.Add(Me.Label32)
        Me.tpNivel5.Controls.Add(Me.tbDescripcionN5)
        Me.tpNivel5.Controls.Add(Me.Label33)
        Me.tpNivel5.Controls.Add(Me.lblEjemploRealN5)
        Me.tpNivel5.Controls.Add(Me.Label35)
        Me.tpNivel5.Controls.Add(Me.nudCdeCN5)
        Me.tpNivel5.Controls.Add(Me.Label36)
        Me.tpNivel5.Controls.Add(Me.rbtnNumericoN5)
        Me.tpNivel5.Controls.Add(Me.rbtnAlfanumericoN5)
        Me.tpNivel5.Controls.Add(Me.rbtnAlfabeticoN5)
        Me.tpNivel5.Controls.Add(Me.Label37)
        Me.tpNivel5.Location = New System.Drawing.Point(4, 22)
        Me.tpNivel5.Name = "tpNivel5"
        Me.tpNivel5.Size = New System.Drawing.Size(704, 220)
        Me.tpNivel5.TabIndex = 5
        Me.tpNivel5.Text = "Nivel 5"
        Me.tpNivel5.UseVisualStyleBackColor = True
        '
        'cmbTablaAUtilizarN5
        '
        Me.cmbTablaAUtilizarN5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTablaAUtilizarN5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTablaAUtilizarN5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTablaAUtilizarN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTablaAUtilizarN5.FormattingEnabled = True
        Me.cmbTablaAUtilizarN5.Location = New System.Drawing.Point(371, 67)
        Me.cmbTablaAUtilizarN5.Name = "cmbTablaAUtilizarN5"
        Me.cmbTablaAUtilizarN5.Size = New System.Drawing.Size(327, 23)
        Me.cmbTablaAUtilizarN5.TabIndex = 64
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(287, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Tabla a utilizar:"
        '
        'chbUltimoNivelN5
        '
        Me.chbUltimoNivelN5.AutoSize = True
        Me.chbUltimoNivelN5.Location = New System.Drawing.Point(108, 5)
        Me.chbUltimoNivelN5.Name = "chbUltimoNivelN5"
        Me.chbUltimoNivelN5.Size = New System.Drawing.Size(40, 17)
        Me.chbUltimoNivelN5.TabIndex = 62
        Me.chbUltimoNivelN5.Text = "No"
        Me.chbUltimoNivelN5.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(73, 13)
        Me.Label28.TabIndex = 61
        Me.Label28.Text = "Último nivel..?"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 182)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(502, 31)
        Me.Label32.TabIndex = 60
        Me.Label32.Text = "(Esta descripción corresponde al concepto de mayor jerarquia respecto a los sigui" & _
            "entes niveles del producto que usted maneja.)"
        '
        'tbDescripcionN5
        '
        Me.tbDescripcionN5.Location = New System.Drawing.Point(9, 159)
        Me.tbDescripcionN5.Name = "tbDescripcionN5"
        Me.tbDescripcionN5.Size = New System.Drawing.Size(499, 20)
        Me.tbDescripcionN5.TabIndex = 59
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 143)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(127, 13)
        Me.Label33.TabIndex = 58
        Me.Label33.Text = "Éste nivel corresponde a:"
        '
        'lblEjemploRealN5
        '
        Me.lblEjemploRealN5.AutoSize = True
        Me.lblEjemploRealN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEjemploRealN5.Location = New System.Drawing.Point(59, 107)
        Me.lblEjemploRealN5.Name = "lblEjemploRealN5"
        Me.lblEjemploRealN5.Size = New System.Drawing.Size(2, 15)
        Me.lblEjemploRealN5.TabIndex = 57
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 107)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(47, 13)
        Me.Label35.TabIndex = 56
        Me.Label35.Text = "Ejemplo:"
        '
        'nudCdeCN5
        '
        Me.nudCdeCN5.Location = New System.Drawing.Point(215, 70)
        Me.nudCdeCN5.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCdeCN5.Name = "nudCdeCN5"
        Me.nudCdeCN5.Size = New System.Drawing.Size(41, 20)
        Me.nudCdeCN5.TabIndex = 55
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 72)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(183, 13)
        Me.Label36.TabIndex = 54
        Me.Label36.Text = "Cantidad de caracteres en este nivel."
        '
        'rbtnNumericoN5
        '
        Me.rbtnNumericoN5.AutoSize = True
        Me.rbtnNumericoN5.Location = New System.Drawing.Point(428, 37)
        Me.rbtnNumericoN5.Name = "rbtnNumericoN5"
        Me.rbtnNumericoN5.Size = New System.Drawing.Size(70, 17)
        Me.rbtnNumericoN5.TabIndex = 53
        Me.rbtnNumericoN5.Text = "Numérico"
        Me.rbtnNumericoN5.UseVisualStyleBackColor = True
        '
        'rbtnAlfanumericoN5
        '
        Me.rbtnAlfanumericoN5.AutoSize = True
        Me.rbtnAlfanumericoN5.Location = New System.Drawing.Point(311, 37)
        Me.rbtnAlfanumericoN5.Name = "rbtnAlfanumericoN5"
        Me.rbtnAlfanumericoN5.Size = New System.Drawing.Size(86, 17)
        Me.rbtnAlfanumericoN5.TabIndex = 52
        Me.rbtnAlfanumericoN5.Text = "Alfanumérico"
        Me.rbtnAlfanumericoN5.UseVisualStyleBackColor = True
        '
        'rbtnAlfabeticoN5
        '
        Me.rbtnAlfabeticoN5.AutoSize = True
        Me.rbtnAlfabeticoN5.Checked = True
        Me.rbtnAlfabeticoN5.Location = New System.Drawing.Point(215, 37)
        Me.rbtnAlfabeticoN5.Name = "rbtnAlfabeticoN5"
        Me.rbtnAlfabeticoN5.Size = New System.Drawing.Size(72, 17)
        Me.rbtnAlfabeticoN5.TabIndex = 51
        Me.rbtnAlfabeticoN5.TabStop = True
        Me.rbtnAlfabeticoN5.Text = "Alfabético"
        Me.rbtnAlfabeticoN5.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 39)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(162, 13)
        Me.Label37.TabIndex = 50
        Me.Label37.Text = "Tipo de caracteres en este nivel."
        '
        'tpNivel6
        '
        Me.tpNivel6.Controls.Add(Me.cmbTablaAUtilizarN6)
        Me.tpNivel6.Controls.Add(Me.Label38)
        Me.tpNivel6.Controls.Add(Me.rbtnNumericoN6)
        Me.tpNivel6.Controls.Add(Me.chbUltimoNivelN6)
        Me.tpNivel6.Controls.Add(Me.Label39)
        Me.tpNivel6.Controls.Add(Me.Label40)
        Me.tpNivel6.Controls.Add(Me.tbDescripcionN6)
        Me.tpNivel6.Controls.Add(Me.Label41)
        Me.tpNivel6.Controls.Add(Me.lblEjemploRealN6)
        Me.tpNivel6.Controls.Add(Me.Label43)
        Me.tpNivel6.Controls.Add(Me.nudCdeCN6)
        Me.tpNivel6.Controls.Add(Me.Label44)
        Me.tpNivel6.Controls.Add(Me.rbtnAlfanumericoN6)
        Me.tpNivel6.Controls.Add(Me.rbtnAlfabeticoN6)
        Me.tpNivel6.Controls.Add(Me.Label45)
        Me.tpNivel6.Location = New System.Drawing.Point(4, 22)
        Me.tpNivel6.Name = "tpNivel6"
        Me.tpNivel6.Size = New System.Drawing.Size(704, 220)
        Me.tpNivel6.TabIndex = 6
        Me.tpNivel6.Text = "Nivel 6"
        Me.tpNivel6.UseVisualStyleBackColor = True
        '
        'cmbTablaAUtilizarN6
        '
        Me.cmbTablaAUtilizarN6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTablaAUtilizarN6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTablaAUtilizarN6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTablaAUtilizarN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTablaAUtilizarN6.FormattingEnabled = True
        Me.cmbTablaAUtilizarN6.Location = New System.Drawing.Point(371, 67)
        Me.cmbTablaAUtilizarN6.Name = "cmbTablaAUtilizarN6"
        Me.cmbTablaAUtilizarN6.Size = New System.Drawing.Size(327, 23)
        Me.cmbTablaAUtilizarN6.TabIndex = 90
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(287, 72)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(78, 13)
        Me.Label38.TabIndex = 89
        Me.Label38.Text = "Tabla a utilizar:"
        '
        'rbtnNumericoN6
        '
        Me.rbtnNumericoN6.AutoSize = True
        Me.rbtnNumericoN6.Location = New System.Drawing.Point(428, 37)
        Me.rbtnNumericoN6.Name = "rbtnNumericoN6"
        Me.rbtnNumericoN6.Size = New System.Drawing.Size(70, 17)
        Me.rbtnNumericoN6.TabIndex = 88
        Me.rbtnNumericoN6.Text = "Numérico"
        Me.rbtnNumericoN6.UseVisualStyleBackColor = True
        '
        'chbUltimoNivelN6
        '
        Me.chbUltimoNivelN6.AutoSize = True
        Me.chbUltimoNivelN6.Location = New System.Drawing.Point(108, 5)
        Me.chbUltimoNivelN6.Name = "chbUltimoNivelN6"
        Me.chbUltimoNivelN6.Size = New System.Drawing.Size(40, 17)
        Me.chbUltimoNivelN6.TabIndex = 87
        Me.chbUltimoNivelN6.Text = "No"
        Me.chbUltimoNivelN6.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 6)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(73, 13)
        Me.Label39.TabIndex = 86
        Me.Label39.Text = "Último nivel..?"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(6, 182)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(502, 31)
        Me.Label40.TabIndex = 85
        Me.Label40.Text = "(Esta descripción corresponde al concepto de mayor jerarquia respecto a los sigui" & _
            "entes niveles del producto que usted maneja.)"
        '
        'tbDescripcionN6
        '
        Me.tbDescripcionN6.Location = New System.Drawing.Point(9, 159)
        Me.tbDescripcionN6.Name = "tbDescripcionN6"
        Me.tbDescripcionN6.Size = New System.Drawing.Size(499, 20)
        Me.tbDescripcionN6.TabIndex = 84
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 143)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(127, 13)
        Me.Label41.TabIndex = 83
        Me.Label41.Text = "Éste nivel corresponde a:"
        '
        'lblEjemploRealN6
        '
        Me.lblEjemploRealN6.AutoSize = True
        Me.lblEjemploRealN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEjemploRealN6.Location = New System.Drawing.Point(59, 107)
        Me.lblEjemploRealN6.Name = "lblEjemploRealN6"
        Me.lblEjemploRealN6.Size = New System.Drawing.Size(2, 15)
        Me.lblEjemploRealN6.TabIndex = 82
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 107)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(47, 13)
        Me.Label43.TabIndex = 81
        Me.Label43.Text = "Ejemplo:"
        '
        'nudCdeCN6
        '
        Me.nudCdeCN6.Location = New System.Drawing.Point(215, 70)
        Me.nudCdeCN6.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCdeCN6.Name = "nudCdeCN6"
        Me.nudCdeCN6.Size = New System.Drawing.Size(41, 20)
        Me.nudCdeCN6.TabIndex = 80
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 72)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(183, 13)
        Me.Label44.TabIndex = 79
        Me.Label44.Text = "Cantidad de caracteres en este nivel."
        '
        'rbtnAlfanumericoN6
        '
        Me.rbtnAlfanumericoN6.AutoSize = True
        Me.rbtnAlfanumericoN6.Location = New System.Drawing.Point(311, 37)
        Me.rbtnAlfanumericoN6.Name = "rbtnAlfanumericoN6"
        Me.rbtnAlfanumericoN6.Size = New System.Drawing.Size(86, 17)
        Me.rbtnAlfanumericoN6.TabIndex = 78
        Me.rbtnAlfanumericoN6.Text = "Alfanumérico"
        Me.rbtnAlfanumericoN6.UseVisualStyleBackColor = True
        '
        'rbtnAlfabeticoN6
        '
        Me.rbtnAlfabeticoN6.AutoSize = True
        Me.rbtnAlfabeticoN6.Checked = True
        Me.rbtnAlfabeticoN6.Location = New System.Drawing.Point(215, 37)
        Me.rbtnAlfabeticoN6.Name = "rbtnAlfabeticoN6"
        Me.rbtnAlfabeticoN6.Size = New System.Drawing.Size(72, 17)
        Me.rbtnAlfabeticoN6.TabIndex = 77
        Me.rbtnAlfabeticoN6.TabStop = True
        Me.rbtnAlfabeticoN6.Text = "Alfabético"
        Me.rbtnAlfabeticoN6.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 39)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(162, 13)
        Me.Label45.TabIndex = 76
        Me.Label45.Text = "Tipo de caracteres en este nivel."
        '
        'lblRN3
        '
        Me.lblRN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN3.Location = New System.Drawing.Point(376, 52)
        Me.lblRN3.Name = "lblRN3"
        Me.lblRN3.Size = New System.Drawing.Size(55, 19)
        Me.lblRN3.TabIndex = 36
        Me.lblRN3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(7, 52)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(256, 17)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "Se trabaja la siguiente estructura:"
        '
        'lblRN2
        '
        Me.lblRN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN2.Location = New System.Drawing.Point(321, 52)
        Me.lblRN2.Name = "lblRN2"
        Me.lblRN2.Size = New System.Drawing.Size(55, 19)
        Me.lblRN2.TabIndex = 35
        Me.lblRN2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN1
        '
        Me.lblRN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN1.Location = New System.Drawing.Point(266, 52)
        Me.lblRN1.Name = "lblRN1"
        Me.lblRN1.Size = New System.Drawing.Size(55, 19)
        Me.lblRN1.TabIndex = 34
        Me.lblRN1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 17)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Uso:"
        '
        'tbUso
        '
        Me.tbUso.Location = New System.Drawing.Point(54, 74)
        Me.tbUso.Name = "tbUso"
        Me.tbUso.Size = New System.Drawing.Size(661, 20)
        Me.tbUso.TabIndex = 48
        '
        'lblN6
        '
        Me.lblN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN6.Location = New System.Drawing.Point(541, 33)
        Me.lblN6.Name = "lblN6"
        Me.lblN6.Size = New System.Drawing.Size(55, 19)
        Me.lblN6.TabIndex = 50
        Me.lblN6.Text = "Nivel:6"
        Me.lblN6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRN6
        '
        Me.lblRN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN6.Location = New System.Drawing.Point(541, 52)
        Me.lblRN6.Name = "lblRN6"
        Me.lblRN6.Size = New System.Drawing.Size(55, 19)
        Me.lblRN6.TabIndex = 49
        Me.lblRN6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ucCapturarEstructura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblN6)
        Me.Controls.Add(Me.lblRN6)
        Me.Controls.Add(Me.tbUso)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblN5)
        Me.Controls.Add(Me.lblN4)
        Me.Controls.Add(Me.lblN3)
        Me.Controls.Add(Me.lblN2)
        Me.Controls.Add(Me.lblN1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lblRN5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblRN4)
        Me.Controls.Add(Me.tcConfiguracion)
        Me.Controls.Add(Me.lblRN3)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.lblRN2)
        Me.Controls.Add(Me.lblRN1)
        Me.Name = "ucCapturarEstructura"
        Me.Size = New System.Drawing.Size(718, 410)
        Me.tcConfiguracion.ResumeLayout(False)
        Me.tpNivel1.ResumeLayout(False)
        Me.tpNivel1.PerformLayout()
        CType(Me.nudCdeCN1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNivel2.ResumeLayout(False)
        Me.tpNivel2.PerformLayout()
        CType(Me.nudCdeCN2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNivel3.ResumeLayout(False)
        Me.tpNivel3.PerformLayout()
        CType(Me.nudCdeCN3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNivel4.ResumeLayout(False)
        Me.tpNivel4.PerformLayout()
        CType(Me.nudCdeCN4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNivel5.ResumeLayout(False)
        Me.tpNivel5.PerformLayout()
        CType(Me.nudCdeCN5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNivel6.ResumeLayout(False)
        Me.tpNivel6.PerformLayout()
        CType(Me.nudCdeCN6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
