<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMotivo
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMotivo))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbMotivoDeCancelacion = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvUUIDRelacionados = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.tbMotivo = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnAgregarUUID = New System.Windows.Forms.Button()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.dgvIdFacturaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdAbonoE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvClaveCancelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFolioSustitucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.dgvUUIDRelacionados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Seleccione un motivo de cancelación"
        '
        'cmbMotivoDeCancelacion
        '
        Me.cmbMotivoDeCancelacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMotivoDeCancelacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMotivoDeCancelacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotivoDeCancelacion.FormattingEnabled = True
        Me.cmbMotivoDeCancelacion.Location = New System.Drawing.Point(8, 24)
        Me.cmbMotivoDeCancelacion.Name = "cmbMotivoDeCancelacion"
        Me.cmbMotivoDeCancelacion.Size = New System.Drawing.Size(380, 21)
        Me.cmbMotivoDeCancelacion.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "UUID que sustituye al cancelado"
        '
        'dgvUUIDRelacionados
        '
        Me.dgvUUIDRelacionados.AllowUserToAddRows = False
        Me.dgvUUIDRelacionados.AllowUserToDeleteRows = False
        Me.dgvUUIDRelacionados.AllowUserToOrderColumns = True
        Me.dgvUUIDRelacionados.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvUUIDRelacionados.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvUUIDRelacionados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUUIDRelacionados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdFacturaE, Me.dgvIdAbonoE, Me.dgvUUID, Me.dgvTotal, Me.dgvSerie, Me.dgvFolio, Me.dgvClaveCancelacion, Me.dgvFolioSustitucion, Me.dgvBorrar})
        Me.dgvUUIDRelacionados.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvUUIDRelacionados.Location = New System.Drawing.Point(8, 64)
        Me.dgvUUIDRelacionados.Name = "dgvUUIDRelacionados"
        Me.dgvUUIDRelacionados.Size = New System.Drawing.Size(418, 150)
        Me.dgvUUIDRelacionados.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 217)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(156, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Comentario adicional (Opcional)"
        '
        'lblContador
        '
        Me.lblContador.AutoSize = True
        Me.lblContador.Location = New System.Drawing.Point(167, 217)
        Me.lblContador.Name = "lblContador"
        Me.lblContador.Size = New System.Drawing.Size(42, 13)
        Me.lblContador.TabIndex = 6
        Me.lblContador.Text = "(0/150)"
        '
        'tbMotivo
        '
        Me.tbMotivo.Location = New System.Drawing.Point(8, 233)
        Me.tbMotivo.MaxLength = 150
        Me.tbMotivo.Multiline = True
        Me.tbMotivo.Name = "tbMotivo"
        Me.tbMotivo.Size = New System.Drawing.Size(418, 73)
        Me.tbMotivo.TabIndex = 7
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(364, 310)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 9
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnAgregarUUID
        '
        Me.btnAgregarUUID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgregarUUID.BackColor = System.Drawing.SystemColors.Control
        Me.btnAgregarUUID.BackgroundImage = CType(resources.GetObject("btnAgregarUUID.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarUUID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAgregarUUID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAgregarUUID.Location = New System.Drawing.Point(394, 18)
        Me.btnAgregarUUID.Name = "btnAgregarUUID"
        Me.btnAgregarUUID.Size = New System.Drawing.Size(32, 34)
        Me.btnAgregarUUID.TabIndex = 2
        Me.btnAgregarUUID.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregarUUID.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAgregarUUID.UseVisualStyleBackColor = True
        '
        'tbSalir
        '
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(337, 326)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(21, 20)
        Me.tbSalir.TabIndex = 8
        Me.tbSalir.TabStop = False
        Me.tbSalir.Text = "S"
        Me.tbSalir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbSalir.Visible = False
        '
        'dgvIdFacturaE
        '
        Me.dgvIdFacturaE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvIdFacturaE.HeaderText = "IdFacturaE"
        Me.dgvIdFacturaE.Name = "dgvIdFacturaE"
        Me.dgvIdFacturaE.ReadOnly = True
        Me.dgvIdFacturaE.Width = 84
        '
        'dgvIdAbonoE
        '
        Me.dgvIdAbonoE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvIdAbonoE.HeaderText = "IdAbonoE"
        Me.dgvIdAbonoE.Name = "dgvIdAbonoE"
        Me.dgvIdAbonoE.ReadOnly = True
        Me.dgvIdAbonoE.Width = 79
        '
        'dgvUUID
        '
        Me.dgvUUID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvUUID.HeaderText = "UUID"
        Me.dgvUUID.Name = "dgvUUID"
        Me.dgvUUID.ReadOnly = True
        Me.dgvUUID.Width = 59
        '
        'dgvTotal
        '
        Me.dgvTotal.HeaderText = "Total"
        Me.dgvTotal.Name = "dgvTotal"
        Me.dgvTotal.ReadOnly = True
        '
        'dgvSerie
        '
        Me.dgvSerie.HeaderText = "Serie"
        Me.dgvSerie.Name = "dgvSerie"
        Me.dgvSerie.ReadOnly = True
        '
        'dgvFolio
        '
        Me.dgvFolio.HeaderText = "Folio"
        Me.dgvFolio.Name = "dgvFolio"
        Me.dgvFolio.ReadOnly = True
        '
        'dgvClaveCancelacion
        '
        Me.dgvClaveCancelacion.HeaderText = "ClaveDeCancelacion"
        Me.dgvClaveCancelacion.Name = "dgvClaveCancelacion"
        Me.dgvClaveCancelacion.ReadOnly = True
        '
        'dgvFolioSustitucion
        '
        Me.dgvFolioSustitucion.HeaderText = "FolioSustitucion"
        Me.dgvFolioSustitucion.Name = "dgvFolioSustitucion"
        Me.dgvFolioSustitucion.ReadOnly = True
        '
        'dgvBorrar
        '
        Me.dgvBorrar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'frmMotivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 375)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnAgregarUUID)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbMotivo)
        Me.Controls.Add(Me.lblContador)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvUUIDRelacionados)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbMotivoDeCancelacion)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMotivo"
        Me.Text = "Motivo de cancelación"
        CType(Me.dgvUUIDRelacionados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbMotivoDeCancelacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvUUIDRelacionados As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents tbMotivo As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnAgregarUUID As System.Windows.Forms.Button
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents dgvIdFacturaE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdAbonoE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClaveCancelacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFolioSustitucion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBorrar As System.Windows.Forms.DataGridViewButtonColumn
End Class
