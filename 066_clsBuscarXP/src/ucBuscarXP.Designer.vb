<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBuscarXP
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBuscarXP))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbProducto = New System.Windows.Forms.TextBox()
        Me.tbIdCompraE = New System.Windows.Forms.TextBox()
        Me.tbIdCompraD = New System.Windows.Forms.TextBox()
        Me.tbExistencia = New System.Windows.Forms.TextBox()
        Me.tbCantidadSP = New System.Windows.Forms.TextBox()
        Me.tbRequiereSP = New System.Windows.Forms.TextBox()
        Me.tbKitArmado = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvProductos)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(665, 166)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleccione el producto necesario"
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(3, 16)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(659, 147)
        Me.dgvProductos.TabIndex = 0
        '
        'btnAceptar
        '
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(671, 100)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(71, 63)
        Me.btnAceptar.TabIndex = 2
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbProducto
        '
        Me.tbProducto.BackColor = System.Drawing.Color.Yellow
        Me.tbProducto.Enabled = False
        Me.tbProducto.Location = New System.Drawing.Point(671, 74)
        Me.tbProducto.Name = "tbProducto"
        Me.tbProducto.Size = New System.Drawing.Size(17, 20)
        Me.tbProducto.TabIndex = 1
        Me.tbProducto.Visible = False
        '
        'tbIdCompraE
        '
        Me.tbIdCompraE.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraE.Enabled = False
        Me.tbIdCompraE.Location = New System.Drawing.Point(694, 74)
        Me.tbIdCompraE.Name = "tbIdCompraE"
        Me.tbIdCompraE.Size = New System.Drawing.Size(17, 20)
        Me.tbIdCompraE.TabIndex = 3
        Me.tbIdCompraE.Text = "0"
        Me.tbIdCompraE.Visible = False
        '
        'tbIdCompraD
        '
        Me.tbIdCompraD.BackColor = System.Drawing.Color.Yellow
        Me.tbIdCompraD.Enabled = False
        Me.tbIdCompraD.Location = New System.Drawing.Point(717, 74)
        Me.tbIdCompraD.Name = "tbIdCompraD"
        Me.tbIdCompraD.Size = New System.Drawing.Size(17, 20)
        Me.tbIdCompraD.TabIndex = 4
        Me.tbIdCompraD.Text = "0"
        Me.tbIdCompraD.Visible = False
        '
        'tbExistencia
        '
        Me.tbExistencia.BackColor = System.Drawing.Color.Yellow
        Me.tbExistencia.Enabled = False
        Me.tbExistencia.Location = New System.Drawing.Point(694, 34)
        Me.tbExistencia.Name = "tbExistencia"
        Me.tbExistencia.Size = New System.Drawing.Size(17, 20)
        Me.tbExistencia.TabIndex = 5
        Me.tbExistencia.Text = "0"
        Me.tbExistencia.Visible = False
        '
        'tbCantidadSP
        '
        Me.tbCantidadSP.BackColor = System.Drawing.Color.Yellow
        Me.tbCantidadSP.Enabled = False
        Me.tbCantidadSP.Location = New System.Drawing.Point(725, 3)
        Me.tbCantidadSP.Name = "tbCantidadSP"
        Me.tbCantidadSP.Size = New System.Drawing.Size(17, 20)
        Me.tbCantidadSP.TabIndex = 7
        Me.tbCantidadSP.Text = "0"
        Me.tbCantidadSP.Visible = False
        '
        'tbRequiereSP
        '
        Me.tbRequiereSP.BackColor = System.Drawing.Color.Yellow
        Me.tbRequiereSP.Enabled = False
        Me.tbRequiereSP.Location = New System.Drawing.Point(702, 3)
        Me.tbRequiereSP.Name = "tbRequiereSP"
        Me.tbRequiereSP.Size = New System.Drawing.Size(17, 20)
        Me.tbRequiereSP.TabIndex = 6
        Me.tbRequiereSP.Text = "0"
        Me.tbRequiereSP.Visible = False
        '
        'tbKitArmado
        '
        Me.tbKitArmado.BackColor = System.Drawing.Color.Yellow
        Me.tbKitArmado.Enabled = False
        Me.tbKitArmado.Location = New System.Drawing.Point(679, 3)
        Me.tbKitArmado.Name = "tbKitArmado"
        Me.tbKitArmado.Size = New System.Drawing.Size(17, 20)
        Me.tbKitArmado.TabIndex = 8
        Me.tbKitArmado.Text = "0"
        Me.tbKitArmado.Visible = False
        '
        'ucBuscarXP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbKitArmado)
        Me.Controls.Add(Me.tbCantidadSP)
        Me.Controls.Add(Me.tbRequiereSP)
        Me.Controls.Add(Me.tbExistencia)
        Me.Controls.Add(Me.tbIdCompraD)
        Me.Controls.Add(Me.tbIdCompraE)
        Me.Controls.Add(Me.tbProducto)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucBuscarXP"
        Me.Size = New System.Drawing.Size(745, 166)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbProducto As System.Windows.Forms.TextBox
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents tbIdCompraE As System.Windows.Forms.TextBox
    Friend WithEvents tbIdCompraD As System.Windows.Forms.TextBox
    Friend WithEvents tbExistencia As System.Windows.Forms.TextBox
    Friend WithEvents tbCantidadSP As System.Windows.Forms.TextBox
    Friend WithEvents tbRequiereSP As System.Windows.Forms.TextBox
    Friend WithEvents tbKitArmado As System.Windows.Forms.TextBox

End Class
