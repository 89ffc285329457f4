<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucCajas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCajas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkMostrarCodigo = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rbNota = New System.Windows.Forms.RadioButton()
        Me.rbTicket = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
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
        Me.btnEliminarRM = New System.Windows.Forms.Button()
        Me.btnAgregarRM = New System.Windows.Forms.Button()
        Me.dgvMembreteT = New System.Windows.Forms.DataGridView()
        Me.dgvTRenglonM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTDescripcionM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboMembreteT = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnEliminarRL = New System.Windows.Forms.Button()
        Me.btnAgregarRL = New System.Windows.Forms.Button()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbCaja = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabConfiguraciones = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.chbUsarCG = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.tpEncabezadosYLeyendas = New System.Windows.Forms.TabPage()
        Me.tpImpresoras = New System.Windows.Forms.TabPage()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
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
        Me.GroupBox13.SuspendLayout()
        Me.tpEncabezadosYLeyendas.SuspendLayout()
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
        Me.btnAceptar.Location = New System.Drawing.Point(528, 553)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(83, 76)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label13.Location = New System.Drawing.Point(9, 346)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(567, 34)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Recuerde usar diferente letra para cada caja si usa consecutivos a nivel caja. O " &
    "use una combinacion de letra y caja. Ej: A1 o A01 etc."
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
        Me.gbConsecutivosLocales.Location = New System.Drawing.Point(7, 170)
        Me.gbConsecutivosLocales.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbConsecutivosLocales.Name = "gbConsecutivosLocales"
        Me.gbConsecutivosLocales.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbConsecutivosLocales.Size = New System.Drawing.Size(583, 172)
        Me.gbConsecutivosLocales.TabIndex = 7
        Me.gbConsecutivosLocales.TabStop = False
        Me.gbConsecutivosLocales.Text = "Consecutivos documentos SAT"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(8, 142)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(192, 17)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "Consecutivo Retenciones (R)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(8, 113)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(175, 17)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Consecutivo Traslados (T)"
        '
        'tbConsecutivoRetenciones
        '
        Me.tbConsecutivoRetenciones.Enabled = False
        Me.tbConsecutivoRetenciones.Location = New System.Drawing.Point(443, 137)
        Me.tbConsecutivoRetenciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbConsecutivoRetenciones.Name = "tbConsecutivoRetenciones"
        Me.tbConsecutivoRetenciones.Size = New System.Drawing.Size(132, 22)
        Me.tbConsecutivoRetenciones.TabIndex = 14
        Me.tbConsecutivoRetenciones.Text = "0"
        Me.tbConsecutivoRetenciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieRetenciones
        '
        Me.tbSerieRetenciones.Enabled = False
        Me.tbSerieRetenciones.Location = New System.Drawing.Point(293, 137)
        Me.tbSerieRetenciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbSerieRetenciones.Name = "tbSerieRetenciones"
        Me.tbSerieRetenciones.Size = New System.Drawing.Size(132, 22)
        Me.tbSerieRetenciones.TabIndex = 13
        '
        'tbConsecutivoTraslados
        '
        Me.tbConsecutivoTraslados.Enabled = False
        Me.tbConsecutivoTraslados.Location = New System.Drawing.Point(443, 108)
        Me.tbConsecutivoTraslados.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbConsecutivoTraslados.Name = "tbConsecutivoTraslados"
        Me.tbConsecutivoTraslados.Size = New System.Drawing.Size(132, 22)
        Me.tbConsecutivoTraslados.TabIndex = 11
        Me.tbConsecutivoTraslados.Text = "0"
        Me.tbConsecutivoTraslados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieTraslados
        '
        Me.tbSerieTraslados.Enabled = False
        Me.tbSerieTraslados.Location = New System.Drawing.Point(293, 108)
        Me.tbSerieTraslados.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbSerieTraslados.Name = "tbSerieTraslados"
        Me.tbSerieTraslados.Size = New System.Drawing.Size(132, 22)
        Me.tbSerieTraslados.TabIndex = 10
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(7, 85)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(262, 17)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Consecutivo Complemento de Pagos (P)"
        '
        'tbConsecutivoCDP
        '
        Me.tbConsecutivoCDP.Enabled = False
        Me.tbConsecutivoCDP.Location = New System.Drawing.Point(443, 80)
        Me.tbConsecutivoCDP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbConsecutivoCDP.Name = "tbConsecutivoCDP"
        Me.tbConsecutivoCDP.Size = New System.Drawing.Size(132, 22)
        Me.tbConsecutivoCDP.TabIndex = 8
        Me.tbConsecutivoCDP.Text = "0"
        Me.tbConsecutivoCDP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieCDP
        '
        Me.tbSerieCDP.Enabled = False
        Me.tbSerieCDP.Location = New System.Drawing.Point(293, 80)
        Me.tbSerieCDP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbSerieCDP.Name = "tbSerieCDP"
        Me.tbSerieCDP.Size = New System.Drawing.Size(132, 22)
        Me.tbSerieCDP.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(7, 57)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(214, 17)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Consecutivo Notas de Crédio (E)"
        '
        'tbConsecutivoNDC
        '
        Me.tbConsecutivoNDC.Enabled = False
        Me.tbConsecutivoNDC.Location = New System.Drawing.Point(443, 52)
        Me.tbConsecutivoNDC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbConsecutivoNDC.Name = "tbConsecutivoNDC"
        Me.tbConsecutivoNDC.Size = New System.Drawing.Size(132, 22)
        Me.tbConsecutivoNDC.TabIndex = 5
        Me.tbConsecutivoNDC.Text = "0"
        Me.tbConsecutivoNDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieNDC
        '
        Me.tbSerieNDC.Enabled = False
        Me.tbSerieNDC.Location = New System.Drawing.Point(293, 52)
        Me.tbSerieNDC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbSerieNDC.Name = "tbSerieNDC"
        Me.tbSerieNDC.Size = New System.Drawing.Size(132, 22)
        Me.tbSerieNDC.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(7, 28)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(177, 17)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Consecutivo de facturas (I)"
        '
        'tbConsecutivoFacturas
        '
        Me.tbConsecutivoFacturas.Enabled = False
        Me.tbConsecutivoFacturas.Location = New System.Drawing.Point(443, 23)
        Me.tbConsecutivoFacturas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbConsecutivoFacturas.Name = "tbConsecutivoFacturas"
        Me.tbConsecutivoFacturas.Size = New System.Drawing.Size(132, 22)
        Me.tbConsecutivoFacturas.TabIndex = 2
        Me.tbConsecutivoFacturas.Text = "0"
        Me.tbConsecutivoFacturas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSerieFacturas
        '
        Me.tbSerieFacturas.Enabled = False
        Me.tbSerieFacturas.Location = New System.Drawing.Point(293, 23)
        Me.tbSerieFacturas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbSerieFacturas.Name = "tbSerieFacturas"
        Me.tbSerieFacturas.Size = New System.Drawing.Size(132, 22)
        Me.tbSerieFacturas.TabIndex = 1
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
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMembreteT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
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
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvLeyendaT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 33)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Caja"
        '
        'tbCaja
        '
        Me.tbCaja.Location = New System.Drawing.Point(79, 30)
        Me.tbCaja.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbCaja.Name = "tbCaja"
        Me.tbCaja.ReadOnly = True
        Me.tbCaja.Size = New System.Drawing.Size(52, 22)
        Me.tbCaja.TabIndex = 4
        Me.tbCaja.TabStop = False
        Me.tbCaja.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Almacen"
        '
        'tabConfiguraciones
        '
        Me.tabConfiguraciones.Controls.Add(Me.tpGeneral)
        Me.tabConfiguraciones.Controls.Add(Me.tpEncabezadosYLeyendas)
        Me.tabConfiguraciones.Controls.Add(Me.tpImpresoras)
        Me.tabConfiguraciones.Location = New System.Drawing.Point(4, 58)
        Me.tabConfiguraciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabConfiguraciones.Name = "tabConfiguraciones"
        Me.tabConfiguraciones.SelectedIndex = 0
        Me.tabConfiguraciones.Size = New System.Drawing.Size(607, 491)
        Me.tabConfiguraciones.TabIndex = 5
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.chbUsarCG)
        Me.tpGeneral.Controls.Add(Me.GroupBox13)
        Me.tpGeneral.Controls.Add(Me.GroupBox1)
        Me.tpGeneral.Controls.Add(Me.chkMostrarCodigo)
        Me.tpGeneral.Controls.Add(Me.Label7)
        Me.tpGeneral.Controls.Add(Me.Label9)
        Me.tpGeneral.Controls.Add(Me.Label13)
        Me.tpGeneral.Controls.Add(Me.gbConsecutivosLocales)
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
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(136, 1)
        Me.tbAlmacenNombre.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbAlmacenNombre.MaxLength = 254
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(473, 22)
        Me.tbAlmacenNombre.TabIndex = 2
        Me.tbAlmacenNombre.TabStop = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Location = New System.Drawing.Point(79, 1)
        Me.tbAlmacen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.ReadOnly = True
        Me.tbAlmacen.Size = New System.Drawing.Size(52, 22)
        Me.tbAlmacen.TabIndex = 1
        Me.tbAlmacen.TabStop = False
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(574, 30)
        Me.pbVideoTutorial.Margin = New System.Windows.Forms.Padding(4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(33, 31)
        Me.pbVideoTutorial.TabIndex = 86
        Me.pbVideoTutorial.TabStop = False
        '
        'ucCajas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.tabConfiguraciones)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbCaja)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucCajas"
        Me.Size = New System.Drawing.Size(615, 635)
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
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.tpEncabezadosYLeyendas.ResumeLayout(False)
        Me.tpImpresoras.ResumeLayout(False)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbNota As RadioButton
    Friend WithEvents rbTicket As RadioButton
    Friend WithEvents Label10 As Label
    Friend WithEvents tpEncabezadosYLeyendas As TabPage
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents btnAgregarRM As Button
    Friend WithEvents btnEliminarRM As Button
    Friend WithEvents btnEliminarRL As Button
    Friend WithEvents btnAgregarRL As Button
End Class
