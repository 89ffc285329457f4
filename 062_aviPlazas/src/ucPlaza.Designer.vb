<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPlaza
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
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPlaza))
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbPlaza = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtpCreacionPlaza = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbHorarios = New System.Windows.Forms.ComboBox()
        Me.cmbTiposEmpleado = New System.Windows.Forms.ComboBox()
        Me.cmbGrupos = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbPorcComision = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbSueldo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbCodigo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNiveles = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvActividades = New System.Windows.Forms.DataGridView()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPlaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvActividad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnHorario = New System.Windows.Forms.Button()
        CType(Me.dgvActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbDescripcion
        '
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Location = New System.Drawing.Point(189, 22)
        Me.tbDescripcion.MaxLength = 50
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(406, 20)
        Me.tbDescripcion.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(120, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Descripción"
        '
        'tbPlaza
        '
        Me.tbPlaza.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPlaza.Location = New System.Drawing.Point(71, 22)
        Me.tbPlaza.MaxLength = 50
        Me.tbPlaza.Name = "tbPlaza"
        Me.tbPlaza.ReadOnly = True
        Me.tbPlaza.Size = New System.Drawing.Size(46, 20)
        Me.tbPlaza.TabIndex = 3
        Me.tbPlaza.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Plaza"
        '
        'dtpCreacionPlaza
        '
        Me.dtpCreacionPlaza.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCreacionPlaza.Location = New System.Drawing.Point(272, 92)
        Me.dtpCreacionPlaza.Name = "dtpCreacionPlaza"
        Me.dtpCreacionPlaza.Size = New System.Drawing.Size(102, 20)
        Me.dtpCreacionPlaza.TabIndex = 19
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(178, 95)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(91, 15)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "Fecha creación"
        '
        'cmbHorarios
        '
        Me.cmbHorarios.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbHorarios.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbHorarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHorarios.FormattingEnabled = True
        Me.cmbHorarios.Location = New System.Drawing.Point(436, 92)
        Me.cmbHorarios.Name = "cmbHorarios"
        Me.cmbHorarios.Size = New System.Drawing.Size(159, 21)
        Me.cmbHorarios.TabIndex = 21
        '
        'cmbTiposEmpleado
        '
        Me.cmbTiposEmpleado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTiposEmpleado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTiposEmpleado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTiposEmpleado.FormattingEnabled = True
        Me.cmbTiposEmpleado.Location = New System.Drawing.Point(357, 44)
        Me.cmbTiposEmpleado.Name = "cmbTiposEmpleado"
        Me.cmbTiposEmpleado.Size = New System.Drawing.Size(238, 21)
        Me.cmbTiposEmpleado.TabIndex = 9
        '
        'cmbGrupos
        '
        Me.cmbGrupos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbGrupos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbGrupos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrupos.FormattingEnabled = True
        Me.cmbGrupos.Location = New System.Drawing.Point(71, 44)
        Me.cmbGrupos.Name = "cmbGrupos"
        Me.cmbGrupos.Size = New System.Drawing.Size(188, 21)
        Me.cmbGrupos.TabIndex = 7
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(262, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(92, 13)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Tipo de empleado"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Grupo"
        '
        'tbPorcComision
        '
        Me.tbPorcComision.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPorcComision.Location = New System.Drawing.Point(508, 68)
        Me.tbPorcComision.MaxLength = 10
        Me.tbPorcComision.Name = "tbPorcComision"
        Me.tbPorcComision.Size = New System.Drawing.Size(87, 20)
        Me.tbPorcComision.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(445, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "% Comisión"
        '
        'tbSueldo
        '
        Me.tbSueldo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSueldo.Location = New System.Drawing.Point(71, 92)
        Me.tbSueldo.MaxLength = 10
        Me.tbSueldo.Name = "tbSueldo"
        Me.tbSueldo.Size = New System.Drawing.Size(104, 20)
        Me.tbSueldo.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Sueldo"
        '
        'tbCodigo
        '
        Me.tbCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCodigo.Location = New System.Drawing.Point(305, 68)
        Me.tbCodigo.MaxLength = 254
        Me.tbCodigo.Name = "tbCodigo"
        Me.tbCodigo.ReadOnly = True
        Me.tbCodigo.Size = New System.Drawing.Size(137, 20)
        Me.tbCodigo.TabIndex = 13
        Me.tbCodigo.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(262, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Código"
        '
        'tbAlmacen
        '
        Me.tbAlmacen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacen.Location = New System.Drawing.Point(71, 1)
        Me.tbAlmacen.MaxLength = 50
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(524, 20)
        Me.tbAlmacen.TabIndex = 1
        Me.tbAlmacen.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Almacen"
        '
        'cmbNiveles
        '
        Me.cmbNiveles.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbNiveles.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbNiveles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNiveles.FormattingEnabled = True
        Me.cmbNiveles.Location = New System.Drawing.Point(71, 67)
        Me.cmbNiveles.Name = "cmbNiveles"
        Me.cmbNiveles.Size = New System.Drawing.Size(188, 21)
        Me.cmbNiveles.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Nivel"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Actividades"
        '
        'dgvActividades
        '
        Me.dgvActividades.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvActividades.AllowUserToAddRows = False
        Me.dgvActividades.AllowUserToDeleteRows = False
        Me.dgvActividades.AllowUserToResizeRows = False
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.PaleTurquoise
        Me.dgvActividades.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle34
        Me.dgvActividades.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActividades.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvActividades.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvActividades.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAlmacen, Me.dgvPlaza, Me.dgvActividad, Me.dgvBorrar})
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvActividades.DefaultCellStyle = DataGridViewCellStyle36
        Me.dgvActividades.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvActividades.Enabled = False
        Me.dgvActividades.Location = New System.Drawing.Point(70, 121)
        Me.dgvActividades.MultiSelect = False
        Me.dgvActividades.Name = "dgvActividades"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvActividades.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.dgvActividades.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvActividades.Size = New System.Drawing.Size(524, 150)
        Me.dgvActividades.TabIndex = 23
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.Visible = False
        '
        'dgvPlaza
        '
        Me.dgvPlaza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvPlaza.HeaderText = "Plaza"
        Me.dgvPlaza.Name = "dgvPlaza"
        Me.dgvPlaza.Width = 58
        '
        'dgvActividad
        '
        Me.dgvActividad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvActividad.DefaultCellStyle = DataGridViewCellStyle38
        Me.dgvActividad.HeaderText = "Actividad"
        Me.dgvActividad.Name = "dgvActividad"
        Me.dgvActividad.ReadOnly = True
        Me.dgvActividad.Width = 76
        '
        'dgvBorrar
        '
        Me.dgvBorrar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'btnAgregar
        '
        Me.btnAgregar.BackColor = System.Drawing.Color.Orange
        Me.btnAgregar.BackgroundImage = CType(resources.GetObject("btnAgregar.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAgregar.Enabled = False
        Me.btnAgregar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregar.Location = New System.Drawing.Point(8, 151)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(52, 69)
        Me.btnAgregar.TabIndex = 24
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAgregar.UseVisualStyleBackColor = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(532, 276)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 25
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnHorario
        '
        Me.btnHorario.BackColor = System.Drawing.Color.Orange
        Me.btnHorario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnHorario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHorario.Location = New System.Drawing.Point(378, 91)
        Me.btnHorario.Name = "btnHorario"
        Me.btnHorario.Size = New System.Drawing.Size(52, 23)
        Me.btnHorario.TabIndex = 20
        Me.btnHorario.Text = "Horario"
        Me.btnHorario.UseVisualStyleBackColor = False
        '
        'ucPlaza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnHorario)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvActividades)
        Me.Controls.Add(Me.btnAgregar)
        Me.Controls.Add(Me.cmbNiveles)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbPlaza)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dtpCreacionPlaza)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.cmbHorarios)
        Me.Controls.Add(Me.cmbTiposEmpleado)
        Me.Controls.Add(Me.cmbGrupos)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tbPorcComision)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbSueldo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbCodigo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.Label2)
        Me.Name = "ucPlaza"
        Me.Size = New System.Drawing.Size(599, 341)
        CType(Me.dgvActividades, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbPlaza As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpCreacionPlaza As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbHorarios As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTiposEmpleado As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGrupos As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbPorcComision As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbSueldo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNiveles As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvActividades As System.Windows.Forms.DataGridView
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPlaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvActividad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBorrar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnHorario As System.Windows.Forms.Button

End Class
