<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUUIDEmisorCliente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUUIDEmisorCliente))
        Me.gbBotonesPaginacion = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvUUIDRelacionados = New System.Windows.Forms.DataGridView()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.dgvIdVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOperacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNumeroDeAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.gbBotonesPaginacion.SuspendLayout()
        CType(Me.dgvUUIDRelacionados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbBotonesPaginacion
        '
        Me.gbBotonesPaginacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBotonesPaginacion.Controls.Add(Me.tbPaginas)
        Me.gbBotonesPaginacion.Controls.Add(Me.tbPagina)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnFinal)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnAdelante)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnAtras)
        Me.gbBotonesPaginacion.Controls.Add(Me.btnInicio)
        Me.gbBotonesPaginacion.Controls.Add(Me.Label2)
        Me.gbBotonesPaginacion.Location = New System.Drawing.Point(1, 2)
        Me.gbBotonesPaginacion.Name = "gbBotonesPaginacion"
        Me.gbBotonesPaginacion.Size = New System.Drawing.Size(264, 50)
        Me.gbBotonesPaginacion.TabIndex = 0
        Me.gbBotonesPaginacion.TabStop = False
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(146, 12)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 29)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(69, 12)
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
        Me.btnFinal.Location = New System.Drawing.Point(227, 9)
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
        Me.btnAdelante.Location = New System.Drawing.Point(194, 9)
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
        Me.btnAtras.Location = New System.Drawing.Point(36, 9)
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
        Me.btnInicio.Location = New System.Drawing.Point(3, 9)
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
        Me.Label2.Location = New System.Drawing.Point(115, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvUUIDRelacionados
        '
        Me.dgvUUIDRelacionados.AllowUserToAddRows = False
        Me.dgvUUIDRelacionados.AllowUserToDeleteRows = False
        Me.dgvUUIDRelacionados.AllowUserToOrderColumns = True
        Me.dgvUUIDRelacionados.AllowUserToResizeRows = False
        Me.dgvUUIDRelacionados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvUUIDRelacionados.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvUUIDRelacionados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvUUIDRelacionados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdVenta, Me.dgvAlmacen, Me.dgvCaja, Me.dgvOperacion, Me.dgvCredito, Me.dgvNumeroDeAbono, Me.dgvFecha, Me.dgvSerie, Me.dgvFolio, Me.dgvUUID, Me.dgvImporte})
        Me.dgvUUIDRelacionados.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvUUIDRelacionados.Location = New System.Drawing.Point(1, 52)
        Me.dgvUUIDRelacionados.Name = "dgvUUIDRelacionados"
        Me.dgvUUIDRelacionados.Size = New System.Drawing.Size(646, 137)
        Me.dgvUUIDRelacionados.TabIndex = 2
        '
        'btnAceptar
        '
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.Location = New System.Drawing.Point(533, 195)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(114, 42)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dgvIdVenta
        '
        Me.dgvIdVenta.HeaderText = "IdVenta"
        Me.dgvIdVenta.Name = "dgvIdVenta"
        Me.dgvIdVenta.ReadOnly = True
        Me.dgvIdVenta.Width = 69
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        Me.dgvAlmacen.ReadOnly = True
        Me.dgvAlmacen.Width = 73
        '
        'dgvCaja
        '
        Me.dgvCaja.HeaderText = "Caja"
        Me.dgvCaja.Name = "dgvCaja"
        Me.dgvCaja.ReadOnly = True
        Me.dgvCaja.Width = 53
        '
        'dgvOperacion
        '
        Me.dgvOperacion.HeaderText = "Operación"
        Me.dgvOperacion.Name = "dgvOperacion"
        Me.dgvOperacion.ReadOnly = True
        Me.dgvOperacion.Width = 81
        '
        'dgvCredito
        '
        Me.dgvCredito.HeaderText = "Crédito"
        Me.dgvCredito.Name = "dgvCredito"
        Me.dgvCredito.ReadOnly = True
        Me.dgvCredito.Width = 65
        '
        'dgvNumeroDeAbono
        '
        Me.dgvNumeroDeAbono.HeaderText = "Número de abono"
        Me.dgvNumeroDeAbono.Name = "dgvNumeroDeAbono"
        Me.dgvNumeroDeAbono.ReadOnly = True
        Me.dgvNumeroDeAbono.Width = 117
        '
        'dgvFecha
        '
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 62
        '
        'dgvSerie
        '
        Me.dgvSerie.HeaderText = "Serie"
        Me.dgvSerie.Name = "dgvSerie"
        Me.dgvSerie.ReadOnly = True
        Me.dgvSerie.Width = 56
        '
        'dgvFolio
        '
        Me.dgvFolio.HeaderText = "Folio"
        Me.dgvFolio.Name = "dgvFolio"
        Me.dgvFolio.ReadOnly = True
        Me.dgvFolio.Width = 54
        '
        'dgvUUID
        '
        Me.dgvUUID.HeaderText = "UUID"
        Me.dgvUUID.Name = "dgvUUID"
        Me.dgvUUID.ReadOnly = True
        Me.dgvUUID.Width = 59
        '
        'dgvImporte
        '
        Me.dgvImporte.HeaderText = "Importe"
        Me.dgvImporte.Name = "dgvImporte"
        Me.dgvImporte.ReadOnly = True
        Me.dgvImporte.Width = 67
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(271, 16)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(20, 20)
        Me.tbSalir.TabIndex = 1
        Me.tbSalir.TabStop = False
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'frmUUIDEmisorCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 241)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvUUIDRelacionados)
        Me.Controls.Add(Me.gbBotonesPaginacion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUUIDEmisorCliente"
        Me.Text = "UUID Emisor Cliente"
        Me.gbBotonesPaginacion.ResumeLayout(False)
        Me.gbBotonesPaginacion.PerformLayout()
        CType(Me.dgvUUIDRelacionados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbBotonesPaginacion As System.Windows.Forms.GroupBox
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvUUIDRelacionados As System.Windows.Forms.DataGridView
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dgvIdVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCaja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOperacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCredito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNumeroDeAbono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
End Class
