<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class ucMembreteYLeyenda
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMembreteYLeyenda))
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.dgvLeyendaT = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboLeyendaT = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvMembreteT = New System.Windows.Forms.DataGridView()
        Me.dgvTRenglonM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDescripcionM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboMembreteT = New System.Windows.Forms.ComboBox()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpMYL = New System.Windows.Forms.TabPage()
        Me.tpImpresoras = New System.Windows.Forms.TabPage()
        Me.cmbCaja = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbImpresoraD = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chbImprimirEtiquetasIMT = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbImpresoraT2 = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chbAnchoIMT = New System.Windows.Forms.CheckBox()
        Me.rbtnIMT48 = New System.Windows.Forms.RadioButton()
        Me.rbtnIMT58 = New System.Windows.Forms.RadioButton()
        Me.rbtnIMT80 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbImpresoraT1 = New System.Windows.Forms.ComboBox()
        Me.pnlAnchoTicketTermico = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chbAnchoITT = New System.Windows.Forms.CheckBox()
        Me.rbtnITT48 = New System.Windows.Forms.RadioButton()
        Me.rbtnITT58 = New System.Windows.Forms.RadioButton()
        Me.rbtnITT80 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnObtenerConfiguracion = New System.Windows.Forms.Button()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvLeyendaT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvMembreteT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpMYL.SuspendLayout()
        Me.tpImpresoras.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlAnchoTicketTermico.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.dgvLeyendaT)
        Me.GroupBox6.Controls.Add(Me.cboLeyendaT)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(560, 221)
        Me.GroupBox6.TabIndex = 92
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "LEYENDA"
        '
        'dgvLeyendaT
        '
        Me.dgvLeyendaT.AllowUserToAddRows = False
        Me.dgvLeyendaT.AllowUserToDeleteRows = False
        Me.dgvLeyendaT.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvLeyendaT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvLeyendaT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvLeyendaT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLeyendaT.ColumnHeadersHeight = 29
        Me.dgvLeyendaT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLeyendaT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.dgvLeyendaT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLeyendaT.Location = New System.Drawing.Point(6, 46)
        Me.dgvLeyendaT.Name = "dgvLeyendaT"
        Me.dgvLeyendaT.RowHeadersWidth = 51
        Me.dgvLeyendaT.Size = New System.Drawing.Size(548, 169)
        Me.dgvLeyendaT.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 41
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 88
        '
        'cboLeyendaT
        '
        Me.cboLeyendaT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLeyendaT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboLeyendaT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboLeyendaT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLeyendaT.FormattingEnabled = True
        Me.cboLeyendaT.Location = New System.Drawing.Point(6, 19)
        Me.cboLeyendaT.Name = "cboLeyendaT"
        Me.cboLeyendaT.Size = New System.Drawing.Size(548, 21)
        Me.cboLeyendaT.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.dgvMembreteT)
        Me.GroupBox4.Controls.Add(Me.cboMembreteT)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(560, 226)
        Me.GroupBox4.TabIndex = 91
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "MEMBRETE"
        '
        'dgvMembreteT
        '
        Me.dgvMembreteT.AllowUserToAddRows = False
        Me.dgvMembreteT.AllowUserToDeleteRows = False
        Me.dgvMembreteT.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMembreteT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvMembreteT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvMembreteT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMembreteT.ColumnHeadersHeight = 29
        Me.dgvMembreteT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMembreteT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvTRenglonM, Me.dgvTDescripcionM})
        Me.dgvMembreteT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMembreteT.Location = New System.Drawing.Point(6, 46)
        Me.dgvMembreteT.Name = "dgvMembreteT"
        Me.dgvMembreteT.RowHeadersWidth = 51
        Me.dgvMembreteT.Size = New System.Drawing.Size(548, 174)
        Me.dgvMembreteT.TabIndex = 1
        '
        'dgvTRenglonM
        '
        Me.dgvTRenglonM.HeaderText = "Id"
        Me.dgvTRenglonM.MinimumWidth = 6
        Me.dgvTRenglonM.Name = "dgvTRenglonM"
        Me.dgvTRenglonM.ReadOnly = True
        Me.dgvTRenglonM.Width = 41
        '
        'dgvTDescripcionM
        '
        Me.dgvTDescripcionM.HeaderText = "Descripcion"
        Me.dgvTDescripcionM.MinimumWidth = 6
        Me.dgvTDescripcionM.Name = "dgvTDescripcionM"
        Me.dgvTDescripcionM.ReadOnly = True
        Me.dgvTDescripcionM.Width = 88
        '
        'cboMembreteT
        '
        Me.cboMembreteT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMembreteT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboMembreteT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMembreteT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMembreteT.FormattingEnabled = True
        Me.cboMembreteT.Location = New System.Drawing.Point(6, 19)
        Me.cboMembreteT.Name = "cboMembreteT"
        Me.cboMembreteT.Size = New System.Drawing.Size(548, 21)
        Me.cboMembreteT.TabIndex = 0
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(572, 4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 93
        Me.pbVideoTutorial.TabStop = False
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(103, 4)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(463, 20)
        Me.tbAlmacenNombre.TabIndex = 89
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(60, 4)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(40, 20)
        Me.tbAlmacen.TabIndex = 88
        Me.tbAlmacen.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(534, 537)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 90
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = "Almacen"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox6)
        Me.SplitContainer1.Size = New System.Drawing.Size(569, 463)
        Me.SplitContainer1.SplitterDistance = 232
        Me.SplitContainer1.TabIndex = 94
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpMYL)
        Me.TabControl1.Controls.Add(Me.tpImpresoras)
        Me.TabControl1.Location = New System.Drawing.Point(8, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(589, 501)
        Me.TabControl1.TabIndex = 95
        '
        'tpMYL
        '
        Me.tpMYL.Controls.Add(Me.SplitContainer1)
        Me.tpMYL.Location = New System.Drawing.Point(4, 22)
        Me.tpMYL.Name = "tpMYL"
        Me.tpMYL.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMYL.Size = New System.Drawing.Size(581, 475)
        Me.tpMYL.TabIndex = 0
        Me.tpMYL.Text = "Membrete y Leyenda"
        Me.tpMYL.UseVisualStyleBackColor = True
        '
        'tpImpresoras
        '
        Me.tpImpresoras.Controls.Add(Me.btnObtenerConfiguracion)
        Me.tpImpresoras.Controls.Add(Me.cmbCaja)
        Me.tpImpresoras.Controls.Add(Me.Label10)
        Me.tpImpresoras.Controls.Add(Me.Panel4)
        Me.tpImpresoras.Controls.Add(Me.Panel3)
        Me.tpImpresoras.Controls.Add(Me.Panel2)
        Me.tpImpresoras.Location = New System.Drawing.Point(4, 22)
        Me.tpImpresoras.Name = "tpImpresoras"
        Me.tpImpresoras.Padding = New System.Windows.Forms.Padding(3)
        Me.tpImpresoras.Size = New System.Drawing.Size(581, 475)
        Me.tpImpresoras.TabIndex = 1
        Me.tpImpresoras.Text = "Impresoras"
        Me.tpImpresoras.UseVisualStyleBackColor = True
        '
        'cmbCaja
        '
        Me.cmbCaja.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCaja.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCaja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaja.FormattingEnabled = True
        Me.cmbCaja.Location = New System.Drawing.Point(359, 20)
        Me.cmbCaja.Name = "cmbCaja"
        Me.cmbCaja.Size = New System.Drawing.Size(103, 21)
        Me.cmbCaja.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(63, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(290, 15)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Copiar la información de la configuración de la caja:"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbImpresoraD)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Location = New System.Drawing.Point(6, 281)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(568, 70)
        Me.Panel4.TabIndex = 11
        '
        'cmbImpresoraD
        '
        Me.cmbImpresoraD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbImpresoraD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbImpresoraD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbImpresoraD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpresoraD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbImpresoraD.FormattingEnabled = True
        Me.cmbImpresoraD.Location = New System.Drawing.Point(112, 36)
        Me.cmbImpresoraD.Name = "cmbImpresoraD"
        Me.cmbImpresoraD.Size = New System.Drawing.Size(451, 28)
        Me.cmbImpresoraD.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(112, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(451, 31)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "La impresora D o impresora de Documentos, se utilizará para la generación de todo" & _
    " tipo de reportes para imprimirse sobre papel tamaño carta y oficio."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Impresora D"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.chbImprimirEtiquetasIMT)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.cmbImpresoraT2)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(6, 155)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(568, 123)
        Me.Panel3.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 37)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(91, 29)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Para Impresión de etiquetas"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chbImprimirEtiquetasIMT
        '
        Me.chbImprimirEtiquetasIMT.AutoSize = True
        Me.chbImprimirEtiquetasIMT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbImprimirEtiquetasIMT.Location = New System.Drawing.Point(38, 69)
        Me.chbImprimirEtiquetasIMT.Name = "chbImprimirEtiquetasIMT"
        Me.chbImprimirEtiquetasIMT.Size = New System.Drawing.Size(42, 17)
        Me.chbImprimirEtiquetasIMT.TabIndex = 3
        Me.chbImprimirEtiquetasIMT.Text = "No"
        Me.chbImprimirEtiquetasIMT.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(112, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(451, 47)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "La impresora 2 o secundaria, se utilizará para la generación de documentos que re" & _
    "quieran de una firma autógrafa, ya que aqui se conectará una impresora de matriz" & _
    " de punto y papel con copia."
        '
        'cmbImpresoraT2
        '
        Me.cmbImpresoraT2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbImpresoraT2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbImpresoraT2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbImpresoraT2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpresoraT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbImpresoraT2.FormattingEnabled = True
        Me.cmbImpresoraT2.Location = New System.Drawing.Point(112, 53)
        Me.cmbImpresoraT2.Name = "cmbImpresoraT2"
        Me.cmbImpresoraT2.Size = New System.Drawing.Size(451, 28)
        Me.cmbImpresoraT2.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.chbAnchoIMT)
        Me.Panel1.Controls.Add(Me.rbtnIMT48)
        Me.Panel1.Controls.Add(Me.rbtnIMT58)
        Me.Panel1.Controls.Add(Me.rbtnIMT80)
        Me.Panel1.Location = New System.Drawing.Point(112, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(451, 26)
        Me.Panel1.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Seleccionar ancho de la impresora"
        '
        'chbAnchoIMT
        '
        Me.chbAnchoIMT.AutoSize = True
        Me.chbAnchoIMT.Location = New System.Drawing.Point(188, 4)
        Me.chbAnchoIMT.Name = "chbAnchoIMT"
        Me.chbAnchoIMT.Size = New System.Drawing.Size(40, 17)
        Me.chbAnchoIMT.TabIndex = 1
        Me.chbAnchoIMT.Text = "No"
        Me.chbAnchoIMT.UseVisualStyleBackColor = True
        '
        'rbtnIMT48
        '
        Me.rbtnIMT48.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnIMT48.AutoSize = True
        Me.rbtnIMT48.Enabled = False
        Me.rbtnIMT48.Location = New System.Drawing.Point(302, 4)
        Me.rbtnIMT48.Name = "rbtnIMT48"
        Me.rbtnIMT48.Size = New System.Drawing.Size(37, 17)
        Me.rbtnIMT48.TabIndex = 2
        Me.rbtnIMT48.Text = "48"
        Me.rbtnIMT48.UseVisualStyleBackColor = True
        Me.rbtnIMT48.Visible = False
        '
        'rbtnIMT58
        '
        Me.rbtnIMT58.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnIMT58.AutoSize = True
        Me.rbtnIMT58.Enabled = False
        Me.rbtnIMT58.Location = New System.Drawing.Point(354, 4)
        Me.rbtnIMT58.Name = "rbtnIMT58"
        Me.rbtnIMT58.Size = New System.Drawing.Size(37, 17)
        Me.rbtnIMT58.TabIndex = 3
        Me.rbtnIMT58.Text = "58"
        Me.rbtnIMT58.UseVisualStyleBackColor = True
        Me.rbtnIMT58.Visible = False
        '
        'rbtnIMT80
        '
        Me.rbtnIMT80.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnIMT80.AutoSize = True
        Me.rbtnIMT80.Checked = True
        Me.rbtnIMT80.Enabled = False
        Me.rbtnIMT80.Location = New System.Drawing.Point(410, 4)
        Me.rbtnIMT80.Name = "rbtnIMT80"
        Me.rbtnIMT80.Size = New System.Drawing.Size(37, 17)
        Me.rbtnIMT80.TabIndex = 4
        Me.rbtnIMT80.TabStop = True
        Me.rbtnIMT80.Text = "80"
        Me.rbtnIMT80.UseVisualStyleBackColor = True
        Me.rbtnIMT80.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Impresora 2"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cmbImpresoraT1)
        Me.Panel2.Controls.Add(Me.pnlAnchoTicketTermico)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(6, 52)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(568, 100)
        Me.Panel2.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(111, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(451, 31)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "La impresora 1 o principal, se utilizará principalmente para la generación de tic" & _
    "kets de venta para entrega al cliente."
        '
        'cmbImpresoraT1
        '
        Me.cmbImpresoraT1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbImpresoraT1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbImpresoraT1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbImpresoraT1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpresoraT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbImpresoraT1.FormattingEnabled = True
        Me.cmbImpresoraT1.Location = New System.Drawing.Point(111, 38)
        Me.cmbImpresoraT1.Name = "cmbImpresoraT1"
        Me.cmbImpresoraT1.Size = New System.Drawing.Size(451, 28)
        Me.cmbImpresoraT1.TabIndex = 2
        '
        'pnlAnchoTicketTermico
        '
        Me.pnlAnchoTicketTermico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAnchoTicketTermico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnchoTicketTermico.Controls.Add(Me.Label8)
        Me.pnlAnchoTicketTermico.Controls.Add(Me.chbAnchoITT)
        Me.pnlAnchoTicketTermico.Controls.Add(Me.rbtnITT48)
        Me.pnlAnchoTicketTermico.Controls.Add(Me.rbtnITT58)
        Me.pnlAnchoTicketTermico.Controls.Add(Me.rbtnITT80)
        Me.pnlAnchoTicketTermico.Location = New System.Drawing.Point(111, 69)
        Me.pnlAnchoTicketTermico.Name = "pnlAnchoTicketTermico"
        Me.pnlAnchoTicketTermico.Size = New System.Drawing.Size(451, 26)
        Me.pnlAnchoTicketTermico.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Seleccionar ancho de la impresora"
        '
        'chbAnchoITT
        '
        Me.chbAnchoITT.AutoSize = True
        Me.chbAnchoITT.Location = New System.Drawing.Point(188, 4)
        Me.chbAnchoITT.Name = "chbAnchoITT"
        Me.chbAnchoITT.Size = New System.Drawing.Size(40, 17)
        Me.chbAnchoITT.TabIndex = 1
        Me.chbAnchoITT.Text = "No"
        Me.chbAnchoITT.UseVisualStyleBackColor = True
        '
        'rbtnITT48
        '
        Me.rbtnITT48.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnITT48.AutoSize = True
        Me.rbtnITT48.Enabled = False
        Me.rbtnITT48.Location = New System.Drawing.Point(302, 4)
        Me.rbtnITT48.Name = "rbtnITT48"
        Me.rbtnITT48.Size = New System.Drawing.Size(37, 17)
        Me.rbtnITT48.TabIndex = 2
        Me.rbtnITT48.Text = "48"
        Me.rbtnITT48.UseVisualStyleBackColor = True
        Me.rbtnITT48.Visible = False
        '
        'rbtnITT58
        '
        Me.rbtnITT58.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnITT58.AutoSize = True
        Me.rbtnITT58.Enabled = False
        Me.rbtnITT58.Location = New System.Drawing.Point(354, 4)
        Me.rbtnITT58.Name = "rbtnITT58"
        Me.rbtnITT58.Size = New System.Drawing.Size(37, 17)
        Me.rbtnITT58.TabIndex = 3
        Me.rbtnITT58.Text = "58"
        Me.rbtnITT58.UseVisualStyleBackColor = True
        Me.rbtnITT58.Visible = False
        '
        'rbtnITT80
        '
        Me.rbtnITT80.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnITT80.AutoSize = True
        Me.rbtnITT80.Checked = True
        Me.rbtnITT80.Enabled = False
        Me.rbtnITT80.Location = New System.Drawing.Point(410, 4)
        Me.rbtnITT80.Name = "rbtnITT80"
        Me.rbtnITT80.Size = New System.Drawing.Size(37, 17)
        Me.rbtnITT80.TabIndex = 4
        Me.rbtnITT80.TabStop = True
        Me.rbtnITT80.Text = "80"
        Me.rbtnITT80.UseVisualStyleBackColor = True
        Me.rbtnITT80.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Impresora 1"
        '
        'btnObtenerConfiguracion
        '
        Me.btnObtenerConfiguracion.BackColor = System.Drawing.Color.Orange
        Me.btnObtenerConfiguracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnObtenerConfiguracion.Location = New System.Drawing.Point(468, 18)
        Me.btnObtenerConfiguracion.Name = "btnObtenerConfiguracion"
        Me.btnObtenerConfiguracion.Size = New System.Drawing.Size(80, 24)
        Me.btnObtenerConfiguracion.TabIndex = 8
        Me.btnObtenerConfiguracion.Text = "Obtener"
        Me.btnObtenerConfiguracion.UseVisualStyleBackColor = False
        '
        'ucMembreteYLeyenda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucMembreteYLeyenda"
        Me.Size = New System.Drawing.Size(600, 600)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.dgvLeyendaT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvMembreteT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpMYL.ResumeLayout(False)
        Me.tpImpresoras.ResumeLayout(False)
        Me.tpImpresoras.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlAnchoTicketTermico.ResumeLayout(False)
        Me.pnlAnchoTicketTermico.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvLeyendaT As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboLeyendaT As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvMembreteT As System.Windows.Forms.DataGridView
    Friend WithEvents dgvTRenglonM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTDescripcionM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboMembreteT As System.Windows.Forms.ComboBox
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpMYL As System.Windows.Forms.TabPage
    Friend WithEvents tpImpresoras As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmbImpresoraD As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chbImprimirEtiquetasIMT As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbImpresoraT2 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chbAnchoIMT As System.Windows.Forms.CheckBox
    Friend WithEvents rbtnIMT48 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIMT58 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIMT80 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbImpresoraT1 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlAnchoTicketTermico As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chbAnchoITT As System.Windows.Forms.CheckBox
    Friend WithEvents rbtnITT48 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnITT58 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnITT80 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbCaja As System.Windows.Forms.ComboBox
    Friend WithEvents btnObtenerConfiguracion As System.Windows.Forms.Button

End Class
