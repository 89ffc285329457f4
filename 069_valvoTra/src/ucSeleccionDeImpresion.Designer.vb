<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSeleccionDeImpresion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSeleccionDeImpresion))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnFactura = New System.Windows.Forms.Button()
        Me.btnNota = New System.Windows.Forms.Button()
        Me.btnTicket = New System.Windows.Forms.Button()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.btnNada = New System.Windows.Forms.Button()
        Me.lblTipoDeRelacion = New System.Windows.Forms.Label()
        Me.cmbTipoDeRelacion = New System.Windows.Forms.ComboBox()
        Me.cmbUsoCFDI = New System.Windows.Forms.ComboBox()
        Me.lblUsoCFDI = New System.Windows.Forms.Label()
        Me.btnBorrarTipoDeRelacion = New System.Windows.Forms.Button()
        Me.btnAgregarUUID = New System.Windows.Forms.Button()
        Me.btnIr = New System.Windows.Forms.Button()
        Me.dgvUUIDRelacionados = New System.Windows.Forms.DataGridView()
        Me.dgvIdVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUUIDRelacionados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnFactura
        '
        Me.btnFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFactura.Location = New System.Drawing.Point(336, 40)
        Me.btnFactura.Name = "btnFactura"
        Me.btnFactura.Size = New System.Drawing.Size(106, 86)
        Me.btnFactura.TabIndex = 4
        Me.btnFactura.Text = "&Factura"
        Me.btnFactura.UseVisualStyleBackColor = True
        '
        'btnNota
        '
        Me.btnNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNota.Location = New System.Drawing.Point(239, 85)
        Me.btnNota.Name = "btnNota"
        Me.btnNota.Size = New System.Drawing.Size(91, 41)
        Me.btnNota.TabIndex = 3
        Me.btnNota.Text = "&Nota"
        Me.btnNota.UseVisualStyleBackColor = True
        '
        'btnTicket
        '
        Me.btnTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket.Location = New System.Drawing.Point(239, 40)
        Me.btnTicket.Name = "btnTicket"
        Me.btnTicket.Size = New System.Drawing.Size(91, 41)
        Me.btnTicket.TabIndex = 2
        Me.btnTicket.Text = "&Ticket"
        Me.btnTicket.UseVisualStyleBackColor = True
        '
        'UsernameLabel
        '
        Me.UsernameLabel.AutoSize = True
        Me.UsernameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameLabel.Location = New System.Drawing.Point(244, 12)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(80, 25)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "Imprimir"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackgroundImage = CType(resources.GetObject("LogoPictureBox.BackgroundImage"), System.Drawing.Image)
        Me.LogoPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.LogoPictureBox.Location = New System.Drawing.Point(3, 12)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(114, 114)
        Me.LogoPictureBox.TabIndex = 11
        Me.LogoPictureBox.TabStop = False
        '
        'btnNada
        '
        Me.btnNada.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNada.Location = New System.Drawing.Point(127, 40)
        Me.btnNada.Name = "btnNada"
        Me.btnNada.Size = New System.Drawing.Size(106, 86)
        Me.btnNada.TabIndex = 1
        Me.btnNada.Text = "&Sin impresión"
        Me.btnNada.UseVisualStyleBackColor = True
        '
        'lblTipoDeRelacion
        '
        Me.lblTipoDeRelacion.AutoSize = True
        Me.lblTipoDeRelacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoDeRelacion.Location = New System.Drawing.Point(66, 138)
        Me.lblTipoDeRelacion.Name = "lblTipoDeRelacion"
        Me.lblTipoDeRelacion.Size = New System.Drawing.Size(312, 25)
        Me.lblTipoDeRelacion.TabIndex = 12
        Me.lblTipoDeRelacion.Text = "RELACIÓN CON OTROS CFDI..?"
        Me.lblTipoDeRelacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTipoDeRelacion
        '
        Me.cmbTipoDeRelacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeRelacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeRelacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeRelacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDeRelacion.FormattingEnabled = True
        Me.cmbTipoDeRelacion.Location = New System.Drawing.Point(3, 166)
        Me.cmbTipoDeRelacion.Name = "cmbTipoDeRelacion"
        Me.cmbTipoDeRelacion.Size = New System.Drawing.Size(375, 28)
        Me.cmbTipoDeRelacion.TabIndex = 13
        '
        'cmbUsoCFDI
        '
        Me.cmbUsoCFDI.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbUsoCFDI.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUsoCFDI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUsoCFDI.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUsoCFDI.FormattingEnabled = True
        Me.cmbUsoCFDI.Location = New System.Drawing.Point(3, 323)
        Me.cmbUsoCFDI.Name = "cmbUsoCFDI"
        Me.cmbUsoCFDI.Size = New System.Drawing.Size(402, 28)
        Me.cmbUsoCFDI.TabIndex = 14
        '
        'lblUsoCFDI
        '
        Me.lblUsoCFDI.AutoSize = True
        Me.lblUsoCFDI.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsoCFDI.Location = New System.Drawing.Point(60, 295)
        Me.lblUsoCFDI.Name = "lblUsoCFDI"
        Me.lblUsoCFDI.Size = New System.Drawing.Size(332, 25)
        Me.lblUsoCFDI.TabIndex = 15
        Me.lblUsoCFDI.Text = "QUE USO SE LE DARÁ AL CFDI...?"
        Me.lblUsoCFDI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBorrarTipoDeRelacion
        '
        Me.btnBorrarTipoDeRelacion.BackgroundImage = CType(resources.GetObject("btnBorrarTipoDeRelacion.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrarTipoDeRelacion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrarTipoDeRelacion.Location = New System.Drawing.Point(379, 164)
        Me.btnBorrarTipoDeRelacion.Name = "btnBorrarTipoDeRelacion"
        Me.btnBorrarTipoDeRelacion.Size = New System.Drawing.Size(32, 31)
        Me.btnBorrarTipoDeRelacion.TabIndex = 16
        Me.btnBorrarTipoDeRelacion.UseVisualStyleBackColor = True
        '
        'btnAgregarUUID
        '
        Me.btnAgregarUUID.BackgroundImage = CType(resources.GetObject("btnAgregarUUID.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarUUID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAgregarUUID.Location = New System.Drawing.Point(411, 154)
        Me.btnAgregarUUID.Name = "btnAgregarUUID"
        Me.btnAgregarUUID.Size = New System.Drawing.Size(41, 42)
        Me.btnAgregarUUID.TabIndex = 17
        Me.btnAgregarUUID.UseVisualStyleBackColor = True
        '
        'btnIr
        '
        Me.btnIr.BackgroundImage = CType(resources.GetObject("btnIr.BackgroundImage"), System.Drawing.Image)
        Me.btnIr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIr.Location = New System.Drawing.Point(411, 310)
        Me.btnIr.Name = "btnIr"
        Me.btnIr.Size = New System.Drawing.Size(41, 42)
        Me.btnIr.TabIndex = 18
        Me.btnIr.UseVisualStyleBackColor = True
        '
        'dgvUUIDRelacionados
        '
        Me.dgvUUIDRelacionados.AllowUserToAddRows = False
        Me.dgvUUIDRelacionados.AllowUserToDeleteRows = False
        Me.dgvUUIDRelacionados.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvUUIDRelacionados.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvUUIDRelacionados.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvUUIDRelacionados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvUUIDRelacionados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdVenta, Me.dgvIdAbono, Me.dgvUUID, Me.dgvBorrar})
        Me.dgvUUIDRelacionados.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvUUIDRelacionados.Location = New System.Drawing.Point(3, 200)
        Me.dgvUUIDRelacionados.Name = "dgvUUIDRelacionados"
        Me.dgvUUIDRelacionados.Size = New System.Drawing.Size(449, 92)
        Me.dgvUUIDRelacionados.TabIndex = 48
        '
        'dgvIdVenta
        '
        Me.dgvIdVenta.HeaderText = "IdVenta"
        Me.dgvIdVenta.Name = "dgvIdVenta"
        Me.dgvIdVenta.ReadOnly = True
        Me.dgvIdVenta.Visible = False
        Me.dgvIdVenta.Width = 69
        '
        'dgvIdAbono
        '
        Me.dgvIdAbono.HeaderText = "IdAbono"
        Me.dgvIdAbono.Name = "dgvIdAbono"
        Me.dgvIdAbono.ReadOnly = True
        Me.dgvIdAbono.Visible = False
        '
        'dgvUUID
        '
        Me.dgvUUID.HeaderText = "UUID"
        Me.dgvUUID.Name = "dgvUUID"
        Me.dgvUUID.ReadOnly = True
        Me.dgvUUID.Width = 59
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 41
        '
        'ucSeleccionDeImpresion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvUUIDRelacionados)
        Me.Controls.Add(Me.btnIr)
        Me.Controls.Add(Me.btnAgregarUUID)
        Me.Controls.Add(Me.btnBorrarTipoDeRelacion)
        Me.Controls.Add(Me.lblUsoCFDI)
        Me.Controls.Add(Me.cmbUsoCFDI)
        Me.Controls.Add(Me.cmbTipoDeRelacion)
        Me.Controls.Add(Me.lblTipoDeRelacion)
        Me.Controls.Add(Me.btnNada)
        Me.Controls.Add(Me.btnFactura)
        Me.Controls.Add(Me.btnNota)
        Me.Controls.Add(Me.btnTicket)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Name = "ucSeleccionDeImpresion"
        Me.Size = New System.Drawing.Size(455, 136)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUUIDRelacionados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFactura As System.Windows.Forms.Button
    Friend WithEvents btnNota As System.Windows.Forms.Button
    Friend WithEvents btnTicket As System.Windows.Forms.Button
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents btnNada As System.Windows.Forms.Button
    Friend WithEvents lblTipoDeRelacion As System.Windows.Forms.Label
    Friend WithEvents cmbTipoDeRelacion As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUsoCFDI As System.Windows.Forms.ComboBox
    Friend WithEvents lblUsoCFDI As System.Windows.Forms.Label
    Friend WithEvents btnBorrarTipoDeRelacion As System.Windows.Forms.Button
    Friend WithEvents btnAgregarUUID As System.Windows.Forms.Button
    Friend WithEvents btnIr As System.Windows.Forms.Button
    Friend WithEvents dgvUUIDRelacionados As System.Windows.Forms.DataGridView
    Friend WithEvents dgvIdVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvIdAbono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBorrar As System.Windows.Forms.DataGridViewButtonColumn

End Class
