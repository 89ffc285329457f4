<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListasYPorcentajes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListasYPorcentajes))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvLdP = New System.Windows.Forms.DataGridView()
        Me.dgvLdPxProducto = New System.Windows.Forms.DataGridView()
        Me.NumeroDeLista = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CantidadDeProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EditarLista = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.BorrarLista = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvLista = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPorcDiferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEditar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvLdP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLdPxProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvLdP)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvLdPxProducto)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 386)
        Me.SplitContainer1.SplitterDistance = 193
        Me.SplitContainer1.TabIndex = 0
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(66, 392)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(69, 55)
        Me.btnModificar.TabIndex = 51
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.BackgroundImage = CType(resources.GetObject("btnNuevo.BackgroundImage"), System.Drawing.Image)
        Me.btnNuevo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNuevo.Location = New System.Drawing.Point(4, 392)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 55)
        Me.btnNuevo.TabIndex = 50
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnBorrar
        '
        Me.btnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBorrar.BackgroundImage = CType(resources.GetObject("btnBorrar.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Location = New System.Drawing.Point(135, 392)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(69, 55)
        Me.btnBorrar.TabIndex = 52
        Me.btnBorrar.Text = "&Borrar"
        Me.btnBorrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(267, 17)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Listas y porcentaje de precios base"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(400, 17)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Listas y porcentaje diferencial de precios registrados."
        '
        'dgvLdP
        '
        Me.dgvLdP.AllowUserToAddRows = False
        Me.dgvLdP.AllowUserToDeleteRows = False
        Me.dgvLdP.AllowUserToOrderColumns = True
        Me.dgvLdP.AllowUserToResizeRows = False
        Me.dgvLdP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLdP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLdP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumeroDeLista, Me.Porcentaje, Me.CantidadDeProducto, Me.EditarLista, Me.BorrarLista})
        Me.dgvLdP.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLdP.Location = New System.Drawing.Point(3, 25)
        Me.dgvLdP.Name = "dgvLdP"
        Me.dgvLdP.Size = New System.Drawing.Size(794, 165)
        Me.dgvLdP.TabIndex = 54
        '
        'dgvLdPxProducto
        '
        Me.dgvLdPxProducto.AllowUserToAddRows = False
        Me.dgvLdPxProducto.AllowUserToDeleteRows = False
        Me.dgvLdPxProducto.AllowUserToOrderColumns = True
        Me.dgvLdPxProducto.AllowUserToResizeRows = False
        Me.dgvLdPxProducto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLdPxProducto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLdPxProducto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvLista, Me.dgvPorcDiferencia, Me.dgvPrecioFinal, Me.dgvCantidad, Me.dgvEditar, Me.dgvBorrar})
        Me.dgvLdPxProducto.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLdPxProducto.Location = New System.Drawing.Point(3, 25)
        Me.dgvLdPxProducto.Name = "dgvLdPxProducto"
        Me.dgvLdPxProducto.Size = New System.Drawing.Size(794, 161)
        Me.dgvLdPxProducto.TabIndex = 55
        '
        'NumeroDeLista
        '
        Me.NumeroDeLista.HeaderText = "Lista"
        Me.NumeroDeLista.Name = "NumeroDeLista"
        Me.NumeroDeLista.ReadOnly = True
        '
        'Porcentaje
        '
        Me.Porcentaje.HeaderText = "% Dif."
        Me.Porcentaje.Name = "Porcentaje"
        Me.Porcentaje.ReadOnly = True
        '
        'CantidadDeProducto
        '
        Me.CantidadDeProducto.HeaderText = "Cantidad"
        Me.CantidadDeProducto.Name = "CantidadDeProducto"
        Me.CantidadDeProducto.ReadOnly = True
        '
        'EditarLista
        '
        Me.EditarLista.HeaderText = "Editar"
        Me.EditarLista.Name = "EditarLista"
        '
        'BorrarLista
        '
        Me.BorrarLista.HeaderText = "Borrar"
        Me.BorrarLista.Name = "BorrarLista"
        '
        'dgvLista
        '
        Me.dgvLista.HeaderText = "Lista"
        Me.dgvLista.Name = "dgvLista"
        Me.dgvLista.ReadOnly = True
        '
        'dgvPorcDiferencia
        '
        Me.dgvPorcDiferencia.HeaderText = "% Dif."
        Me.dgvPorcDiferencia.Name = "dgvPorcDiferencia"
        Me.dgvPorcDiferencia.ReadOnly = True
        '
        'dgvPrecioFinal
        '
        Me.dgvPrecioFinal.HeaderText = "Precio final"
        Me.dgvPrecioFinal.Name = "dgvPrecioFinal"
        Me.dgvPrecioFinal.ReadOnly = True
        '
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        '
        'dgvEditar
        '
        Me.dgvEditar.HeaderText = "Editar"
        Me.dgvEditar.Name = "dgvEditar"
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.Name = "dgvBorrar"
        '
        'frmListasYPorcentajes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmListasYPorcentajes"
        Me.Text = "Listas y Porcentajes"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvLdP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLdPxProducto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvLdP As System.Windows.Forms.DataGridView
    Friend WithEvents dgvLdPxProducto As System.Windows.Forms.DataGridView
    Friend WithEvents NumeroDeLista As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CantidadDeProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EditarLista As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents BorrarLista As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvLista As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPorcDiferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioFinal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEditar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvBorrar As System.Windows.Forms.DataGridViewButtonColumn
End Class
