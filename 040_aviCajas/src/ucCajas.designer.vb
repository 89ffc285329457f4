<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCajas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCajas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkMostrarCodigo = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gbConsecutivosLocales = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbConsecutivoRetenciones = New System.Windows.Forms.TextBox()
        Me.tbSerieRetenciones = New System.Windows.Forms.TextBox()
        Me.tbConsecutivoTraslados = New System.Windows.Forms.TextBox()
        Me.tbSerieTraslados = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbConsecutivoCDP = New System.Windows.Forms.TextBox()
        Me.tbSerieCDP = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbConsecutivoNDC = New System.Windows.Forms.TextBox()
        Me.tbSerieNDC = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbConsecutivoFacturas = New System.Windows.Forms.TextBox()
        Me.tbSerieFacturas = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvMembreteT = New System.Windows.Forms.DataGridView()
        Me.dgvTRenglonM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDescripcionM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboMembreteT = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.dgvLeyendaT = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboLeyendaT = New System.Windows.Forms.ComboBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.dgvImpresoras = New System.Windows.Forms.DataGridView()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraTermicaTickets = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvImpresoraMatrizTickets = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvImpresoraDocumentos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvQuitarImpresora = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbCaja = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabConfiguraciones = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.chbUsarCG = New System.Windows.Forms.CheckBox()
        Me.tpEncabezadoYLeyendaImpresoraT = New System.Windows.Forms.TabPage()
        Me.tpEncabezadoYLeyendaImpresoraM = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvLeyendaM = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboLeyendaM = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvMembreteM = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboMembreteM = New System.Windows.Forms.ComboBox()
        Me.tpPoliticas = New System.Windows.Forms.TabPage()
        Me.gbPoliticas = New System.Windows.Forms.GroupBox()
        Me.dgvPoliticas = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboPoliticas = New System.Windows.Forms.ComboBox()
        Me.tpImpresoras = New System.Windows.Forms.TabPage()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.btnBorrarMembreteM = New System.Windows.Forms.Button()
        Me.btnBorrarLeyendaM = New System.Windows.Forms.Button()
        Me.chbImprimirEtiquetas = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.gbConsecutivosLocales.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvMembreteT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvLeyendaT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.dgvImpresoras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConfiguraciones.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tpEncabezadoYLeyendaImpresoraT.SuspendLayout()
        Me.tpEncabezadoYLeyendaImpresoraM.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvLeyendaM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvMembreteM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPoliticas.SuspendLayout()
        Me.gbPoliticas.SuspendLayout()
        CType(Me.dgvPoliticas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpImpresoras.SuspendLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(396, 449)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label13.Location = New System.Drawing.Point(7, 249)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(425, 28)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Recuerde usar diferente letra para cada caja si usa consecutivos a nivel caja. O " & _
    "use una combinacion de letra y caja. Ej: A1 o A01 etc."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(218, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Usar consecutivo de facturas a nivel general"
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
        'chkMostrarCodigo
        '
        Me.chkMostrarCodigo.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMostrarCodigo.Location = New System.Drawing.Point(317, 49)
        Me.chkMostrarCodigo.Name = "chkMostrarCodigo"
        Me.chkMostrarCodigo.Size = New System.Drawing.Size(31, 24)
        Me.chkMostrarCodigo.TabIndex = 3
        Me.chkMostrarCodigo.Text = "No"
        Me.chkMostrarCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkMostrarCodigo.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(212, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mostrar codigo del producto en la impresion"
        '
        'gbConsecutivosLocales
        '
        Me.gbConsecutivosLocales.Controls.Add(Me.Label25)
        Me.gbConsecutivosLocales.Controls.Add(Me.Label22)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbConsecutivoRetenciones)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbSerieRetenciones)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbConsecutivoTraslados)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbSerieTraslados)
        Me.gbConsecutivosLocales.Controls.Add(Me.Label19)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbConsecutivoCDP)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbSerieCDP)
        Me.gbConsecutivosLocales.Controls.Add(Me.Label16)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbConsecutivoNDC)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbSerieNDC)
        Me.gbConsecutivosLocales.Controls.Add(Me.Label14)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbConsecutivoFacturas)
        Me.gbConsecutivosLocales.Controls.Add(Me.tbSerieFacturas)
        Me.gbConsecutivosLocales.Location = New System.Drawing.Point(5, 106)
        Me.gbConsecutivosLocales.Name = "gbConsecutivosLocales"
        Me.gbConsecutivosLocales.Size = New System.Drawing.Size(437, 140)
        Me.gbConsecutivosLocales.TabIndex = 6
        Me.gbConsecutivosLocales.TabStop = False
        Me.gbConsecutivosLocales.Text = "Consecutivos documentos SAT"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(6, 115)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(146, 13)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "Consecutivo Retenciones (R)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(6, 92)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(131, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Consecutivo Traslados (T)"
        '
        'tbConsecutivoRetenciones
        '
        Me.tbConsecutivoRetenciones.Enabled = False
        Me.tbConsecutivoRetenciones.Location = New System.Drawing.Point(332, 111)
        Me.tbConsecutivoRetenciones.Name = "tbConsecutivoRetenciones"
        Me.tbConsecutivoRetenciones.Size = New System.Drawing.Size(100, 20)
        Me.tbConsecutivoRetenciones.TabIndex = 14
        Me.tbConsecutivoRetenciones.Text = "0"
        Me.tbConsecutivoRetenciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieRetenciones
        '
        Me.tbSerieRetenciones.Enabled = False
        Me.tbSerieRetenciones.Location = New System.Drawing.Point(220, 111)
        Me.tbSerieRetenciones.Name = "tbSerieRetenciones"
        Me.tbSerieRetenciones.Size = New System.Drawing.Size(100, 20)
        Me.tbSerieRetenciones.TabIndex = 13
        '
        'tbConsecutivoTraslados
        '
        Me.tbConsecutivoTraslados.Enabled = False
        Me.tbConsecutivoTraslados.Location = New System.Drawing.Point(332, 88)
        Me.tbConsecutivoTraslados.Name = "tbConsecutivoTraslados"
        Me.tbConsecutivoTraslados.Size = New System.Drawing.Size(100, 20)
        Me.tbConsecutivoTraslados.TabIndex = 11
        Me.tbConsecutivoTraslados.Text = "0"
        Me.tbConsecutivoTraslados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieTraslados
        '
        Me.tbSerieTraslados.Enabled = False
        Me.tbSerieTraslados.Location = New System.Drawing.Point(220, 88)
        Me.tbSerieTraslados.Name = "tbSerieTraslados"
        Me.tbSerieTraslados.Size = New System.Drawing.Size(100, 20)
        Me.tbSerieTraslados.TabIndex = 10
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(5, 69)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(197, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Consecutivo Complemento de Pagos (P)"
        '
        'tbConsecutivoCDP
        '
        Me.tbConsecutivoCDP.Enabled = False
        Me.tbConsecutivoCDP.Location = New System.Drawing.Point(332, 65)
        Me.tbConsecutivoCDP.Name = "tbConsecutivoCDP"
        Me.tbConsecutivoCDP.Size = New System.Drawing.Size(100, 20)
        Me.tbConsecutivoCDP.TabIndex = 8
        Me.tbConsecutivoCDP.Text = "0"
        Me.tbConsecutivoCDP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieCDP
        '
        Me.tbSerieCDP.Enabled = False
        Me.tbSerieCDP.Location = New System.Drawing.Point(220, 65)
        Me.tbSerieCDP.Name = "tbSerieCDP"
        Me.tbSerieCDP.Size = New System.Drawing.Size(100, 20)
        Me.tbSerieCDP.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(5, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(161, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Consecutivo Notas de Crédio (E)"
        '
        'tbConsecutivoNDC
        '
        Me.tbConsecutivoNDC.Enabled = False
        Me.tbConsecutivoNDC.Location = New System.Drawing.Point(332, 42)
        Me.tbConsecutivoNDC.Name = "tbConsecutivoNDC"
        Me.tbConsecutivoNDC.Size = New System.Drawing.Size(100, 20)
        Me.tbConsecutivoNDC.TabIndex = 5
        Me.tbConsecutivoNDC.Text = "0"
        Me.tbConsecutivoNDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieNDC
        '
        Me.tbSerieNDC.Enabled = False
        Me.tbSerieNDC.Location = New System.Drawing.Point(220, 42)
        Me.tbSerieNDC.Name = "tbSerieNDC"
        Me.tbSerieNDC.Size = New System.Drawing.Size(100, 20)
        Me.tbSerieNDC.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(5, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(134, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Consecutivo de facturas (I)"
        '
        'tbConsecutivoFacturas
        '
        Me.tbConsecutivoFacturas.Enabled = False
        Me.tbConsecutivoFacturas.Location = New System.Drawing.Point(332, 19)
        Me.tbConsecutivoFacturas.Name = "tbConsecutivoFacturas"
        Me.tbConsecutivoFacturas.Size = New System.Drawing.Size(100, 20)
        Me.tbConsecutivoFacturas.TabIndex = 2
        Me.tbConsecutivoFacturas.Text = "0"
        Me.tbConsecutivoFacturas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieFacturas
        '
        Me.tbSerieFacturas.Enabled = False
        Me.tbSerieFacturas.Location = New System.Drawing.Point(220, 19)
        Me.tbSerieFacturas.Name = "tbSerieFacturas"
        Me.tbSerieFacturas.Size = New System.Drawing.Size(100, 20)
        Me.tbSerieFacturas.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dgvMembreteT)
        Me.GroupBox4.Controls.Add(Me.cboMembreteT)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(441, 178)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "MEMBRETE"
        '
        'dgvMembreteT
        '
        Me.dgvMembreteT.AllowUserToAddRows = False
        Me.dgvMembreteT.AllowUserToDeleteRows = False
        Me.dgvMembreteT.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMembreteT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMembreteT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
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
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.dgvLeyendaT)
        Me.GroupBox6.Controls.Add(Me.cboLeyendaT)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 184)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(441, 181)
        Me.GroupBox6.TabIndex = 48
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "LEYENDA"
        '
        'dgvLeyendaT
        '
        Me.dgvLeyendaT.AllowUserToAddRows = False
        Me.dgvLeyendaT.AllowUserToDeleteRows = False
        Me.dgvLeyendaT.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvLeyendaT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvLeyendaT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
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
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvImpresoras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvImpresoras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoras.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvImpresoras.ColumnHeadersHeight = 29
        Me.dgvImpresoras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvImpresoras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAlmacen, Me.dgvCaja, Me.dgvImpresoraTermicaTickets, Me.dgvImpresoraMatrizTickets, Me.dgvImpresoraDocumentos, Me.dgvQuitarImpresora})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvImpresoras.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvImpresoras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImpresoras.Location = New System.Drawing.Point(7, 19)
        Me.dgvImpresoras.Name = "dgvImpresoras"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImpresoras.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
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
        Me.dgvImpresoraTermicaTickets.Width = 138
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
        'dgvQuitarImpresora
        '
        Me.dgvQuitarImpresora.HeaderText = "Quitar"
        Me.dgvQuitarImpresora.Name = "dgvQuitarImpresora"
        Me.dgvQuitarImpresora.Text = "Quitar"
        Me.dgvQuitarImpresora.UseColumnTextForButtonValue = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Caja"
        '
        'tbCaja
        '
        Me.tbCaja.Location = New System.Drawing.Point(59, 24)
        Me.tbCaja.Name = "tbCaja"
        Me.tbCaja.ReadOnly = True
        Me.tbCaja.Size = New System.Drawing.Size(40, 20)
        Me.tbCaja.TabIndex = 4
        Me.tbCaja.TabStop = False
        Me.tbCaja.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Almacen"
        '
        'tabConfiguraciones
        '
        Me.tabConfiguraciones.Controls.Add(Me.tpGeneral)
        Me.tabConfiguraciones.Controls.Add(Me.tpEncabezadoYLeyendaImpresoraT)
        Me.tabConfiguraciones.Controls.Add(Me.tpEncabezadoYLeyendaImpresoraM)
        Me.tabConfiguraciones.Controls.Add(Me.tpPoliticas)
        Me.tabConfiguraciones.Controls.Add(Me.tpImpresoras)
        Me.tabConfiguraciones.Location = New System.Drawing.Point(3, 47)
        Me.tabConfiguraciones.Name = "tabConfiguraciones"
        Me.tabConfiguraciones.SelectedIndex = 0
        Me.tabConfiguraciones.Size = New System.Drawing.Size(455, 399)
        Me.tabConfiguraciones.TabIndex = 5
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.chbUsarCG)
        Me.tpGeneral.Controls.Add(Me.GroupBox1)
        Me.tpGeneral.Controls.Add(Me.chkMostrarCodigo)
        Me.tpGeneral.Controls.Add(Me.Label7)
        Me.tpGeneral.Controls.Add(Me.Label9)
        Me.tpGeneral.Controls.Add(Me.Label13)
        Me.tpGeneral.Controls.Add(Me.gbConsecutivosLocales)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(447, 373)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'chbUsarCG
        '
        Me.chbUsarCG.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbUsarCG.Location = New System.Drawing.Point(317, 75)
        Me.chbUsarCG.Name = "chbUsarCG"
        Me.chbUsarCG.Size = New System.Drawing.Size(31, 24)
        Me.chbUsarCG.TabIndex = 5
        Me.chbUsarCG.Text = "No"
        Me.chbUsarCG.UseVisualStyleBackColor = True
        '
        'tpEncabezadoYLeyendaImpresoraT
        '
        Me.tpEncabezadoYLeyendaImpresoraT.Controls.Add(Me.GroupBox6)
        Me.tpEncabezadoYLeyendaImpresoraT.Controls.Add(Me.GroupBox4)
        Me.tpEncabezadoYLeyendaImpresoraT.Location = New System.Drawing.Point(4, 22)
        Me.tpEncabezadoYLeyendaImpresoraT.Name = "tpEncabezadoYLeyendaImpresoraT"
        Me.tpEncabezadoYLeyendaImpresoraT.Size = New System.Drawing.Size(447, 373)
        Me.tpEncabezadoYLeyendaImpresoraT.TabIndex = 2
        Me.tpEncabezadoYLeyendaImpresoraT.Text = "Encabezado y leyenda Impresora T"
        Me.tpEncabezadoYLeyendaImpresoraT.UseVisualStyleBackColor = True
        '
        'tpEncabezadoYLeyendaImpresoraM
        '
        Me.tpEncabezadoYLeyendaImpresoraM.Controls.Add(Me.chbImprimirEtiquetas)
        Me.tpEncabezadoYLeyendaImpresoraM.Controls.Add(Me.Label3)
        Me.tpEncabezadoYLeyendaImpresoraM.Controls.Add(Me.GroupBox2)
        Me.tpEncabezadoYLeyendaImpresoraM.Controls.Add(Me.GroupBox3)
        Me.tpEncabezadoYLeyendaImpresoraM.Location = New System.Drawing.Point(4, 22)
        Me.tpEncabezadoYLeyendaImpresoraM.Name = "tpEncabezadoYLeyendaImpresoraM"
        Me.tpEncabezadoYLeyendaImpresoraM.Size = New System.Drawing.Size(447, 373)
        Me.tpEncabezadoYLeyendaImpresoraM.TabIndex = 5
        Me.tpEncabezadoYLeyendaImpresoraM.Text = "Encabezado y Leyenda Impresora M"
        Me.tpEncabezadoYLeyendaImpresoraM.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnBorrarLeyendaM)
        Me.GroupBox2.Controls.Add(Me.dgvLeyendaM)
        Me.GroupBox2.Controls.Add(Me.cboLeyendaM)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 206)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(441, 161)
        Me.GroupBox2.TabIndex = 52
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "LEYENDA"
        '
        'dgvLeyendaM
        '
        Me.dgvLeyendaM.AllowUserToAddRows = False
        Me.dgvLeyendaM.AllowUserToDeleteRows = False
        Me.dgvLeyendaM.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvLeyendaM.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvLeyendaM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLeyendaM.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLeyendaM.ColumnHeadersHeight = 29
        Me.dgvLeyendaM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLeyendaM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.dgvLeyendaM.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLeyendaM.Location = New System.Drawing.Point(6, 46)
        Me.dgvLeyendaM.Name = "dgvLeyendaM"
        Me.dgvLeyendaM.RowHeadersWidth = 51
        Me.dgvLeyendaM.Size = New System.Drawing.Size(429, 107)
        Me.dgvLeyendaM.TabIndex = 2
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnBorrarMembreteM)
        Me.GroupBox3.Controls.Add(Me.dgvMembreteM)
        Me.GroupBox3.Controls.Add(Me.cboMembreteM)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(441, 161)
        Me.GroupBox3.TabIndex = 51
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "MEMBRETE"
        '
        'dgvMembreteM
        '
        Me.dgvMembreteM.AllowUserToAddRows = False
        Me.dgvMembreteM.AllowUserToDeleteRows = False
        Me.dgvMembreteM.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMembreteM.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvMembreteM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMembreteM.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMembreteM.ColumnHeadersHeight = 29
        Me.dgvMembreteM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMembreteM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.dgvMembreteM.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMembreteM.Location = New System.Drawing.Point(6, 46)
        Me.dgvMembreteM.Name = "dgvMembreteM"
        Me.dgvMembreteM.RowHeadersWidth = 51
        Me.dgvMembreteM.Size = New System.Drawing.Size(429, 110)
        Me.dgvMembreteM.TabIndex = 2
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 41
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Descripcion"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 88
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
        'tpPoliticas
        '
        Me.tpPoliticas.Controls.Add(Me.gbPoliticas)
        Me.tpPoliticas.Location = New System.Drawing.Point(4, 22)
        Me.tpPoliticas.Margin = New System.Windows.Forms.Padding(2)
        Me.tpPoliticas.Name = "tpPoliticas"
        Me.tpPoliticas.Size = New System.Drawing.Size(447, 373)
        Me.tpPoliticas.TabIndex = 4
        Me.tpPoliticas.Text = "Políticas"
        Me.tpPoliticas.UseVisualStyleBackColor = True
        '
        'gbPoliticas
        '
        Me.gbPoliticas.Controls.Add(Me.dgvPoliticas)
        Me.gbPoliticas.Controls.Add(Me.cboPoliticas)
        Me.gbPoliticas.Location = New System.Drawing.Point(3, 3)
        Me.gbPoliticas.Name = "gbPoliticas"
        Me.gbPoliticas.Size = New System.Drawing.Size(443, 369)
        Me.gbPoliticas.TabIndex = 38
        Me.gbPoliticas.TabStop = False
        Me.gbPoliticas.Text = "POLITICAS"
        '
        'dgvPoliticas
        '
        Me.dgvPoliticas.AllowUserToAddRows = False
        Me.dgvPoliticas.AllowUserToDeleteRows = False
        Me.dgvPoliticas.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPoliticas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPoliticas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPoliticas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPoliticas.ColumnHeadersHeight = 29
        Me.dgvPoliticas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPoliticas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.dgvPoliticas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPoliticas.Location = New System.Drawing.Point(6, 46)
        Me.dgvPoliticas.Name = "dgvPoliticas"
        Me.dgvPoliticas.RowHeadersWidth = 51
        Me.dgvPoliticas.Size = New System.Drawing.Size(432, 316)
        Me.dgvPoliticas.TabIndex = 1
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
        'cboPoliticas
        '
        Me.cboPoliticas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPoliticas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboPoliticas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPoliticas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPoliticas.FormattingEnabled = True
        Me.cboPoliticas.Location = New System.Drawing.Point(6, 19)
        Me.cboPoliticas.Name = "cboPoliticas"
        Me.cboPoliticas.Size = New System.Drawing.Size(432, 21)
        Me.cboPoliticas.TabIndex = 0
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
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(102, 1)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(356, 20)
        Me.tbAlmacenNombre.TabIndex = 2
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(59, 1)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(40, 20)
        Me.tbAlmacen.TabIndex = 1
        Me.tbAlmacen.TabStop = False
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(430, 24)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 86
        Me.pbVideoTutorial.TabStop = False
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
        'chbImprimirEtiquetas
        '
        Me.chbImprimirEtiquetas.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbImprimirEtiquetas.Location = New System.Drawing.Point(240, 6)
        Me.chbImprimirEtiquetas.Name = "chbImprimirEtiquetas"
        Me.chbImprimirEtiquetas.Size = New System.Drawing.Size(31, 24)
        Me.chbImprimirEtiquetas.TabIndex = 50
        Me.chbImprimirEtiquetas.Text = "No"
        Me.chbImprimirEtiquetas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbImprimirEtiquetas.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(149, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Imprimir Etiquetas"
        '
        'ucCajas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.tabConfiguraciones)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbCaja)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucCajas"
        Me.Size = New System.Drawing.Size(461, 516)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbConsecutivosLocales.ResumeLayout(False)
        Me.gbConsecutivosLocales.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvMembreteT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.dgvLeyendaT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.dgvImpresoras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConfiguraciones.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.tpEncabezadoYLeyendaImpresoraT.ResumeLayout(False)
        Me.tpEncabezadoYLeyendaImpresoraM.ResumeLayout(False)
        Me.tpEncabezadoYLeyendaImpresoraM.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvLeyendaM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvMembreteM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPoliticas.ResumeLayout(False)
        Me.gbPoliticas.ResumeLayout(False)
        CType(Me.dgvPoliticas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpImpresoras.ResumeLayout(False)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkMostrarCodigo As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents gbConsecutivosLocales As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbConsecutivoRetenciones As System.Windows.Forms.TextBox
    Friend WithEvents tbSerieRetenciones As System.Windows.Forms.TextBox
    Friend WithEvents tbConsecutivoTraslados As System.Windows.Forms.TextBox
    Friend WithEvents tbSerieTraslados As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tbConsecutivoCDP As System.Windows.Forms.TextBox
    Friend WithEvents tbSerieCDP As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbConsecutivoNDC As System.Windows.Forms.TextBox
    Friend WithEvents tbSerieNDC As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tbConsecutivoFacturas As System.Windows.Forms.TextBox
    Friend WithEvents tbSerieFacturas As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvImpresoras As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbCaja As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabConfiguraciones As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpEncabezadoYLeyendaImpresoraT As System.Windows.Forms.TabPage
    Friend WithEvents tpImpresoras As System.Windows.Forms.TabPage
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents dgvMembreteT As System.Windows.Forms.DataGridView
    Friend WithEvents dgvTRenglonM As DataGridViewTextBoxColumn
    Friend WithEvents dgvTDescripcionM As DataGridViewTextBoxColumn
    Friend WithEvents cboMembreteT As System.Windows.Forms.ComboBox
    Friend WithEvents dgvLeyendaT As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents cboLeyendaT As System.Windows.Forms.ComboBox
    Friend WithEvents chbUsarCG As System.Windows.Forms.CheckBox
    Friend WithEvents dgvAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents dgvCaja As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpresoraTermicaTickets As DataGridViewButtonColumn
    Friend WithEvents dgvImpresoraMatrizTickets As DataGridViewButtonColumn
    Friend WithEvents dgvImpresoraDocumentos As DataGridViewButtonColumn
    Friend WithEvents dgvQuitarImpresora As DataGridViewButtonColumn
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox
    Friend WithEvents tpPoliticas As System.Windows.Forms.TabPage
    Friend WithEvents gbPoliticas As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPoliticas As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboPoliticas As System.Windows.Forms.ComboBox
    Friend WithEvents tpEncabezadoYLeyendaImpresoraM As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvLeyendaM As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboLeyendaM As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvMembreteM As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboMembreteM As System.Windows.Forms.ComboBox
    Friend WithEvents btnBorrarMembreteM As System.Windows.Forms.Button
    Friend WithEvents btnBorrarLeyendaM As System.Windows.Forms.Button
    Friend WithEvents chbImprimirEtiquetas As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
