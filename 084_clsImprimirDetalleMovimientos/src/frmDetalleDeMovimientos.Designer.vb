<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDetalleDeMovimientos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetalleDeMovimientos))
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblCaja = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gbFormasDePago = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chbEfectivo = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpCaratula = New System.Windows.Forms.TabPage()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.tpMovimientos = New System.Windows.Forms.TabPage()
        Me.CrystalReportViewer2 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.tpAbonosRecibidos = New System.Windows.Forms.TabPage()
        Me.CrystalReportViewer3 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.tpServicios = New System.Windows.Forms.TabPage()
        Me.CrystalReportViewer4 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.tpAbonosPorRecibir = New System.Windows.Forms.TabPage()
        Me.crvAbonosPorRecibir = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.Panel1.SuspendLayout()
        Me.gbFormasDePago.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpCaratula.SuspendLayout()
        Me.tpMovimientos.SuspendLayout()
        Me.tpAbonosRecibidos.SuspendLayout()
        Me.tpServicios.SuspendLayout()
        Me.tpAbonosPorRecibir.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(92, 3)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(702, 26)
        Me.tbAlmacenNombre.TabIndex = 3
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 20)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Almacen"
        '
        'btnProcesar
        '
        Me.btnProcesar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcesar.BackColor = System.Drawing.Color.Transparent
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(717, 56)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(77, 67)
        Me.btnProcesar.TabIndex = 11
        Me.btnProcesar.Text = "Procesar"
        Me.btnProcesar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "yyyy/MM/dd"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(278, 32)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(97, 20)
        Me.dtpFecha.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(153, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(122, 19)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Fecha"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaja
        '
        Me.lblCaja.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaja.ForeColor = System.Drawing.Color.Red
        Me.lblCaja.Location = New System.Drawing.Point(92, 32)
        Me.lblCaja.Name = "lblCaja"
        Me.lblCaja.Size = New System.Drawing.Size(57, 21)
        Me.lblCaja.TabIndex = 9
        Me.lblCaja.Text = "0"
        Me.lblCaja.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Caja"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.gbFormasDePago)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.btnProcesar)
        Me.Panel1.Controls.Add(Me.tbAlmacenNombre)
        Me.Panel1.Controls.Add(Me.dtpFecha)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.lblCaja)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(799, 127)
        Me.Panel1.TabIndex = 12
        '
        'gbFormasDePago
        '
        Me.gbFormasDePago.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFormasDePago.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbFormasDePago.Controls.Add(Me.Label10)
        Me.gbFormasDePago.Controls.Add(Me.CheckBox8)
        Me.gbFormasDePago.Controls.Add(Me.Label9)
        Me.gbFormasDePago.Controls.Add(Me.CheckBox7)
        Me.gbFormasDePago.Controls.Add(Me.Label8)
        Me.gbFormasDePago.Controls.Add(Me.CheckBox6)
        Me.gbFormasDePago.Controls.Add(Me.Label7)
        Me.gbFormasDePago.Controls.Add(Me.CheckBox5)
        Me.gbFormasDePago.Controls.Add(Me.Label6)
        Me.gbFormasDePago.Controls.Add(Me.CheckBox4)
        Me.gbFormasDePago.Controls.Add(Me.Label5)
        Me.gbFormasDePago.Controls.Add(Me.CheckBox3)
        Me.gbFormasDePago.Controls.Add(Me.Label4)
        Me.gbFormasDePago.Controls.Add(Me.CheckBox2)
        Me.gbFormasDePago.Controls.Add(Me.Label2)
        Me.gbFormasDePago.Controls.Add(Me.CheckBox1)
        Me.gbFormasDePago.Controls.Add(Me.Label1)
        Me.gbFormasDePago.Controls.Add(Me.chbEfectivo)
        Me.gbFormasDePago.Location = New System.Drawing.Point(4, 56)
        Me.gbFormasDePago.Name = "gbFormasDePago"
        Me.gbFormasDePago.Size = New System.Drawing.Size(707, 66)
        Me.gbFormasDePago.TabIndex = 14
        Me.gbFormasDePago.TabStop = False
        Me.gbFormasDePago.Text = "Formas de pago comunes a mostrar"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(550, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 33)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Otros"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Enabled = False
        Me.CheckBox8.Location = New System.Drawing.Point(575, 46)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox8.TabIndex = 28
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(486, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 33)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Tarjeta Débito"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Enabled = False
        Me.CheckBox7.Location = New System.Drawing.Point(511, 46)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox7.TabIndex = 26
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(422, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 33)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Vales Despensa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Enabled = False
        Me.CheckBox6.Location = New System.Drawing.Point(447, 46)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox6.TabIndex = 24
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(358, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 33)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Dinero electrónico"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Enabled = False
        Me.CheckBox5.Location = New System.Drawing.Point(383, 46)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox5.TabIndex = 22
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(292, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 33)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Monedero electrónico"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Location = New System.Drawing.Point(318, 46)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 20
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(241, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 32)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Tarjeta Crédito"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(261, 46)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 18
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(166, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Transferencia"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(194, 46)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 16
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(116, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Cheque"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(131, 46)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 14
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Efectivo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'chbEfectivo
        '
        Me.chbEfectivo.AutoSize = True
        Me.chbEfectivo.Checked = True
        Me.chbEfectivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbEfectivo.Enabled = False
        Me.chbEfectivo.Location = New System.Drawing.Point(76, 46)
        Me.chbEfectivo.Name = "chbEfectivo"
        Me.chbEfectivo.Size = New System.Drawing.Size(15, 14)
        Me.chbEfectivo.TabIndex = 12
        Me.chbEfectivo.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpCaratula)
        Me.TabControl1.Controls.Add(Me.tpMovimientos)
        Me.TabControl1.Controls.Add(Me.tpAbonosPorRecibir)
        Me.TabControl1.Controls.Add(Me.tpAbonosRecibidos)
        Me.TabControl1.Controls.Add(Me.tpServicios)
        Me.TabControl1.Location = New System.Drawing.Point(0, 130)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(799, 320)
        Me.TabControl1.TabIndex = 21
        '
        'tpCaratula
        '
        Me.tpCaratula.Controls.Add(Me.CrystalReportViewer1)
        Me.tpCaratula.Location = New System.Drawing.Point(4, 22)
        Me.tpCaratula.Name = "tpCaratula"
        Me.tpCaratula.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCaratula.Size = New System.Drawing.Size(791, 294)
        Me.tpCaratula.TabIndex = 0
        Me.tpCaratula.Text = "Caratula"
        Me.tpCaratula.UseVisualStyleBackColor = True
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(3, 3)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.ShowCloseButton = False
        Me.CrystalReportViewer1.ShowCopyButton = False
        Me.CrystalReportViewer1.ShowGroupTreeButton = False
        Me.CrystalReportViewer1.ShowLogo = False
        Me.CrystalReportViewer1.ShowParameterPanelButton = False
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(785, 288)
        Me.CrystalReportViewer1.TabIndex = 1
        Me.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'tpMovimientos
        '
        Me.tpMovimientos.Controls.Add(Me.CrystalReportViewer2)
        Me.tpMovimientos.Location = New System.Drawing.Point(4, 22)
        Me.tpMovimientos.Name = "tpMovimientos"
        Me.tpMovimientos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMovimientos.Size = New System.Drawing.Size(791, 294)
        Me.tpMovimientos.TabIndex = 1
        Me.tpMovimientos.Text = "Movimientos"
        Me.tpMovimientos.UseVisualStyleBackColor = True
        '
        'CrystalReportViewer2
        '
        Me.CrystalReportViewer2.ActiveViewIndex = -1
        Me.CrystalReportViewer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer2.Location = New System.Drawing.Point(3, 3)
        Me.CrystalReportViewer2.Name = "CrystalReportViewer2"
        Me.CrystalReportViewer2.ShowCloseButton = False
        Me.CrystalReportViewer2.ShowCopyButton = False
        Me.CrystalReportViewer2.ShowGroupTreeButton = False
        Me.CrystalReportViewer2.ShowLogo = False
        Me.CrystalReportViewer2.ShowParameterPanelButton = False
        Me.CrystalReportViewer2.ShowRefreshButton = False
        Me.CrystalReportViewer2.Size = New System.Drawing.Size(785, 288)
        Me.CrystalReportViewer2.TabIndex = 2
        Me.CrystalReportViewer2.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'tpAbonosRecibidos
        '
        Me.tpAbonosRecibidos.Controls.Add(Me.CrystalReportViewer3)
        Me.tpAbonosRecibidos.Location = New System.Drawing.Point(4, 22)
        Me.tpAbonosRecibidos.Name = "tpAbonosRecibidos"
        Me.tpAbonosRecibidos.Size = New System.Drawing.Size(791, 294)
        Me.tpAbonosRecibidos.TabIndex = 2
        Me.tpAbonosRecibidos.Text = "Abonos Recibidos"
        Me.tpAbonosRecibidos.UseVisualStyleBackColor = True
        '
        'CrystalReportViewer3
        '
        Me.CrystalReportViewer3.ActiveViewIndex = -1
        Me.CrystalReportViewer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer3.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer3.Name = "CrystalReportViewer3"
        Me.CrystalReportViewer3.ShowCloseButton = False
        Me.CrystalReportViewer3.ShowCopyButton = False
        Me.CrystalReportViewer3.ShowGroupTreeButton = False
        Me.CrystalReportViewer3.ShowLogo = False
        Me.CrystalReportViewer3.ShowParameterPanelButton = False
        Me.CrystalReportViewer3.ShowRefreshButton = False
        Me.CrystalReportViewer3.Size = New System.Drawing.Size(791, 294)
        Me.CrystalReportViewer3.TabIndex = 2
        Me.CrystalReportViewer3.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'tpServicios
        '
        Me.tpServicios.Controls.Add(Me.CrystalReportViewer4)
        Me.tpServicios.Location = New System.Drawing.Point(4, 22)
        Me.tpServicios.Name = "tpServicios"
        Me.tpServicios.Padding = New System.Windows.Forms.Padding(3)
        Me.tpServicios.Size = New System.Drawing.Size(791, 294)
        Me.tpServicios.TabIndex = 3
        Me.tpServicios.Text = "Servicios"
        Me.tpServicios.UseVisualStyleBackColor = True
        '
        'CrystalReportViewer4
        '
        Me.CrystalReportViewer4.ActiveViewIndex = -1
        Me.CrystalReportViewer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer4.Location = New System.Drawing.Point(3, 3)
        Me.CrystalReportViewer4.Name = "CrystalReportViewer4"
        Me.CrystalReportViewer4.ShowCloseButton = False
        Me.CrystalReportViewer4.ShowCopyButton = False
        Me.CrystalReportViewer4.ShowGroupTreeButton = False
        Me.CrystalReportViewer4.ShowLogo = False
        Me.CrystalReportViewer4.ShowParameterPanelButton = False
        Me.CrystalReportViewer4.ShowRefreshButton = False
        Me.CrystalReportViewer4.Size = New System.Drawing.Size(785, 288)
        Me.CrystalReportViewer4.TabIndex = 3
        Me.CrystalReportViewer4.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'tpAbonosPorRecibir
        '
        Me.tpAbonosPorRecibir.Controls.Add(Me.crvAbonosPorRecibir)
        Me.tpAbonosPorRecibir.Location = New System.Drawing.Point(4, 22)
        Me.tpAbonosPorRecibir.Name = "tpAbonosPorRecibir"
        Me.tpAbonosPorRecibir.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAbonosPorRecibir.Size = New System.Drawing.Size(791, 294)
        Me.tpAbonosPorRecibir.TabIndex = 4
        Me.tpAbonosPorRecibir.Text = "Abonos por recibir"
        Me.tpAbonosPorRecibir.UseVisualStyleBackColor = True
        '
        'crvAbonosPorRecibir
        '
        Me.crvAbonosPorRecibir.ActiveViewIndex = -1
        Me.crvAbonosPorRecibir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crvAbonosPorRecibir.Cursor = System.Windows.Forms.Cursors.Default
        Me.crvAbonosPorRecibir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvAbonosPorRecibir.Location = New System.Drawing.Point(3, 3)
        Me.crvAbonosPorRecibir.Name = "crvAbonosPorRecibir"
        Me.crvAbonosPorRecibir.ShowCloseButton = False
        Me.crvAbonosPorRecibir.ShowCopyButton = False
        Me.crvAbonosPorRecibir.ShowGroupTreeButton = False
        Me.crvAbonosPorRecibir.ShowLogo = False
        Me.crvAbonosPorRecibir.ShowParameterPanelButton = False
        Me.crvAbonosPorRecibir.ShowRefreshButton = False
        Me.crvAbonosPorRecibir.Size = New System.Drawing.Size(785, 288)
        Me.crvAbonosPorRecibir.TabIndex = 3
        Me.crvAbonosPorRecibir.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'frmDetalleDeMovimientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDetalleDeMovimientos"
        Me.Text = "Detalle de Movimientos"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gbFormasDePago.ResumeLayout(False)
        Me.gbFormasDePago.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpCaratula.ResumeLayout(False)
        Me.tpMovimientos.ResumeLayout(False)
        Me.tpAbonosRecibidos.ResumeLayout(False)
        Me.tpServicios.ResumeLayout(False)
        Me.tpAbonosPorRecibir.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbAlmacenNombre As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents btnProcesar As Button
    Friend WithEvents dtpFecha As DateTimePicker
    Friend WithEvents Label20 As Label
    Friend WithEvents lblCaja As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents chbEfectivo As CheckBox
    Friend WithEvents gbFormasDePago As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tpCaratula As TabPage
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents tpMovimientos As TabPage
    Friend WithEvents CrystalReportViewer2 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents tpAbonosRecibidos As TabPage
    Friend WithEvents CrystalReportViewer3 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents tpServicios As TabPage
    Friend WithEvents CrystalReportViewer4 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents tpAbonosPorRecibir As TabPage
    Friend WithEvents crvAbonosPorRecibir As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
