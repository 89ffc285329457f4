<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOferta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucOferta))
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chbSoloEfectivo = New System.Windows.Forms.CheckBox()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.tbIdOferta = New System.Windows.Forms.TextBox()
        Me.gbVigencia = New System.Windows.Forms.GroupBox()
        Me.dtpFechaTermina = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaInicia = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gbTipoDeOferta = New System.Windows.Forms.GroupBox()
        Me.pbCantidad = New System.Windows.Forms.PictureBox()
        Me.pbPorcentaje = New System.Windows.Forms.PictureBox()
        Me.rbtnCantidad = New System.Windows.Forms.RadioButton()
        Me.gbOXCantidad = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pbDescendente = New System.Windows.Forms.PictureBox()
        Me.pbMenorPrecio = New System.Windows.Forms.PictureBox()
        Me.chbMenorPrecioC2 = New System.Windows.Forms.CheckBox()
        Me.chbMenorPrecioC1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbCantMaxJuegos2 = New System.Windows.Forms.TextBox()
        Me.tbPiezasPromocion2 = New System.Windows.Forms.TextBox()
        Me.tbPiezasBase2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pbCantMaxJuegos = New System.Windows.Forms.PictureBox()
        Me.tbCantMaxJuegos1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tbPiezasPromocion1 = New System.Windows.Forms.TextBox()
        Me.tbPiezasBase1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.rbtnPorcentaje = New System.Windows.Forms.RadioButton()
        Me.gbOxPorcentaje = New System.Windows.Forms.GroupBox()
        Me.pbCantMaxPiezas = New System.Windows.Forms.PictureBox()
        Me.tbCantMaxPiezas = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbPorcDescuento = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbDepartamentoDescripcion = New System.Windows.Forms.TextBox()
        Me.tbFamiliaDescripcion = New System.Windows.Forms.TextBox()
        Me.tbMarcaDescripcion = New System.Windows.Forms.TextBox()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.dgvOfertas = New System.Windows.Forms.DataGridView()
        Me.lblArticulosAfectados = New System.Windows.Forms.Label()
        Me.btnSeleccionarTodo = New System.Windows.Forms.Button()
        Me.btnInvertirSeleccion = New System.Windows.Forms.Button()
        Me.dgvSeleccionado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCodigoAlterno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvKitArmado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvProcesado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.gbVigencia.SuspendLayout()
        Me.gbTipoDeOferta.SuspendLayout()
        CType(Me.pbCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPorcentaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOXCantidad.SuspendLayout()
        CType(Me.pbDescendente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMenorPrecio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCantMaxJuegos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOxPorcentaje.SuspendLayout()
        CType(Me.pbCantMaxPiezas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvOfertas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(4, 54)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Familia"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(381, 326)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(159, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Solo compras en efectivo"
        '
        'chbSoloEfectivo
        '
        Me.chbSoloEfectivo.AutoSize = True
        Me.chbSoloEfectivo.Location = New System.Drawing.Point(561, 326)
        Me.chbSoloEfectivo.Margin = New System.Windows.Forms.Padding(4)
        Me.chbSoloEfectivo.Name = "chbSoloEfectivo"
        Me.chbSoloEfectivo.Size = New System.Drawing.Size(18, 17)
        Me.chbSoloEfectivo.TabIndex = 13
        Me.chbSoloEfectivo.UseVisualStyleBackColor = True
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(724, 640)
        Me.tbSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.tbSalir.MaxLength = 7
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(24, 22)
        Me.tbSalir.TabIndex = 14
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(763, 617)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(70, 60)
        Me.btnAceptar.TabIndex = 15
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Enabled = False
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(111, 4)
        Me.tbAlmacenNombre.Margin = New System.Windows.Forms.Padding(4)
        Me.tbAlmacenNombre.MaxLength = 50
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(721, 22)
        Me.tbAlmacenNombre.TabIndex = 1
        '
        'tbIdOferta
        '
        Me.tbIdOferta.BackColor = System.Drawing.SystemColors.Control
        Me.tbIdOferta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbIdOferta.Enabled = False
        Me.tbIdOferta.Location = New System.Drawing.Point(5, 100)
        Me.tbIdOferta.Margin = New System.Windows.Forms.Padding(4)
        Me.tbIdOferta.MaxLength = 7
        Me.tbIdOferta.Name = "tbIdOferta"
        Me.tbIdOferta.ReadOnly = True
        Me.tbIdOferta.Size = New System.Drawing.Size(52, 22)
        Me.tbIdOferta.TabIndex = 8
        Me.tbIdOferta.TabStop = False
        '
        'gbVigencia
        '
        Me.gbVigencia.Controls.Add(Me.dtpFechaTermina)
        Me.gbVigencia.Controls.Add(Me.Label20)
        Me.gbVigencia.Controls.Add(Me.dtpFechaInicia)
        Me.gbVigencia.Controls.Add(Me.Label13)
        Me.gbVigencia.Location = New System.Drawing.Point(5, 299)
        Me.gbVigencia.Margin = New System.Windows.Forms.Padding(4)
        Me.gbVigencia.Name = "gbVigencia"
        Me.gbVigencia.Padding = New System.Windows.Forms.Padding(4)
        Me.gbVigencia.Size = New System.Drawing.Size(368, 63)
        Me.gbVigencia.TabIndex = 11
        Me.gbVigencia.TabStop = False
        Me.gbVigencia.Text = "Vigencia de la promoción"
        '
        'dtpFechaTermina
        '
        Me.dtpFechaTermina.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaTermina.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaTermina.Location = New System.Drawing.Point(235, 25)
        Me.dtpFechaTermina.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaTermina.Name = "dtpFechaTermina"
        Me.dtpFechaTermina.Size = New System.Drawing.Size(116, 22)
        Me.dtpFechaTermina.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(175, 28)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 16)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Termina"
        '
        'dtpFechaInicia
        '
        Me.dtpFechaInicia.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaInicia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicia.Location = New System.Drawing.Point(56, 24)
        Me.dtpFechaInicia.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFechaInicia.Name = "dtpFechaInicia"
        Me.dtpFechaInicia.Size = New System.Drawing.Size(116, 22)
        Me.dtpFechaInicia.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(15, 27)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Inicia"
        '
        'gbTipoDeOferta
        '
        Me.gbTipoDeOferta.Controls.Add(Me.pbCantidad)
        Me.gbTipoDeOferta.Controls.Add(Me.pbPorcentaje)
        Me.gbTipoDeOferta.Controls.Add(Me.rbtnCantidad)
        Me.gbTipoDeOferta.Controls.Add(Me.gbOXCantidad)
        Me.gbTipoDeOferta.Controls.Add(Me.rbtnPorcentaje)
        Me.gbTipoDeOferta.Controls.Add(Me.gbOxPorcentaje)
        Me.gbTipoDeOferta.Location = New System.Drawing.Point(5, 126)
        Me.gbTipoDeOferta.Margin = New System.Windows.Forms.Padding(4)
        Me.gbTipoDeOferta.Name = "gbTipoDeOferta"
        Me.gbTipoDeOferta.Padding = New System.Windows.Forms.Padding(4)
        Me.gbTipoDeOferta.Size = New System.Drawing.Size(828, 170)
        Me.gbTipoDeOferta.TabIndex = 10
        Me.gbTipoDeOferta.TabStop = False
        Me.gbTipoDeOferta.Text = "Tipo de oferta"
        '
        'pbCantidad
        '
        Me.pbCantidad.BackgroundImage = CType(resources.GetObject("pbCantidad.BackgroundImage"), System.Drawing.Image)
        Me.pbCantidad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbCantidad.Location = New System.Drawing.Point(109, 98)
        Me.pbCantidad.Margin = New System.Windows.Forms.Padding(4)
        Me.pbCantidad.Name = "pbCantidad"
        Me.pbCantidad.Size = New System.Drawing.Size(27, 25)
        Me.pbCantidad.TabIndex = 43
        Me.pbCantidad.TabStop = False
        '
        'pbPorcentaje
        '
        Me.pbPorcentaje.BackgroundImage = CType(resources.GetObject("pbPorcentaje.BackgroundImage"), System.Drawing.Image)
        Me.pbPorcentaje.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbPorcentaje.Location = New System.Drawing.Point(111, 33)
        Me.pbPorcentaje.Margin = New System.Windows.Forms.Padding(4)
        Me.pbPorcentaje.Name = "pbPorcentaje"
        Me.pbPorcentaje.Size = New System.Drawing.Size(27, 25)
        Me.pbPorcentaje.TabIndex = 42
        Me.pbPorcentaje.TabStop = False
        '
        'rbtnCantidad
        '
        Me.rbtnCantidad.AutoSize = True
        Me.rbtnCantidad.Location = New System.Drawing.Point(12, 101)
        Me.rbtnCantidad.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnCantidad.Name = "rbtnCantidad"
        Me.rbtnCantidad.Size = New System.Drawing.Size(82, 20)
        Me.rbtnCantidad.TabIndex = 2
        Me.rbtnCantidad.Text = "Cantidad"
        Me.rbtnCantidad.UseVisualStyleBackColor = True
        '
        'gbOXCantidad
        '
        Me.gbOXCantidad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbOXCantidad.Controls.Add(Me.Label8)
        Me.gbOXCantidad.Controls.Add(Me.Label5)
        Me.gbOXCantidad.Controls.Add(Me.Label7)
        Me.gbOXCantidad.Controls.Add(Me.Label6)
        Me.gbOXCantidad.Controls.Add(Me.pbDescendente)
        Me.gbOXCantidad.Controls.Add(Me.pbMenorPrecio)
        Me.gbOXCantidad.Controls.Add(Me.chbMenorPrecioC2)
        Me.gbOXCantidad.Controls.Add(Me.chbMenorPrecioC1)
        Me.gbOXCantidad.Controls.Add(Me.Label3)
        Me.gbOXCantidad.Controls.Add(Me.tbCantMaxJuegos2)
        Me.gbOXCantidad.Controls.Add(Me.tbPiezasPromocion2)
        Me.gbOXCantidad.Controls.Add(Me.tbPiezasBase2)
        Me.gbOXCantidad.Controls.Add(Me.Label2)
        Me.gbOXCantidad.Controls.Add(Me.pbCantMaxJuegos)
        Me.gbOXCantidad.Controls.Add(Me.tbCantMaxJuegos1)
        Me.gbOXCantidad.Controls.Add(Me.Label21)
        Me.gbOXCantidad.Controls.Add(Me.tbPiezasPromocion1)
        Me.gbOXCantidad.Controls.Add(Me.tbPiezasBase1)
        Me.gbOXCantidad.Controls.Add(Me.Label18)
        Me.gbOXCantidad.ForeColor = System.Drawing.Color.Red
        Me.gbOXCantidad.Location = New System.Drawing.Point(143, 63)
        Me.gbOXCantidad.Margin = New System.Windows.Forms.Padding(4)
        Me.gbOXCantidad.Name = "gbOXCantidad"
        Me.gbOXCantidad.Padding = New System.Windows.Forms.Padding(4)
        Me.gbOXCantidad.Size = New System.Drawing.Size(677, 98)
        Me.gbOXCantidad.TabIndex = 3
        Me.gbOXCantidad.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(179, 12)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Piezas Promoción"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(63, 12)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Piezas Base"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 66)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "(2)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 38)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "(1)"
        '
        'pbDescendente
        '
        Me.pbDescendente.BackgroundImage = CType(resources.GetObject("pbDescendente.BackgroundImage"), System.Drawing.Image)
        Me.pbDescendente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbDescendente.Location = New System.Drawing.Point(5, 32)
        Me.pbDescendente.Margin = New System.Windows.Forms.Padding(4)
        Me.pbDescendente.Name = "pbDescendente"
        Me.pbDescendente.Size = New System.Drawing.Size(13, 54)
        Me.pbDescendente.TabIndex = 73
        Me.pbDescendente.TabStop = False
        '
        'pbMenorPrecio
        '
        Me.pbMenorPrecio.BackgroundImage = CType(resources.GetObject("pbMenorPrecio.BackgroundImage"), System.Drawing.Image)
        Me.pbMenorPrecio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbMenorPrecio.Location = New System.Drawing.Point(615, 32)
        Me.pbMenorPrecio.Margin = New System.Windows.Forms.Padding(4)
        Me.pbMenorPrecio.Name = "pbMenorPrecio"
        Me.pbMenorPrecio.Size = New System.Drawing.Size(27, 25)
        Me.pbMenorPrecio.TabIndex = 72
        Me.pbMenorPrecio.TabStop = False
        '
        'chbMenorPrecioC2
        '
        Me.chbMenorPrecioC2.AutoSize = True
        Me.chbMenorPrecioC2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chbMenorPrecioC2.Location = New System.Drawing.Point(541, 65)
        Me.chbMenorPrecioC2.Margin = New System.Windows.Forms.Padding(4)
        Me.chbMenorPrecioC2.Name = "chbMenorPrecioC2"
        Me.chbMenorPrecioC2.Size = New System.Drawing.Size(47, 20)
        Me.chbMenorPrecioC2.TabIndex = 15
        Me.chbMenorPrecioC2.Text = "No"
        Me.chbMenorPrecioC2.UseVisualStyleBackColor = True
        '
        'chbMenorPrecioC1
        '
        Me.chbMenorPrecioC1.AutoSize = True
        Me.chbMenorPrecioC1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chbMenorPrecioC1.Location = New System.Drawing.Point(541, 37)
        Me.chbMenorPrecioC1.Margin = New System.Windows.Forms.Padding(4)
        Me.chbMenorPrecioC1.Name = "chbMenorPrecioC1"
        Me.chbMenorPrecioC1.Size = New System.Drawing.Size(47, 20)
        Me.chbMenorPrecioC1.TabIndex = 9
        Me.chbMenorPrecioC1.Text = "No"
        Me.chbMenorPrecioC1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(468, 12)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Aplicar al de menor precio"
        '
        'tbCantMaxJuegos2
        '
        Me.tbCantMaxJuegos2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCantMaxJuegos2.Location = New System.Drawing.Point(324, 60)
        Me.tbCantMaxJuegos2.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCantMaxJuegos2.MaxLength = 5
        Me.tbCantMaxJuegos2.Name = "tbCantMaxJuegos2"
        Me.tbCantMaxJuegos2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbCantMaxJuegos2.Size = New System.Drawing.Size(100, 22)
        Me.tbCantMaxJuegos2.TabIndex = 14
        Me.tbCantMaxJuegos2.Text = "0"
        '
        'tbPiezasPromocion2
        '
        Me.tbPiezasPromocion2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPiezasPromocion2.Location = New System.Drawing.Point(183, 62)
        Me.tbPiezasPromocion2.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPiezasPromocion2.MaxLength = 5
        Me.tbPiezasPromocion2.Name = "tbPiezasPromocion2"
        Me.tbPiezasPromocion2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbPiezasPromocion2.Size = New System.Drawing.Size(100, 22)
        Me.tbPiezasPromocion2.TabIndex = 13
        Me.tbPiezasPromocion2.Text = "0.0"
        '
        'tbPiezasBase2
        '
        Me.tbPiezasBase2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPiezasBase2.Location = New System.Drawing.Point(55, 62)
        Me.tbPiezasBase2.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPiezasBase2.MaxLength = 5
        Me.tbPiezasBase2.Name = "tbPiezasBase2"
        Me.tbPiezasBase2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbPiezasBase2.Size = New System.Drawing.Size(100, 22)
        Me.tbPiezasBase2.TabIndex = 11
        Me.tbPiezasBase2.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(160, 65)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "X"
        '
        'pbCantMaxJuegos
        '
        Me.pbCantMaxJuegos.BackgroundImage = CType(resources.GetObject("pbCantMaxJuegos.BackgroundImage"), System.Drawing.Image)
        Me.pbCantMaxJuegos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbCantMaxJuegos.Location = New System.Drawing.Point(429, 32)
        Me.pbCantMaxJuegos.Margin = New System.Windows.Forms.Padding(4)
        Me.pbCantMaxJuegos.Name = "pbCantMaxJuegos"
        Me.pbCantMaxJuegos.Size = New System.Drawing.Size(27, 25)
        Me.pbCantMaxJuegos.TabIndex = 71
        Me.pbCantMaxJuegos.TabStop = False
        '
        'tbCantMaxJuegos1
        '
        Me.tbCantMaxJuegos1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCantMaxJuegos1.Location = New System.Drawing.Point(324, 32)
        Me.tbCantMaxJuegos1.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCantMaxJuegos1.MaxLength = 5
        Me.tbCantMaxJuegos1.Name = "tbCantMaxJuegos1"
        Me.tbCantMaxJuegos1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbCantMaxJuegos1.Size = New System.Drawing.Size(100, 22)
        Me.tbCantMaxJuegos1.TabIndex = 8
        Me.tbCantMaxJuegos1.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(316, 12)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 16)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Cant. máx. juegos"
        '
        'tbPiezasPromocion1
        '
        Me.tbPiezasPromocion1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPiezasPromocion1.Location = New System.Drawing.Point(183, 33)
        Me.tbPiezasPromocion1.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPiezasPromocion1.MaxLength = 5
        Me.tbPiezasPromocion1.Name = "tbPiezasPromocion1"
        Me.tbPiezasPromocion1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbPiezasPromocion1.Size = New System.Drawing.Size(100, 22)
        Me.tbPiezasPromocion1.TabIndex = 7
        Me.tbPiezasPromocion1.Text = "0.0"
        '
        'tbPiezasBase1
        '
        Me.tbPiezasBase1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPiezasBase1.Location = New System.Drawing.Point(55, 33)
        Me.tbPiezasBase1.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPiezasBase1.MaxLength = 5
        Me.tbPiezasBase1.Name = "tbPiezasBase1"
        Me.tbPiezasBase1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbPiezasBase1.Size = New System.Drawing.Size(100, 22)
        Me.tbPiezasBase1.TabIndex = 5
        Me.tbPiezasBase1.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(160, 37)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 16)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "X"
        '
        'rbtnPorcentaje
        '
        Me.rbtnPorcentaje.AutoSize = True
        Me.rbtnPorcentaje.Location = New System.Drawing.Point(12, 34)
        Me.rbtnPorcentaje.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtnPorcentaje.Name = "rbtnPorcentaje"
        Me.rbtnPorcentaje.Size = New System.Drawing.Size(93, 20)
        Me.rbtnPorcentaje.TabIndex = 0
        Me.rbtnPorcentaje.Text = "Porcentaje"
        Me.rbtnPorcentaje.UseVisualStyleBackColor = True
        '
        'gbOxPorcentaje
        '
        Me.gbOxPorcentaje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbOxPorcentaje.Controls.Add(Me.pbCantMaxPiezas)
        Me.gbOxPorcentaje.Controls.Add(Me.tbCantMaxPiezas)
        Me.gbOxPorcentaje.Controls.Add(Me.Label19)
        Me.gbOxPorcentaje.Controls.Add(Me.Label15)
        Me.gbOxPorcentaje.Controls.Add(Me.tbPorcDescuento)
        Me.gbOxPorcentaje.ForeColor = System.Drawing.Color.Red
        Me.gbOxPorcentaje.Location = New System.Drawing.Point(143, 18)
        Me.gbOxPorcentaje.Margin = New System.Windows.Forms.Padding(4)
        Me.gbOxPorcentaje.Name = "gbOxPorcentaje"
        Me.gbOxPorcentaje.Padding = New System.Windows.Forms.Padding(4)
        Me.gbOxPorcentaje.Size = New System.Drawing.Size(677, 43)
        Me.gbOxPorcentaje.TabIndex = 1
        Me.gbOxPorcentaje.TabStop = False
        '
        'pbCantMaxPiezas
        '
        Me.pbCantMaxPiezas.BackgroundImage = CType(resources.GetObject("pbCantMaxPiezas.BackgroundImage"), System.Drawing.Image)
        Me.pbCantMaxPiezas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbCantMaxPiezas.Location = New System.Drawing.Point(585, 15)
        Me.pbCantMaxPiezas.Margin = New System.Windows.Forms.Padding(4)
        Me.pbCantMaxPiezas.Name = "pbCantMaxPiezas"
        Me.pbCantMaxPiezas.Size = New System.Drawing.Size(27, 25)
        Me.pbCantMaxPiezas.TabIndex = 43
        Me.pbCantMaxPiezas.TabStop = False
        '
        'tbCantMaxPiezas
        '
        Me.tbCantMaxPiezas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCantMaxPiezas.Location = New System.Drawing.Point(480, 15)
        Me.tbCantMaxPiezas.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCantMaxPiezas.MaxLength = 5
        Me.tbCantMaxPiezas.Name = "tbCantMaxPiezas"
        Me.tbCantMaxPiezas.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbCantMaxPiezas.Size = New System.Drawing.Size(100, 22)
        Me.tbCantMaxPiezas.TabIndex = 3
        Me.tbCantMaxPiezas.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(292, 18)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(173, 16)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Cantidad máxima de piezas"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(121, 18)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 16)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "% de descuento"
        '
        'tbPorcDescuento
        '
        Me.tbPorcDescuento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPorcDescuento.Location = New System.Drawing.Point(9, 12)
        Me.tbPorcDescuento.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPorcDescuento.MaxLength = 5
        Me.tbPorcDescuento.Name = "tbPorcDescuento"
        Me.tbPorcDescuento.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbPorcDescuento.Size = New System.Drawing.Size(100, 22)
        Me.tbPorcDescuento.TabIndex = 0
        Me.tbPorcDescuento.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 31)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Departamento"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 7)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Almacen"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 77)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Marca"
        '
        'tbDepartamentoDescripcion
        '
        Me.tbDepartamentoDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDepartamentoDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDepartamentoDescripcion.Enabled = False
        Me.tbDepartamentoDescripcion.Location = New System.Drawing.Point(111, 28)
        Me.tbDepartamentoDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbDepartamentoDescripcion.MaxLength = 50
        Me.tbDepartamentoDescripcion.Name = "tbDepartamentoDescripcion"
        Me.tbDepartamentoDescripcion.ReadOnly = True
        Me.tbDepartamentoDescripcion.Size = New System.Drawing.Size(721, 22)
        Me.tbDepartamentoDescripcion.TabIndex = 3
        '
        'tbFamiliaDescripcion
        '
        Me.tbFamiliaDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbFamiliaDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbFamiliaDescripcion.Enabled = False
        Me.tbFamiliaDescripcion.Location = New System.Drawing.Point(111, 51)
        Me.tbFamiliaDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbFamiliaDescripcion.MaxLength = 50
        Me.tbFamiliaDescripcion.Name = "tbFamiliaDescripcion"
        Me.tbFamiliaDescripcion.ReadOnly = True
        Me.tbFamiliaDescripcion.Size = New System.Drawing.Size(721, 22)
        Me.tbFamiliaDescripcion.TabIndex = 5
        '
        'tbMarcaDescripcion
        '
        Me.tbMarcaDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbMarcaDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMarcaDescripcion.Enabled = False
        Me.tbMarcaDescripcion.Location = New System.Drawing.Point(111, 74)
        Me.tbMarcaDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbMarcaDescripcion.MaxLength = 50
        Me.tbMarcaDescripcion.Name = "tbMarcaDescripcion"
        Me.tbMarcaDescripcion.ReadOnly = True
        Me.tbMarcaDescripcion.Size = New System.Drawing.Size(721, 22)
        Me.tbMarcaDescripcion.TabIndex = 7
        '
        'tbDescripcion
        '
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Location = New System.Drawing.Point(111, 100)
        Me.tbDescripcion.MaxLength = 250
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(721, 22)
        Me.tbDescripcion.TabIndex = 9
        '
        'dgvOfertas
        '
        Me.dgvOfertas.AllowUserToAddRows = False
        Me.dgvOfertas.AllowUserToDeleteRows = False
        Me.dgvOfertas.AllowUserToOrderColumns = True
        Me.dgvOfertas.AllowUserToResizeRows = False
        Me.dgvOfertas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOfertas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOfertas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvSeleccionado, Me.dgvProducto, Me.dgvDescripcion, Me.dgvCodigoAlterno, Me.dgvKitArmado, Me.dgvProcesado})
        Me.dgvOfertas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvOfertas.Location = New System.Drawing.Point(4, 387)
        Me.dgvOfertas.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvOfertas.Name = "dgvOfertas"
        Me.dgvOfertas.RowHeadersWidth = 51
        Me.dgvOfertas.Size = New System.Drawing.Size(829, 222)
        Me.dgvOfertas.TabIndex = 19
        '
        'lblArticulosAfectados
        '
        Me.lblArticulosAfectados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArticulosAfectados.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblArticulosAfectados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArticulosAfectados.Location = New System.Drawing.Point(5, 367)
        Me.lblArticulosAfectados.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArticulosAfectados.Name = "lblArticulosAfectados"
        Me.lblArticulosAfectados.Size = New System.Drawing.Size(827, 16)
        Me.lblArticulosAfectados.TabIndex = 20
        Me.lblArticulosAfectados.Text = "Articulos/Productos afectados"
        Me.lblArticulosAfectados.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnSeleccionarTodo
        '
        Me.btnSeleccionarTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSeleccionarTodo.BackColor = System.Drawing.Color.Orange
        Me.btnSeleccionarTodo.Location = New System.Drawing.Point(5, 612)
        Me.btnSeleccionarTodo.Name = "btnSeleccionarTodo"
        Me.btnSeleccionarTodo.Size = New System.Drawing.Size(146, 38)
        Me.btnSeleccionarTodo.TabIndex = 21
        Me.btnSeleccionarTodo.Text = "Seleccionar todo"
        Me.btnSeleccionarTodo.UseVisualStyleBackColor = False
        '
        'btnInvertirSeleccion
        '
        Me.btnInvertirSeleccion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInvertirSeleccion.BackColor = System.Drawing.Color.Orange
        Me.btnInvertirSeleccion.Location = New System.Drawing.Point(157, 612)
        Me.btnInvertirSeleccion.Name = "btnInvertirSeleccion"
        Me.btnInvertirSeleccion.Size = New System.Drawing.Size(146, 38)
        Me.btnInvertirSeleccion.TabIndex = 22
        Me.btnInvertirSeleccion.Text = "Invertir selección"
        Me.btnInvertirSeleccion.UseVisualStyleBackColor = False
        '
        'dgvSeleccionado
        '
        Me.dgvSeleccionado.HeaderText = "Seleccionado"
        Me.dgvSeleccionado.MinimumWidth = 6
        Me.dgvSeleccionado.Name = "dgvSeleccionado"
        Me.dgvSeleccionado.Width = 125
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.MinimumWidth = 6
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        Me.dgvProducto.Width = 125
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 125
        '
        'dgvCodigoAlterno
        '
        Me.dgvCodigoAlterno.HeaderText = "CodigoAlterno"
        Me.dgvCodigoAlterno.MinimumWidth = 6
        Me.dgvCodigoAlterno.Name = "dgvCodigoAlterno"
        Me.dgvCodigoAlterno.ReadOnly = True
        Me.dgvCodigoAlterno.Width = 125
        '
        'dgvKitArmado
        '
        Me.dgvKitArmado.HeaderText = "KitArmado"
        Me.dgvKitArmado.MinimumWidth = 6
        Me.dgvKitArmado.Name = "dgvKitArmado"
        Me.dgvKitArmado.ReadOnly = True
        Me.dgvKitArmado.Width = 125
        '
        'dgvProcesado
        '
        Me.dgvProcesado.HeaderText = "Procesado"
        Me.dgvProcesado.MinimumWidth = 6
        Me.dgvProcesado.Name = "dgvProcesado"
        Me.dgvProcesado.ReadOnly = True
        Me.dgvProcesado.Width = 125
        '
        'ucOferta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnInvertirSeleccion)
        Me.Controls.Add(Me.btnSeleccionarTodo)
        Me.Controls.Add(Me.lblArticulosAfectados)
        Me.Controls.Add(Me.dgvOfertas)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.tbMarcaDescripcion)
        Me.Controls.Add(Me.tbFamiliaDescripcion)
        Me.Controls.Add(Me.tbDepartamentoDescripcion)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chbSoloEfectivo)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.tbIdOferta)
        Me.Controls.Add(Me.gbVigencia)
        Me.Controls.Add(Me.gbTipoDeOferta)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucOferta"
        Me.Size = New System.Drawing.Size(837, 681)
        Me.gbVigencia.ResumeLayout(False)
        Me.gbVigencia.PerformLayout()
        Me.gbTipoDeOferta.ResumeLayout(False)
        Me.gbTipoDeOferta.PerformLayout()
        CType(Me.pbCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPorcentaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOXCantidad.ResumeLayout(False)
        Me.gbOXCantidad.PerformLayout()
        CType(Me.pbDescendente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMenorPrecio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCantMaxJuegos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOxPorcentaje.ResumeLayout(False)
        Me.gbOxPorcentaje.PerformLayout()
        CType(Me.pbCantMaxPiezas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvOfertas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label22 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents chbSoloEfectivo As CheckBox
    Friend WithEvents tbSalir As TextBox
    Friend WithEvents btnAceptar As Button
    Friend WithEvents tbAlmacenNombre As TextBox
    Friend WithEvents tbIdOferta As TextBox
    Friend WithEvents gbVigencia As GroupBox
    Friend WithEvents dtpFechaTermina As DateTimePicker
    Friend WithEvents Label20 As Label
    Friend WithEvents dtpFechaInicia As DateTimePicker
    Friend WithEvents Label13 As Label
    Friend WithEvents gbTipoDeOferta As GroupBox
    Friend WithEvents pbCantidad As PictureBox
    Friend WithEvents pbPorcentaje As PictureBox
    Friend WithEvents rbtnCantidad As RadioButton
    Friend WithEvents gbOXCantidad As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents pbDescendente As PictureBox
    Friend WithEvents pbMenorPrecio As PictureBox
    Friend WithEvents chbMenorPrecioC2 As CheckBox
    Friend WithEvents chbMenorPrecioC1 As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents tbCantMaxJuegos2 As TextBox
    Friend WithEvents tbPiezasPromocion2 As TextBox
    Friend WithEvents tbPiezasBase2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents pbCantMaxJuegos As PictureBox
    Friend WithEvents tbCantMaxJuegos1 As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents tbPiezasPromocion1 As TextBox
    Friend WithEvents tbPiezasBase1 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents rbtnPorcentaje As RadioButton
    Friend WithEvents gbOxPorcentaje As GroupBox
    Friend WithEvents pbCantMaxPiezas As PictureBox
    Friend WithEvents tbCantMaxPiezas As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents tbPorcDescuento As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents tbDepartamentoDescripcion As TextBox
    Friend WithEvents tbFamiliaDescripcion As TextBox
    Friend WithEvents tbMarcaDescripcion As TextBox
    Friend WithEvents tbDescripcion As TextBox
    Friend WithEvents dgvOfertas As DataGridView
    Friend WithEvents lblArticulosAfectados As Label
    Friend WithEvents btnSeleccionarTodo As Button
    Friend WithEvents btnInvertirSeleccion As Button
    Friend WithEvents dgvSeleccionado As DataGridViewCheckBoxColumn
    Friend WithEvents dgvProducto As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvCodigoAlterno As DataGridViewTextBoxColumn
    Friend WithEvents dgvKitArmado As DataGridViewCheckBoxColumn
    Friend WithEvents dgvProcesado As DataGridViewCheckBoxColumn
End Class
