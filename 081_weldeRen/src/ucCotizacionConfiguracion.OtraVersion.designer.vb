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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCotizacionConfiguracion))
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
        Me.dgvImprimirTkt = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvMembrete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLeyenda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMostrarCodigo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMostrarImpresion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvImpresoraTkt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEspecificarAnchoITT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITT48 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITT58 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITT80 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvITTMAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraTickets2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImprimirEtiquetasIMT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvEspecificarAnchoIMT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMT48 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMT58 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMT80 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvIMTMAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImpresoraDocumentos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIDMAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUsarBascula = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvPuerto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBaudRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDatos = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.tbSalir.Location = New System.Drawing.Point(695, 378)
        Me.tbSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.Size = New System.Drawing.Size(21, 22)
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
        Me.btnSeleccionarImpresoras.Location = New System.Drawing.Point(481, 341)
        Me.btnSeleccionarImpresoras.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSeleccionarImpresoras.Name = "btnSeleccionarImpresoras"
        Me.btnSeleccionarImpresoras.Size = New System.Drawing.Size(148, 76)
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
        Me.btnAbrirCotizador.Location = New System.Drawing.Point(380, 341)
        Me.btnAbrirCotizador.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAbrirCotizador.Name = "btnAbrirCotizador"
        Me.btnAbrirCotizador.Size = New System.Drawing.Size(99, 76)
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
        Me.Panel1.Location = New System.Drawing.Point(4, 338)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(367, 83)
        Me.Panel1.TabIndex = 8
        '
        'lblEstadoDelCotizador
        '
        Me.lblEstadoDelCotizador.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEstadoDelCotizador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstadoDelCotizador.Location = New System.Drawing.Point(151, 38)
        Me.lblEstadoDelCotizador.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEstadoDelCotizador.Name = "lblEstadoDelCotizador"
        Me.lblEstadoDelCotizador.Size = New System.Drawing.Size(204, 36)
        Me.lblEstadoDelCotizador.TabIndex = 2
        Me.lblEstadoDelCotizador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 12)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Cotizador Seleccionado"
        '
        'tbCotizadorSeleccionado
        '
        Me.tbCotizadorSeleccionado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCotizadorSeleccionado.Location = New System.Drawing.Point(9, 39)
        Me.tbCotizadorSeleccionado.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCotizadorSeleccionado.Name = "tbCotizadorSeleccionado"
        Me.tbCotizadorSeleccionado.Size = New System.Drawing.Size(132, 30)
        Me.tbCotizadorSeleccionado.TabIndex = 1
        '
        'dgvCotizadores
        '
        Me.dgvCotizadores.AllowUserToAddRows = False
        Me.dgvCotizadores.AllowUserToDeleteRows = False
        Me.dgvCotizadores.AllowUserToOrderColumns = True
        Me.dgvCotizadores.AllowUserToResizeRows = False
        Me.dgvCotizadores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCotizadores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCotizadores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvAlmacen, Me.dgvCotizador, Me.dgvDescripcion, Me.dgvImprimirTkt, Me.dgvMembrete, Me.dgvLeyenda, Me.dgvMostrarCodigo, Me.dgvFolio, Me.dgvMostrarImpresion, Me.dgvImpresoraTkt1, Me.dgvEspecificarAnchoITT, Me.dgvITT48, Me.dgvITT58, Me.dgvITT80, Me.dgvITTMAC, Me.dgvImpresoraTickets2, Me.dgvImprimirEtiquetasIMT, Me.dgvEspecificarAnchoIMT, Me.dgvIMT48, Me.dgvIMT58, Me.dgvIMT80, Me.dgvIMTMAC, Me.dgvImpresoraDocumentos, Me.dgvIDMAC, Me.dgvUsarBascula, Me.dgvPuerto, Me.dgvBaudRate, Me.dgvDatos, Me.dgvParidad, Me.dgvHandShake, Me.dgvUsuario, Me.dgvFechaActualizacion})
        Me.dgvCotizadores.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCotizadores.Location = New System.Drawing.Point(4, 4)
        Me.dgvCotizadores.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCotizadores.Name = "dgvCotizadores"
        Me.dgvCotizadores.RowHeadersWidth = 51
        Me.dgvCotizadores.Size = New System.Drawing.Size(927, 330)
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
        'dgvImprimirTkt
        '
        Me.dgvImprimirTkt.HeaderText = "ImprimirTicket"
        Me.dgvImprimirTkt.MinimumWidth = 6
        Me.dgvImprimirTkt.Name = "dgvImprimirTkt"
        Me.dgvImprimirTkt.ReadOnly = True
        Me.dgvImprimirTkt.Width = 125
        '
        'dgvMembrete
        '
        Me.dgvMembrete.HeaderText = "Membrete"
        Me.dgvMembrete.MinimumWidth = 6
        Me.dgvMembrete.Name = "dgvMembrete"
        Me.dgvMembrete.ReadOnly = True
        Me.dgvMembrete.Width = 125
        '
        'dgvLeyenda
        '
        Me.dgvLeyenda.HeaderText = "Leyenda"
        Me.dgvLeyenda.MinimumWidth = 6
        Me.dgvLeyenda.Name = "dgvLeyenda"
        Me.dgvLeyenda.ReadOnly = True
        Me.dgvLeyenda.Width = 125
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
        'dgvMostrarImpresion
        '
        Me.dgvMostrarImpresion.HeaderText = "MostrarImpresion"
        Me.dgvMostrarImpresion.MinimumWidth = 6
        Me.dgvMostrarImpresion.Name = "dgvMostrarImpresion"
        Me.dgvMostrarImpresion.ReadOnly = True
        Me.dgvMostrarImpresion.Width = 125
        '
        'dgvImpresoraTkt1
        '
        Me.dgvImpresoraTkt1.HeaderText = "ImpresoraTickets1"
        Me.dgvImpresoraTkt1.MinimumWidth = 6
        Me.dgvImpresoraTkt1.Name = "dgvImpresoraTkt1"
        Me.dgvImpresoraTkt1.ReadOnly = True
        Me.dgvImpresoraTkt1.Width = 125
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
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnSeleccionarImpresoras)
        Me.Controls.Add(Me.btnAbrirCotizador)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgvCotizadores)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucCotizacionConfiguracion"
        Me.Size = New System.Drawing.Size(935, 426)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvCotizadores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvImprimirTkt As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvMembrete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvLeyenda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMostrarImpresion As System.Windows.Forms.DataGridViewCheckBoxColumn

End Class
