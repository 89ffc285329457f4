<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAnaqueles
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.cmbNave = New System.Windows.Forms.ComboBox()
        Me.cmbZona = New System.Windows.Forms.ComboBox()
        Me.dgvAnaqueles = New System.Windows.Forms.DataGridView()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        CType(Me.dgvAnaqueles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(8, 9)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(190, 20)
        Me.cmbNave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNave.Location = New System.Drawing.Point(204, 9)
        Me.cmbNave.Name = "cmbNave"
        Me.cmbNave.Size = New System.Drawing.Size(190, 21)
        Me.cmbZona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZona.Location = New System.Drawing.Point(400, 9)
        Me.cmbZona.Name = "cmbZona"
        Me.cmbZona.Size = New System.Drawing.Size(190, 21)
        Me.dgvAnaqueles.AllowUserToAddRows = False
        Me.dgvAnaqueles.AllowUserToDeleteRows = False
        Me.dgvAnaqueles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAnaqueles.Location = New System.Drawing.Point(8, 38)
        Me.dgvAnaqueles.MultiSelect = False
        Me.dgvAnaqueles.Name = "dgvAnaqueles"
        Me.dgvAnaqueles.ReadOnly = True
        Me.dgvAnaqueles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAnaqueles.Size = New System.Drawing.Size(584, 320)
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.Location = New System.Drawing.Point(8, 366)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(85, 25)
        Me.btnNuevo.Text = "Nuevo"
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.Location = New System.Drawing.Point(99, 366)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(85, 25)
        Me.btnModificar.Text = "Modificar"
        Me.btnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBorrar.Location = New System.Drawing.Point(190, 366)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(85, 25)
        Me.btnBorrar.Text = "Borrar"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.tbAlmacenNombre, Me.cmbNave, Me.cmbZona, Me.dgvAnaqueles, Me.btnNuevo, Me.btnModificar, Me.btnBorrar})
        Me.Name = "ucAnaqueles"
        Me.Size = New System.Drawing.Size(600, 400)
        CType(Me.dgvAnaqueles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents cmbNave As System.Windows.Forms.ComboBox
    Friend WithEvents cmbZona As System.Windows.Forms.ComboBox
    Friend WithEvents dgvAnaqueles As System.Windows.Forms.DataGridView
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
End Class
