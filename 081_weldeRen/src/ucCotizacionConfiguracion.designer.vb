<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCotizacionConfiguracion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCotizacionConfiguracion))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.btnSeleccionarImpresoras = New System.Windows.Forms.Button()
        Me.btnAbrirCotizador = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblEstadoDelCotizador = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbCotizadorSeleccionado = New System.Windows.Forms.TextBox()
        Me.dgvCotizadores = New System.Windows.Forms.DataGridView()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCotizador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMostrarCodigo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsarConsecutivoGeneral = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvImpresoraTkt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeImpresoraTT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcionITT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMembreteTT = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvLeyendaTT = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvEspecificarAnchoITT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITT48 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITT58 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITT80 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITTMAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraTickets2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeImpresoraMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcionIMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMembreteMT = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvLeyendaMT = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvImprimirEtiquetasIMT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvEspecificarAnchoIMT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMT48 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMT58 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMT80 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMTMAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraDocumentos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeImpresoraD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIDMAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsarBascula = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvPuerto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvVendorId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvProductId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBaudRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDatos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvStopBits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvParidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHandShake = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFechaActualizacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCotizadores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(521, 307)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.Size = New System.Drawing.Size(17, 20)
        Me.tbSalir.TabIndex = 11
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'btnSeleccionarImpresoras
        '
        Me.btnSeleccionarImpresoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSeleccionarImpresoras.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnSeleccionarImpresoras.BackgroundImage = CType(resources.GetObject("btnSeleccionarImpresoras.BackgroundImage"), System.Drawing.Image)
        Me.btnSeleccionarImpresoras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSeleccionarImpresoras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarImpresoras.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarImpresoras.Location = New System.Drawing.Point(361, 277)
        Me.btnSeleccionarImpresoras.Name = "btnSeleccionarImpresoras"
        Me.btnSeleccionarImpresoras.Size = New System.Drawing.Size(111, 62)
        Me.btnSeleccionarImpresoras.TabIndex = 10
        Me.btnSeleccionarImpresoras.Text = "Configurar cotizador"
        Me.btnSeleccionarImpresoras.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionarImpresoras.UseVisualStyleBackColor = False
        '
        'btnAbrirCotizador
        '
        Me.btnAbrirCotizador.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAbrirCotizador.BackColor = System.Drawing.SystemColors.Control
        Me.btnAbrirCotizador.BackgroundImage = CType(resources.GetObject("btnAbrirCotizador.BackgroundImage"), System.Drawing.Image)
        Me.btnAbrirCotizador.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAbrirCotizador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbrirCotizador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAbrirCotizador.Location = New System.Drawing.Point(285, 277)
        Me.btnAbrirCotizador.Name = "btnAbrirCotizador"
        Me.btnAbrirCotizador.Size = New System.Drawing.Size(74, 62)
        Me.btnAbrirCotizador.TabIndex = 9
        Me.btnAbrirCotizador.Text = "Abrir cotizador"
        Me.btnAbrirCotizador.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAbrirCotizador.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblEstadoDelCotizador)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.tbCotizadorSeleccionado)
        Me.Panel1.Location = New System.Drawing.Point(3, 275)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(276, 68)
        Me.Panel1.TabIndex = 8
        '
        'lblEstadoDelCotizador
        '
        Me.lblEstadoDelCotizador.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEstadoDelCotizador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstadoDelCotizador.Location = New System.Drawing.Point(113, 31)
        Me.lblEstadoDelCotizador.Name = "lblEstadoDelCotizador"
        Me.lblEstadoDelCotizador.Size = New System.Drawing.Size(153, 29)
        Me.lblEstadoDelCotizador.TabIndex = 2
        Me.lblEstadoDelCotizador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Cotizador Seleccionado"
        '
        'tbCotizadorSeleccionado
        '
        Me.tbCotizadorSeleccionado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCotizadorSeleccionado.Location = New System.Drawing.Point(7, 32)
        Me.tbCotizadorSeleccionado.Name = "tbCotizadorSeleccionado"
        Me.tbCotizadorSeleccionado.Size = New System.Drawing.Size(100, 26)
        Me.tbCotizadorSeleccionado.TabIndex = 1
        '
        'dgvCotizadores
        '
        Me.dgvCotizadores.AllowUserToAddRows = False
        Me.dgvCotizadores.AllowUserToDeleteRows = False
        Me.dgvCotizadores.AllowUserToOrderColumns = True
        Me.dgvCotizadores.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCotizadores.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCotizadores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCotizadores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCotizadores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAlmacen, Me.dgvCotizador, Me.dgvDescripcion, Me.dgvMostrarCodigo, Me.dgvFolio, Me.dgvUsarConsecutivoGeneral, Me.dgvImpresoraTkt1, Me.dgvTipoDeImpresoraTT, Me.dgvDescripcionITT, Me.dgvMembreteTT, Me.dgvLeyendaTT, Me.dgvEspecificarAnchoITT, Me.dgvITT48, Me.dgvITT58, Me.dgvITT80, Me.dgvITTMAC, Me.dgvImpresoraTickets2, Me.dgvTipoDeImpresoraMT, Me.dgvDescripcionIMT, Me.dgvMembreteMT, Me.dgvLeyendaMT, Me.dgvImprimirEtiquetasIMT, Me.dgvEspecificarAnchoIMT, Me.dgvIMT48, Me.dgvIMT58, Me.dgvIMT80, Me.dgvIMTMAC, Me.dgvImpresoraDocumentos, Me.dgvTipoDeImpresoraD, Me.dgvIDMAC, Me.dgvUsarBascula, Me.dgvPuerto, Me.dgvVendorId, Me.dgvProductId, Me.dgvBaudRate, Me.dgvDatos, Me.dgvStopBits, Me.dgvParidad, Me.dgvHandShake, Me.dgvUsuario, Me.dgvFechaActualizacion})
        Me.dgvCotizadores.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCotizadores.Location = New System.Drawing.Point(3, 3)
        Me.dgvCotizadores.Name = "dgvCotizadores"
        Me.dgvCotizadores.RowHeadersWidth = 51
        Me.dgvCotizadores.Size = New System.Drawing.Size(695, 268)
        Me.dgvCotizadores.TabIndex = 7
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.MinimumWidth = 6
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 125
        '
        'dgvCotizador
        '
        Me.dgvCotizador.HeaderText = "Cotizador"
        Me.dgvCotizador.MinimumWidth = 6
        Me.dgvCotizador.Name = "dgvCotizador"
        Me.dgvCotizador.ReadOnly = True
        Me.dgvCotizador.Width = 125
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 125
        '
        'dgvMostrarCodigo
        '
        Me.dgvMostrarCodigo.HeaderText = "MostrarCodigo"
        Me.dgvMostrarCodigo.MinimumWidth = 6
        Me.dgvMostrarCodigo.Name = "dgvMostrarCodigo"
        Me.dgvMostrarCodigo.ReadOnly = True
        Me.dgvMostrarCodigo.Width = 125
        '
        'dgvFolio
        '
        Me.dgvFolio.HeaderText = "Folio"
        Me.dgvFolio.MinimumWidth = 6
        Me.dgvFolio.Name = "dgvFolio"
        Me.dgvFolio.ReadOnly = True
        Me.dgvFolio.Width = 125
        '
        'dgvUsarConsecutivoGeneral
        '
        Me.dgvUsarConsecutivoGeneral.HeaderText = "ConsecutivoGral."
        Me.dgvUsarConsecutivoGeneral.Name = "dgvUsarConsecutivoGeneral"
        Me.dgvUsarConsecutivoGeneral.ReadOnly = True
        '
        'dgvImpresoraTkt1
        '
        Me.dgvImpresoraTkt1.HeaderText = "ImpresoraTickets1"
        Me.dgvImpresoraTkt1.MinimumWidth = 6
        Me.dgvImpresoraTkt1.Name = "dgvImpresoraTkt1"
        Me.dgvImpresoraTkt1.ReadOnly = True
        Me.dgvImpresoraTkt1.Width = 125
        '
        'dgvTipoDeImpresoraTT
        '
        Me.dgvTipoDeImpresoraTT.HeaderText = "TipoDeImpresoraT"
        Me.dgvTipoDeImpresoraTT.Name = "dgvTipoDeImpresoraTT"
        Me.dgvTipoDeImpresoraTT.ReadOnly = True
        '
        'dgvDescripcionITT
        '
        Me.dgvDescripcionITT.HeaderText = "DescripcionITT"
        Me.dgvDescripcionITT.Name = "dgvDescripcionITT"
        Me.dgvDescripcionITT.ReadOnly = True
        '
        'dgvMembreteTT
        '
        Me.dgvMembreteTT.HeaderText = "MembreteTT"
        Me.dgvMembreteTT.MinimumWidth = 6
        Me.dgvMembreteTT.Name = "dgvMembreteTT"
        Me.dgvMembreteTT.ReadOnly = True
        Me.dgvMembreteTT.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMembreteTT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvMembreteTT.Width = 125
        '
        'dgvLeyendaTT
        '
        Me.dgvLeyendaTT.HeaderText = "LeyendaTT"
        Me.dgvLeyendaTT.MinimumWidth = 6
        Me.dgvLeyendaTT.Name = "dgvLeyendaTT"
        Me.dgvLeyendaTT.ReadOnly = True
        Me.dgvLeyendaTT.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLeyendaTT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvLeyendaTT.Width = 125
        '
        'dgvEspecificarAnchoITT
        '
        Me.dgvEspecificarAnchoITT.HeaderText = "EspecificarAnchoITT"
        Me.dgvEspecificarAnchoITT.MinimumWidth = 6
        Me.dgvEspecificarAnchoITT.Name = "dgvEspecificarAnchoITT"
        Me.dgvEspecificarAnchoITT.ReadOnly = True
        Me.dgvEspecificarAnchoITT.Width = 125
        '
        'dgvITT48
        '
        Me.dgvITT48.HeaderText = "ITT48"
        Me.dgvITT48.MinimumWidth = 6
        Me.dgvITT48.Name = "dgvITT48"
        Me.dgvITT48.ReadOnly = True
        Me.dgvITT48.Width = 125
        '
        'dgvITT58
        '
        Me.dgvITT58.HeaderText = "ITT58"
        Me.dgvITT58.MinimumWidth = 6
        Me.dgvITT58.Name = "dgvITT58"
        Me.dgvITT58.ReadOnly = True
        Me.dgvITT58.Width = 125
        '
        'dgvITT80
        '
        Me.dgvITT80.HeaderText = "ITT80"
        Me.dgvITT80.MinimumWidth = 6
        Me.dgvITT80.Name = "dgvITT80"
        Me.dgvITT80.ReadOnly = True
        Me.dgvITT80.Width = 125
        '
        'dgvITTMAC
        '
        Me.dgvITTMAC.HeaderText = "ITTMAC"
        Me.dgvITTMAC.MinimumWidth = 6
        Me.dgvITTMAC.Name = "dgvITTMAC"
        Me.dgvITTMAC.ReadOnly = True
        Me.dgvITTMAC.Width = 125
        '
        'dgvImpresoraTickets2
        '
        Me.dgvImpresoraTickets2.HeaderText = "ImpresoraTickets2"
        Me.dgvImpresoraTickets2.MinimumWidth = 6
        Me.dgvImpresoraTickets2.Name = "dgvImpresoraTickets2"
        Me.dgvImpresoraTickets2.ReadOnly = True
        Me.dgvImpresoraTickets2.Width = 125
        '
        'dgvTipoDeImpresoraMT
        '
        Me.dgvTipoDeImpresoraMT.HeaderText = "TipoDeImpresoraMT"
        Me.dgvTipoDeImpresoraMT.Name = "dgvTipoDeImpresoraMT"
        Me.dgvTipoDeImpresoraMT.ReadOnly = True
        '
        'dgvDescripcionIMT
        '
        Me.dgvDescripcionIMT.HeaderText = "DescripcionIMT"
        Me.dgvDescripcionIMT.Name = "dgvDescripcionIMT"
        Me.dgvDescripcionIMT.ReadOnly = True
        '
        'dgvMembreteMT
        '
        Me.dgvMembreteMT.HeaderText = "MembreteMT"
        Me.dgvMembreteMT.Name = "dgvMembreteMT"
        Me.dgvMembreteMT.ReadOnly = True
        Me.dgvMembreteMT.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMembreteMT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgvLeyendaMT
        '
        Me.dgvLeyendaMT.HeaderText = "LeyendaMT"
        Me.dgvLeyendaMT.Name = "dgvLeyendaMT"
        Me.dgvLeyendaMT.ReadOnly = True
        Me.dgvLeyendaMT.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLeyendaMT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgvImprimirEtiquetasIMT
        '
        Me.dgvImprimirEtiquetasIMT.HeaderText = "ImprimirEtiquetasIMT"
        Me.dgvImprimirEtiquetasIMT.MinimumWidth = 6
        Me.dgvImprimirEtiquetasIMT.Name = "dgvImprimirEtiquetasIMT"
        Me.dgvImprimirEtiquetasIMT.ReadOnly = True
        Me.dgvImprimirEtiquetasIMT.Width = 125
        '
        'dgvEspecificarAnchoIMT
        '
        Me.dgvEspecificarAnchoIMT.HeaderText = "EspecificarAnchoIMT"
        Me.dgvEspecificarAnchoIMT.MinimumWidth = 6
        Me.dgvEspecificarAnchoIMT.Name = "dgvEspecificarAnchoIMT"
        Me.dgvEspecificarAnchoIMT.ReadOnly = True
        Me.dgvEspecificarAnchoIMT.Width = 125
        '
        'dgvIMT48
        '
        Me.dgvIMT48.HeaderText = "IMT48"
        Me.dgvIMT48.MinimumWidth = 6
        Me.dgvIMT48.Name = "dgvIMT48"
        Me.dgvIMT48.ReadOnly = True
        Me.dgvIMT48.Width = 125
        '
        'dgvIMT58
        '
        Me.dgvIMT58.HeaderText = "IMT58"
        Me.dgvIMT58.MinimumWidth = 6
        Me.dgvIMT58.Name = "dgvIMT58"
        Me.dgvIMT58.ReadOnly = True
        Me.dgvIMT58.Width = 125
        '
        'dgvIMT80
        '
        Me.dgvIMT80.HeaderText = "IMT80"
        Me.dgvIMT80.MinimumWidth = 6
        Me.dgvIMT80.Name = "dgvIMT80"
        Me.dgvIMT80.ReadOnly = True
        Me.dgvIMT80.Width = 125
        '
        'dgvIMTMAC
        '
        Me.dgvIMTMAC.HeaderText = "IMTMAC"
        Me.dgvIMTMAC.MinimumWidth = 6
        Me.dgvIMTMAC.Name = "dgvIMTMAC"
        Me.dgvIMTMAC.ReadOnly = True
        Me.dgvIMTMAC.Width = 125
        '
        'dgvImpresoraDocumentos
        '
        Me.dgvImpresoraDocumentos.HeaderText = "ImpresoraDocumentos"
        Me.dgvImpresoraDocumentos.MinimumWidth = 6
        Me.dgvImpresoraDocumentos.Name = "dgvImpresoraDocumentos"
        Me.dgvImpresoraDocumentos.ReadOnly = True
        Me.dgvImpresoraDocumentos.Width = 125
        '
        'dgvTipoDeImpresoraD
        '
        Me.dgvTipoDeImpresoraD.HeaderText = "TipoDeImpresoraD"
        Me.dgvTipoDeImpresoraD.Name = "dgvTipoDeImpresoraD"
        Me.dgvTipoDeImpresoraD.ReadOnly = True
        '
        'dgvIDMAC
        '
        Me.dgvIDMAC.HeaderText = "IDMAC"
        Me.dgvIDMAC.MinimumWidth = 6
        Me.dgvIDMAC.Name = "dgvIDMAC"
        Me.dgvIDMAC.ReadOnly = True
        Me.dgvIDMAC.Width = 125
        '
        'dgvUsarBascula
        '
        Me.dgvUsarBascula.HeaderText = "UsarBascula"
        Me.dgvUsarBascula.MinimumWidth = 6
        Me.dgvUsarBascula.Name = "dgvUsarBascula"
        Me.dgvUsarBascula.ReadOnly = True
        Me.dgvUsarBascula.Width = 125
        '
        'dgvPuerto
        '
        Me.dgvPuerto.HeaderText = "Puerto"
        Me.dgvPuerto.MinimumWidth = 6
        Me.dgvPuerto.Name = "dgvPuerto"
        Me.dgvPuerto.ReadOnly = True
        Me.dgvPuerto.Width = 125
        '
        'dgvVendorId
        '
        Me.dgvVendorId.HeaderText = "VendorId"
        Me.dgvVendorId.Name = "dgvVendorId"
        Me.dgvVendorId.ReadOnly = True
        '
        'dgvProductId
        '
        Me.dgvProductId.HeaderText = "ProductId"
        Me.dgvProductId.Name = "dgvProductId"
        Me.dgvProductId.ReadOnly = True
        '
        'dgvBaudRate
        '
        Me.dgvBaudRate.HeaderText = "BaudRate"
        Me.dgvBaudRate.MinimumWidth = 6
        Me.dgvBaudRate.Name = "dgvBaudRate"
        Me.dgvBaudRate.ReadOnly = True
        Me.dgvBaudRate.Width = 125
        '
        'dgvDatos
        '
        Me.dgvDatos.HeaderText = "Datos"
        Me.dgvDatos.MinimumWidth = 6
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.ReadOnly = True
        Me.dgvDatos.Width = 125
        '
        'dgvStopBits
        '
        Me.dgvStopBits.HeaderText = "StopBits"
        Me.dgvStopBits.Name = "dgvStopBits"
        Me.dgvStopBits.ReadOnly = True
        '
        'dgvParidad
        '
        Me.dgvParidad.HeaderText = "Paridad"
        Me.dgvParidad.MinimumWidth = 6
        Me.dgvParidad.Name = "dgvParidad"
        Me.dgvParidad.ReadOnly = True
        Me.dgvParidad.Width = 125
        '
        'dgvHandShake
        '
        Me.dgvHandShake.HeaderText = "HandShake"
        Me.dgvHandShake.MinimumWidth = 6
        Me.dgvHandShake.Name = "dgvHandShake"
        Me.dgvHandShake.ReadOnly = True
        Me.dgvHandShake.Width = 125
        '
        'dgvUsuario
        '
        Me.dgvUsuario.HeaderText = "Usuario"
        Me.dgvUsuario.MinimumWidth = 6
        Me.dgvUsuario.Name = "dgvUsuario"
        Me.dgvUsuario.ReadOnly = True
        Me.dgvUsuario.Width = 125
        '
        'dgvFechaActualizacion
        '
        Me.dgvFechaActualizacion.HeaderText = "FechaActualizacion"
        Me.dgvFechaActualizacion.MinimumWidth = 6
        Me.dgvFechaActualizacion.Name = "dgvFechaActualizacion"
        Me.dgvFechaActualizacion.ReadOnly = True
        Me.dgvFechaActualizacion.Width = 125
        '
        'ucCotizacionConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnSeleccionarImpresoras)
        Me.Controls.Add(Me.btnAbrirCotizador)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgvCotizadores)
        Me.Name = "ucCotizacionConfiguracion"
        Me.Size = New System.Drawing.Size(701, 346)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvCotizadores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents btnSeleccionarImpresoras As System.Windows.Forms.Button
    Friend WithEvents btnAbrirCotizador As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblEstadoDelCotizador As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbCotizadorSeleccionado As System.Windows.Forms.TextBox
    Friend WithEvents dgvCotizadores As System.Windows.Forms.DataGridView
    Friend WithEvents dgvAlmacen As DataGridViewTextBoxColumn
    Friend WithEvents dgvCotizador As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvMostrarCodigo As DataGridViewCheckBoxColumn
    Friend WithEvents dgvFolio As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsarConsecutivoGeneral As DataGridViewCheckBoxColumn
    Friend WithEvents dgvImpresoraTkt1 As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeImpresoraTT As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcionITT As DataGridViewTextBoxColumn
    Friend WithEvents dgvMembreteTT As DataGridViewButtonColumn
    Friend WithEvents dgvLeyendaTT As DataGridViewButtonColumn
    Friend WithEvents dgvEspecificarAnchoITT As DataGridViewCheckBoxColumn
    Friend WithEvents dgvITT48 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvITT58 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvITT80 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvITTMAC As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpresoraTickets2 As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeImpresoraMT As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcionIMT As DataGridViewTextBoxColumn
    Friend WithEvents dgvMembreteMT As DataGridViewButtonColumn
    Friend WithEvents dgvLeyendaMT As DataGridViewButtonColumn
    Friend WithEvents dgvImprimirEtiquetasIMT As DataGridViewCheckBoxColumn
    Friend WithEvents dgvEspecificarAnchoIMT As DataGridViewCheckBoxColumn
    Friend WithEvents dgvIMT48 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvIMT58 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvIMT80 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvIMTMAC As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpresoraDocumentos As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeImpresoraD As DataGridViewTextBoxColumn
    Friend WithEvents dgvIDMAC As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsarBascula As DataGridViewCheckBoxColumn
    Friend WithEvents dgvPuerto As DataGridViewTextBoxColumn
    Friend WithEvents dgvVendorId As DataGridViewTextBoxColumn
    Friend WithEvents dgvProductId As DataGridViewTextBoxColumn
    Friend WithEvents dgvBaudRate As DataGridViewTextBoxColumn
    Friend WithEvents dgvDatos As DataGridViewTextBoxColumn
    Friend WithEvents dgvStopBits As DataGridViewTextBoxColumn
    Friend WithEvents dgvParidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvHandShake As DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuario As DataGridViewTextBoxColumn
    Friend WithEvents dgvFechaActualizacion As DataGridViewTextBoxColumn
End Class
