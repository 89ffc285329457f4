<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeleccionarImpresora
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeleccionarImpresora))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pnlParametrosBascula = New System.Windows.Forms.Panel()
        Me.cmbStopBits = New System.Windows.Forms.ComboBox()
        Me.lblStopBits = New System.Windows.Forms.Label()
        Me.cmbHandshake = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbParidad = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbDatos = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbPuertos = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chbUsarBascula = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnQuitarImpresoraD = New System.Windows.Forms.Button()
        Me.cmbTipoDeImpresoraD = New System.Windows.Forms.ComboBox()
        Me.cmbImpresoraD = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnQuitarImpresora2 = New System.Windows.Forms.Button()
        Me.cmbTipoDeImpresoraMT = New System.Windows.Forms.ComboBox()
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
        Me.cmbTipoDeImpresoraTT = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbImpresoraT1 = New System.Windows.Forms.ComboBox()
        Me.pnlAnchoTicketTermico = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chbAnchoITT = New System.Windows.Forms.CheckBox()
        Me.rbtnITT48 = New System.Windows.Forms.RadioButton()
        Me.rbtnITT58 = New System.Windows.Forms.RadioButton()
        Me.rbtnITT80 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.lblCotizador = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblVendorId = New System.Windows.Forms.Label()
        Me.tbVendorId = New System.Windows.Forms.TextBox()
        Me.tbProductId = New System.Windows.Forms.TextBox()
        Me.lblProductId = New System.Windows.Forms.Label()
        Me.Panel5.SuspendLayout()
        Me.pnlParametrosBascula.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlAnchoTicketTermico.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.tbProductId)
        Me.Panel5.Controls.Add(Me.lblProductId)
        Me.Panel5.Controls.Add(Me.tbVendorId)
        Me.Panel5.Controls.Add(Me.lblVendorId)
        Me.Panel5.Controls.Add(Me.pnlParametrosBascula)
        Me.Panel5.Controls.Add(Me.chbUsarBascula)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Location = New System.Drawing.Point(8, 425)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(541, 79)
        Me.Panel5.TabIndex = 5
        '
        'pnlParametrosBascula
        '
        Me.pnlParametrosBascula.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlParametrosBascula.Controls.Add(Me.cmbStopBits)
        Me.pnlParametrosBascula.Controls.Add(Me.lblStopBits)
        Me.pnlParametrosBascula.Controls.Add(Me.cmbHandshake)
        Me.pnlParametrosBascula.Controls.Add(Me.Label15)
        Me.pnlParametrosBascula.Controls.Add(Me.cmbParidad)
        Me.pnlParametrosBascula.Controls.Add(Me.Label13)
        Me.pnlParametrosBascula.Controls.Add(Me.cmbDatos)
        Me.pnlParametrosBascula.Controls.Add(Me.Label12)
        Me.pnlParametrosBascula.Controls.Add(Me.cmbBaudRate)
        Me.pnlParametrosBascula.Controls.Add(Me.Label11)
        Me.pnlParametrosBascula.Controls.Add(Me.cmbPuertos)
        Me.pnlParametrosBascula.Controls.Add(Me.Label14)
        Me.pnlParametrosBascula.Enabled = False
        Me.pnlParametrosBascula.Location = New System.Drawing.Point(111, 26)
        Me.pnlParametrosBascula.Name = "pnlParametrosBascula"
        Me.pnlParametrosBascula.Size = New System.Drawing.Size(424, 48)
        Me.pnlParametrosBascula.TabIndex = 6
        Me.pnlParametrosBascula.Visible = False
        '
        'cmbStopBits
        '
        Me.cmbStopBits.FormattingEnabled = True
        Me.cmbStopBits.Items.AddRange(New Object() {"1", "2"})
        Me.cmbStopBits.Location = New System.Drawing.Point(51, 24)
        Me.cmbStopBits.Name = "cmbStopBits"
        Me.cmbStopBits.Size = New System.Drawing.Size(67, 21)
        Me.cmbStopBits.TabIndex = 7
        '
        'lblStopBits
        '
        Me.lblStopBits.AutoSize = True
        Me.lblStopBits.Location = New System.Drawing.Point(2, 28)
        Me.lblStopBits.Name = "lblStopBits"
        Me.lblStopBits.Size = New System.Drawing.Size(46, 13)
        Me.lblStopBits.TabIndex = 6
        Me.lblStopBits.Text = "StopBits"
        '
        'cmbHandshake
        '
        Me.cmbHandshake.FormattingEnabled = True
        Me.cmbHandshake.Items.AddRange(New Object() {"Ninguno", "XOnXOff"})
        Me.cmbHandshake.Location = New System.Drawing.Point(323, 24)
        Me.cmbHandshake.Name = "cmbHandshake"
        Me.cmbHandshake.Size = New System.Drawing.Size(67, 21)
        Me.cmbHandshake.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(255, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Handshake:"
        '
        'cmbParidad
        '
        Me.cmbParidad.FormattingEnabled = True
        Me.cmbParidad.Items.AddRange(New Object() {"Ninguno", "Non", "Par"})
        Me.cmbParidad.Location = New System.Drawing.Point(185, 24)
        Me.cmbParidad.Name = "cmbParidad"
        Me.cmbParidad.Size = New System.Drawing.Size(67, 21)
        Me.cmbParidad.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(255, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Datos:"
        '
        'cmbDatos
        '
        Me.cmbDatos.FormattingEnabled = True
        Me.cmbDatos.Items.AddRange(New Object() {"8 bit", "7 bit"})
        Me.cmbDatos.Location = New System.Drawing.Point(323, 1)
        Me.cmbDatos.Name = "cmbDatos"
        Me.cmbDatos.Size = New System.Drawing.Size(67, 21)
        Me.cmbDatos.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(121, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Baud Rate:"
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "14400", "19200", "38400", "115200"})
        Me.cmbBaudRate.Location = New System.Drawing.Point(185, 1)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(67, 21)
        Me.cmbBaudRate.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Puerto:"
        '
        'cmbPuertos
        '
        Me.cmbPuertos.FormattingEnabled = True
        Me.cmbPuertos.Location = New System.Drawing.Point(51, 1)
        Me.cmbPuertos.Name = "cmbPuertos"
        Me.cmbPuertos.Size = New System.Drawing.Size(67, 21)
        Me.cmbPuertos.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(121, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Paridad"
        '
        'chbUsarBascula
        '
        Me.chbUsarBascula.AutoSize = True
        Me.chbUsarBascula.Location = New System.Drawing.Point(127, 5)
        Me.chbUsarBascula.Name = "chbUsarBascula"
        Me.chbUsarBascula.Size = New System.Drawing.Size(40, 17)
        Me.chbUsarBascula.TabIndex = 1
        Me.chbUsarBascula.Text = "No"
        Me.chbUsarBascula.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 20)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Usar bascula"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.btnQuitarImpresoraD)
        Me.Panel4.Controls.Add(Me.cmbTipoDeImpresoraD)
        Me.Panel4.Controls.Add(Me.cmbImpresoraD)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Location = New System.Drawing.Point(8, 322)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(541, 100)
        Me.Panel4.TabIndex = 4
        '
        'btnQuitarImpresoraD
        '
        Me.btnQuitarImpresoraD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuitarImpresoraD.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuitarImpresoraD.BackgroundImage = CType(resources.GetObject("btnQuitarImpresoraD.BackgroundImage"), System.Drawing.Image)
        Me.btnQuitarImpresoraD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnQuitarImpresoraD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuitarImpresoraD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarImpresoraD.Location = New System.Drawing.Point(27, 43)
        Me.btnQuitarImpresoraD.Name = "btnQuitarImpresoraD"
        Me.btnQuitarImpresoraD.Size = New System.Drawing.Size(52, 48)
        Me.btnQuitarImpresoraD.TabIndex = 4
        Me.btnQuitarImpresoraD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnQuitarImpresoraD.UseVisualStyleBackColor = True
        '
        'cmbTipoDeImpresoraD
        '
        Me.cmbTipoDeImpresoraD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoDeImpresoraD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeImpresoraD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeImpresoraD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeImpresoraD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeImpresoraD.FormattingEnabled = True
        Me.cmbTipoDeImpresoraD.Items.AddRange(New Object() {"Bluetooth", "Local", "Red"})
        Me.cmbTipoDeImpresoraD.Location = New System.Drawing.Point(111, 66)
        Me.cmbTipoDeImpresoraD.Name = "cmbTipoDeImpresoraD"
        Me.cmbTipoDeImpresoraD.Size = New System.Drawing.Size(424, 28)
        Me.cmbTipoDeImpresoraD.TabIndex = 3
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
        Me.cmbImpresoraD.Size = New System.Drawing.Size(424, 28)
        Me.cmbImpresoraD.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(112, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(424, 31)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "La impresora D o impresora de Documentos, se utilizará para la generación de todo " &
    "tipo de reportes para imprimirse sobre papel tamaño carta y oficio."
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
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnQuitarImpresora2)
        Me.Panel3.Controls.Add(Me.cmbTipoDeImpresoraMT)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.chbImprimirEtiquetasIMT)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.cmbImpresoraT2)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(8, 171)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(541, 148)
        Me.Panel3.TabIndex = 3
        '
        'btnQuitarImpresora2
        '
        Me.btnQuitarImpresora2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuitarImpresora2.BackColor = System.Drawing.SystemColors.Control
        Me.btnQuitarImpresora2.BackgroundImage = CType(resources.GetObject("btnQuitarImpresora2.BackgroundImage"), System.Drawing.Image)
        Me.btnQuitarImpresora2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnQuitarImpresora2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuitarImpresora2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarImpresora2.Location = New System.Drawing.Point(27, 91)
        Me.btnQuitarImpresora2.Name = "btnQuitarImpresora2"
        Me.btnQuitarImpresora2.Size = New System.Drawing.Size(52, 48)
        Me.btnQuitarImpresora2.TabIndex = 7
        Me.btnQuitarImpresora2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnQuitarImpresora2.UseVisualStyleBackColor = True
        '
        'cmbTipoDeImpresoraMT
        '
        Me.cmbTipoDeImpresoraMT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoDeImpresoraMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeImpresoraMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeImpresoraMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeImpresoraMT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeImpresoraMT.FormattingEnabled = True
        Me.cmbTipoDeImpresoraMT.Items.AddRange(New Object() {"Escritorio", "Portatil"})
        Me.cmbTipoDeImpresoraMT.Location = New System.Drawing.Point(112, 83)
        Me.cmbTipoDeImpresoraMT.Name = "cmbTipoDeImpresoraMT"
        Me.cmbTipoDeImpresoraMT.Size = New System.Drawing.Size(424, 28)
        Me.cmbTipoDeImpresoraMT.TabIndex = 5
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
        Me.Label5.Size = New System.Drawing.Size(424, 47)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "La impresora 2 o secundaria, se utilizará para la generación de documentos que re" &
    "quieran de una firma autógrafa, ya que aqui se conectará una impresora de matriz" &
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
        Me.cmbImpresoraT2.Size = New System.Drawing.Size(424, 28)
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
        Me.Panel1.Location = New System.Drawing.Point(112, 113)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(424, 26)
        Me.Panel1.TabIndex = 6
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
        Me.rbtnIMT48.Location = New System.Drawing.Point(275, 4)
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
        Me.rbtnIMT58.Location = New System.Drawing.Point(327, 4)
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
        Me.rbtnIMT80.Location = New System.Drawing.Point(383, 4)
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
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbTipoDeImpresoraTT)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cmbImpresoraT1)
        Me.Panel2.Controls.Add(Me.pnlAnchoTicketTermico)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(8, 38)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(541, 131)
        Me.Panel2.TabIndex = 2
        '
        'cmbTipoDeImpresoraTT
        '
        Me.cmbTipoDeImpresoraTT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoDeImpresoraTT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeImpresoraTT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeImpresoraTT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeImpresoraTT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeImpresoraTT.FormattingEnabled = True
        Me.cmbTipoDeImpresoraTT.Items.AddRange(New Object() {"Escritorio", "Portatil"})
        Me.cmbTipoDeImpresoraTT.Location = New System.Drawing.Point(111, 68)
        Me.cmbTipoDeImpresoraTT.Name = "cmbTipoDeImpresoraTT"
        Me.cmbTipoDeImpresoraTT.Size = New System.Drawing.Size(424, 28)
        Me.cmbTipoDeImpresoraTT.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(111, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(424, 31)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "La impresora 1 o principal, se utilizará principalmente para la generación de tic" &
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
        Me.cmbImpresoraT1.Size = New System.Drawing.Size(424, 28)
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
        Me.pnlAnchoTicketTermico.Location = New System.Drawing.Point(111, 98)
        Me.pnlAnchoTicketTermico.Name = "pnlAnchoTicketTermico"
        Me.pnlAnchoTicketTermico.Size = New System.Drawing.Size(424, 26)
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
        Me.rbtnITT48.Location = New System.Drawing.Point(275, 4)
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
        Me.rbtnITT58.Location = New System.Drawing.Point(327, 4)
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
        Me.rbtnITT80.Location = New System.Drawing.Point(383, 4)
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
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegistrar.Location = New System.Drawing.Point(475, 508)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(74, 62)
        Me.btnRegistrar.TabIndex = 6
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'lblCotizador
        '
        Me.lblCotizador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCotizador.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCotizador.Location = New System.Drawing.Point(179, 3)
        Me.lblCotizador.Name = "lblCotizador"
        Me.lblCotizador.Size = New System.Drawing.Size(68, 32)
        Me.lblCotizador.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cotizador número:"
        '
        'lblVendorId
        '
        Me.lblVendorId.AutoSize = True
        Me.lblVendorId.Location = New System.Drawing.Point(211, 6)
        Me.lblVendorId.Name = "lblVendorId"
        Me.lblVendorId.Size = New System.Drawing.Size(50, 13)
        Me.lblVendorId.TabIndex = 2
        Me.lblVendorId.Text = "VendorId"
        '
        'tbVendorId
        '
        Me.tbVendorId.Location = New System.Drawing.Point(264, 3)
        Me.tbVendorId.Name = "tbVendorId"
        Me.tbVendorId.ReadOnly = True
        Me.tbVendorId.Size = New System.Drawing.Size(100, 20)
        Me.tbVendorId.TabIndex = 3
        Me.tbVendorId.TabStop = False
        '
        'tbProductId
        '
        Me.tbProductId.Location = New System.Drawing.Point(435, 3)
        Me.tbProductId.Name = "tbProductId"
        Me.tbProductId.ReadOnly = True
        Me.tbProductId.Size = New System.Drawing.Size(100, 20)
        Me.tbProductId.TabIndex = 5
        Me.tbProductId.TabStop = False
        '
        'lblProductId
        '
        Me.lblProductId.AutoSize = True
        Me.lblProductId.Location = New System.Drawing.Point(367, 6)
        Me.lblProductId.Name = "lblProductId"
        Me.lblProductId.Size = New System.Drawing.Size(53, 13)
        Me.lblProductId.TabIndex = 4
        Me.lblProductId.Text = "ProductId"
        '
        'frmSeleccionarImpresora
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 573)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.lblCotizador)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSeleccionarImpresora"
        Me.Text = "Seleccionar Impresora"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlParametrosBascula.ResumeLayout(False)
        Me.pnlParametrosBascula.PerformLayout()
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
    Friend WithEvents Panel5 As Panel
    Friend WithEvents pnlParametrosBascula As Panel
    Friend WithEvents cmbHandshake As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents cmbParidad As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents cmbDatos As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents cmbBaudRate As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents cmbPuertos As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents chbUsarBascula As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmbImpresoraD As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbImpresoraT2 As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents chbAnchoIMT As CheckBox
    Friend WithEvents rbtnIMT48 As RadioButton
    Friend WithEvents rbtnIMT58 As RadioButton
    Friend WithEvents rbtnIMT80 As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbImpresoraT1 As ComboBox
    Friend WithEvents pnlAnchoTicketTermico As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents chbAnchoITT As CheckBox
    Friend WithEvents rbtnITT48 As RadioButton
    Friend WithEvents rbtnITT58 As RadioButton
    Friend WithEvents rbtnITT80 As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents btnRegistrar As Button
    Friend WithEvents lblCotizador As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents chbImprimirEtiquetasIMT As CheckBox
    Friend WithEvents cmbTipoDeImpresoraD As ComboBox
    Friend WithEvents cmbTipoDeImpresoraMT As ComboBox
    Friend WithEvents cmbTipoDeImpresoraTT As ComboBox
    Friend WithEvents btnQuitarImpresora2 As Button
    Friend WithEvents btnQuitarImpresoraD As Button
    Friend WithEvents cmbStopBits As ComboBox
    Friend WithEvents lblStopBits As Label
    Friend WithEvents tbProductId As TextBox
    Friend WithEvents lblProductId As Label
    Friend WithEvents tbVendorId As TextBox
    Friend WithEvents lblVendorId As Label
End Class
