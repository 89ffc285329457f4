<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBXP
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgvProductos = New System.Windows.Forms.DataGridView
        Me.dgvProducto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvExistencia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvAlmacen = New System.Windows.Forms.DataGridViewButtonColumn
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvProducto, Me.dgvDescripcion, Me.dgvPrecio, Me.dgvExistencia, Me.dgvAlmacen})
        Me.dgvProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProductos.Location = New System.Drawing.Point(0, 0)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.Size = New System.Drawing.Size(800, 450)
        Me.dgvProductos.TabIndex = 49
        '
        'dgvProducto
        '
        Me.dgvProducto.HeaderText = "Producto"
        Me.dgvProducto.Name = "dgvProducto"
        Me.dgvProducto.ReadOnly = True
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripción"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        '
        'dgvPrecio
        '
        Me.dgvPrecio.HeaderText = "Precio"
        Me.dgvPrecio.Name = "dgvPrecio"
        Me.dgvPrecio.ReadOnly = True
        '
        'dgvExistencia
        '
        Me.dgvExistencia.HeaderText = "Existencia"
        Me.dgvExistencia.Name = "dgvExistencia"
        Me.dgvExistencia.ReadOnly = True
        '
        'dgvAlmacen
        '
        Me.dgvAlmacen.HeaderText = "Buscar almacen"
        Me.dgvAlmacen.Name = "dgvAlmacen"
        '
        'frmBXP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.dgvProductos)
        Me.Name = "frmBXP"
        Me.Text = "frmBXP"
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents dgvProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvExistencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAlmacen As System.Windows.Forms.DataGridViewButtonColumn
End Class
