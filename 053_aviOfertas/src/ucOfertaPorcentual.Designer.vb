<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOfertaPorcentual
    Inherits System.Windows.Forms.UserControl

    'UserControl1 reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucOfertaPorcentual))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.btnInvertirSeleccion = New System.Windows.Forms.Button()
    Me.btnSeleccionarTodo = New System.Windows.Forms.Button()
    Me.lblArticulosAfectados = New System.Windows.Forms.Label()
    Me.tbDescripcion = New System.Windows.Forms.TextBox()
    Me.tbMarcaDescripcion = New System.Windows.Forms.TextBox()
    Me.tbFamiliaDescripcion = New System.Windows.Forms.TextBox()
    Me.tbDepartamentoDescripcion = New System.Windows.Forms.TextBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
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
    Me.pbPorcentaje = New System.Windows.Forms.PictureBox()
    Me.rbtnPorcentaje = New System.Windows.Forms.RadioButton()
    Me.gbOxPorcentaje = New System.Windows.Forms.GroupBox()
    Me.pbCantMaxPiezas = New System.Windows.Forms.PictureBox()
    Me.tbCantMaxPiezas = New System.Windows.Forms.TextBox()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.tbPorcDescuento = New System.Windows.Forms.TextBox()
    Me.dgvOfertas = New System.Windows.Forms.DataGridView()
    Me.dgvSeleccionar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.dgvCodigoAlterno = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.dgvKitArmado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.dgvProcesado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
    Me.gbVigencia.SuspendLayout()
    Me.gbTipoDeOferta.SuspendLayout()
    CType(Me.pbPorcentaje, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gbOxPorcentaje.SuspendLayout()
    CType(Me.pbCantMaxPiezas, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dgvOfertas, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'btnInvertirSeleccion
    '
    Me.btnInvertirSeleccion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
    Me.btnInvertirSeleccion.BackColor = System.Drawing.Color.Orange
    Me.btnInvertirSeleccion.Location = New System.Drawing.Point(151, 390)
    Me.btnInvertirSeleccion.Margin = New System.Windows.Forms.Padding(2)
    Me.btnInvertirSeleccion.Name = "btnInvertirSeleccion"
    Me.btnInvertirSeleccion.Size = New System.Drawing.Size(110, 31)
    Me.btnInvertirSeleccion.TabIndex = 18
    Me.btnInvertirSeleccion.Text = "Invertir selección"
    Me.btnInvertirSeleccion.UseVisualStyleBackColor = False
    '
    'btnSeleccionarTodo
    '
    Me.btnSeleccionarTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
    Me.btnSeleccionarTodo.BackColor = System.Drawing.Color.Orange
    Me.btnSeleccionarTodo.Location = New System.Drawing.Point(8, 390)
    Me.btnSeleccionarTodo.Margin = New System.Windows.Forms.Padding(2)
    Me.btnSeleccionarTodo.Name = "btnSeleccionarTodo"
    Me.btnSeleccionarTodo.Size = New System.Drawing.Size(110, 31)
    Me.btnSeleccionarTodo.TabIndex = 17
    Me.btnSeleccionarTodo.Text = "Seleccionar todo"
    Me.btnSeleccionarTodo.UseVisualStyleBackColor = False
    '
    'lblArticulosAfectados
    '
    Me.lblArticulosAfectados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.lblArticulosAfectados.BackColor = System.Drawing.SystemColors.ActiveCaption
    Me.lblArticulosAfectados.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblArticulosAfectados.Location = New System.Drawing.Point(4, 209)
    Me.lblArticulosAfectados.Name = "lblArticulosAfectados"
    Me.lblArticulosAfectados.Size = New System.Drawing.Size(615, 16)
    Me.lblArticulosAfectados.TabIndex = 15
    Me.lblArticulosAfectados.Text = "Articulos/Productos afectados"
    Me.lblArticulosAfectados.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'tbDescripcion
    '
    Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbDescripcion.Location = New System.Drawing.Point(83, 81)
    Me.tbDescripcion.Margin = New System.Windows.Forms.Padding(2)
    Me.tbDescripcion.MaxLength = 250
    Me.tbDescripcion.Name = "tbDescripcion"
    Me.tbDescripcion.Size = New System.Drawing.Size(536, 20)
    Me.tbDescripcion.TabIndex = 9
    '
    'tbMarcaDescripcion
    '
    Me.tbMarcaDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.tbMarcaDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbMarcaDescripcion.Enabled = false
    Me.tbMarcaDescripcion.Location = New System.Drawing.Point(83, 60)
    Me.tbMarcaDescripcion.MaxLength = 50
    Me.tbMarcaDescripcion.Name = "tbMarcaDescripcion"
    Me.tbMarcaDescripcion.ReadOnly = true
    Me.tbMarcaDescripcion.Size = New System.Drawing.Size(536, 20)
    Me.tbMarcaDescripcion.TabIndex = 7
    '
    'tbFamiliaDescripcion
    '
    Me.tbFamiliaDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.tbFamiliaDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbFamiliaDescripcion.Enabled = false
    Me.tbFamiliaDescripcion.Location = New System.Drawing.Point(83, 41)
    Me.tbFamiliaDescripcion.MaxLength = 50
    Me.tbFamiliaDescripcion.Name = "tbFamiliaDescripcion"
    Me.tbFamiliaDescripcion.ReadOnly = true
    Me.tbFamiliaDescripcion.Size = New System.Drawing.Size(536, 20)
    Me.tbFamiliaDescripcion.TabIndex = 5
    '
    'tbDepartamentoDescripcion
    '
    Me.tbDepartamentoDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.tbDepartamentoDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbDepartamentoDescripcion.Enabled = false
    Me.tbDepartamentoDescripcion.Location = New System.Drawing.Point(83, 23)
    Me.tbDepartamentoDescripcion.MaxLength = 50
    Me.tbDepartamentoDescripcion.Name = "tbDepartamentoDescripcion"
    Me.tbDepartamentoDescripcion.ReadOnly = true
    Me.tbDepartamentoDescripcion.Size = New System.Drawing.Size(536, 20)
    Me.tbDepartamentoDescripcion.TabIndex = 3
    '
    'Label10
    '
    Me.Label10.AutoSize = true
    Me.Label10.Location = New System.Drawing.Point(3, 63)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(37, 13)
    Me.Label10.TabIndex = 6
    Me.Label10.Text = "Marca"
    '
    'Label9
    '
    Me.Label9.AutoSize = true
    Me.Label9.Location = New System.Drawing.Point(3, 6)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(48, 13)
    Me.Label9.TabIndex = 0
    Me.Label9.Text = "Almacen"
    '
    'Label1
    '
    Me.Label1.AutoSize = true
    Me.Label1.Location = New System.Drawing.Point(3, 25)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(74, 13)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "Departamento"
    '
    'Label22
    '
    Me.Label22.AutoSize = true
    Me.Label22.Location = New System.Drawing.Point(3, 44)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(39, 13)
    Me.Label22.TabIndex = 4
    Me.Label22.Text = "Familia"
    '
    'Label4
    '
    Me.Label4.AutoSize = true
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(286, 183)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(127, 13)
    Me.Label4.TabIndex = 13
    Me.Label4.Text = "Solo compras en efectivo"
    '
    'chbSoloEfectivo
    '
    Me.chbSoloEfectivo.AutoSize = true
    Me.chbSoloEfectivo.Enabled = false
    Me.chbSoloEfectivo.Location = New System.Drawing.Point(421, 183)
    Me.chbSoloEfectivo.Name = "chbSoloEfectivo"
    Me.chbSoloEfectivo.Size = New System.Drawing.Size(15, 14)
    Me.chbSoloEfectivo.TabIndex = 14
    Me.chbSoloEfectivo.TabStop = false
    Me.chbSoloEfectivo.UseVisualStyleBackColor = true
    '
    'tbSalir
    '
    Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
    Me.tbSalir.BackColor = System.Drawing.Color.Yellow
    Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbSalir.Enabled = false
    Me.tbSalir.Location = New System.Drawing.Point(303, 398)
    Me.tbSalir.MaxLength = 7
    Me.tbSalir.Name = "tbSalir"
    Me.tbSalir.ReadOnly = true
    Me.tbSalir.Size = New System.Drawing.Size(19, 20)
    Me.tbSalir.TabIndex = 19
    Me.tbSalir.Text = "S"
    Me.tbSalir.Visible = false
    '
    'btnAceptar
    '
    Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
    Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"),System.Drawing.Image)
    Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
    Me.btnAceptar.Location = New System.Drawing.Point(566, 390)
    Me.btnAceptar.Name = "btnAceptar"
    Me.btnAceptar.Size = New System.Drawing.Size(52, 49)
    Me.btnAceptar.TabIndex = 0
    Me.btnAceptar.Text = "&Aceptar"
    Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnAceptar.UseVisualStyleBackColor = true
    '
    'tbAlmacenNombre
    '
    Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbAlmacenNombre.Enabled = false
    Me.tbAlmacenNombre.Location = New System.Drawing.Point(83, 3)
    Me.tbAlmacenNombre.MaxLength = 50
    Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
    Me.tbAlmacenNombre.ReadOnly = true
    Me.tbAlmacenNombre.Size = New System.Drawing.Size(536, 20)
    Me.tbAlmacenNombre.TabIndex = 1
    '
    'tbIdOferta
    '
    Me.tbIdOferta.BackColor = System.Drawing.SystemColors.Control
    Me.tbIdOferta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbIdOferta.Enabled = false
    Me.tbIdOferta.Location = New System.Drawing.Point(4, 81)
    Me.tbIdOferta.MaxLength = 7
    Me.tbIdOferta.Name = "tbIdOferta"
    Me.tbIdOferta.ReadOnly = true
    Me.tbIdOferta.Size = New System.Drawing.Size(40, 20)
    Me.tbIdOferta.TabIndex = 8
    Me.tbIdOferta.TabStop = false
    '
    'gbVigencia
    '
    Me.gbVigencia.Controls.Add(Me.dtpFechaTermina)
    Me.gbVigencia.Controls.Add(Me.Label20)
    Me.gbVigencia.Controls.Add(Me.dtpFechaInicia)
    Me.gbVigencia.Controls.Add(Me.Label13)
    Me.gbVigencia.Location = New System.Drawing.Point(4, 161)
    Me.gbVigencia.Name = "gbVigencia"
    Me.gbVigencia.Size = New System.Drawing.Size(276, 44)
    Me.gbVigencia.TabIndex = 12
    Me.gbVigencia.TabStop = false
    Me.gbVigencia.Text = "Vigencia de la promoción"
    '
    'dtpFechaTermina
    '
    Me.dtpFechaTermina.CustomFormat = "yyyy/MM/dd"
    Me.dtpFechaTermina.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpFechaTermina.Location = New System.Drawing.Point(176, 20)
    Me.dtpFechaTermina.Name = "dtpFechaTermina"
    Me.dtpFechaTermina.Size = New System.Drawing.Size(88, 20)
    Me.dtpFechaTermina.TabIndex = 3
    '
    'Label20
    '
    Me.Label20.AutoSize = true
    Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label20.Location = New System.Drawing.Point(131, 23)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(45, 13)
    Me.Label20.TabIndex = 2
    Me.Label20.Text = "Termina"
    '
    'dtpFechaInicia
    '
    Me.dtpFechaInicia.CustomFormat = "yyyy/MM/dd"
    Me.dtpFechaInicia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtpFechaInicia.Location = New System.Drawing.Point(42, 20)
    Me.dtpFechaInicia.Name = "dtpFechaInicia"
    Me.dtpFechaInicia.Size = New System.Drawing.Size(88, 20)
    Me.dtpFechaInicia.TabIndex = 1
    '
    'Label13
    '
    Me.Label13.AutoSize = true
    Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.Location = New System.Drawing.Point(11, 22)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(32, 13)
    Me.Label13.TabIndex = 0
    Me.Label13.Text = "Inicia"
    '
    'gbTipoDeOferta
    '
    Me.gbTipoDeOferta.Controls.Add(Me.pbPorcentaje)
    Me.gbTipoDeOferta.Controls.Add(Me.rbtnPorcentaje)
    Me.gbTipoDeOferta.Controls.Add(Me.gbOxPorcentaje)
    Me.gbTipoDeOferta.Location = New System.Drawing.Point(4, 102)
    Me.gbTipoDeOferta.Name = "gbTipoDeOferta"
    Me.gbTipoDeOferta.Size = New System.Drawing.Size(621, 54)
    Me.gbTipoDeOferta.TabIndex = 11
    Me.gbTipoDeOferta.TabStop = false
    Me.gbTipoDeOferta.Text = "Tipo de oferta"
    '
    'pbPorcentaje
    '
    Me.pbPorcentaje.BackgroundImage = CType(resources.GetObject("pbPorcentaje.BackgroundImage"),System.Drawing.Image)
    Me.pbPorcentaje.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.pbPorcentaje.Location = New System.Drawing.Point(83, 22)
    Me.pbPorcentaje.Name = "pbPorcentaje"
    Me.pbPorcentaje.Size = New System.Drawing.Size(20, 20)
    Me.pbPorcentaje.TabIndex = 42
    Me.pbPorcentaje.TabStop = false
    '
    'rbtnPorcentaje
    '
    Me.rbtnPorcentaje.AutoSize = true
    Me.rbtnPorcentaje.Checked = true
    Me.rbtnPorcentaje.Location = New System.Drawing.Point(9, 23)
    Me.rbtnPorcentaje.Name = "rbtnPorcentaje"
    Me.rbtnPorcentaje.Size = New System.Drawing.Size(76, 17)
    Me.rbtnPorcentaje.TabIndex = 0
    Me.rbtnPorcentaje.TabStop = true
    Me.rbtnPorcentaje.Text = "Porcentaje"
    Me.rbtnPorcentaje.UseVisualStyleBackColor = true
    '
    'gbOxPorcentaje
    '
    Me.gbOxPorcentaje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.gbOxPorcentaje.Controls.Add(Me.pbCantMaxPiezas)
    Me.gbOxPorcentaje.Controls.Add(Me.tbCantMaxPiezas)
    Me.gbOxPorcentaje.Controls.Add(Me.Label19)
    Me.gbOxPorcentaje.Controls.Add(Me.Label15)
    Me.gbOxPorcentaje.Controls.Add(Me.tbPorcDescuento)
    Me.gbOxPorcentaje.ForeColor = System.Drawing.Color.Red
    Me.gbOxPorcentaje.Location = New System.Drawing.Point(107, 15)
    Me.gbOxPorcentaje.Name = "gbOxPorcentaje"
    Me.gbOxPorcentaje.Size = New System.Drawing.Size(508, 35)
    Me.gbOxPorcentaje.TabIndex = 1
    Me.gbOxPorcentaje.TabStop = false
    '
    'pbCantMaxPiezas
    '
    Me.pbCantMaxPiezas.BackgroundImage = CType(resources.GetObject("pbCantMaxPiezas.BackgroundImage"),System.Drawing.Image)
    Me.pbCantMaxPiezas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.pbCantMaxPiezas.Location = New System.Drawing.Point(439, 12)
    Me.pbCantMaxPiezas.Name = "pbCantMaxPiezas"
    Me.pbCantMaxPiezas.Size = New System.Drawing.Size(20, 20)
    Me.pbCantMaxPiezas.TabIndex = 43
    Me.pbCantMaxPiezas.TabStop = false
    '
    'tbCantMaxPiezas
    '
    Me.tbCantMaxPiezas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbCantMaxPiezas.Enabled = false
    Me.tbCantMaxPiezas.Location = New System.Drawing.Point(360, 12)
    Me.tbCantMaxPiezas.MaxLength = 5
    Me.tbCantMaxPiezas.Name = "tbCantMaxPiezas"
    Me.tbCantMaxPiezas.ReadOnly = true
    Me.tbCantMaxPiezas.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.tbCantMaxPiezas.Size = New System.Drawing.Size(76, 20)
    Me.tbCantMaxPiezas.TabIndex = 3
    Me.tbCantMaxPiezas.TabStop = false
    Me.tbCantMaxPiezas.Text = "0"
    '
    'Label19
    '
    Me.Label19.AutoSize = true
    Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label19.Location = New System.Drawing.Point(219, 15)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(135, 13)
    Me.Label19.TabIndex = 2
    Me.Label19.Text = "Cantidad máxima de piezas"
    '
    'Label15
    '
    Me.Label15.AutoSize = true
    Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label15.Location = New System.Drawing.Point(91, 15)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(83, 13)
    Me.Label15.TabIndex = 1
    Me.Label15.Text = "% de descuento"
    '
    'tbPorcDescuento
    '
    Me.tbPorcDescuento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbPorcDescuento.Location = New System.Drawing.Point(7, 10)
    Me.tbPorcDescuento.MaxLength = 5
    Me.tbPorcDescuento.Name = "tbPorcDescuento"
    Me.tbPorcDescuento.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.tbPorcDescuento.Size = New System.Drawing.Size(76, 20)
    Me.tbPorcDescuento.TabIndex = 0
    Me.tbPorcDescuento.Text = "0"
    '
    'dgvOfertas
    '
    Me.dgvOfertas.AllowUserToAddRows = false
    Me.dgvOfertas.AllowUserToDeleteRows = false
    Me.dgvOfertas.AllowUserToResizeRows = false
    DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
    Me.dgvOfertas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
    Me.dgvOfertas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.dgvOfertas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvOfertas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvSeleccionar, Me.dgvProducto, Me.dgvDescripcion, Me.dgvCodigoAlterno, Me.dgvKitArmado, Me.dgvProcesado})
    Me.dgvOfertas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
    Me.dgvOfertas.Location = New System.Drawing.Point(4, 228)
    Me.dgvOfertas.Margin = New System.Windows.Forms.Padding(2)
    Me.dgvOfertas.Name = "dgvOfertas"
    Me.dgvOfertas.RowHeadersWidth = 51
    Me.dgvOfertas.Size = New System.Drawing.Size(615, 157)
    Me.dgvOfertas.TabIndex = 16
    '
    'dgvSeleccionar
    '
    Me.dgvSeleccionar.HeaderText = "Seleccionar"
    Me.dgvSeleccionar.MinimumWidth = 6
    Me.dgvSeleccionar.Name = "dgvSeleccionar"
    Me.dgvSeleccionar.Width = 125
    '
    'dgvProducto
    '
    Me.dgvProducto.HeaderText = "Producto"
    Me.dgvProducto.MinimumWidth = 6
    Me.dgvProducto.Name = "dgvProducto"
    Me.dgvProducto.ReadOnly = true
    Me.dgvProducto.Width = 125
    '
    'dgvDescripcion
    '
    Me.dgvDescripcion.HeaderText = "Descripcion"
    Me.dgvDescripcion.MinimumWidth = 6
    Me.dgvDescripcion.Name = "dgvDescripcion"
    Me.dgvDescripcion.ReadOnly = true
    Me.dgvDescripcion.Width = 125
    '
    'dgvCodigoAlterno
    '
    Me.dgvCodigoAlterno.HeaderText = "CodigoAlterno"
    Me.dgvCodigoAlterno.MinimumWidth = 6
    Me.dgvCodigoAlterno.Name = "dgvCodigoAlterno"
    Me.dgvCodigoAlterno.ReadOnly = true
    Me.dgvCodigoAlterno.Width = 125
    '
    'dgvKitArmado
    '
    Me.dgvKitArmado.HeaderText = "KitArmado"
    Me.dgvKitArmado.MinimumWidth = 6
    Me.dgvKitArmado.Name = "dgvKitArmado"
    Me.dgvKitArmado.ReadOnly = true
    Me.dgvKitArmado.Width = 125
    '
    'dgvProcesado
    '
    Me.dgvProcesado.HeaderText = "Procesado"
    Me.dgvProcesado.MinimumWidth = 6
    Me.dgvProcesado.Name = "dgvProcesado"
    Me.dgvProcesado.ReadOnly = true
    Me.dgvProcesado.Width = 125
    '
    'pbVideoTutorial
    '
    Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"),System.Drawing.Image)
    Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
    Me.pbVideoTutorial.Location = New System.Drawing.Point(593, 162)
    Me.pbVideoTutorial.Name = "pbVideoTutorial"
    Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
    Me.pbVideoTutorial.TabIndex = 88
    Me.pbVideoTutorial.TabStop = false
    '
    'ucOfertaPorcentual
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.pbVideoTutorial)
    Me.Controls.Add(Me.dgvOfertas)
    Me.Controls.Add(Me.btnInvertirSeleccion)
    Me.Controls.Add(Me.btnSeleccionarTodo)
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
    Me.Controls.Add(Me.lblArticulosAfectados)
    Me.Margin = New System.Windows.Forms.Padding(2)
    Me.Name = "ucOfertaPorcentual"
    Me.Size = New System.Drawing.Size(622, 442)
    Me.gbVigencia.ResumeLayout(false)
    Me.gbVigencia.PerformLayout
    Me.gbTipoDeOferta.ResumeLayout(false)
    Me.gbTipoDeOferta.PerformLayout
    CType(Me.pbPorcentaje, System.ComponentModel.ISupportInitialize).EndInit
    Me.gbOxPorcentaje.ResumeLayout(false)
    Me.gbOxPorcentaje.PerformLayout
    CType(Me.pbCantMaxPiezas, System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.dgvOfertas, System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents btnInvertirSeleccion As System.Windows.Forms.Button
    Friend WithEvents btnSeleccionarTodo As System.Windows.Forms.Button
    Friend WithEvents lblArticulosAfectados As System.Windows.Forms.Label
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents tbMarcaDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents tbFamiliaDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents tbDepartamentoDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chbSoloEfectivo As System.Windows.Forms.CheckBox
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbIdOferta As System.Windows.Forms.TextBox
    Friend WithEvents gbVigencia As System.Windows.Forms.GroupBox
    Friend WithEvents dtpFechaTermina As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaInicia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gbTipoDeOferta As System.Windows.Forms.GroupBox
    Friend WithEvents pbPorcentaje As System.Windows.Forms.PictureBox
    Friend WithEvents rbtnPorcentaje As System.Windows.Forms.RadioButton
    Friend WithEvents gbOxPorcentaje As System.Windows.Forms.GroupBox
    Friend WithEvents pbCantMaxPiezas As System.Windows.Forms.PictureBox
    Friend WithEvents tbCantMaxPiezas As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tbPorcDescuento As System.Windows.Forms.TextBox
    Friend WithEvents dgvOfertas As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSeleccionar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCodigoAlterno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvKitArmado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvProcesado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox

End Class
