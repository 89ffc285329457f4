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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCaja = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbImpresoraT1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbImpresoraT2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbImpresoraD = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.rbtnITT48 = New System.Windows.Forms.RadioButton()
        Me.rbtnITT80 = New System.Windows.Forms.RadioButton()
        Me.rbtnITT58 = New System.Windows.Forms.RadioButton()
        Me.pnlAnchoTicketTermico = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chbAnchoITT = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chbAnchoIMT = New System.Windows.Forms.CheckBox()
        Me.rbtnIMT48 = New System.Windows.Forms.RadioButton()
        Me.rbtnIMT58 = New System.Windows.Forms.RadioButton()
        Me.rbtnIMT80 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chbImprimirEtiquetasIMT = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pnlParametrosBascula = New System.Windows.Forms.Panel()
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
        Me.pnlAnchoTicketTermico.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlParametrosBascula.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Caja número:"
        '
        'lblCaja
        '
        Me.lblCaja.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaja.Location = New System.Drawing.Point(184, 4)
        Me.lblCaja.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCaja.Name = "lblCaja"
        Me.lblCaja.Size = New System.Drawing.Size(90, 39)
        Me.lblCaja.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(148, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(565, 38)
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
        Me.cmbImpresoraT1.Location = New System.Drawing.Point(148, 47)
        Me.cmbImpresoraT1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbImpresoraT1.Name = "cmbImpresoraT1"
        Me.cmbImpresoraT1.Size = New System.Drawing.Size(564, 33)
        Me.cmbImpresoraT1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 25)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Impresora 1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 25)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Impresora 2"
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
        Me.cmbImpresoraT2.Location = New System.Drawing.Point(149, 65)
        Me.cmbImpresoraT2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbImpresoraT2.Name = "cmbImpresoraT2"
        Me.cmbImpresoraT2.Size = New System.Drawing.Size(564, 33)
        Me.cmbImpresoraT2.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(149, 4)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(565, 58)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "La impresora 2 o secundaria, se utilizará para la generación de documentos que re" & _
    "quieran de una firma autógrafa, ya que aqui se conectará una impresora de matri" & _
    "z de punto y papel con copia."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 5)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(129, 25)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Impresora D"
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
        Me.cmbImpresoraD.Location = New System.Drawing.Point(149, 44)
        Me.cmbImpresoraD.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbImpresoraD.Name = "cmbImpresoraD"
        Me.cmbImpresoraD.Size = New System.Drawing.Size(564, 33)
        Me.cmbImpresoraD.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(149, 2)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(565, 38)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "La impresora D o impresora de Documentos, se utilizará para la generación de todo" & _
    " tipo de reportes para imprimirse sobre papel tamaño carta y oficio."
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegistrar.Location = New System.Drawing.Point(635, 441)
        Me.btnRegistrar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(99, 76)
        Me.btnRegistrar.TabIndex = 6
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'rbtnITT48
        '
        Me.rbtnITT48.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnITT48.AutoSize = True
        Me.rbtnITT48.Enabled = False
        Me.rbtnITT48.Location = New System.Drawing.Point(373, 5)
        Me.rbtnITT48.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnITT48.Name = "rbtnITT48"
        Me.rbtnITT48.Size = New System.Drawing.Size(42, 20)
        Me.rbtnITT48.TabIndex = 2
        Me.rbtnITT48.Text = "48"
        Me.rbtnITT48.UseVisualStyleBackColor = True
        Me.rbtnITT48.Visible = False
        '
        'rbtnITT80
        '
        Me.rbtnITT80.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnITT80.AutoSize = True
        Me.rbtnITT80.Checked = True
        Me.rbtnITT80.Enabled = False
        Me.rbtnITT80.Location = New System.Drawing.Point(517, 5)
        Me.rbtnITT80.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnITT80.Name = "rbtnITT80"
        Me.rbtnITT80.Size = New System.Drawing.Size(42, 20)
        Me.rbtnITT80.TabIndex = 4
        Me.rbtnITT80.TabStop = True
        Me.rbtnITT80.Text = "80"
        Me.rbtnITT80.UseVisualStyleBackColor = True
        Me.rbtnITT80.Visible = False
        '
        'rbtnITT58
        '
        Me.rbtnITT58.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnITT58.AutoSize = True
        Me.rbtnITT58.Enabled = False
        Me.rbtnITT58.Location = New System.Drawing.Point(443, 5)
        Me.rbtnITT58.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnITT58.Name = "rbtnITT58"
        Me.rbtnITT58.Size = New System.Drawing.Size(42, 20)
        Me.rbtnITT58.TabIndex = 3
        Me.rbtnITT58.Text = "58"
        Me.rbtnITT58.UseVisualStyleBackColor = True
        Me.rbtnITT58.Visible = False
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
        Me.pnlAnchoTicketTermico.Location = New System.Drawing.Point(148, 85)
        Me.pnlAnchoTicketTermico.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlAnchoTicketTermico.Name = "pnlAnchoTicketTermico"
        Me.pnlAnchoTicketTermico.Size = New System.Drawing.Size(565, 32)
        Me.pnlAnchoTicketTermico.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 7)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(216, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Seleccionar ancho de la impresora"
        '
        'chbAnchoITT
        '
        Me.chbAnchoITT.AutoSize = True
        Me.chbAnchoITT.Location = New System.Drawing.Point(251, 5)
        Me.chbAnchoITT.Margin = New System.Windows.Forms.Padding(4)
        Me.chbAnchoITT.Name = "chbAnchoITT"
        Me.chbAnchoITT.Size = New System.Drawing.Size(47, 20)
        Me.chbAnchoITT.TabIndex = 1
        Me.chbAnchoITT.Text = "No"
        Me.chbAnchoITT.UseVisualStyleBackColor = True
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
        Me.Panel1.Location = New System.Drawing.Point(149, 105)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(565, 32)
        Me.Panel1.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 7)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(216, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Seleccionar ancho de la impresora"
        '
        'chbAnchoIMT
        '
        Me.chbAnchoIMT.AutoSize = True
        Me.chbAnchoIMT.Location = New System.Drawing.Point(251, 5)
        Me.chbAnchoIMT.Margin = New System.Windows.Forms.Padding(4)
        Me.chbAnchoIMT.Name = "chbAnchoIMT"
        Me.chbAnchoIMT.Size = New System.Drawing.Size(47, 20)
        Me.chbAnchoIMT.TabIndex = 1
        Me.chbAnchoIMT.Text = "No"
        Me.chbAnchoIMT.UseVisualStyleBackColor = True
        '
        'rbtnIMT48
        '
        Me.rbtnIMT48.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtnIMT48.AutoSize = True
        Me.rbtnIMT48.Enabled = False
        Me.rbtnIMT48.Location = New System.Drawing.Point(373, 5)
        Me.rbtnIMT48.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnIMT48.Name = "rbtnIMT48"
        Me.rbtnIMT48.Size = New System.Drawing.Size(42, 20)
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
        Me.rbtnIMT58.Location = New System.Drawing.Point(443, 5)
        Me.rbtnIMT58.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnIMT58.Name = "rbtnIMT58"
        Me.rbtnIMT58.Size = New System.Drawing.Size(42, 20)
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
        Me.rbtnIMT80.Location = New System.Drawing.Point(517, 5)
        Me.rbtnIMT80.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnIMT80.Name = "rbtnIMT80"
        Me.rbtnIMT80.Size = New System.Drawing.Size(42, 20)
        Me.rbtnIMT80.TabIndex = 4
        Me.rbtnIMT80.TabStop = True
        Me.rbtnIMT80.Text = "80"
        Me.rbtnIMT80.UseVisualStyleBackColor = True
        Me.rbtnIMT80.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cmbImpresoraT1)
        Me.Panel2.Controls.Add(Me.pnlAnchoTicketTermico)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(12, 47)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(721, 123)
        Me.Panel2.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.chbImprimirEtiquetasIMT)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.cmbImpresoraT2)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(12, 174)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(721, 151)
        Me.Panel3.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 45)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(121, 36)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Para Impresión de etiquetas"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chbImprimirEtiquetasIMT
        '
        Me.chbImprimirEtiquetasIMT.AutoSize = True
        Me.chbImprimirEtiquetasIMT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbImprimirEtiquetasIMT.Location = New System.Drawing.Point(50, 85)
        Me.chbImprimirEtiquetasIMT.Margin = New System.Windows.Forms.Padding(4)
        Me.chbImprimirEtiquetasIMT.Name = "chbImprimirEtiquetasIMT"
        Me.chbImprimirEtiquetasIMT.Size = New System.Drawing.Size(49, 20)
        Me.chbImprimirEtiquetasIMT.TabIndex = 3
        Me.chbImprimirEtiquetasIMT.Text = "No"
        Me.chbImprimirEtiquetasIMT.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbImpresoraD)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Location = New System.Drawing.Point(12, 329)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(721, 86)
        Me.Panel4.TabIndex = 4
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.pnlParametrosBascula)
        Me.Panel5.Controls.Add(Me.chbUsarBascula)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Location = New System.Drawing.Point(12, 418)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(614, 97)
        Me.Panel5.TabIndex = 5
        '
        'pnlParametrosBascula
        '
        Me.pnlParametrosBascula.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        Me.pnlParametrosBascula.Location = New System.Drawing.Point(4, 32)
        Me.pnlParametrosBascula.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlParametrosBascula.Name = "pnlParametrosBascula"
        Me.pnlParametrosBascula.Size = New System.Drawing.Size(603, 59)
        Me.pnlParametrosBascula.TabIndex = 2
        Me.pnlParametrosBascula.Visible = False
        '
        'cmbHandshake
        '
        Me.cmbHandshake.FormattingEnabled = True
        Me.cmbHandshake.Items.AddRange(New Object() {"Ninguno", "XOnXOff"})
        Me.cmbHandshake.Location = New System.Drawing.Point(249, 30)
        Me.cmbHandshake.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbHandshake.Name = "cmbHandshake"
        Me.cmbHandshake.Size = New System.Drawing.Size(88, 24)
        Me.cmbHandshake.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(159, 34)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Handshake:"
        '
        'cmbParidad
        '
        Me.cmbParidad.FormattingEnabled = True
        Me.cmbParidad.Items.AddRange(New Object() {"Ninguno", "Non", "Par"})
        Me.cmbParidad.Location = New System.Drawing.Point(63, 30)
        Me.cmbParidad.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbParidad.Name = "cmbParidad"
        Me.cmbParidad.Size = New System.Drawing.Size(88, 24)
        Me.cmbParidad.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(343, 7)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 16)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Datos:"
        '
        'cmbDatos
        '
        Me.cmbDatos.FormattingEnabled = True
        Me.cmbDatos.Items.AddRange(New Object() {"8 bit", "7 bit"})
        Me.cmbDatos.Location = New System.Drawing.Point(397, 1)
        Me.cmbDatos.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDatos.Name = "cmbDatos"
        Me.cmbDatos.Size = New System.Drawing.Size(88, 24)
        Me.cmbDatos.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(156, 7)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Baud Rate:"
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "14400", "19200", "38400", "115200"})
        Me.cmbBaudRate.Location = New System.Drawing.Point(249, 1)
        Me.cmbBaudRate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(88, 24)
        Me.cmbBaudRate.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 7)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Puerto:"
        '
        'cmbPuertos
        '
        Me.cmbPuertos.FormattingEnabled = True
        Me.cmbPuertos.Location = New System.Drawing.Point(63, 1)
        Me.cmbPuertos.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPuertos.Name = "cmbPuertos"
        Me.cmbPuertos.Size = New System.Drawing.Size(88, 24)
        Me.cmbPuertos.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 34)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 16)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Paridad"
        '
        'chbUsarBascula
        '
        Me.chbUsarBascula.AutoSize = True
        Me.chbUsarBascula.Location = New System.Drawing.Point(353, 6)
        Me.chbUsarBascula.Margin = New System.Windows.Forms.Padding(4)
        Me.chbUsarBascula.Name = "chbUsarBascula"
        Me.chbUsarBascula.Size = New System.Drawing.Size(47, 20)
        Me.chbUsarBascula.TabIndex = 1
        Me.chbUsarBascula.Text = "No"
        Me.chbUsarBascula.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(192, 4)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 25)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Usar bascula"
        '
        'frmSeleccionarImpresora
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 521)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.lblCaja)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmSeleccionarImpresora"
        Me.Text = "Seleccionar Impresora"
        Me.pnlAnchoTicketTermico.ResumeLayout(False)
        Me.pnlAnchoTicketTermico.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlParametrosBascula.ResumeLayout(False)
        Me.pnlParametrosBascula.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCaja As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmbImpresoraT1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cmbImpresoraT2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cmbImpresoraD As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnRegistrar As System.Windows.Forms.Button
    Public WithEvents rbtnITT48 As System.Windows.Forms.RadioButton
    Public WithEvents rbtnITT80 As System.Windows.Forms.RadioButton
    Public WithEvents rbtnITT58 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlAnchoTicketTermico As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents rbtnIMT48 As System.Windows.Forms.RadioButton
    Public WithEvents rbtnIMT58 As System.Windows.Forms.RadioButton
    Public WithEvents rbtnIMT80 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents chbAnchoITT As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents chbAnchoIMT As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents pnlParametrosBascula As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents cmbPuertos As System.Windows.Forms.ComboBox
    Public WithEvents chbUsarBascula As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents cmbHandshake As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents cmbParidad As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents cmbDatos As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents chbImprimirEtiquetasIMT As System.Windows.Forms.CheckBox
End Class
