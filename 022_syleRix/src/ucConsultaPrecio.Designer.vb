<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConsultaPrecio
    Inherits System.Windows.Forms.UserControl

    'UserControl invalida el método Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container
        Me.tcConsultaPrecio = New System.Windows.Forms.TabControl
        Me.tpConsultaPrecio = New System.Windows.Forms.TabPage
        Me.tbPrecio = New System.Windows.Forms.TextBox
        Me.tbDescripcion = New System.Windows.Forms.TextBox
        Me.pbFotografia = New System.Windows.Forms.PictureBox
        Me.tpListasDePrecios = New System.Windows.Forms.TabPage
        Me.dgvPrecios = New System.Windows.Forms.DataGridView
        Me.tbCodigo = New System.Windows.Forms.TextBox
        Me.pbAvance = New System.Windows.Forms.ProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tcConsultaPrecio.SuspendLayout()
        Me.tpConsultaPrecio.SuspendLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpListasDePrecios.SuspendLayout()
        CType(Me.dgvPrecios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcConsultaPrecio
        '
        Me.tcConsultaPrecio.Controls.Add(Me.tpConsultaPrecio)
        Me.tcConsultaPrecio.Controls.Add(Me.tpListasDePrecios)
        Me.tcConsultaPrecio.Location = New System.Drawing.Point(3, 3)
        Me.tcConsultaPrecio.Name = "tcConsultaPrecio"
        Me.tcConsultaPrecio.SelectedIndex = 0
        Me.tcConsultaPrecio.Size = New System.Drawing.Size(429, 248)
        Me.tcConsultaPrecio.TabIndex = 0
        '
        'tpConsultaPrecio
        '
        Me.tpConsultaPrecio.Controls.Add(Me.tbPrecio)
        Me.tpConsultaPrecio.Controls.Add(Me.tbDescripcion)
        Me.tpConsultaPrecio.Controls.Add(Me.pbFotografia)
        Me.tpConsultaPrecio.Location = New System.Drawing.Point(4, 22)
        Me.tpConsultaPrecio.Name = "tpConsultaPrecio"
        Me.tpConsultaPrecio.Padding = New System.Windows.Forms.Padding(3)
        Me.tpConsultaPrecio.Size = New System.Drawing.Size(421, 222)
        Me.tpConsultaPrecio.TabIndex = 0
        Me.tpConsultaPrecio.Text = "Consulta precio"
        Me.tpConsultaPrecio.UseVisualStyleBackColor = True
        '
        'tbPrecio
        '
        Me.tbPrecio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbPrecio.Location = New System.Drawing.Point(3, 148)
        Me.tbPrecio.Multiline = True
        Me.tbPrecio.Name = "tbPrecio"
        Me.tbPrecio.Size = New System.Drawing.Size(416, 72)
        Me.tbPrecio.TabIndex = 2
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Location = New System.Drawing.Point(173, 2)
        Me.tbDescripcion.Multiline = True
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(246, 142)
        Me.tbDescripcion.TabIndex = 1
        '
        'pbFotografia
        '
        Me.pbFotografia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbFotografia.Location = New System.Drawing.Point(3, 2)
        Me.pbFotografia.Name = "pbFotografia"
        Me.pbFotografia.Size = New System.Drawing.Size(167, 142)
        Me.pbFotografia.TabIndex = 0
        Me.pbFotografia.TabStop = False
        '
        'tpListasDePrecios
        '
        Me.tpListasDePrecios.Controls.Add(Me.dgvPrecios)
        Me.tpListasDePrecios.Location = New System.Drawing.Point(4, 22)
        Me.tpListasDePrecios.Name = "tpListasDePrecios"
        Me.tpListasDePrecios.Padding = New System.Windows.Forms.Padding(3)
        Me.tpListasDePrecios.Size = New System.Drawing.Size(421, 222)
        Me.tpListasDePrecios.TabIndex = 1
        Me.tpListasDePrecios.Text = "Lisas de precios"
        Me.tpListasDePrecios.UseVisualStyleBackColor = True
        '
        'dgvPrecios
        '
        Me.dgvPrecios.AllowUserToAddRows = False
        Me.dgvPrecios.AllowUserToDeleteRows = False
        Me.dgvPrecios.AllowUserToOrderColumns = True
        Me.dgvPrecios.AllowUserToResizeRows = False
        Me.dgvPrecios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrecios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPrecios.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPrecios.Location = New System.Drawing.Point(3, 3)
        Me.dgvPrecios.Name = "dgvPrecios"
        Me.dgvPrecios.Size = New System.Drawing.Size(415, 216)
        Me.dgvPrecios.TabIndex = 48
        '
        'tbCodigo
        '
        Me.tbCodigo.Location = New System.Drawing.Point(3, 253)
        Me.tbCodigo.Name = "tbCodigo"
        Me.tbCodigo.Size = New System.Drawing.Size(204, 20)
        Me.tbCodigo.TabIndex = 1
        '
        'pbAvance
        '
        Me.pbAvance.Location = New System.Drawing.Point(213, 253)
        Me.pbAvance.Maximum = 10
        Me.pbAvance.Name = "pbAvance"
        Me.pbAvance.Size = New System.Drawing.Size(219, 23)
        Me.pbAvance.Step = 1
        Me.pbAvance.TabIndex = 2
        '
        'Timer1
        '
        '
        'ucConsultaPrecio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbAvance)
        Me.Controls.Add(Me.tbCodigo)
        Me.Controls.Add(Me.tcConsultaPrecio)
        Me.Name = "ucConsultaPrecio"
        Me.Size = New System.Drawing.Size(437, 280)
        Me.tcConsultaPrecio.ResumeLayout(False)
        Me.tpConsultaPrecio.ResumeLayout(False)
        Me.tpConsultaPrecio.PerformLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpListasDePrecios.ResumeLayout(False)
        CType(Me.dgvPrecios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tcConsultaPrecio As System.Windows.Forms.TabControl
    Friend WithEvents tpConsultaPrecio As System.Windows.Forms.TabPage
    Friend WithEvents tbPrecio As System.Windows.Forms.TextBox
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents pbFotografia As System.Windows.Forms.PictureBox
    Friend WithEvents tpListasDePrecios As System.Windows.Forms.TabPage
    Friend WithEvents tbCodigo As System.Windows.Forms.TextBox
    Friend WithEvents pbAvance As System.Windows.Forms.ProgressBar
    Friend WithEvents dgvPrecios As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
