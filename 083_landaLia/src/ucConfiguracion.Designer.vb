Partial Class ucConfiguracion
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucConfiguracion))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.tcConfiguracion = New System.Windows.Forms.TabControl
        Me.tpInstrucciones = New System.Windows.Forms.TabPage
        Me.pnlInstrucciones = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tpHistorial = New System.Windows.Forms.TabPage
        Me.dgvHistorial = New System.Windows.Forms.DataGridView
        Me.dgvId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvUso = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvNivel1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvNivel2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvNivel3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvNivel4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvNivel5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvNivel6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvReutilizar = New System.Windows.Forms.DataGridViewButtonColumn
        Me.lblMensaje = New System.Windows.Forms.Label
        Me.tpNivel1 = New System.Windows.Forms.TabPage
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
        Me.tpResumen = New System.Windows.Forms.TabPage
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblRN5 = New System.Windows.Forms.Label
        Me.lblRN4 = New System.Windows.Forms.Label
        Me.lblRN3 = New System.Windows.Forms.Label
        Me.lblRN2 = New System.Windows.Forms.Label
        Me.lblRN1 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblN5 = New System.Windows.Forms.Label
        Me.lblN4 = New System.Windows.Forms.Label
        Me.lblN3 = New System.Windows.Forms.Label
        Me.lblN2 = New System.Windows.Forms.Label
        Me.lblN1 = New System.Windows.Forms.Label
        Me.btnConsultar = New System.Windows.Forms.Button
        Me.btnEliminar = New System.Windows.Forms.Button
        Me.btnModificar = New System.Windows.Forms.Button
        Me.btnAgregar = New System.Windows.Forms.Button
        Me.lblN6 = New System.Windows.Forms.Label
        Me.lblRN6 = New System.Windows.Forms.Label
        Me.tcConfiguracion.SuspendLayout()
        Me.tpInstrucciones.SuspendLayout()
        Me.pnlInstrucciones.SuspendLayout()
        Me.tpHistorial.SuspendLayout()
        CType(Me.dgvHistorial, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tpResumen.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(639, 352)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 55)
        Me.btnAceptar.TabIndex = 27
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(358, 17)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Definición de cada nivel del código del producto"
        '
        'tcConfiguracion
        '
        Me.tcConfiguracion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcConfiguracion.Controls.Add(Me.tpInstrucciones)
        Me.tcConfiguracion.Controls.Add(Me.tpHistorial)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel1)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel2)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel3)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel4)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel5)
        Me.tcConfiguracion.Controls.Add(Me.tpNivel6)
        Me.tcConfiguracion.Controls.Add(Me.tpResumen)
        Me.tcConfiguracion.Location = New System.Drawing.Point(3, 81)
        Me.tcConfiguracion.Name = "tcConfiguracion"
        Me.tcConfiguracion.SelectedIndex = 0
        Me.tcConfiguracion.Size = New System.Drawing.Size(712, 271)
        Me.tcConfiguracion.TabIndex = 26
        '
        'tpInstrucciones
        '
        Me.tpInstrucciones.Controls.Add(Me.pnlInstrucciones)
        Me.tpInstrucciones.Location = New System.Drawing.Point(4, 22)
        Me.tpInstrucciones.Name = "tpInstrucciones"
        Me.tpInstrucciones.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInstrucciones.Size = New System.Drawing.Size(704, 245)
        Me.tpInstrucciones.TabIndex = 0
        Me.tpInstrucciones.Text = "Instrucciones"
        Me.tpInstrucciones.UseVisualStyleBackColor = True
        '
        'pnlInstrucciones
        '
        Me.pnlInstrucciones.Controls.Add(Me.Label7)
        Me.pnlInstrucciones.Controls.Add(Me.Label6)
        Me.pnlInstrucciones.Controls.Add(Me.Label5)
        Me.pnlInstrucciones.Controls.Add(Me.Label4)
        Me.pnlInstrucciones.Controls.Add(Me.Label3)
        Me.pnlInstrucciones.Controls.Add(Me.Label2)
        Me.pnlInstrucciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInstrucciones.Location = New System.Drawing.Point(3, 3)
        Me.pnlInstrucciones.Name = "pnlInstrucciones"
        Me.pnlInstrucciones.Size = New System.Drawing.Size(698, 239)
        Me.pnlInstrucciones.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(502, 44)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(502, 17)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Se recomienda que el último nivel sea numérico."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(502, 44)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(502, 57)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(502, 30)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Utilizar ésta herramienta para generar códigos para nuestro producto, definiendo l" & _
            "as reglas que se aplicarán para cada segmento partícipe en el código final."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Objetivo General"
        '
        'tpHistorial
        '
        Me.tpHistorial.Controls.Add(Me.dgvHistorial)
        Me.tpHistorial.Controls.Add(Me.lblMensaje)
        Me.tpHistorial.Location = New System.Drawing.Point(4, 22)
        Me.tpHistorial.Name = "tpHistorial"
        Me.tpHistorial.Size = New System.Drawing.Size(704, 245)
        Me.tpHistorial.TabIndex = 7
        Me.tpHistorial.Text = "Historial"
        Me.tpHistorial.UseVisualStyleBackColor = True
        '
        'dgvHistorial
        '
        Me.dgvHistorial.AllowUserToAddRows = False
        Me.dgvHistorial.AllowUserToDeleteRows = False
        Me.dgvHistorial.AllowUserToOrderColumns = True
        Me.dgvHistorial.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvHistorial.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHistorial.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHistorial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHistorial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvId, Me.dgvUso, Me.dgvNivel1, Me.dgvNivel2, Me.dgvNivel3, Me.dgvNivel4, Me.dgvNivel5, Me.dgvNivel6, Me.dgvReutilizar})
        Me.dgvHistorial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHistorial.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHistorial.Location = New System.Drawing.Point(0, 0)
        Me.dgvHistorial.Name = "dgvHistorial"
        Me.dgvHistorial.Size = New System.Drawing.Size(704, 245)
        Me.dgvHistorial.TabIndex = 1
        '
        'dgvId
        '
        Me.dgvId.HeaderText = "Id"
        Me.dgvId.Name = "dgvId"
        Me.dgvId.ReadOnly = True
        Me.dgvId.Width = 41
        '
        'dgvUso
        '
        Me.dgvUso.HeaderText = "Uso"
        Me.dgvUso.Name = "dgvUso"
        Me.dgvUso.ReadOnly = True
        Me.dgvUso.Width = 51
        '
        'dgvNivel1
        '
        Me.dgvNivel1.HeaderText = "Nivel1"
        Me.dgvNivel1.Name = "dgvNivel1"
        Me.dgvNivel1.ReadOnly = True
        Me.dgvNivel1.Width = 62
        '
        'dgvNivel2
        '
        Me.dgvNivel2.HeaderText = "Nivel2"
        Me.dgvNivel2.Name = "dgvNivel2"
        Me.dgvNivel2.ReadOnly = True
        Me.dgvNivel2.Width = 62
        '
        'dgvNivel3
        '
        Me.dgvNivel3.HeaderText = "Nivel3"
        Me.dgvNivel3.Name = "dgvNivel3"
        Me.dgvNivel3.ReadOnly = True
        Me.dgvNivel3.Width = 62
        '
        'dgvNivel4
        '
        Me.dgvNivel4.HeaderText = "Nivel4"
        Me.dgvNivel4.Name = "dgvNivel4"
        Me.dgvNivel4.ReadOnly = True
        Me.dgvNivel4.Width = 62
        '
        'dgvNivel5
        '
        Me.dgvNivel5.HeaderText = "Nivel5"
        Me.dgvNivel5.Name = "dgvNivel5"
        Me.dgvNivel5.ReadOnly = True
        Me.dgvNivel5.Width = 62
        '
        'dgvNivel6
        '
        Me.dgvNivel6.HeaderText = "Nivel6"
        Me.dgvNivel6.Name = "dgvNivel6"
        Me.dgvNivel6.ReadOnly = True
        Me.dgvNivel6.Width = 62
        '
        'dgvReutilizar
        '
        Me.dgvReutilizar.HeaderText = "Utilizar"
        Me.dgvReutilizar.Name = "dgvReutilizar"
        Me.dgvReutilizar.ReadOnly = True
        Me.dgvReutilizar.Width = 44
        '
        'lblMensaje
        '
        Me.lblMensaje.AutoSize = True
        Me.lblMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensaje.Location = New System.Drawing.Point(135, 134)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(236, 13)
        Me.lblMensaje.TabIndex = 28
        Me.lblMensaje.Text = "Cargando informacion. Espere por favor."
        Me.lblMensaje.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tpNivel1
        '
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
        Me.tpNivel1.Size = New System.Drawing.Size(704, 245)
        Me.tpNivel1.TabIndex = 1
        Me.tpNivel1.Text = "Nivel 1"
        Me.tpNivel1.UseVisualStyleBackColor = True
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
        Me.tpNivel2.Size = New System.Drawing.Size(704, 245)
        Me.tpNivel2.TabIndex = 2
        Me.tpNivel2.Text = "Nivel 2"
        Me.tpNivel2.UseVisualStyleBackColor = True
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
        Me.tpNivel3.Size = New System.Drawing.Size(704, 245)
        Me.tpNivel3.TabIndex = 3
        Me.tpNivel3.Text = "Nivel 3"
        Me.tpNivel3.UseVisualStyleBackColor = True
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
        Me.tpNivel4.Size = New System.Drawing.Size(704, 245)
        Me.tpNivel4.TabIndex = 4
        Me.tpNivel4.Text = "Nivel 4"
        Me.tpNivel4.UseVisualStyleBackColor = True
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
        Me.tpNivel5.Size = New System.Drawing.Size(704, 245)
        Me.tpNivel5.TabIndex = 5
        Me.tpNivel5.Text = "Nivel 5"
        Me.tpNivel5.UseVisualStyleBackColor = True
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
        Me.tpNivel6.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNivel6.Size = New System.Drawing.Size(704, 245)
        Me.tpNivel6.TabIndex = 8
        Me.tpNivel6.Text = "Nivel 6"
        Me.tpNivel6.UseVisualStyleBackColor = True
        '
        'rbtnNumericoN6
        '
        Me.rbtnNumericoN6.AutoSize = True
        Me.rbtnNumericoN6.Location = New System.Drawing.Point(428, 37)
        Me.rbtnNumericoN6.Name = "rbtnNumericoN6"
        Me.rbtnNumericoN6.Size = New System.Drawing.Size(70, 17)
        Me.rbtnNumericoN6.TabIndex = 75
        Me.rbtnNumericoN6.Text = "Numérico"
        Me.rbtnNumericoN6.UseVisualStyleBackColor = True
        '
        'chbUltimoNivelN6
        '
        Me.chbUltimoNivelN6.AutoSize = True
        Me.chbUltimoNivelN6.Location = New System.Drawing.Point(108, 5)
        Me.chbUltimoNivelN6.Name = "chbUltimoNivelN6"
        Me.chbUltimoNivelN6.Size = New System.Drawing.Size(40, 17)
        Me.chbUltimoNivelN6.TabIndex = 74
        Me.chbUltimoNivelN6.Text = "No"
        Me.chbUltimoNivelN6.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 6)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(73, 13)
        Me.Label39.TabIndex = 73
        Me.Label39.Text = "Último nivel..?"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(6, 182)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(502, 31)
        Me.Label40.TabIndex = 72
        Me.Label40.Text = "(Esta descripción corresponde al concepto de mayor jerarquia respecto a los sigui" & _
            "entes niveles del producto que usted maneja.)"
        '
        'tbDescripcionN6
        '
        Me.tbDescripcionN6.Location = New System.Drawing.Point(9, 159)
        Me.tbDescripcionN6.Name = "tbDescripcionN6"
        Me.tbDescripcionN6.Size = New System.Drawing.Size(499, 20)
        Me.tbDescripcionN6.TabIndex = 71
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 143)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(127, 13)
        Me.Label41.TabIndex = 70
        Me.Label41.Text = "Éste nivel corresponde a:"
        '
        'lblEjemploRealN6
        '
        Me.lblEjemploRealN6.AutoSize = True
        Me.lblEjemploRealN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEjemploRealN6.Location = New System.Drawing.Point(59, 107)
        Me.lblEjemploRealN6.Name = "lblEjemploRealN6"
        Me.lblEjemploRealN6.Size = New System.Drawing.Size(2, 15)
        Me.lblEjemploRealN6.TabIndex = 69
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 107)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(47, 13)
        Me.Label43.TabIndex = 68
        Me.Label43.Text = "Ejemplo:"
        '
        'nudCdeCN6
        '
        Me.nudCdeCN6.Location = New System.Drawing.Point(215, 70)
        Me.nudCdeCN6.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCdeCN6.Name = "nudCdeCN6"
        Me.nudCdeCN6.Size = New System.Drawing.Size(41, 20)
        Me.nudCdeCN6.TabIndex = 67
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 72)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(183, 13)
        Me.Label44.TabIndex = 66
        Me.Label44.Text = "Cantidad de caracteres en este nivel."
        '
        'rbtnAlfanumericoN6
        '
        Me.rbtnAlfanumericoN6.AutoSize = True
        Me.rbtnAlfanumericoN6.Location = New System.Drawing.Point(311, 37)
        Me.rbtnAlfanumericoN6.Name = "rbtnAlfanumericoN6"
        Me.rbtnAlfanumericoN6.Size = New System.Drawing.Size(86, 17)
        Me.rbtnAlfanumericoN6.TabIndex = 65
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
        Me.rbtnAlfabeticoN6.TabIndex = 64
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
        Me.Label45.TabIndex = 63
        Me.Label45.Text = "Tipo de caracteres en este nivel."
        '
        'tpResumen
        '
        Me.tpResumen.Controls.Add(Me.Label38)
        Me.tpResumen.Location = New System.Drawing.Point(4, 22)
        Me.tpResumen.Name = "tpResumen"
        Me.tpResumen.Size = New System.Drawing.Size(704, 245)
        Me.tpResumen.TabIndex = 6
        Me.tpResumen.Text = "Resumen"
        Me.tpResumen.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(8, 113)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(495, 46)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "La estructura seleccionada será tomada como la estructura de trabajo."
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN5
        '
        Me.lblRN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN5.Location = New System.Drawing.Point(515, 52)
        Me.lblRN5.Name = "lblRN5"
        Me.lblRN5.Size = New System.Drawing.Size(55, 19)
        Me.lblRN5.TabIndex = 5
        Me.lblRN5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN4
        '
        Me.lblRN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN4.Location = New System.Drawing.Point(460, 52)
        Me.lblRN4.Name = "lblRN4"
        Me.lblRN4.Size = New System.Drawing.Size(55, 19)
        Me.lblRN4.TabIndex = 4
        Me.lblRN4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN3
        '
        Me.lblRN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN3.Location = New System.Drawing.Point(405, 52)
        Me.lblRN3.Name = "lblRN3"
        Me.lblRN3.Size = New System.Drawing.Size(55, 19)
        Me.lblRN3.TabIndex = 3
        Me.lblRN3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN2
        '
        Me.lblRN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN2.Location = New System.Drawing.Point(350, 52)
        Me.lblRN2.Name = "lblRN2"
        Me.lblRN2.Size = New System.Drawing.Size(55, 19)
        Me.lblRN2.TabIndex = 2
        Me.lblRN2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN1
        '
        Me.lblRN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN1.Location = New System.Drawing.Point(295, 52)
        Me.lblRN1.Name = "lblRN1"
        Me.lblRN1.Size = New System.Drawing.Size(55, 19)
        Me.lblRN1.TabIndex = 1
        Me.lblRN1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 52)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(286, 17)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Se ha definido la siguiente estructura:"
        '
        'lblN5
        '
        Me.lblN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN5.Location = New System.Drawing.Point(515, 33)
        Me.lblN5.Name = "lblN5"
        Me.lblN5.Size = New System.Drawing.Size(55, 19)
        Me.lblN5.TabIndex = 32
        Me.lblN5.Text = "Nivel:5"
        Me.lblN5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN4
        '
        Me.lblN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN4.Location = New System.Drawing.Point(460, 33)
        Me.lblN4.Name = "lblN4"
        Me.lblN4.Size = New System.Drawing.Size(55, 19)
        Me.lblN4.TabIndex = 31
        Me.lblN4.Text = "Nivel:4"
        Me.lblN4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN3
        '
        Me.lblN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN3.Location = New System.Drawing.Point(405, 33)
        Me.lblN3.Name = "lblN3"
        Me.lblN3.Size = New System.Drawing.Size(55, 19)
        Me.lblN3.TabIndex = 30
        Me.lblN3.Text = "Nivel:3"
        Me.lblN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN2
        '
        Me.lblN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN2.Location = New System.Drawing.Point(350, 33)
        Me.lblN2.Name = "lblN2"
        Me.lblN2.Size = New System.Drawing.Size(55, 19)
        Me.lblN2.TabIndex = 29
        Me.lblN2.Text = "Nivel:2"
        Me.lblN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN1
        '
        Me.lblN1.BackColor = System.Drawing.SystemColors.Control
        Me.lblN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN1.Location = New System.Drawing.Point(295, 33)
        Me.lblN1.Name = "lblN1"
        Me.lblN1.Size = New System.Drawing.Size(55, 19)
        Me.lblN1.TabIndex = 28
        Me.lblN1.Text = "Nivel:1"
        Me.lblN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(147, 352)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(69, 55)
        Me.btnConsultar.TabIndex = 60
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackgroundImage = CType(resources.GetObject("btnEliminar.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminar.Location = New System.Drawing.Point(217, 352)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(69, 55)
        Me.btnEliminar.TabIndex = 61
        Me.btnEliminar.Text = "Borrar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(78, 352)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(69, 55)
        Me.btnModificar.TabIndex = 59
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnAgregar
        '
        Me.btnAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAgregar.BackgroundImage = CType(resources.GetObject("btnAgregar.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAgregar.Location = New System.Drawing.Point(3, 352)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(74, 55)
        Me.btnAgregar.TabIndex = 58
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'lblN6
        '
        Me.lblN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN6.Location = New System.Drawing.Point(570, 33)
        Me.lblN6.Name = "lblN6"
        Me.lblN6.Size = New System.Drawing.Size(55, 19)
        Me.lblN6.TabIndex = 63
        Me.lblN6.Text = "Nivel:6"
        Me.lblN6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRN6
        '
        Me.lblRN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN6.Location = New System.Drawing.Point(570, 52)
        Me.lblRN6.Name = "lblRN6"
        Me.lblRN6.Size = New System.Drawing.Size(55, 19)
        Me.lblRN6.TabIndex = 62
        Me.lblRN6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ucConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblN6)
        Me.Controls.Add(Me.lblRN6)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnAgregar)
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
        Me.Name = "ucConfiguracion"
        Me.Size = New System.Drawing.Size(718, 410)
        Me.tcConfiguracion.ResumeLayout(False)
        Me.tpInstrucciones.ResumeLayout(False)
        Me.pnlInstrucciones.ResumeLayout(False)
        Me.pnlInstrucciones.PerformLayout()
        Me.tpHistorial.ResumeLayout(False)
        Me.tpHistorial.PerformLayout()
        CType(Me.dgvHistorial, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.tpResumen.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
