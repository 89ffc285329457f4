<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaDeProductos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListaDeProductos))
        Me.dgvRegistros = New System.Windows.Forms.DataGridView()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblProducto = New System.Windows.Forms.Label()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvRegistros
        '
        Me.dgvRegistros.AllowUserToAddRows = False
        Me.dgvRegistros.AllowUserToDeleteRows = False
        Me.dgvRegistros.AllowUserToOrderColumns = True
        Me.dgvRegistros.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvRegistros.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRegistros.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRegistros.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvRegistros.ColumnHeadersHeight = 29
        Me.dgvRegistros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRegistros.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRegistros.Location = New System.Drawing.Point(0, 73)
        Me.dgvRegistros.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvRegistros.Name = "dgvRegistros"
        Me.dgvRegistros.RowHeadersWidth = 51
        Me.dgvRegistros.Size = New System.Drawing.Size(1153, 246)
        Me.dgvRegistros.TabIndex = 48
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.Location = New System.Drawing.Point(1070, 324)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(81, 64)
        Me.btnAceptar.TabIndex = 49
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbPaginas)
        Me.GroupBox1.Controls.Add(Me.tbPagina)
        Me.GroupBox1.Controls.Add(Me.btnFinal)
        Me.GroupBox1.Controls.Add(Me.btnAdelante)
        Me.GroupBox1.Controls.Add(Me.btnAtras)
        Me.GroupBox1.Controls.Add(Me.btnInicio)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(778, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(375, 62)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(208, 15)
        Me.tbPaginas.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(61, 34)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(97, 15)
        Me.tbPagina.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(61, 34)
        Me.tbPagina.TabIndex = 2
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(324, 11)
        Me.btnFinal.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(44, 43)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(276, 11)
        Me.btnAdelante.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(44, 43)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(51, 11)
        Me.btnAtras.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(44, 43)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(7, 11)
        Me.btnInicio.Margin = New System.Windows.Forms.Padding(4)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(44, 43)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(163, 17)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 29)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbSalir
        '
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(749, 12)
        Me.tbSalir.Margin = New System.Windows.Forms.Padding(4)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.Size = New System.Drawing.Size(21, 22)
        Me.tbSalir.TabIndex = 52
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(405, 25)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Compras en donde aparece el producto: "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(3, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 15)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Ultima compra."
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label4.Location = New System.Drawing.Point(3, 322)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 15)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Primera compra."
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 324)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1153, 17)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Seleccione el registro a modificar y de clic en [Aceptar]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProducto
        '
        Me.lblProducto.AutoSize = True
        Me.lblProducto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducto.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblProducto.Location = New System.Drawing.Point(47, 31)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(92, 22)
        Me.lblProducto.TabIndex = 57
        Me.lblProducto.Text = "Producto "
        '
        'frmListaDeProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1154, 391)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvRegistros)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblProducto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmListaDeProductos"
        Me.Text = "Lista de Productos"
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvRegistros As DataGridView
    Friend WithEvents btnAceptar As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tbPaginas As TextBox
    Friend WithEvents tbPagina As TextBox
    Friend WithEvents btnFinal As Button
    Friend WithEvents btnAdelante As Button
    Friend WithEvents btnAtras As Button
    Friend WithEvents btnInicio As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents tbSalir As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblProducto As Label
End Class
