<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGruposOEmpresas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucGruposOEmpresas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.tbGrupoOEmpresa = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.dgvGruposOEmpresas = New System.Windows.Forms.DataGridView()
        Me.dgvIdEmpresa = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProveedorNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNoExterior = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNoInterior = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPaisNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEstadoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMunicipio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMunicipioNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvColonia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvColoniaNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLocalidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCodigoPostal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTelefono1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTelefono2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPaginaWeb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEMail1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEMail2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLimiteDeCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvListaDePrecios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvActivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaDeActualizacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvClientes = New System.Windows.Forms.DataGridView()
        Me.dgvCliente = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvRFCCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNombreCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLimiteCreditoCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvListaDePreciosCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvConsultar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvGruposOEmpresas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbPaginas)
        Me.Panel1.Controls.Add(Me.btnInicio)
        Me.Panel1.Controls.Add(Me.tbPagina)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnFinal)
        Me.Panel1.Controls.Add(Me.btnAtras)
        Me.Panel1.Controls.Add(Me.btnAdelante)
        Me.Panel1.Location = New System.Drawing.Point(616, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(263, 40)
        Me.Panel1.TabIndex = 58
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(148, 5)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 29)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(3, 3)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(31, 33)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(66, 5)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 29)
        Me.tbPagina.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(115, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(226, 3)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(31, 33)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(34, 3)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(31, 33)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(196, 3)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(31, 33)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(147, 399)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(69, 55)
        Me.btnConsultar.TabIndex = 56
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'tbGrupoOEmpresa
        '
        Me.tbGrupoOEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGrupoOEmpresa.Location = New System.Drawing.Point(128, 18)
        Me.tbGrupoOEmpresa.Name = "tbGrupoOEmpresa"
        Me.tbGrupoOEmpresa.Size = New System.Drawing.Size(426, 21)
        Me.tbGrupoOEmpresa.TabIndex = 46
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(560, 2)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(54, 52)
        Me.btnBuscar.TabIndex = 52
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackgroundImage = CType(resources.GetObject("btnEliminar.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminar.Location = New System.Drawing.Point(217, 399)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(69, 55)
        Me.btnEliminar.TabIndex = 57
        Me.btnEliminar.Text = "Borrar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(78, 399)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(69, 55)
        Me.btnModificar.TabIndex = 55
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnAgregar
        '
        Me.btnAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAgregar.BackgroundImage = CType(resources.GetObject("btnAgregar.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAgregar.Location = New System.Drawing.Point(3, 399)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(74, 55)
        Me.btnAgregar.TabIndex = 54
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'dgvGruposOEmpresas
        '
        Me.dgvGruposOEmpresas.AllowUserToAddRows = False
        Me.dgvGruposOEmpresas.AllowUserToDeleteRows = False
        Me.dgvGruposOEmpresas.AllowUserToOrderColumns = True
        Me.dgvGruposOEmpresas.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvGruposOEmpresas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGruposOEmpresas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvGruposOEmpresas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGruposOEmpresas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdEmpresa, Me.dgvRFC, Me.dgvProveedorNombre, Me.dgvCalle, Me.dgvNoExterior, Me.dgvNoInterior, Me.dgvPais, Me.dgvPaisNombre, Me.dgvEstado, Me.dgvEstadoNombre, Me.dgvMunicipio, Me.dgvMunicipioNombre, Me.dgvColonia, Me.dgvColoniaNombre, Me.dgvLocalidad, Me.dgvCodigoPostal, Me.dgvReferencia, Me.dgvTelefono1, Me.dgvTelefono2, Me.dgvPaginaWeb, Me.dgvEMail1, Me.dgvEMail2, Me.dgvLimiteDeCredito, Me.dgvListaDePrecios, Me.dgvActivo, Me.dgvUsuario, Me.dgvFechaDeActualizacion})
        Me.dgvGruposOEmpresas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGruposOEmpresas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvGruposOEmpresas.Location = New System.Drawing.Point(0, 0)
        Me.dgvGruposOEmpresas.Name = "dgvGruposOEmpresas"
        Me.dgvGruposOEmpresas.Size = New System.Drawing.Size(878, 168)
        Me.dgvGruposOEmpresas.TabIndex = 53
        '
        'dgvIdEmpresa
        '
        Me.dgvIdEmpresa.HeaderText = "IdEmpresa"
        Me.dgvIdEmpresa.Name = "dgvIdEmpresa"
        Me.dgvIdEmpresa.ReadOnly = True
        Me.dgvIdEmpresa.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdEmpresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdEmpresa.Width = 82
        '
        'dgvRFC
        '
        Me.dgvRFC.HeaderText = "R.F.C."
        Me.dgvRFC.Name = "dgvRFC"
        Me.dgvRFC.ReadOnly = True
        Me.dgvRFC.Width = 62
        '
        'dgvProveedorNombre
        '
        Me.dgvProveedorNombre.HeaderText = "Nombre"
        Me.dgvProveedorNombre.Name = "dgvProveedorNombre"
        Me.dgvProveedorNombre.ReadOnly = True
        Me.dgvProveedorNombre.Width = 69
        '
        'dgvCalle
        '
        Me.dgvCalle.HeaderText = "Calle"
        Me.dgvCalle.Name = "dgvCalle"
        Me.dgvCalle.ReadOnly = True
        Me.dgvCalle.Width = 55
        '
        'dgvNoExterior
        '
        Me.dgvNoExterior.HeaderText = "No.Exterior"
        Me.dgvNoExterior.Name = "dgvNoExterior"
        Me.dgvNoExterior.ReadOnly = True
        Me.dgvNoExterior.Width = 84
        '
        'dgvNoInterior
        '
        Me.dgvNoInterior.HeaderText = "No.Interior"
        Me.dgvNoInterior.Name = "dgvNoInterior"
        Me.dgvNoInterior.ReadOnly = True
        Me.dgvNoInterior.Width = 81
        '
        'dgvPais
        '
        Me.dgvPais.HeaderText = "Pais"
        Me.dgvPais.Name = "dgvPais"
        Me.dgvPais.ReadOnly = True
        Me.dgvPais.Visible = False
        Me.dgvPais.Width = 52
        '
        'dgvPaisNombre
        '
        Me.dgvPaisNombre.HeaderText = "Pais (Nombre)"
        Me.dgvPaisNombre.Name = "dgvPaisNombre"
        Me.dgvPaisNombre.ReadOnly = True
        Me.dgvPaisNombre.Width = 98
        '
        'dgvEstado
        '
        Me.dgvEstado.HeaderText = "Estado"
        Me.dgvEstado.Name = "dgvEstado"
        Me.dgvEstado.ReadOnly = True
        Me.dgvEstado.Visible = False
        Me.dgvEstado.Width = 65
        '
        'dgvEstadoNombre
        '
        Me.dgvEstadoNombre.HeaderText = "Estado (Nombre)"
        Me.dgvEstadoNombre.Name = "dgvEstadoNombre"
        Me.dgvEstadoNombre.ReadOnly = True
        Me.dgvEstadoNombre.Width = 111
        '
        'dgvMunicipio
        '
        Me.dgvMunicipio.HeaderText = "Municipio"
        Me.dgvMunicipio.Name = "dgvMunicipio"
        Me.dgvMunicipio.ReadOnly = True
        Me.dgvMunicipio.Visible = False
        Me.dgvMunicipio.Width = 77
        '
        'dgvMunicipioNombre
        '
        Me.dgvMunicipioNombre.HeaderText = "Municipio (Nombre)"
        Me.dgvMunicipioNombre.Name = "dgvMunicipioNombre"
        Me.dgvMunicipioNombre.ReadOnly = True
        Me.dgvMunicipioNombre.Width = 123
        '
        'dgvColonia
        '
        Me.dgvColonia.HeaderText = "Colonia"
        Me.dgvColonia.Name = "dgvColonia"
        Me.dgvColonia.ReadOnly = True
        Me.dgvColonia.Visible = False
        Me.dgvColonia.Width = 67
        '
        'dgvColoniaNombre
        '
        Me.dgvColoniaNombre.HeaderText = "Colonia (Nombre)"
        Me.dgvColoniaNombre.Name = "dgvColoniaNombre"
        Me.dgvColoniaNombre.ReadOnly = True
        Me.dgvColoniaNombre.Width = 113
        '
        'dgvLocalidad
        '
        Me.dgvLocalidad.HeaderText = "Localidad"
        Me.dgvLocalidad.Name = "dgvLocalidad"
        Me.dgvLocalidad.ReadOnly = True
        Me.dgvLocalidad.Width = 78
        '
        'dgvCodigoPostal
        '
        Me.dgvCodigoPostal.HeaderText = "C.P."
        Me.dgvCodigoPostal.Name = "dgvCodigoPostal"
        Me.dgvCodigoPostal.ReadOnly = True
        Me.dgvCodigoPostal.Width = 52
        '
        'dgvReferencia
        '
        Me.dgvReferencia.HeaderText = "Referencia"
        Me.dgvReferencia.Name = "dgvReferencia"
        Me.dgvReferencia.ReadOnly = True
        Me.dgvReferencia.Width = 84
        '
        'dgvTelefono1
        '
        Me.dgvTelefono1.HeaderText = "Telefono1"
        Me.dgvTelefono1.Name = "dgvTelefono1"
        Me.dgvTelefono1.ReadOnly = True
        Me.dgvTelefono1.Width = 80
        '
        'dgvTelefono2
        '
        Me.dgvTelefono2.HeaderText = "Telefono2"
        Me.dgvTelefono2.Name = "dgvTelefono2"
        Me.dgvTelefono2.ReadOnly = True
        Me.dgvTelefono2.Width = 80
        '
        'dgvPaginaWeb
        '
        Me.dgvPaginaWeb.HeaderText = "Pagina web"
        Me.dgvPaginaWeb.Name = "dgvPaginaWeb"
        Me.dgvPaginaWeb.ReadOnly = True
        Me.dgvPaginaWeb.Width = 88
        '
        'dgvEMail1
        '
        Me.dgvEMail1.HeaderText = "EMail1"
        Me.dgvEMail1.Name = "dgvEMail1"
        Me.dgvEMail1.ReadOnly = True
        Me.dgvEMail1.Width = 64
        '
        'dgvEMail2
        '
        Me.dgvEMail2.HeaderText = "EMail2"
        Me.dgvEMail2.Name = "dgvEMail2"
        Me.dgvEMail2.ReadOnly = True
        Me.dgvEMail2.Width = 64
        '
        'dgvLimiteDeCredito
        '
        Me.dgvLimiteDeCredito.HeaderText = "Limite de Crédito"
        Me.dgvLimiteDeCredito.Name = "dgvLimiteDeCredito"
        Me.dgvLimiteDeCredito.ReadOnly = True
        Me.dgvLimiteDeCredito.Width = 110
        '
        'dgvListaDePrecios
        '
        Me.dgvListaDePrecios.HeaderText = "Lista Asignada"
        Me.dgvListaDePrecios.Name = "dgvListaDePrecios"
        Me.dgvListaDePrecios.ReadOnly = True
        Me.dgvListaDePrecios.Width = 101
        '
        'dgvActivo
        '
        Me.dgvActivo.HeaderText = "Activo"
        Me.dgvActivo.Name = "dgvActivo"
        Me.dgvActivo.ReadOnly = True
        Me.dgvActivo.Width = 43
        '
        'dgvUsuario
        '
        Me.dgvUsuario.HeaderText = "Usuario"
        Me.dgvUsuario.Name = "dgvUsuario"
        Me.dgvUsuario.ReadOnly = True
        Me.dgvUsuario.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUsuario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvUsuario.Width = 49
        '
        'dgvFechaDeActualizacion
        '
        Me.dgvFechaDeActualizacion.HeaderText = "Fecha de actualizacion"
        Me.dgvFechaDeActualizacion.Name = "dgvFechaDeActualizacion"
        Me.dgvFechaDeActualizacion.ReadOnly = True
        Me.dgvFechaDeActualizacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFechaDeActualizacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvFechaDeActualizacion.Width = 123
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 54)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvGruposOEmpresas)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvClientes)
        Me.SplitContainer1.Size = New System.Drawing.Size(878, 339)
        Me.SplitContainer1.SplitterDistance = 168
        Me.SplitContainer1.TabIndex = 60
        '
        'dgvClientes
        '
        Me.dgvClientes.AllowUserToAddRows = False
        Me.dgvClientes.AllowUserToDeleteRows = False
        Me.dgvClientes.AllowUserToOrderColumns = True
        Me.dgvClientes.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvClientes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvClientes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvClientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvCliente, Me.dgvRFCCliente, Me.dgvNombreCliente, Me.dgvLimiteCreditoCliente, Me.dgvListaDePreciosCliente, Me.dgvConsultar})
        Me.dgvClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvClientes.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvClientes.Location = New System.Drawing.Point(0, 0)
        Me.dgvClientes.Name = "dgvClientes"
        Me.dgvClientes.Size = New System.Drawing.Size(878, 167)
        Me.dgvClientes.TabIndex = 54
        '
        'dgvCliente
        '
        Me.dgvCliente.HeaderText = "Cliente"
        Me.dgvCliente.Name = "dgvCliente"
        Me.dgvCliente.ReadOnly = True
        Me.dgvCliente.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCliente.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvCliente.Width = 64
        '
        'dgvRFCCliente
        '
        Me.dgvRFCCliente.HeaderText = "R.F.C."
        Me.dgvRFCCliente.Name = "dgvRFCCliente"
        Me.dgvRFCCliente.ReadOnly = True
        Me.dgvRFCCliente.Width = 62
        '
        'dgvNombreCliente
        '
        Me.dgvNombreCliente.HeaderText = "Nombre"
        Me.dgvNombreCliente.Name = "dgvNombreCliente"
        Me.dgvNombreCliente.ReadOnly = True
        Me.dgvNombreCliente.Width = 69
        '
        'dgvLimiteCreditoCliente
        '
        Me.dgvLimiteCreditoCliente.HeaderText = "Limite de credito"
        Me.dgvLimiteCreditoCliente.Name = "dgvLimiteCreditoCliente"
        Me.dgvLimiteCreditoCliente.ReadOnly = True
        Me.dgvLimiteCreditoCliente.Width = 109
        '
        'dgvListaDePreciosCliente
        '
        Me.dgvListaDePreciosCliente.HeaderText = "Lista asignada"
        Me.dgvListaDePreciosCliente.Name = "dgvListaDePreciosCliente"
        Me.dgvListaDePreciosCliente.ReadOnly = True
        '
        'dgvConsultar
        '
        Me.dgvConsultar.HeaderText = "Consultar"
        Me.dgvConsultar.Name = "dgvConsultar"
        Me.dgvConsultar.ReadOnly = True
        Me.dgvConsultar.Width = 57
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 15)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Grupo o Empresa"
        '
        'ucGruposOEmpresas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.tbGrupoOEmpresa)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnAgregar)
        Me.Name = "ucGruposOEmpresas"
        Me.Size = New System.Drawing.Size(884, 458)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvGruposOEmpresas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents tbGrupoOEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents dgvGruposOEmpresas As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvClientes As System.Windows.Forms.DataGridView
    Friend WithEvents dgvIdEmpresa As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvRFC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvProveedorNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNoExterior As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNoInterior As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPais As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPaisNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEstado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEstadoNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMunicipio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMunicipioNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvColonia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvColoniaNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvLocalidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCodigoPostal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvReferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTelefono1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTelefono2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPaginaWeb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEMail1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEMail2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvLimiteDeCredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvListaDePrecios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvActivo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaDeActualizacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCliente As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvRFCCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNombreCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvLimiteCreditoCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvListaDePreciosCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvConsultar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
