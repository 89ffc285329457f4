<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCajaEgresos
    Inherits System.Windows.Forms.UserControl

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCajaEgresos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnTipoDeCambio = New System.Windows.Forms.ToolStripButton()
        Me.cmbTiposDeCambio = New System.Windows.Forms.ToolStripComboBox()
        Me.pnlFunciones = New System.Windows.Forms.Panel()
        Me.btnCorteDeCaja = New System.Windows.Forms.Button()
        Me.btnF10 = New System.Windows.Forms.Button()
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnF9 = New System.Windows.Forms.Button()
        Me.tbIdPOSE = New System.Windows.Forms.TextBox()
        Me.tbPOS = New System.Windows.Forms.TextBox()
        Me.tbFechaOperacion = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFechaOperacion = New System.Windows.Forms.Label()
        Me.chbProcesarManual = New System.Windows.Forms.CheckBox()
        Me.btnMenos = New System.Windows.Forms.Button()
        Me.btnMas = New System.Windows.Forms.Button()
        Me.btnF8 = New System.Windows.Forms.Button()
        Me.btnF7 = New System.Windows.Forms.Button()
        Me.btnF6 = New System.Windows.Forms.Button()
        Me.pbBELTAVEL = New System.Windows.Forms.PictureBox()
        Me.btnF5 = New System.Windows.Forms.Button()
        Me.btnF4 = New System.Windows.Forms.Button()
        Me.btnF3 = New System.Windows.Forms.Button()
        Me.btnF2 = New System.Windows.Forms.Button()
        Me.btnF1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.pnlTotales = New System.Windows.Forms.Panel()
        Me.lblME = New System.Windows.Forms.Label()
        Me.lblMN = New System.Windows.Forms.Label()
        Me.tbTotalMN = New System.Windows.Forms.TextBox()
        Me.tbImpuestosMN = New System.Windows.Forms.TextBox()
        Me.tbSubTotalMN = New System.Windows.Forms.TextBox()
        Me.tbDescuentoMN = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.tbTotal = New System.Windows.Forms.TextBox()
        Me.lblImpuestos = New System.Windows.Forms.Label()
        Me.tbImpuestos = New System.Windows.Forms.TextBox()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.tbSubTotal = New System.Windows.Forms.TextBox()
        Me.lblDescuento = New System.Windows.Forms.Label()
        Me.tbDescuento = New System.Windows.Forms.TextBox()
        Me.tbCaja = New System.Windows.Forms.TextBox()
        Me.tbAlmacen = New System.Windows.Forms.TextBox()
        Me.pnlCaptura = New System.Windows.Forms.Panel()
        Me.lblCaptura = New System.Windows.Forms.Label()
        Me.tbIdServicioD = New System.Windows.Forms.TextBox()
        Me.tbIdServicioE = New System.Windows.Forms.TextBox()
        Me.lblRegistros = New System.Windows.Forms.Label()
        Me.tbRegistros = New System.Windows.Forms.TextBox()
        Me.lblArticulos = New System.Windows.Forms.Label()
        Me.tbProcesoDeCaptura = New System.Windows.Forms.TextBox()
        Me.tbArticulos = New System.Windows.Forms.TextBox()
        Me.tbCaptura = New System.Windows.Forms.TextBox()
        Me.dgvCaja = New System.Windows.Forms.DataGridView()
        Me.ttCajaEgresos = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.pnlFunciones.SuspendLayout()
        Me.pnlMoneda.SuspendLayout()
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotales.SuspendLayout()
        Me.pnlCaptura.SuspendLayout()
        CType(Me.dgvCaja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTipoDeCambio, Me.cmbTiposDeCambio})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 517)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1079, 25)
        Me.ToolStrip1.TabIndex = 88
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnTipoDeCambio
        '
        Me.tsbtnTipoDeCambio.BackColor = System.Drawing.Color.Orange
        Me.tsbtnTipoDeCambio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnTipoDeCambio.Image = CType(resources.GetObject("tsbtnTipoDeCambio.Image"), System.Drawing.Image)
        Me.tsbtnTipoDeCambio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTipoDeCambio.Name = "tsbtnTipoDeCambio"
        Me.tsbtnTipoDeCambio.Size = New System.Drawing.Size(119, 22)
        Me.tsbtnTipoDeCambio.Text = "Tipo de cambio hoy:"
        '
        'cmbTiposDeCambio
        '
        Me.cmbTiposDeCambio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTiposDeCambio.DropDownWidth = 250
        Me.cmbTiposDeCambio.Name = "cmbTiposDeCambio"
        Me.cmbTiposDeCambio.Size = New System.Drawing.Size(250, 25)
        '
        'pnlFunciones
        '
        Me.pnlFunciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFunciones.Controls.Add(Me.btnCorteDeCaja)
        Me.pnlFunciones.Controls.Add(Me.btnF10)
        Me.pnlFunciones.Controls.Add(Me.pnlMoneda)
        Me.pnlFunciones.Controls.Add(Me.btnF9)
        Me.pnlFunciones.Controls.Add(Me.tbIdPOSE)
        Me.pnlFunciones.Controls.Add(Me.tbPOS)
        Me.pnlFunciones.Controls.Add(Me.tbFechaOperacion)
        Me.pnlFunciones.Controls.Add(Me.Label1)
        Me.pnlFunciones.Controls.Add(Me.lblFechaOperacion)
        Me.pnlFunciones.Controls.Add(Me.chbProcesarManual)
        Me.pnlFunciones.Controls.Add(Me.btnMenos)
        Me.pnlFunciones.Controls.Add(Me.btnMas)
        Me.pnlFunciones.Controls.Add(Me.btnF8)
        Me.pnlFunciones.Controls.Add(Me.btnF7)
        Me.pnlFunciones.Controls.Add(Me.btnF6)
        Me.pnlFunciones.Controls.Add(Me.pbBELTAVEL)
        Me.pnlFunciones.Controls.Add(Me.btnF5)
        Me.pnlFunciones.Controls.Add(Me.btnF4)
        Me.pnlFunciones.Controls.Add(Me.btnF3)
        Me.pnlFunciones.Controls.Add(Me.btnF2)
        Me.pnlFunciones.Controls.Add(Me.btnF1)
        Me.pnlFunciones.Controls.Add(Me.Label2)
        Me.pnlFunciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFunciones.Location = New System.Drawing.Point(0, 0)
        Me.pnlFunciones.Name = "pnlFunciones"
        Me.pnlFunciones.Size = New System.Drawing.Size(1079, 78)
        Me.pnlFunciones.TabIndex = 89
        '
        'btnCorteDeCaja
        '
        Me.btnCorteDeCaja.BackColor = System.Drawing.SystemColors.Control
        Me.btnCorteDeCaja.BackgroundImage = CType(resources.GetObject("btnCorteDeCaja.BackgroundImage"), System.Drawing.Image)
        Me.btnCorteDeCaja.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCorteDeCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCorteDeCaja.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCorteDeCaja.Location = New System.Drawing.Point(558, 1)
        Me.btnCorteDeCaja.Name = "btnCorteDeCaja"
        Me.btnCorteDeCaja.Size = New System.Drawing.Size(77, 72)
        Me.btnCorteDeCaja.TabIndex = 34
        Me.btnCorteDeCaja.Text = "Corte de caja"
        Me.btnCorteDeCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCorteDeCaja.UseVisualStyleBackColor = False
        '
        'btnF10
        '
        Me.btnF10.BackColor = System.Drawing.Color.DarkGray
        Me.btnF10.Location = New System.Drawing.Point(365, 37)
        Me.btnF10.Name = "btnF10"
        Me.btnF10.Size = New System.Drawing.Size(91, 36)
        Me.btnF10.TabIndex = 33
        Me.btnF10.UseVisualStyleBackColor = False
        '
        'pnlMoneda
        '
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Controls.Add(Me.Label9)
        Me.pnlMoneda.Location = New System.Drawing.Point(644, 8)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(86, 52)
        Me.pnlMoneda.TabIndex = 31
        '
        'chbMonedaNacional
        '
        Me.chbMonedaNacional.AutoSize = True
        Me.chbMonedaNacional.Checked = True
        Me.chbMonedaNacional.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbMonedaNacional.Location = New System.Drawing.Point(61, 6)
        Me.chbMonedaNacional.Name = "chbMonedaNacional"
        Me.chbMonedaNacional.Size = New System.Drawing.Size(15, 14)
        Me.chbMonedaNacional.TabIndex = 1
        Me.chbMonedaNacional.UseVisualStyleBackColor = True
        '
        'tbMonedaNacional
        '
        Me.tbMonedaNacional.Enabled = False
        Me.tbMonedaNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMonedaNacional.Location = New System.Drawing.Point(3, 27)
        Me.tbMonedaNacional.Name = "tbMonedaNacional"
        Me.tbMonedaNacional.ReadOnly = True
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, 21)
        Me.tbMonedaNacional.TabIndex = 2
        Me.tbMonedaNacional.TabStop = False
        Me.tbMonedaNacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(3, 27)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(78, 21)
        Me.cmbMoneda.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 28)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Moneda Nacional"
        '
        'btnF9
        '
        Me.btnF9.BackColor = System.Drawing.Color.Plum
        Me.btnF9.Location = New System.Drawing.Point(274, 37)
        Me.btnF9.Name = "btnF9"
        Me.btnF9.Size = New System.Drawing.Size(91, 36)
        Me.btnF9.TabIndex = 32
        Me.btnF9.UseVisualStyleBackColor = False
        '
        'tbIdPOSE
        '
        Me.tbIdPOSE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIdPOSE.Location = New System.Drawing.Point(827, 34)
        Me.tbIdPOSE.Name = "tbIdPOSE"
        Me.tbIdPOSE.ReadOnly = True
        Me.tbIdPOSE.Size = New System.Drawing.Size(109, 26)
        Me.tbIdPOSE.TabIndex = 29
        Me.tbIdPOSE.TabStop = False
        '
        'tbPOS
        '
        Me.tbPOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPOS.Location = New System.Drawing.Point(1054, 45)
        Me.tbPOS.Name = "tbPOS"
        Me.tbPOS.ReadOnly = True
        Me.tbPOS.Size = New System.Drawing.Size(20, 26)
        Me.tbPOS.TabIndex = 27
        Me.tbPOS.TabStop = False
        Me.tbPOS.Visible = False
        '
        'tbFechaOperacion
        '
        Me.tbFechaOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFechaOperacion.Location = New System.Drawing.Point(827, 2)
        Me.tbFechaOperacion.Name = "tbFechaOperacion"
        Me.tbFechaOperacion.ReadOnly = True
        Me.tbFechaOperacion.Size = New System.Drawing.Size(109, 26)
        Me.tbFechaOperacion.TabIndex = 26
        Me.tbFechaOperacion.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(733, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 20)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Operación"
        '
        'lblFechaOperacion
        '
        Me.lblFechaOperacion.AutoSize = True
        Me.lblFechaOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaOperacion.Location = New System.Drawing.Point(733, 5)
        Me.lblFechaOperacion.Name = "lblFechaOperacion"
        Me.lblFechaOperacion.Size = New System.Drawing.Size(59, 20)
        Me.lblFechaOperacion.TabIndex = 24
        Me.lblFechaOperacion.Text = "Fecha"
        '
        'chbProcesarManual
        '
        Me.chbProcesarManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbProcesarManual.Appearance = System.Windows.Forms.Appearance.Button
        Me.chbProcesarManual.BackColor = System.Drawing.SystemColors.Control
        Me.chbProcesarManual.Location = New System.Drawing.Point(957, 1)
        Me.chbProcesarManual.Name = "chbProcesarManual"
        Me.chbProcesarManual.Size = New System.Drawing.Size(77, 36)
        Me.chbProcesarManual.TabIndex = 10
        Me.chbProcesarManual.Text = "&Manual"
        Me.chbProcesarManual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbProcesarManual.UseVisualStyleBackColor = False
        '
        'btnMenos
        '
        Me.btnMenos.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnMenos.Enabled = False
        Me.btnMenos.Location = New System.Drawing.Point(460, 37)
        Me.btnMenos.Name = "btnMenos"
        Me.btnMenos.Size = New System.Drawing.Size(95, 36)
        Me.btnMenos.TabIndex = 9
        Me.btnMenos.Text = "[-] Disminuye 1"
        Me.btnMenos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenos.UseVisualStyleBackColor = False
        '
        'btnMas
        '
        Me.btnMas.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnMas.Enabled = False
        Me.btnMas.Location = New System.Drawing.Point(460, 1)
        Me.btnMas.Name = "btnMas"
        Me.btnMas.Size = New System.Drawing.Size(95, 36)
        Me.btnMas.TabIndex = 8
        Me.btnMas.Text = "[+] Incrementa 1"
        Me.btnMas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMas.UseVisualStyleBackColor = False
        '
        'btnF8
        '
        Me.btnF8.BackColor = System.Drawing.Color.SandyBrown
        Me.btnF8.Location = New System.Drawing.Point(183, 37)
        Me.btnF8.Name = "btnF8"
        Me.btnF8.Size = New System.Drawing.Size(91, 36)
        Me.btnF8.TabIndex = 7
        Me.btnF8.Text = "[F8] Convertidor"
        Me.btnF8.UseVisualStyleBackColor = False
        '
        'btnF7
        '
        Me.btnF7.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnF7.Location = New System.Drawing.Point(92, 37)
        Me.btnF7.Name = "btnF7"
        Me.btnF7.Size = New System.Drawing.Size(91, 36)
        Me.btnF7.TabIndex = 6
        Me.btnF7.Text = "[F7] Reimp. Ult. Compra"
        Me.btnF7.UseVisualStyleBackColor = False
        '
        'btnF6
        '
        Me.btnF6.BackColor = System.Drawing.Color.PaleGreen
        Me.btnF6.Location = New System.Drawing.Point(1, 37)
        Me.btnF6.Name = "btnF6"
        Me.btnF6.Size = New System.Drawing.Size(91, 36)
        Me.btnF6.TabIndex = 5
        Me.btnF6.Text = "[F6] Proveedores"
        Me.btnF6.UseVisualStyleBackColor = False
        '
        'pbBELTAVEL
        '
        Me.pbBELTAVEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbBELTAVEL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbBELTAVEL.Image = CType(resources.GetObject("pbBELTAVEL.Image"), System.Drawing.Image)
        Me.pbBELTAVEL.Location = New System.Drawing.Point(1036, 2)
        Me.pbBELTAVEL.Name = "pbBELTAVEL"
        Me.pbBELTAVEL.Size = New System.Drawing.Size(39, 38)
        Me.pbBELTAVEL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbBELTAVEL.TabIndex = 23
        Me.pbBELTAVEL.TabStop = False
        '
        'btnF5
        '
        Me.btnF5.BackColor = System.Drawing.Color.DarkGray
        Me.btnF5.Location = New System.Drawing.Point(365, 1)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(91, 36)
        Me.btnF5.TabIndex = 4
        Me.btnF5.UseVisualStyleBackColor = False
        '
        'btnF4
        '
        Me.btnF4.BackColor = System.Drawing.Color.Plum
        Me.btnF4.Location = New System.Drawing.Point(274, 1)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(91, 36)
        Me.btnF4.TabIndex = 3
        Me.btnF4.UseVisualStyleBackColor = False
        '
        'btnF3
        '
        Me.btnF3.BackColor = System.Drawing.Color.SandyBrown
        Me.btnF3.Location = New System.Drawing.Point(183, 1)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(91, 36)
        Me.btnF3.TabIndex = 2
        Me.btnF3.Text = "[F3] Abrir Cajon"
        Me.btnF3.UseVisualStyleBackColor = False
        '
        'btnF2
        '
        Me.btnF2.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnF2.Location = New System.Drawing.Point(92, 1)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(91, 36)
        Me.btnF2.TabIndex = 1
        Me.btnF2.Text = "[F2] Buscar Producto"
        Me.btnF2.UseVisualStyleBackColor = False
        '
        'btnF1
        '
        Me.btnF1.BackColor = System.Drawing.Color.PaleGreen
        Me.btnF1.Location = New System.Drawing.Point(1, 1)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(91, 36)
        Me.btnF1.TabIndex = 0
        Me.btnF1.Text = "[F1] Último Producto"
        Me.btnF1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(863, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "IdPOSE"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackgroundImage = CType(resources.GetObject("btnCancelar.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCancelar.Location = New System.Drawing.Point(1001, 448)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(71, 66)
        Me.btnCancelar.TabIndex = 107
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrar.BackgroundImage = CType(resources.GetObject("btnRegistrar.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRegistrar.Location = New System.Drawing.Point(1001, 381)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(71, 66)
        Me.btnRegistrar.TabIndex = 106
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'pnlTotales
        '
        Me.pnlTotales.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTotales.Controls.Add(Me.lblME)
        Me.pnlTotales.Controls.Add(Me.lblMN)
        Me.pnlTotales.Controls.Add(Me.tbTotalMN)
        Me.pnlTotales.Controls.Add(Me.tbImpuestosMN)
        Me.pnlTotales.Controls.Add(Me.tbSubTotalMN)
        Me.pnlTotales.Controls.Add(Me.tbDescuentoMN)
        Me.pnlTotales.Controls.Add(Me.lblTotal)
        Me.pnlTotales.Controls.Add(Me.tbTotal)
        Me.pnlTotales.Controls.Add(Me.lblImpuestos)
        Me.pnlTotales.Controls.Add(Me.tbImpuestos)
        Me.pnlTotales.Controls.Add(Me.lblSubTotal)
        Me.pnlTotales.Controls.Add(Me.tbSubTotal)
        Me.pnlTotales.Controls.Add(Me.lblDescuento)
        Me.pnlTotales.Controls.Add(Me.tbDescuento)
        Me.pnlTotales.Location = New System.Drawing.Point(605, 381)
        Me.pnlTotales.Name = "pnlTotales"
        Me.pnlTotales.Size = New System.Drawing.Size(392, 132)
        Me.pnlTotales.TabIndex = 105
        '
        'lblME
        '
        Me.lblME.AutoSize = True
        Me.lblME.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblME.Location = New System.Drawing.Point(149, 1)
        Me.lblME.Name = "lblME"
        Me.lblME.Size = New System.Drawing.Size(40, 17)
        Me.lblME.TabIndex = 69
        Me.lblME.Text = "M.E."
        '
        'lblMN
        '
        Me.lblMN.AutoSize = True
        Me.lblMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMN.Location = New System.Drawing.Point(296, 1)
        Me.lblMN.Name = "lblMN"
        Me.lblMN.Size = New System.Drawing.Size(41, 17)
        Me.lblMN.TabIndex = 68
        Me.lblMN.Text = "M.N."
        '
        'tbTotalMN
        '
        Me.tbTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalMN.Location = New System.Drawing.Point(243, 98)
        Me.tbTotalMN.MaxLength = 7
        Me.tbTotalMN.Name = "tbTotalMN"
        Me.tbTotalMN.Size = New System.Drawing.Size(144, 29)
        Me.tbTotalMN.TabIndex = 67
        Me.tbTotalMN.TabStop = False
        Me.tbTotalMN.Text = "0.00"
        Me.tbTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbImpuestosMN
        '
        Me.tbImpuestosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImpuestosMN.Location = New System.Drawing.Point(243, 69)
        Me.tbImpuestosMN.MaxLength = 7
        Me.tbImpuestosMN.Name = "tbImpuestosMN"
        Me.tbImpuestosMN.Size = New System.Drawing.Size(144, 23)
        Me.tbImpuestosMN.TabIndex = 66
        Me.tbImpuestosMN.TabStop = False
        Me.tbImpuestosMN.Text = "0.00"
        Me.tbImpuestosMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbSubTotalMN
        '
        Me.tbSubTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotalMN.Location = New System.Drawing.Point(243, 45)
        Me.tbSubTotalMN.MaxLength = 7
        Me.tbSubTotalMN.Name = "tbSubTotalMN"
        Me.tbSubTotalMN.Size = New System.Drawing.Size(144, 23)
        Me.tbSubTotalMN.TabIndex = 65
        Me.tbSubTotalMN.TabStop = False
        Me.tbSubTotalMN.Text = "0.00"
        Me.tbSubTotalMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDescuentoMN
        '
        Me.tbDescuentoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuentoMN.Location = New System.Drawing.Point(243, 21)
        Me.tbDescuentoMN.MaxLength = 7
        Me.tbDescuentoMN.Name = "tbDescuentoMN"
        Me.tbDescuentoMN.Size = New System.Drawing.Size(144, 23)
        Me.tbDescuentoMN.TabIndex = 64
        Me.tbDescuentoMN.TabStop = False
        Me.tbDescuentoMN.Text = "0.00"
        Me.tbDescuentoMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDescuentoMN.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(5, 100)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(56, 24)
        Me.lblTotal.TabIndex = 63
        Me.lblTotal.Text = "Total"
        '
        'tbTotal
        '
        Me.tbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotal.Location = New System.Drawing.Point(93, 98)
        Me.tbTotal.MaxLength = 7
        Me.tbTotal.Name = "tbTotal"
        Me.tbTotal.Size = New System.Drawing.Size(144, 29)
        Me.tbTotal.TabIndex = 62
        Me.tbTotal.TabStop = False
        Me.tbTotal.Text = "0.00"
        Me.tbTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImpuestos
        '
        Me.lblImpuestos.AutoSize = True
        Me.lblImpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpuestos.Location = New System.Drawing.Point(5, 72)
        Me.lblImpuestos.Name = "lblImpuestos"
        Me.lblImpuestos.Size = New System.Drawing.Size(81, 17)
        Me.lblImpuestos.TabIndex = 61
        Me.lblImpuestos.Text = "Impuestos"
        '
        'tbImpuestos
        '
        Me.tbImpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbImpuestos.Location = New System.Drawing.Point(93, 69)
        Me.tbImpuestos.MaxLength = 7
        Me.tbImpuestos.Name = "tbImpuestos"
        Me.tbImpuestos.Size = New System.Drawing.Size(144, 23)
        Me.tbImpuestos.TabIndex = 60
        Me.tbImpuestos.TabStop = False
        Me.tbImpuestos.Text = "0.00"
        Me.tbImpuestos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.Location = New System.Drawing.Point(5, 48)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(78, 17)
        Me.lblSubTotal.TabIndex = 59
        Me.lblSubTotal.Text = "Sub Total"
        '
        'tbSubTotal
        '
        Me.tbSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotal.Location = New System.Drawing.Point(93, 45)
        Me.tbSubTotal.MaxLength = 7
        Me.tbSubTotal.Name = "tbSubTotal"
        Me.tbSubTotal.Size = New System.Drawing.Size(144, 23)
        Me.tbSubTotal.TabIndex = 58
        Me.tbSubTotal.TabStop = False
        Me.tbSubTotal.Text = "0.00"
        Me.tbSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDescuento
        '
        Me.lblDescuento.AutoSize = True
        Me.lblDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescuento.Location = New System.Drawing.Point(4, 24)
        Me.lblDescuento.Name = "lblDescuento"
        Me.lblDescuento.Size = New System.Drawing.Size(85, 17)
        Me.lblDescuento.TabIndex = 57
        Me.lblDescuento.Text = "Descuento"
        Me.lblDescuento.Visible = False
        '
        'tbDescuento
        '
        Me.tbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescuento.Location = New System.Drawing.Point(93, 21)
        Me.tbDescuento.MaxLength = 7
        Me.tbDescuento.Name = "tbDescuento"
        Me.tbDescuento.Size = New System.Drawing.Size(144, 23)
        Me.tbDescuento.TabIndex = 56
        Me.tbDescuento.TabStop = False
        Me.tbDescuento.Text = "0.00"
        Me.tbDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDescuento.Visible = False
        '
        'tbCaja
        '
        Me.tbCaja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbCaja.BackColor = System.Drawing.Color.Yellow
        Me.tbCaja.Enabled = False
        Me.tbCaja.Location = New System.Drawing.Point(32, 385)
        Me.tbCaja.Name = "tbCaja"
        Me.tbCaja.Size = New System.Drawing.Size(17, 20)
        Me.tbCaja.TabIndex = 101
        Me.tbCaja.Text = "0"
        Me.tbCaja.Visible = False
        '
        'tbAlmacen
        '
        Me.tbAlmacen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacen.BackColor = System.Drawing.Color.Yellow
        Me.tbAlmacen.Enabled = False
        Me.tbAlmacen.Location = New System.Drawing.Point(9, 385)
        Me.tbAlmacen.Name = "tbAlmacen"
        Me.tbAlmacen.Size = New System.Drawing.Size(17, 20)
        Me.tbAlmacen.TabIndex = 100
        Me.tbAlmacen.Text = "0"
        Me.tbAlmacen.Visible = False
        '
        'pnlCaptura
        '
        Me.pnlCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCaptura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCaptura.Controls.Add(Me.lblCaptura)
        Me.pnlCaptura.Controls.Add(Me.tbIdServicioD)
        Me.pnlCaptura.Controls.Add(Me.tbIdServicioE)
        Me.pnlCaptura.Controls.Add(Me.lblRegistros)
        Me.pnlCaptura.Controls.Add(Me.tbRegistros)
        Me.pnlCaptura.Controls.Add(Me.lblArticulos)
        Me.pnlCaptura.Controls.Add(Me.tbProcesoDeCaptura)
        Me.pnlCaptura.Controls.Add(Me.tbArticulos)
        Me.pnlCaptura.Controls.Add(Me.tbCaptura)
        Me.pnlCaptura.Location = New System.Drawing.Point(1, 324)
        Me.pnlCaptura.Name = "pnlCaptura"
        Me.pnlCaptura.Size = New System.Drawing.Size(1076, 55)
        Me.pnlCaptura.TabIndex = 99
        '
        'lblCaptura
        '
        Me.lblCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCaptura.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptura.Location = New System.Drawing.Point(6, 4)
        Me.lblCaptura.Name = "lblCaptura"
        Me.lblCaptura.Size = New System.Drawing.Size(1064, 17)
        Me.lblCaptura.TabIndex = 62
        '
        'tbIdServicioD
        '
        Me.tbIdServicioD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdServicioD.Enabled = False
        Me.tbIdServicioD.Location = New System.Drawing.Point(50, 27)
        Me.tbIdServicioD.Name = "tbIdServicioD"
        Me.tbIdServicioD.Size = New System.Drawing.Size(17, 20)
        Me.tbIdServicioD.TabIndex = 61
        Me.tbIdServicioD.Text = "0"
        Me.tbIdServicioD.Visible = False
        '
        'tbIdServicioE
        '
        Me.tbIdServicioE.BackColor = System.Drawing.Color.Yellow
        Me.tbIdServicioE.Enabled = False
        Me.tbIdServicioE.Location = New System.Drawing.Point(30, 27)
        Me.tbIdServicioE.Name = "tbIdServicioE"
        Me.tbIdServicioE.Size = New System.Drawing.Size(17, 20)
        Me.tbIdServicioE.TabIndex = 60
        Me.tbIdServicioE.Text = "0"
        Me.tbIdServicioE.Visible = False
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistros.Location = New System.Drawing.Point(954, 30)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(59, 15)
        Me.lblRegistros.TabIndex = 57
        Me.lblRegistros.Text = "Registros"
        '
        'tbRegistros
        '
        Me.tbRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRegistros.Location = New System.Drawing.Point(1016, 27)
        Me.tbRegistros.MaxLength = 7
        Me.tbRegistros.Name = "tbRegistros"
        Me.tbRegistros.ReadOnly = True
        Me.tbRegistros.Size = New System.Drawing.Size(55, 21)
        Me.tbRegistros.TabIndex = 56
        Me.tbRegistros.TabStop = False
        '
        'lblArticulos
        '
        Me.lblArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArticulos.AutoSize = True
        Me.lblArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticulos.Location = New System.Drawing.Point(845, 30)
        Me.lblArticulos.Name = "lblArticulos"
        Me.lblArticulos.Size = New System.Drawing.Size(53, 15)
        Me.lblArticulos.TabIndex = 55
        Me.lblArticulos.Text = "Articulos"
        '
        'tbProcesoDeCaptura
        '
        Me.tbProcesoDeCaptura.BackColor = System.Drawing.Color.Yellow
        Me.tbProcesoDeCaptura.Enabled = False
        Me.tbProcesoDeCaptura.Location = New System.Drawing.Point(10, 27)
        Me.tbProcesoDeCaptura.Name = "tbProcesoDeCaptura"
        Me.tbProcesoDeCaptura.Size = New System.Drawing.Size(17, 20)
        Me.tbProcesoDeCaptura.TabIndex = 53
        Me.tbProcesoDeCaptura.Text = "0"
        Me.tbProcesoDeCaptura.Visible = False
        '
        'tbArticulos
        '
        Me.tbArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbArticulos.Location = New System.Drawing.Point(905, 27)
        Me.tbArticulos.MaxLength = 7
        Me.tbArticulos.Name = "tbArticulos"
        Me.tbArticulos.ReadOnly = True
        Me.tbArticulos.Size = New System.Drawing.Size(46, 21)
        Me.tbArticulos.TabIndex = 29
        Me.tbArticulos.TabStop = False
        '
        'tbCaptura
        '
        Me.tbCaptura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCaptura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCaptura.Location = New System.Drawing.Point(6, 24)
        Me.tbCaptura.Name = "tbCaptura"
        Me.tbCaptura.Size = New System.Drawing.Size(836, 26)
        Me.tbCaptura.TabIndex = 27
        '
        'dgvCaja
        '
        Me.dgvCaja.AllowUserToAddRows = False
        Me.dgvCaja.AllowUserToDeleteRows = False
        Me.dgvCaja.AllowUserToOrderColumns = True
        Me.dgvCaja.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCaja.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCaja.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCaja.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCaja.Location = New System.Drawing.Point(1, 84)
        Me.dgvCaja.Name = "dgvCaja"
        Me.dgvCaja.Size = New System.Drawing.Size(1076, 234)
        Me.dgvCaja.TabIndex = 98
        '
        'ucCajaEgresos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.pnlTotales)
        Me.Controls.Add(Me.tbCaja)
        Me.Controls.Add(Me.tbAlmacen)
        Me.Controls.Add(Me.pnlCaptura)
        Me.Controls.Add(Me.dgvCaja)
        Me.Controls.Add(Me.pnlFunciones)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ucCajaEgresos"
        Me.Size = New System.Drawing.Size(1079, 542)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlFunciones.ResumeLayout(False)
        Me.pnlFunciones.PerformLayout()
        Me.pnlMoneda.ResumeLayout(False)
        Me.pnlMoneda.PerformLayout()
        CType(Me.pbBELTAVEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotales.ResumeLayout(False)
        Me.pnlTotales.PerformLayout()
        Me.pnlCaptura.ResumeLayout(False)
        Me.pnlCaptura.PerformLayout()
        CType(Me.dgvCaja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnTipoDeCambio As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbTiposDeCambio As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents pnlFunciones As System.Windows.Forms.Panel
    Friend WithEvents btnCorteDeCaja As System.Windows.Forms.Button
    Friend WithEvents btnF10 As System.Windows.Forms.Button
    Friend WithEvents pnlMoneda As System.Windows.Forms.Panel
    Friend WithEvents chbMonedaNacional As System.Windows.Forms.CheckBox
    Friend WithEvents tbMonedaNacional As System.Windows.Forms.TextBox
    Friend WithEvents cmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnF9 As System.Windows.Forms.Button
    Friend WithEvents tbIdPOSE As System.Windows.Forms.TextBox
    Friend WithEvents tbPOS As System.Windows.Forms.TextBox
    Friend WithEvents tbFechaOperacion As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFechaOperacion As System.Windows.Forms.Label
    Friend WithEvents chbProcesarManual As System.Windows.Forms.CheckBox
    Friend WithEvents btnMenos As System.Windows.Forms.Button
    Friend WithEvents btnMas As System.Windows.Forms.Button
    Friend WithEvents btnF8 As System.Windows.Forms.Button
    Friend WithEvents btnF7 As System.Windows.Forms.Button
    Friend WithEvents btnF6 As System.Windows.Forms.Button
    Friend WithEvents pbBELTAVEL As System.Windows.Forms.PictureBox
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents btnF4 As System.Windows.Forms.Button
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents btnF2 As System.Windows.Forms.Button
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnRegistrar As System.Windows.Forms.Button
    Friend WithEvents pnlTotales As System.Windows.Forms.Panel
    Friend WithEvents lblME As System.Windows.Forms.Label
    Friend WithEvents lblMN As System.Windows.Forms.Label
    Friend WithEvents tbTotalMN As System.Windows.Forms.TextBox
    Friend WithEvents tbImpuestosMN As System.Windows.Forms.TextBox
    Friend WithEvents tbSubTotalMN As System.Windows.Forms.TextBox
    Friend WithEvents tbDescuentoMN As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents tbTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblImpuestos As System.Windows.Forms.Label
    Friend WithEvents tbImpuestos As System.Windows.Forms.TextBox
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    Friend WithEvents tbSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblDescuento As System.Windows.Forms.Label
    Friend WithEvents tbDescuento As System.Windows.Forms.TextBox
    Friend WithEvents tbCaja As System.Windows.Forms.TextBox
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents pnlCaptura As System.Windows.Forms.Panel
    Friend WithEvents tbIdServicioD As System.Windows.Forms.TextBox
    Friend WithEvents tbIdServicioE As System.Windows.Forms.TextBox
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents tbRegistros As System.Windows.Forms.TextBox
    Friend WithEvents lblArticulos As System.Windows.Forms.Label
    Friend WithEvents tbProcesoDeCaptura As System.Windows.Forms.TextBox
    Friend WithEvents tbArticulos As System.Windows.Forms.TextBox
    Friend WithEvents tbCaptura As System.Windows.Forms.TextBox
    Friend WithEvents dgvCaja As System.Windows.Forms.DataGridView
    Friend WithEvents ttCajaEgresos As System.Windows.Forms.ToolTip
    Friend WithEvents lblCaptura As System.Windows.Forms.Label

End Class
