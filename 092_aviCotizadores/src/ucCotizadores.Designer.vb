<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucCotizadores
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCotizadores))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.tabConfiguraciones = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.chbImprimirEtiquetas = New System.Windows.Forms.CheckBox()
        Me.lblImprimirEtiquetas = New System.Windows.Forms.Label()
        Me.chbUsarCG = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chbMostrarCodigo = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tpEncabezadoYLeyendaT = New System.Windows.Forms.TabPage()
        Me.gbLeyendaT = New System.Windows.Forms.GroupBox()
        Me.dgvLeyendaT = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboLeyendaT = New System.Windows.Forms.ComboBox()
        Me.gbMembreteT = New System.Windows.Forms.GroupBox()
        Me.dgvMembreteT = New System.Windows.Forms.DataGridView()
        Me.dgvTRenglonM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDescripcionM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboMembreteT = New System.Windows.Forms.ComboBox()
        Me.tpEncabezadoYLeyendaM = New System.Windows.Forms.TabPage()
        Me.gbLeyendaM = New System.Windows.Forms.GroupBox()
        Me.btnBorrarLeyendaM = New System.Windows.Forms.Button()
        Me.dgvLeyendaM = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboLeyendaM = New System.Windows.Forms.ComboBox()
        Me.gbMembreteM = New System.Windows.Forms.GroupBox()
        Me.btnBorrarMembreteM = New System.Windows.Forms.Button()
        Me.dgvMembreteM = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboMembreteM = New System.Windows.Forms.ComboBox()
        Me.tpImpresoras = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.dgvImpresoras = New System.Windows.Forms.DataGridView()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCotizador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraTermicaTickets = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraMatrizTickets = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraDocumentos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbCotizador = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.tabConfiguraciones.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpEncabezadoYLeyendaT.SuspendLayout()
        Me.gbLeyendaT.SuspendLayout()
        CType(Me.dgvLeyendaT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMembreteT.SuspendLayout()
        CType(Me.dgvMembreteT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpEncabezadoYLeyendaM.SuspendLayout()
        Me.gbLeyendaM.SuspendLayout()
        CType(Me.dgvLeyendaM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMembreteM.SuspendLayout()
        CType(Me.dgvMembreteM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpImpresoras.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.dgvImpresoras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(102, 3)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(356, 20)
        Me.tbAlmacenNombre.TabIndex = 2
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(59, 3)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(40, 20)
        Me.tbAlmacen.TabIndex = 1
        Me.tbAlmacen.TabStop = False
        '
        'tabConfiguraciones
        '
        Me.tabConfiguraciones.Controls.Add(Me.tpGeneral)
        Me.tabConfiguraciones.Controls.Add(Me.tpEncabezadoYLeyendaT)
        Me.tabConfiguraciones.Controls.Add(Me.tpEncabezadoYLeyendaM)
        Me.tabConfiguraciones.Controls.Add(Me.tpImpresoras)
        Me.tabConfiguraciones.Location = New System.Drawing.Point(3, 49)
        Me.tabConfiguraciones.Name = "tabConfiguraciones"
        Me.tabConfiguraciones.SelectedIndex = 0
        Me.tabConfiguraciones.Size = New System.Drawing.Size(455, 399)
        Me.tabConfiguraciones.TabIndex = 5
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.chbImprimirEtiquetas)
        Me.tpGeneral.Controls.Add(Me.lblImprimirEtiquetas)
        Me.tpGeneral.Controls.Add(Me.chbUsarCG)
        Me.tpGeneral.Controls.Add(Me.GroupBox1)
        Me.tpGeneral.Controls.Add(Me.chbMostrarCodigo)
        Me.tpGeneral.Controls.Add(Me.Label7)
        Me.tpGeneral.Controls.Add(Me.Label9)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(447, 373)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'chbImprimirEtiquetas
        '
        Me.chbImprimirEtiquetas.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbImprimirEtiquetas.AutoSize = True
        Me.chbImprimirEtiquetas.Location = New System.Drawing.Point(332, 98)
        Me.chbImprimirEtiquetas.Name = "chbImprimirEtiquetas"
        Me.chbImprimirEtiquetas.Size = New System.Drawing.Size(31, 23)
        Me.chbImprimirEtiquetas.TabIndex = 7
        Me.chbImprimirEtiquetas.Text = "No"
        Me.chbImprimirEtiquetas.UseVisualStyleBackColor = True
        '
        'lblImprimirEtiquetas
        '
        Me.lblImprimirEtiquetas.AutoSize = True
        Me.lblImprimirEtiquetas.Location = New System.Drawing.Point(18, 103)
        Me.lblImprimirEtiquetas.Name = "lblImprimirEtiquetas"
        Me.lblImprimirEtiquetas.Size = New System.Drawing.Size(164, 13)
        Me.lblImprimirEtiquetas.TabIndex = 6
        Me.lblImprimirEtiquetas.Text = "Imprimir Etiquetas en impresora M"
        '
        'chbUsarCG
        '
        Me.chbUsarCG.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbUsarCG.AutoSize = True
        Me.chbUsarCG.Location = New System.Drawing.Point(332, 73)
        Me.chbUsarCG.Name = "chbUsarCG"
        Me.chbUsarCG.Size = New System.Drawing.Size(31, 23)
        Me.chbUsarCG.TabIndex = 5
        Me.chbUsarCG.Text = "No"
        Me.chbUsarCG.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbDescripcion)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 36)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Location = New System.Drawing.Point(71, 11)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.ReadOnly = True
        Me.tbDescripcion.Size = New System.Drawing.Size(360, 20)
        Me.tbDescripcion.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Descripción"
        '
        'chbMostrarCodigo
        '
        Me.chbMostrarCodigo.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbMostrarCodigo.AutoSize = True
        Me.chbMostrarCodigo.Location = New System.Drawing.Point(332, 48)
        Me.chbMostrarCodigo.Name = "chbMostrarCodigo"
        Me.chbMostrarCodigo.Size = New System.Drawing.Size(31, 23)
        Me.chbMostrarCodigo.TabIndex = 3
        Me.chbMostrarCodigo.Text = "No"
        Me.chbMostrarCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbMostrarCodigo.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(212, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mostrar codigo del producto en la impresion"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(239, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Usar consecutivo de cotizaciones a nivel general"
        '
        'tpEncabezadoYLeyendaT
        '
        Me.tpEncabezadoYLeyendaT.Controls.Add(Me.gbLeyendaT)
        Me.tpEncabezadoYLeyendaT.Controls.Add(Me.gbMembreteT)
        Me.tpEncabezadoYLeyendaT.Location = New System.Drawing.Point(4, 22)
        Me.tpEncabezadoYLeyendaT.Name = "tpEncabezadoYLeyendaT"
        Me.tpEncabezadoYLeyendaT.Size = New System.Drawing.Size(447, 373)
        Me.tpEncabezadoYLeyendaT.TabIndex = 2
        Me.tpEncabezadoYLeyendaT.Text = "Encabezado y leyenda Impresora T"
        Me.tpEncabezadoYLeyendaT.UseVisualStyleBackColor = True
        '
        'gbLeyendaT
        '
        Me.gbLeyendaT.Controls.Add(Me.dgvLeyendaT)
        Me.gbLeyendaT.Controls.Add(Me.cboLeyendaT)
        Me.gbLeyendaT.Location = New System.Drawing.Point(3, 184)
        Me.gbLeyendaT.Name = "gbLeyendaT"
        Me.gbLeyendaT.Size = New System.Drawing.Size(441, 181)
        Me.gbLeyendaT.TabIndex = 48
        Me.gbLeyendaT.TabStop = False
        Me.gbLeyendaT.Text = "LEYENDA"
        '
        'dgvLeyendaT
        '
        Me.dgvLeyendaT.AllowUserToAddRows = False
        Me.dgvLeyendaT.AllowUserToDeleteRows = False
        Me.dgvLeyendaT.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvLeyendaT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvLeyendaT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLeyendaT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLeyendaT.ColumnHeadersHeight = 29
        Me.dgvLeyendaT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLeyendaT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.dgvLeyendaT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLeyendaT.Location = New System.Drawing.Point(6, 46)
        Me.dgvLeyendaT.Name = "dgvLeyendaT"
        Me.dgvLeyendaT.RowHeadersWidth = 51
        Me.dgvLeyendaT.Size = New System.Drawing.Size(429, 127)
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
        Me.cboLeyendaT.Size = New System.Drawing.Size(429, 21)
        Me.cboLeyendaT.TabIndex = 4
        '
        'gbMembreteT
        '
        Me.gbMembreteT.Controls.Add(Me.dgvMembreteT)
        Me.gbMembreteT.Controls.Add(Me.cboMembreteT)
        Me.gbMembreteT.Location = New System.Drawing.Point(3, 3)
        Me.gbMembreteT.Name = "gbMembreteT"
        Me.gbMembreteT.Size = New System.Drawing.Size(441, 178)
        Me.gbMembreteT.TabIndex = 37
        Me.gbMembreteT.TabStop = False
        Me.gbMembreteT.Text = "MEMBRETE"
        '
        'dgvMembreteT
        '
        Me.dgvMembreteT.AllowUserToAddRows = False
        Me.dgvMembreteT.AllowUserToDeleteRows = False
        Me.dgvMembreteT.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMembreteT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMembreteT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMembreteT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMembreteT.ColumnHeadersHeight = 29
        Me.dgvMembreteT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMembreteT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvTRenglonM, Me.dgvTDescripcionM})
        Me.dgvMembreteT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMembreteT.Location = New System.Drawing.Point(6, 46)
        Me.dgvMembreteT.Name = "dgvMembreteT"
        Me.dgvMembreteT.RowHeadersWidth = 51
        Me.dgvMembreteT.Size = New System.Drawing.Size(429, 127)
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
        Me.cboMembreteT.Size = New System.Drawing.Size(429, 21)
        Me.cboMembreteT.TabIndex = 0
        '
        'tpEncabezadoYLeyendaM
        '
        Me.tpEncabezadoYLeyendaM.Controls.Add(Me.gbLeyendaM)
        Me.tpEncabezadoYLeyendaM.Controls.Add(Me.gbMembreteM)
        Me.tpEncabezadoYLeyendaM.Location = New System.Drawing.Point(4, 22)
        Me.tpEncabezadoYLeyendaM.Name = "tpEncabezadoYLeyendaM"
        Me.tpEncabezadoYLeyendaM.Size = New System.Drawing.Size(447, 373)
        Me.tpEncabezadoYLeyendaM.TabIndex = 4
        Me.tpEncabezadoYLeyendaM.Text = "Encabezado y Leyenda Impresora M"
        Me.tpEncabezadoYLeyendaM.UseVisualStyleBackColor = True
        '
        'gbLeyendaM
        '
        Me.gbLeyendaM.Controls.Add(Me.btnBorrarLeyendaM)
        Me.gbLeyendaM.Controls.Add(Me.dgvLeyendaM)
        Me.gbLeyendaM.Controls.Add(Me.cboLeyendaM)
        Me.gbLeyendaM.Location = New System.Drawing.Point(3, 184)
        Me.gbLeyendaM.Name = "gbLeyendaM"
        Me.gbLeyendaM.Size = New System.Drawing.Size(441, 181)
        Me.gbLeyendaM.TabIndex = 50
        Me.gbLeyendaM.TabStop = False
        Me.gbLeyendaM.Text = "LEYENDA"
        '
        'btnBorrarLeyendaM
        '
        Me.btnBorrarLeyendaM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarLeyendaM.BackColor = System.Drawing.Color.Orange
        Me.btnBorrarLeyendaM.BackgroundImage = CType(resources.GetObject("btnBorrarLeyendaM.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarLeyendaM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarLeyendaM.Location = New System.Drawing.Point(403, 19)
        Me.btnBorrarLeyendaM.Name = "btnBorrarLeyendaM"
        Me.btnBorrarLeyendaM.Size = New System.Drawing.Size(32, 21)
        Me.btnBorrarLeyendaM.TabIndex = 1
        Me.btnBorrarLeyendaM.UseVisualStyleBackColor = False
        '
        'dgvLeyendaM
        '
        Me.dgvLeyendaM.AllowUserToAddRows = False
        Me.dgvLeyendaM.AllowUserToDeleteRows = False
        Me.dgvLeyendaM.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvLeyendaM.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvLeyendaM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLeyendaM.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLeyendaM.ColumnHeadersHeight = 29
        Me.dgvLeyendaM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLeyendaM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.dgvLeyendaM.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLeyendaM.Location = New System.Drawing.Point(6, 46)
        Me.dgvLeyendaM.Name = "dgvLeyendaM"
        Me.dgvLeyendaM.RowHeadersWidth = 51
        Me.dgvLeyendaM.Size = New System.Drawing.Size(429, 127)
        Me.dgvLeyendaM.TabIndex = 2
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 41
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 88
        '
        'cboLeyendaM
        '
        Me.cboLeyendaM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLeyendaM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboLeyendaM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboLeyendaM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLeyendaM.FormattingEnabled = True
        Me.cboLeyendaM.Location = New System.Drawing.Point(6, 19)
        Me.cboLeyendaM.Name = "cboLeyendaM"
        Me.cboLeyendaM.Size = New System.Drawing.Size(391, 21)
        Me.cboLeyendaM.TabIndex = 0
        '
        'gbMembreteM
        '
        Me.gbMembreteM.Controls.Add(Me.btnBorrarMembreteM)
        Me.gbMembreteM.Controls.Add(Me.dgvMembreteM)
        Me.gbMembreteM.Controls.Add(Me.cboMembreteM)
        Me.gbMembreteM.Location = New System.Drawing.Point(3, 3)
        Me.gbMembreteM.Name = "gbMembreteM"
        Me.gbMembreteM.Size = New System.Drawing.Size(441, 178)
        Me.gbMembreteM.TabIndex = 49
        Me.gbMembreteM.TabStop = False
        Me.gbMembreteM.Text = "MEMBRETE"
        '
        'btnBorrarMembreteM
        '
        Me.btnBorrarMembreteM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBorrarMembreteM.BackColor = System.Drawing.Color.Orange
        Me.btnBorrarMembreteM.BackgroundImage = CType(resources.GetObject("btnBorrarMembreteM.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarMembreteM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarMembreteM.Location = New System.Drawing.Point(403, 19)
        Me.btnBorrarMembreteM.Name = "btnBorrarMembreteM"
        Me.btnBorrarMembreteM.Size = New System.Drawing.Size(32, 21)
        Me.btnBorrarMembreteM.TabIndex = 1
        Me.btnBorrarMembreteM.UseVisualStyleBackColor = False
        '
        'dgvMembreteM
        '
        Me.dgvMembreteM.AllowUserToAddRows = False
        Me.dgvMembreteM.AllowUserToDeleteRows = False
        Me.dgvMembreteM.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMembreteM.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvMembreteM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMembreteM.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMembreteM.ColumnHeadersHeight = 29
        Me.dgvMembreteM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMembreteM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.dgvMembreteM.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMembreteM.Location = New System.Drawing.Point(6, 46)
        Me.dgvMembreteM.Name = "dgvMembreteM"
        Me.dgvMembreteM.RowHeadersWidth = 51
        Me.dgvMembreteM.Size = New System.Drawing.Size(429, 127)
        Me.dgvMembreteM.TabIndex = 2
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 41
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 88
        '
        'cboMembreteM
        '
        Me.cboMembreteM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMembreteM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboMembreteM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMembreteM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMembreteM.FormattingEnabled = True
        Me.cboMembreteM.Location = New System.Drawing.Point(6, 19)
        Me.cboMembreteM.Name = "cboMembreteM"
        Me.cboMembreteM.Size = New System.Drawing.Size(391, 21)
        Me.cboMembreteM.TabIndex = 0
        '
        'tpImpresoras
        '
        Me.tpImpresoras.Controls.Add(Me.GroupBox10)
        Me.tpImpresoras.Location = New System.Drawing.Point(4, 22)
        Me.tpImpresoras.Name = "tpImpresoras"
        Me.tpImpresoras.Size = New System.Drawing.Size(447, 373)
        Me.tpImpresoras.TabIndex = 3
        Me.tpImpresoras.Text = "Impresoras"
        Me.tpImpresoras.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.dgvImpresoras)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(440, 403)
        Me.GroupBox10.TabIndex = 52
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "ASIGNAR IMPRESORAS"
        '
        'dgvImpresoras
        '
        Me.dgvImpresoras.AllowUserToAddRows = False
        Me.dgvImpresoras.AllowUserToDeleteRows = False
        Me.dgvImpresoras.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvImpresoras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvImpresoras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoras.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvImpresoras.ColumnHeadersHeight = 29
        Me.dgvImpresoras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvImpresoras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAlmacen, Me.dgvCotizador, Me.dgvImpresoraTermicaTickets, Me.dgvImpresoraMatrizTickets, Me.dgvImpresoraDocumentos})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvImpresoras.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvImpresoras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpresoras.Location = New System.Drawing.Point(7, 19)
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
        Me.dgvImpresoras.Size = New System.Drawing.Size(427, 348)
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
        'dgvCotizador
        '
        Me.dgvCotizador.HeaderText = "Cotizador"
        Me.dgvCotizador.MinimumWidth = 6
        Me.dgvCotizador.Name = "dgvCotizador"
        Me.dgvCotizador.ReadOnly = True
        Me.dgvCotizador.Width = 125
        '
        'dgvImpresoraTermicaTickets
        '
        Me.dgvImpresoraTermicaTickets.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgvImpresoraTermicaTickets.HeaderText = "Impresora Termica Tickets"
        Me.dgvImpresoraTermicaTickets.MinimumWidth = 6
        Me.dgvImpresoraTermicaTickets.Name = "dgvImpresoraTermicaTickets"
        Me.dgvImpresoraTermicaTickets.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoraTermicaTickets.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvImpresoraTermicaTickets.Width = 138
        '
        'dgvImpresoraMatrizTickets
        '
        Me.dgvImpresoraMatrizTickets.HeaderText = "Impresora Matriz Tickets"
        Me.dgvImpresoraMatrizTickets.MinimumWidth = 6
        Me.dgvImpresoraMatrizTickets.Name = "dgvImpresoraMatrizTickets"
        Me.dgvImpresoraMatrizTickets.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoraMatrizTickets.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvImpresoraMatrizTickets.Width = 125
        '
        'dgvImpresoraDocumentos
        '
        Me.dgvImpresoraDocumentos.HeaderText = "Impresora Documentos"
        Me.dgvImpresoraDocumentos.MinimumWidth = 6
        Me.dgvImpresoraDocumentos.Name = "dgvImpresoraDocumentos"
        Me.dgvImpresoraDocumentos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoraDocumentos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvImpresoraDocumentos.Width = 125
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(396, 451)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Cotizador"
        '
        'tbCotizador
        '
        Me.tbCotizador.Location = New System.Drawing.Point(59, 26)
        Me.tbCotizador.Name = "tbCotizador"
        Me.tbCotizador.ReadOnly = True
        Me.tbCotizador.Size = New System.Drawing.Size(40, 20)
        Me.tbCotizador.TabIndex = 4
        Me.tbCotizador.TabStop = False
        Me.tbCotizador.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Almacen"
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(432, 26)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 86
        Me.pbVideoTutorial.TabStop = False
        '
        'ucCotizadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.tabConfiguraciones)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbCotizador)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucCotizadores"
        Me.Size = New System.Drawing.Size(461, 516)
        Me.tabConfiguraciones.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpEncabezadoYLeyendaT.ResumeLayout(False)
        Me.gbLeyendaT.ResumeLayout(False)
        CType(Me.dgvLeyendaT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMembreteT.ResumeLayout(False)
        CType(Me.dgvMembreteT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpEncabezadoYLeyendaM.ResumeLayout(False)
        Me.gbLeyendaM.ResumeLayout(False)
        CType(Me.dgvLeyendaM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMembreteM.ResumeLayout(False)
        CType(Me.dgvMembreteM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpImpresoras.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.dgvImpresoras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbAlmacenNombre As TextBox
    Friend WithEvents tbAlmacen As TextBox
    Friend WithEvents tabConfiguraciones As TabControl
    Friend WithEvents tpGeneral As TabPage
    Friend WithEvents chbUsarCG As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tbDescripcion As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents chbMostrarCodigo As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents tpEncabezadoYLeyendaT As TabPage
    Friend WithEvents gbLeyendaT As GroupBox
    Friend WithEvents dgvLeyendaT As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents cboLeyendaT As ComboBox
    Friend WithEvents gbMembreteT As GroupBox
    Friend WithEvents dgvMembreteT As DataGridView
    Friend WithEvents dgvTRenglonM As DataGridViewTextBoxColumn
    Friend WithEvents dgvTDescripcionM As DataGridViewTextBoxColumn
    Friend WithEvents cboMembreteT As ComboBox
    Friend WithEvents tpImpresoras As TabPage
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents dgvImpresoras As DataGridView
    Friend WithEvents btnAceptar As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents tbCotizador As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pbVideoTutorial As PictureBox
    Friend WithEvents tpEncabezadoYLeyendaM As TabPage
    Friend WithEvents gbLeyendaM As GroupBox
    Friend WithEvents dgvLeyendaM As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents cboLeyendaM As ComboBox
    Friend WithEvents gbMembreteM As GroupBox
    Friend WithEvents dgvMembreteM As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents cboMembreteM As ComboBox
    Friend WithEvents chbImprimirEtiquetas As CheckBox
    Friend WithEvents lblImprimirEtiquetas As Label
    Friend WithEvents btnBorrarLeyendaM As Button
    Friend WithEvents btnBorrarMembreteM As Button
    Friend WithEvents dgvAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents dgvCotizador As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpresoraTermicaTickets As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpresoraMatrizTickets As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpresoraDocumentos As DataGridViewTextBoxColumn
End Class
