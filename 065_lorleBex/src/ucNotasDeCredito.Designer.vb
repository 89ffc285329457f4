<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNotasDeCredito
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucNotasDeCredito))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.tbClienteNombre = New System.Windows.Forms.TextBox()
        Me.btnBuscarCliente = New System.Windows.Forms.Button()
        Me.lblArticulos = New System.Windows.Forms.Label()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtnAplicadas = New System.Windows.Forms.RadioButton()
        Me.rbtnVigentes = New System.Windows.Forms.RadioButton()
        Me.rbtnTodas = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chbUsarFechas = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvNotasDeCredito = New System.Windows.Forms.DataGridView()
        Me.dgvIdNDCE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvNDC = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaNDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHoraNDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNotaAplicada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdVentaE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpDevolucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpDevolucionMN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNotaCancelada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvFechaCancelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHoraCancelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMotivoCancelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.tbActualizar = New System.Windows.Forms.TextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rbtnSobrante = New System.Windows.Forms.RadioButton()
        Me.rbtnDevolucion = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvNotasDeCredito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbCliente
        '
        Me.tbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCliente.Location = New System.Drawing.Point(83, 4)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(52, 20)
        Me.tbCliente.TabIndex = 1
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClienteNombre.Location = New System.Drawing.Point(139, 4)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.Size = New System.Drawing.Size(342, 20)
        Me.tbClienteNombre.TabIndex = 2
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarCliente.Location = New System.Drawing.Point(2, 2)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Size = New System.Drawing.Size(80, 24)
        Me.btnBuscarCliente.TabIndex = 0
        Me.btnBuscarCliente.Text = "Cliente"
        Me.btnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarCliente.UseVisualStyleBackColor = False
        '
        'lblArticulos
        '
        Me.lblArticulos.AutoSize = True
        Me.lblArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticulos.Location = New System.Drawing.Point(4, 31)
        Me.lblArticulos.Name = "lblArticulos"
        Me.lblArticulos.Size = New System.Drawing.Size(63, 13)
        Me.lblArticulos.TabIndex = 3
        Me.lblArticulos.Text = "Descripción"
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDescripcion.Location = New System.Drawing.Point(83, 27)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(398, 20)
        Me.tbDescripcion.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbtnAplicadas)
        Me.Panel1.Controls.Add(Me.rbtnVigentes)
        Me.Panel1.Controls.Add(Me.rbtnTodas)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(578, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(87, 74)
        Me.Panel1.TabIndex = 8
        '
        'rbtnAplicadas
        '
        Me.rbtnAplicadas.AutoSize = True
        Me.rbtnAplicadas.Location = New System.Drawing.Point(3, 49)
        Me.rbtnAplicadas.Name = "rbtnAplicadas"
        Me.rbtnAplicadas.Size = New System.Drawing.Size(71, 17)
        Me.rbtnAplicadas.TabIndex = 2
        Me.rbtnAplicadas.TabStop = True
        Me.rbtnAplicadas.Text = "Aplicadas"
        Me.rbtnAplicadas.UseVisualStyleBackColor = True
        '
        'rbtnVigentes
        '
        Me.rbtnVigentes.AutoSize = True
        Me.rbtnVigentes.Location = New System.Drawing.Point(3, 26)
        Me.rbtnVigentes.Name = "rbtnVigentes"
        Me.rbtnVigentes.Size = New System.Drawing.Size(66, 17)
        Me.rbtnVigentes.TabIndex = 1
        Me.rbtnVigentes.TabStop = True
        Me.rbtnVigentes.Text = "Vigentes"
        Me.rbtnVigentes.UseVisualStyleBackColor = True
        '
        'rbtnTodas
        '
        Me.rbtnTodas.AutoSize = True
        Me.rbtnTodas.Location = New System.Drawing.Point(3, 4)
        Me.rbtnTodas.Name = "rbtnTodas"
        Me.rbtnTodas.Size = New System.Drawing.Size(55, 17)
        Me.rbtnTodas.TabIndex = 0
        Me.rbtnTodas.TabStop = True
        Me.rbtnTodas.Text = "Todas"
        Me.rbtnTodas.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.dtpFechaHasta)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.dtpFechaDesde)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.chbUsarFechas)
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(83, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(398, 28)
        Me.Panel2.TabIndex = 6
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaHasta.Location = New System.Drawing.Point(200, 3)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(105, 20)
        Me.dtpFechaHasta.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(184, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "a"
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.CustomFormat = "yyyy/MM/dd"
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaDesde.Location = New System.Drawing.Point(76, 3)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(102, 20)
        Me.dtpFechaDesde.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(52, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "De"
        '
        'chbUsarFechas
        '
        Me.chbUsarFechas.AutoSize = True
        Me.chbUsarFechas.Location = New System.Drawing.Point(3, 5)
        Me.chbUsarFechas.Name = "chbUsarFechas"
        Me.chbUsarFechas.Size = New System.Drawing.Size(40, 17)
        Me.chbUsarFechas.TabIndex = 0
        Me.chbUsarFechas.Text = "No"
        Me.chbUsarFechas.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Fecha"
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(668, 4)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(75, 74)
        Me.btnBuscar.TabIndex = 9
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbPaginas)
        Me.GroupBox1.Controls.Add(Me.tbPagina)
        Me.GroupBox1.Controls.Add(Me.btnFinal)
        Me.GroupBox1.Controls.Add(Me.btnAdelante)
        Me.GroupBox1.Controls.Add(Me.btnAtras)
        Me.GroupBox1.Controls.Add(Me.btnInicio)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(746, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 50)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(156, 12)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 29)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(73, 12)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 29)
        Me.tbPagina.TabIndex = 2
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(243, 9)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(33, 35)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(207, 9)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(33, 35)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(38, 9)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(33, 35)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(5, 9)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(33, 35)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(122, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvNotasDeCredito
        '
        Me.dgvNotasDeCredito.AllowUserToAddRows = False
        Me.dgvNotasDeCredito.AllowUserToDeleteRows = False
        Me.dgvNotasDeCredito.AllowUserToOrderColumns = True
        Me.dgvNotasDeCredito.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvNotasDeCredito.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNotasDeCredito.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNotasDeCredito.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvNotasDeCredito.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNotasDeCredito.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdNDCE, Me.dgvNDC, Me.dgvDescripcion, Me.dgvFechaNDC, Me.dgvHoraNDC, Me.dgvCliente, Me.dgvNombre, Me.dgvNotaAplicada, Me.dgvIdVentaE, Me.dgvMoneda, Me.dgvTipoCambio, Me.dgvImpDevolucion, Me.dgvImpDevolucionMN, Me.dgvNotaCancelada, Me.dgvFechaCancelacion, Me.dgvHoraCancelacion, Me.dgvMotivoCancelacion, Me.dgvUsuario})
        Me.dgvNotasDeCredito.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvNotasDeCredito.Location = New System.Drawing.Point(3, 80)
        Me.dgvNotasDeCredito.Name = "dgvNotasDeCredito"
        Me.dgvNotasDeCredito.Size = New System.Drawing.Size(1024, 368)
        Me.dgvNotasDeCredito.TabIndex = 11
        '
        'dgvIdNDCE
        '
        Me.dgvIdNDCE.HeaderText = "IdNDCE"
        Me.dgvIdNDCE.Name = "dgvIdNDCE"
        Me.dgvIdNDCE.ReadOnly = True
        Me.dgvIdNDCE.Width = 52
        '
        'dgvNDC
        '
        Me.dgvNDC.HeaderText = "N.de C."
        Me.dgvNDC.Name = "dgvNDC"
        Me.dgvNDC.ReadOnly = True
        Me.dgvNDC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNDC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvNDC.Width = 68
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvFechaNDC
        '
        Me.dgvFechaNDC.HeaderText = "Fecha"
        Me.dgvFechaNDC.Name = "dgvFechaNDC"
        Me.dgvFechaNDC.ReadOnly = True
        Me.dgvFechaNDC.Width = 62
        '
        'dgvHoraNDC
        '
        Me.dgvHoraNDC.HeaderText = "Hora"
        Me.dgvHoraNDC.Name = "dgvHoraNDC"
        Me.dgvHoraNDC.ReadOnly = True
        Me.dgvHoraNDC.Width = 55
        '
        'dgvCliente
        '
        Me.dgvCliente.HeaderText = "Cliente"
        Me.dgvCliente.Name = "dgvCliente"
        Me.dgvCliente.ReadOnly = True
        Me.dgvCliente.Width = 64
        '
        'dgvNombre
        '
        Me.dgvNombre.HeaderText = "Nombre"
        Me.dgvNombre.Name = "dgvNombre"
        Me.dgvNombre.ReadOnly = True
        Me.dgvNombre.Width = 69
        '
        'dgvNotaAplicada
        '
        Me.dgvNotaAplicada.HeaderText = "NotaAplicada"
        Me.dgvNotaAplicada.Name = "dgvNotaAplicada"
        Me.dgvNotaAplicada.ReadOnly = True
        Me.dgvNotaAplicada.Width = 96
        '
        'dgvIdVentaE
        '
        Me.dgvIdVentaE.HeaderText = "IdVentaE"
        Me.dgvIdVentaE.Name = "dgvIdVentaE"
        Me.dgvIdVentaE.ReadOnly = True
        Me.dgvIdVentaE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdVentaE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdVentaE.Width = 76
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 71
        '
        'dgvTipoCambio
        '
        Me.dgvTipoCambio.HeaderText = "TipoCambio"
        Me.dgvTipoCambio.Name = "dgvTipoCambio"
        Me.dgvTipoCambio.ReadOnly = True
        Me.dgvTipoCambio.Width = 88
        '
        'dgvImpDevolucion
        '
        Me.dgvImpDevolucion.HeaderText = "ImporteDevolucion"
        Me.dgvImpDevolucion.Name = "dgvImpDevolucion"
        Me.dgvImpDevolucion.ReadOnly = True
        Me.dgvImpDevolucion.Width = 121
        '
        'dgvImpDevolucionMN
        '
        Me.dgvImpDevolucionMN.HeaderText = "ImporteDevolucionMN"
        Me.dgvImpDevolucionMN.Name = "dgvImpDevolucionMN"
        Me.dgvImpDevolucionMN.ReadOnly = True
        Me.dgvImpDevolucionMN.Width = 138
        '
        'dgvNotaCancelada
        '
        Me.dgvNotaCancelada.HeaderText = "NotaCancelada"
        Me.dgvNotaCancelada.Name = "dgvNotaCancelada"
        Me.dgvNotaCancelada.ReadOnly = True
        Me.dgvNotaCancelada.Width = 87
        '
        'dgvFechaCancelacion
        '
        Me.dgvFechaCancelacion.HeaderText = "FechaCancelacion"
        Me.dgvFechaCancelacion.Name = "dgvFechaCancelacion"
        Me.dgvFechaCancelacion.ReadOnly = True
        Me.dgvFechaCancelacion.Width = 121
        '
        'dgvHoraCancelacion
        '
        Me.dgvHoraCancelacion.HeaderText = "HoraCancelacion"
        Me.dgvHoraCancelacion.Name = "dgvHoraCancelacion"
        Me.dgvHoraCancelacion.ReadOnly = True
        Me.dgvHoraCancelacion.Width = 114
        '
        'dgvMotivoCancelacion
        '
        Me.dgvMotivoCancelacion.HeaderText = "MotivoCancelacion"
        Me.dgvMotivoCancelacion.Name = "dgvMotivoCancelacion"
        Me.dgvMotivoCancelacion.ReadOnly = True
        Me.dgvMotivoCancelacion.Width = 123
        '
        'dgvUsuario
        '
        Me.dgvUsuario.HeaderText = "Usuario"
        Me.dgvUsuario.Name = "dgvUsuario"
        Me.dgvUsuario.ReadOnly = True
        Me.dgvUsuario.Width = 68
        '
        'btnBorrar
        '
        Me.btnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBorrar.BackgroundImage = CType(resources.GetObject("btnBorrar.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Location = New System.Drawing.Point(135, 454)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(69, 55)
        Me.btnBorrar.TabIndex = 14
        Me.btnBorrar.Text = "&Borrar"
        Me.btnBorrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(66, 454)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(69, 55)
        Me.btnConsultar.TabIndex = 13
        Me.btnConsultar.Text = "Consulta"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.BackgroundImage = CType(resources.GetObject("btnNuevo.BackgroundImage"), System.Drawing.Image)
        Me.btnNuevo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNuevo.Location = New System.Drawing.Point(4, 454)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 55)
        Me.btnNuevo.TabIndex = 12
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.BackgroundImage = CType(resources.GetObject("btnImprimir.BackgroundImage"), System.Drawing.Image)
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.Location = New System.Drawing.Point(207, 454)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(69, 55)
        Me.btnImprimir.TabIndex = 15
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'tbActualizar
        '
        Me.tbActualizar.BackColor = System.Drawing.Color.Yellow
        Me.tbActualizar.Enabled = False
        Me.tbActualizar.Location = New System.Drawing.Point(464, 454)
        Me.tbActualizar.Name = "tbActualizar"
        Me.tbActualizar.Size = New System.Drawing.Size(17, 20)
        Me.tbActualizar.TabIndex = 17
        Me.tbActualizar.Visible = False
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackgroundImage = CType(resources.GetObject("btnCancelar.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(279, 454)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(69, 55)
        Me.btnCancelar.TabIndex = 16
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.rbtnSobrante)
        Me.Panel3.Controls.Add(Me.rbtnDevolucion)
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(489, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(87, 74)
        Me.Panel3.TabIndex = 7
        '
        'rbtnSobrante
        '
        Me.rbtnSobrante.AutoSize = True
        Me.rbtnSobrante.Location = New System.Drawing.Point(3, 43)
        Me.rbtnSobrante.Name = "rbtnSobrante"
        Me.rbtnSobrante.Size = New System.Drawing.Size(68, 17)
        Me.rbtnSobrante.TabIndex = 1
        Me.rbtnSobrante.TabStop = True
        Me.rbtnSobrante.Text = "Sobrante"
        Me.rbtnSobrante.UseVisualStyleBackColor = True
        '
        'rbtnDevolucion
        '
        Me.rbtnDevolucion.AutoSize = True
        Me.rbtnDevolucion.Location = New System.Drawing.Point(3, 13)
        Me.rbtnDevolucion.Name = "rbtnDevolucion"
        Me.rbtnDevolucion.Size = New System.Drawing.Size(79, 17)
        Me.rbtnDevolucion.TabIndex = 0
        Me.rbtnDevolucion.TabStop = True
        Me.rbtnDevolucion.Text = "Devolución"
        Me.rbtnDevolucion.UseVisualStyleBackColor = True
        '
        'ucNotasDeCredito
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.tbActualizar)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.dgvNotasDeCredito)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.lblArticulos)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.tbClienteNombre)
        Me.Controls.Add(Me.btnBuscarCliente)
        Me.Name = "ucNotasDeCredito"
        Me.Size = New System.Drawing.Size(1030, 512)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvNotasDeCredito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbCliente As System.Windows.Forms.TextBox
    Friend WithEvents tbClienteNombre As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents lblArticulos As System.Windows.Forms.Label
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chbUsarFechas As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents rbtnAplicadas As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnVigentes As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnTodas As System.Windows.Forms.RadioButton
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvNotasDeCredito As System.Windows.Forms.DataGridView
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents tbActualizar As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents dgvIdNDCE As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvNDC As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaNDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvHoraNDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNotaAplicada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdVentaE As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImpDevolucion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImpDevolucionMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNotaCancelada As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvFechaCancelacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvHoraCancelacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMotivoCancelacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rbtnSobrante As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDevolucion As System.Windows.Forms.RadioButton

End Class
