<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucCotizadores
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCotizadores))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.tabConfiguraciones = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.chbUsarCG = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rbTicket = New System.Windows.Forms.RadioButton()
        Me.rbNota = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkMostrarCodigo = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tpEncabezadosYLeyendas = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnEliminarRL = New System.Windows.Forms.Button()
        Me.btnAgregarRL = New System.Windows.Forms.Button()
        Me.dgvLeyendaT = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboLeyendaT = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnEliminarRM = New System.Windows.Forms.Button()
        Me.btnAgregarRM = New System.Windows.Forms.Button()
        Me.dgvMembreteT = New System.Windows.Forms.DataGridView()
        Me.dgvTRenglonM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDescripcionM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboMembreteT = New System.Windows.Forms.ComboBox()
        Me.tpImpresoras = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.dgvImpresoras = New System.Windows.Forms.DataGridView()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraTermicaTickets = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvImpresoraMatrizTickets = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvImpresoraDocumentos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbCotizador = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.tabConfiguraciones.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpEncabezadosYLeyendas.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvLeyendaT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvMembreteT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpImpresoras.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.dgvImpresoras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(136, 4)
        Me.tbAlmacenNombre.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(473, 22)
        Me.tbAlmacenNombre.TabIndex = 9
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(79, 4)
        Me.tbAlmacen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(52, 22)
        Me.tbAlmacen.TabIndex = 8
        Me.tbAlmacen.TabStop = False
        '
        'tabConfiguraciones
        '
        Me.tabConfiguraciones.Controls.Add(Me.tpGeneral)
        Me.tabConfiguraciones.Controls.Add(Me.tpEncabezadosYLeyendas)
        Me.tabConfiguraciones.Controls.Add(Me.tpImpresoras)
        Me.tabConfiguraciones.Location = New System.Drawing.Point(4, 60)
        Me.tabConfiguraciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabConfiguraciones.Name = "tabConfiguraciones"
        Me.tabConfiguraciones.SelectedIndex = 0
        Me.tabConfiguraciones.Size = New System.Drawing.Size(607, 491)
        Me.tabConfiguraciones.TabIndex = 12
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.chbUsarCG)
        Me.tpGeneral.Controls.Add(Me.GroupBox13)
        Me.tpGeneral.Controls.Add(Me.GroupBox1)
        Me.tpGeneral.Controls.Add(Me.chkMostrarCodigo)
        Me.tpGeneral.Controls.Add(Me.Label7)
        Me.tpGeneral.Controls.Add(Me.Label9)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 25)
        Me.tpGeneral.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tpGeneral.Size = New System.Drawing.Size(599, 462)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'chbUsarCG
        '
        Me.chbUsarCG.AutoSize = True
        Me.chbUsarCG.Location = New System.Drawing.Point(423, 142)
        Me.chbUsarCG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chbUsarCG.Name = "chbUsarCG"
        Me.chbUsarCG.Size = New System.Drawing.Size(47, 20)
        Me.chbUsarCG.TabIndex = 6
        Me.chbUsarCG.Text = "No"
        Me.chbUsarCG.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label10)
        Me.GroupBox13.Controls.Add(Me.rbTicket)
        Me.GroupBox13.Controls.Add(Me.rbNota)
        Me.GroupBox13.Location = New System.Drawing.Point(7, 52)
        Me.GroupBox13.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox13.Size = New System.Drawing.Size(583, 44)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 17)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Documento a imprimir"
        '
        'rbTicket
        '
        Me.rbTicket.AutoSize = True
        Me.rbTicket.Checked = True
        Me.rbTicket.Location = New System.Drawing.Point(416, 15)
        Me.rbTicket.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbTicket.Name = "rbTicket"
        Me.rbTicket.Size = New System.Drawing.Size(65, 20)
        Me.rbTicket.TabIndex = 1
        Me.rbTicket.TabStop = True
        Me.rbTicket.Text = "Ticket"
        Me.rbTicket.UseVisualStyleBackColor = True
        '
        'rbNota
        '
        Me.rbNota.AutoSize = True
        Me.rbNota.Location = New System.Drawing.Point(508, 15)
        Me.rbNota.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbNota.Name = "rbNota"
        Me.rbNota.Size = New System.Drawing.Size(57, 20)
        Me.rbNota.TabIndex = 2
        Me.rbNota.Text = "Nota"
        Me.rbNota.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbDescripcion)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 6)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(583, 44)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Location = New System.Drawing.Point(95, 14)
        Me.tbDescripcion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.ReadOnly = True
        Me.tbDescripcion.Size = New System.Drawing.Size(479, 22)
        Me.tbDescripcion.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 17)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Descripción"
        '
        'chkMostrarCodigo
        '
        Me.chkMostrarCodigo.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMostrarCodigo.Location = New System.Drawing.Point(433, 101)
        Me.chkMostrarCodigo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkMostrarCodigo.Name = "chkMostrarCodigo"
        Me.chkMostrarCodigo.Size = New System.Drawing.Size(139, 30)
        Me.chkMostrarCodigo.TabIndex = 3
        Me.chkMostrarCodigo.Text = "No"
        Me.chkMostrarCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkMostrarCodigo.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 108)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(269, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mostrar codigo del producto en la impresion"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 144)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(271, 16)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Usar consecutivo de facturas a nivel general"
        '
        'tpEncabezadosYLeyendas
        '
        Me.tpEncabezadosYLeyendas.Controls.Add(Me.GroupBox6)
        Me.tpEncabezadosYLeyendas.Controls.Add(Me.GroupBox4)
        Me.tpEncabezadosYLeyendas.Location = New System.Drawing.Point(4, 25)
        Me.tpEncabezadosYLeyendas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tpEncabezadosYLeyendas.Name = "tpEncabezadosYLeyendas"
        Me.tpEncabezadosYLeyendas.Size = New System.Drawing.Size(599, 462)
        Me.tpEncabezadosYLeyendas.TabIndex = 2
        Me.tpEncabezadosYLeyendas.Text = "Encabezados y leyendas"
        Me.tpEncabezadosYLeyendas.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnEliminarRL)
        Me.GroupBox6.Controls.Add(Me.btnAgregarRL)
        Me.GroupBox6.Controls.Add(Me.dgvLeyendaT)
        Me.GroupBox6.Controls.Add(Me.cboLeyendaT)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 226)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(569, 223)
        Me.GroupBox6.TabIndex = 48
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "LEYENDA"
        '
        'btnEliminarRL
        '
        Me.btnEliminarRL.BackgroundImage = CType(resources.GetObject("btnEliminarRL.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminarRL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminarRL.Location = New System.Drawing.Point(492, 117)
        Me.btnEliminarRL.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEliminarRL.Name = "btnEliminarRL"
        Me.btnEliminarRL.Size = New System.Drawing.Size(69, 60)
        Me.btnEliminarRL.TabIndex = 7
        Me.btnEliminarRL.UseVisualStyleBackColor = True
        '
        'btnAgregarRL
        '
        Me.btnAgregarRL.BackgroundImage = CType(resources.GetObject("btnAgregarRL.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarRL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAgregarRL.Location = New System.Drawing.Point(493, 57)
        Me.btnAgregarRL.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAgregarRL.Name = "btnAgregarRL"
        Me.btnAgregarRL.Size = New System.Drawing.Size(69, 60)
        Me.btnAgregarRL.TabIndex = 6
        Me.btnAgregarRL.UseVisualStyleBackColor = True
        '
        'dgvLeyendaT
        '
        Me.dgvLeyendaT.AllowUserToAddRows = False
        Me.dgvLeyendaT.AllowUserToDeleteRows = False
        Me.dgvLeyendaT.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvLeyendaT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLeyendaT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLeyendaT.ColumnHeadersHeight = 29
        Me.dgvLeyendaT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLeyendaT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.dgvLeyendaT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLeyendaT.Location = New System.Drawing.Point(8, 57)
        Me.dgvLeyendaT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvLeyendaT.Name = "dgvLeyendaT"
        Me.dgvLeyendaT.RowHeadersWidth = 51
        Me.dgvLeyendaT.Size = New System.Drawing.Size(477, 156)
        Me.dgvLeyendaT.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 47
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 108
        '
        'cboLeyendaT
        '
        Me.cboLeyendaT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboLeyendaT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboLeyendaT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLeyendaT.FormattingEnabled = True
        Me.cboLeyendaT.Location = New System.Drawing.Point(8, 23)
        Me.cboLeyendaT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboLeyendaT.Name = "cboLeyendaT"
        Me.cboLeyendaT.Size = New System.Drawing.Size(552, 24)
        Me.cboLeyendaT.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnEliminarRM)
        Me.GroupBox4.Controls.Add(Me.btnAgregarRM)
        Me.GroupBox4.Controls.Add(Me.dgvMembreteT)
        Me.GroupBox4.Controls.Add(Me.cboMembreteT)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(569, 219)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "MEMBRETE"
        '
        'btnEliminarRM
        '
        Me.btnEliminarRM.BackgroundImage = CType(resources.GetObject("btnEliminarRM.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminarRM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminarRM.Location = New System.Drawing.Point(492, 117)
        Me.btnEliminarRM.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEliminarRM.Name = "btnEliminarRM"
        Me.btnEliminarRM.Size = New System.Drawing.Size(69, 60)
        Me.btnEliminarRM.TabIndex = 3
        Me.btnEliminarRM.UseVisualStyleBackColor = True
        '
        'btnAgregarRM
        '
        Me.btnAgregarRM.BackgroundImage = CType(resources.GetObject("btnAgregarRM.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarRM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAgregarRM.Location = New System.Drawing.Point(493, 57)
        Me.btnAgregarRM.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAgregarRM.Name = "btnAgregarRM"
        Me.btnAgregarRM.Size = New System.Drawing.Size(69, 60)
        Me.btnAgregarRM.TabIndex = 2
        Me.btnAgregarRM.UseVisualStyleBackColor = True
        '
        'dgvMembreteT
        '
        Me.dgvMembreteT.AllowUserToAddRows = False
        Me.dgvMembreteT.AllowUserToDeleteRows = False
        Me.dgvMembreteT.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMembreteT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMembreteT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMembreteT.ColumnHeadersHeight = 29
        Me.dgvMembreteT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMembreteT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvTRenglonM, Me.dgvTDescripcionM})
        Me.dgvMembreteT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMembreteT.Location = New System.Drawing.Point(8, 57)
        Me.dgvMembreteT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvMembreteT.Name = "dgvMembreteT"
        Me.dgvMembreteT.RowHeadersWidth = 51
        Me.dgvMembreteT.Size = New System.Drawing.Size(477, 156)
        Me.dgvMembreteT.TabIndex = 1
        '
        'dgvTRenglonM
        '
        Me.dgvTRenglonM.HeaderText = "Id"
        Me.dgvTRenglonM.MinimumWidth = 6
        Me.dgvTRenglonM.Name = "dgvTRenglonM"
        Me.dgvTRenglonM.ReadOnly = True
        Me.dgvTRenglonM.Width = 47
        '
        'dgvTDescripcionM
        '
        Me.dgvTDescripcionM.HeaderText = "Descripcion"
        Me.dgvTDescripcionM.MinimumWidth = 6
        Me.dgvTDescripcionM.Name = "dgvTDescripcionM"
        Me.dgvTDescripcionM.ReadOnly = True
        Me.dgvTDescripcionM.Width = 108
        '
        'cboMembreteT
        '
        Me.cboMembreteT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboMembreteT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMembreteT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMembreteT.FormattingEnabled = True
        Me.cboMembreteT.Location = New System.Drawing.Point(8, 23)
        Me.cboMembreteT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboMembreteT.Name = "cboMembreteT"
        Me.cboMembreteT.Size = New System.Drawing.Size(552, 24)
        Me.cboMembreteT.TabIndex = 0
        '
        'tpImpresoras
        '
        Me.tpImpresoras.Controls.Add(Me.GroupBox10)
        Me.tpImpresoras.Location = New System.Drawing.Point(4, 25)
        Me.tpImpresoras.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tpImpresoras.Name = "tpImpresoras"
        Me.tpImpresoras.Size = New System.Drawing.Size(599, 462)
        Me.tpImpresoras.TabIndex = 3
        Me.tpImpresoras.Text = "Impresoras"
        Me.tpImpresoras.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.dgvImpresoras)
        Me.GroupBox10.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox10.Size = New System.Drawing.Size(587, 496)
        Me.GroupBox10.TabIndex = 52
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "ASIGNAR IMPRESORAS"
        '
        'dgvImpresoras
        '
        Me.dgvImpresoras.AllowUserToAddRows = False
        Me.dgvImpresoras.AllowUserToDeleteRows = False
        Me.dgvImpresoras.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvImpresoras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvImpresoras.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoras.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvImpresoras.ColumnHeadersHeight = 29
        Me.dgvImpresoras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvImpresoras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAlmacen, Me.dgvCaja, Me.dgvImpresoraTermicaTickets, Me.dgvImpresoraMatrizTickets, Me.dgvImpresoraDocumentos})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvImpresoras.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvImpresoras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpresoras.Location = New System.Drawing.Point(9, 23)
        Me.dgvImpresoras.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvImpresoras.Name = "dgvImpresoras"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoras.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvImpresoras.RowHeadersWidth = 51
        Me.dgvImpresoras.Size = New System.Drawing.Size(569, 428)
        Me.dgvImpresoras.TabIndex = 25
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.MinimumWidth = 6
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 125
        '
        'dgvCaja
        '
        Me.dgvCaja.HeaderText = "Caja"
        Me.dgvCaja.MinimumWidth = 6
        Me.dgvCaja.Name = "dgvCaja"
        Me.dgvCaja.ReadOnly = True
        Me.dgvCaja.Width = 125
        '
        'dgvImpresoraTermicaTickets
        '
        Me.dgvImpresoraTermicaTickets.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvImpresoraTermicaTickets.HeaderText = "Impresora Termica Tickets"
        Me.dgvImpresoraTermicaTickets.MinimumWidth = 6
        Me.dgvImpresoraTermicaTickets.Name = "dgvImpresoraTermicaTickets"
        Me.dgvImpresoraTermicaTickets.Width = 181
        '
        'dgvImpresoraMatrizTickets
        '
        Me.dgvImpresoraMatrizTickets.HeaderText = "Impresora Matriz Tickets"
        Me.dgvImpresoraMatrizTickets.MinimumWidth = 6
        Me.dgvImpresoraMatrizTickets.Name = "dgvImpresoraMatrizTickets"
        Me.dgvImpresoraMatrizTickets.Width = 125
        '
        'dgvImpresoraDocumentos
        '
        Me.dgvImpresoraDocumentos.HeaderText = "Impresora Documentos"
        Me.dgvImpresoraDocumentos.MinimumWidth = 6
        Me.dgvImpresoraDocumentos.Name = "dgvImpresoraDocumentos"
        Me.dgvImpresoraDocumentos.Width = 125
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(528, 555)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(83, 76)
        Me.btnAceptar.TabIndex = 13
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 36)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Cotizador"
        '
        'tbCotizador
        '
        Me.tbCotizador.Location = New System.Drawing.Point(79, 32)
        Me.tbCotizador.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbCotizador.Name = "tbCotizador"
        Me.tbCotizador.ReadOnly = True
        Me.tbCotizador.Size = New System.Drawing.Size(52, 22)
        Me.tbCotizador.TabIndex = 11
        Me.tbCotizador.TabStop = False
        Me.tbCotizador.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Almacen"
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(576, 32)
        Me.pbVideoTutorial.Margin = New System.Windows.Forms.Padding(4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(33, 31)
        Me.pbVideoTutorial.TabIndex = 86
        Me.pbVideoTutorial.TabStop = False
        '
        'ucCotizadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.tabConfiguraciones)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbCotizador)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucCotizadores"
        Me.Size = New System.Drawing.Size(615, 635)
        Me.tabConfiguraciones.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpEncabezadosYLeyendas.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.dgvLeyendaT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvMembreteT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpImpresoras.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.dgvImpresoras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents rbTicket As RadioButton
    Friend WithEvents rbNota As RadioButton
    Friend WithEvents chkMostrarCodigo As CheckBox
    Friend WithEvents tpEncabezadosYLeyendas As TabPage
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents btnEliminarRL As Button
    Friend WithEvents btnAgregarRL As Button
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents btnEliminarRM As Button
    Friend WithEvents btnAgregarRM As Button
    Friend WithEvents dgvCaja As DataGridViewTextBoxColumn
End Class
