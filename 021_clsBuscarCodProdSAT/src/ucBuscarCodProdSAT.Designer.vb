<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBuscarCodProdSAT
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBuscarCodProdSAT))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cbClases = New System.Windows.Forms.ComboBox()
        Me.cbGrupos = New System.Windows.Forms.ComboBox()
        Me.cbDivisiones = New System.Windows.Forms.ComboBox()
        Me.cbTipos = New System.Windows.Forms.ComboBox()
        Me.lblClase = New System.Windows.Forms.Label()
        Me.lblGrupo = New System.Windows.Forms.Label()
        Me.lblDivision = New System.Windows.Forms.Label()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.gbBotonesPaginacion = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbRegistro = New System.Windows.Forms.TextBox()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbCadena = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbBotonesPaginacion.SuspendLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbClases
        '
        Me.cbClases.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbClases.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbClases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbClases.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbClases.FormattingEnabled = True
        Me.cbClases.Location = New System.Drawing.Point(67, 82)
        Me.cbClases.Name = "cbClases"
        Me.cbClases.Size = New System.Drawing.Size(461, 23)
        Me.cbClases.TabIndex = 7
        '
        'cbGrupos
        '
        Me.cbGrupos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbGrupos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbGrupos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGrupos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGrupos.FormattingEnabled = True
        Me.cbGrupos.Location = New System.Drawing.Point(67, 55)
        Me.cbGrupos.Name = "cbGrupos"
        Me.cbGrupos.Size = New System.Drawing.Size(461, 23)
        Me.cbGrupos.TabIndex = 5
        '
        'cbDivisiones
        '
        Me.cbDivisiones.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbDivisiones.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbDivisiones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDivisiones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDivisiones.FormattingEnabled = True
        Me.cbDivisiones.Location = New System.Drawing.Point(67, 29)
        Me.cbDivisiones.Name = "cbDivisiones"
        Me.cbDivisiones.Size = New System.Drawing.Size(461, 23)
        Me.cbDivisiones.TabIndex = 3
        '
        'cbTipos
        '
        Me.cbTipos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbTipos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbTipos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipos.FormattingEnabled = True
        Me.cbTipos.Location = New System.Drawing.Point(67, 3)
        Me.cbTipos.Name = "cbTipos"
        Me.cbTipos.Size = New System.Drawing.Size(461, 23)
        Me.cbTipos.TabIndex = 1
        '
        'lblClase
        '
        Me.lblClase.AutoSize = True
        Me.lblClase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClase.Location = New System.Drawing.Point(5, 87)
        Me.lblClase.Name = "lblClase"
        Me.lblClase.Size = New System.Drawing.Size(38, 13)
        Me.lblClase.TabIndex = 6
        Me.lblClase.Text = "Clase"
        '
        'lblGrupo
        '
        Me.lblGrupo.AutoSize = True
        Me.lblGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupo.Location = New System.Drawing.Point(5, 60)
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.Size = New System.Drawing.Size(41, 13)
        Me.lblGrupo.TabIndex = 4
        Me.lblGrupo.Text = "Grupo"
        '
        'lblDivision
        '
        Me.lblDivision.AutoSize = True
        Me.lblDivision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDivision.Location = New System.Drawing.Point(5, 34)
        Me.lblDivision.Name = "lblDivision"
        Me.lblDivision.Size = New System.Drawing.Size(52, 13)
        Me.lblDivision.TabIndex = 2
        Me.lblDivision.Text = "División"
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.Location = New System.Drawing.Point(5, 8)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(32, 13)
        Me.lblTipo.TabIndex = 0
        Me.lblTipo.Text = "Tipo"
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
        Me.gbBotonesPaginacion.Location = New System.Drawing.Point(142, 140)
        Me.gbBotonesPaginacion.Name = "gbBotonesPaginacion"
        Me.gbBotonesPaginacion.Size = New System.Drawing.Size(264, 50)
        Me.gbBotonesPaginacion.TabIndex = 13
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
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToOrderColumns = True
        Me.dgvProductos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvProductos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Location = New System.Drawing.Point(3, 196)
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.ReadOnly = True
        Me.dgvProductos.Size = New System.Drawing.Size(523, 245)
        Me.dgvProductos.TabIndex = 14
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(463, 447)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(63, 58)
        Me.btnAceptar.TabIndex = 15
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbRegistro
        '
        Me.tbRegistro.BackColor = System.Drawing.Color.Yellow
        Me.tbRegistro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegistro.Enabled = False
        Me.tbRegistro.Location = New System.Drawing.Point(26, 157)
        Me.tbRegistro.Name = "tbRegistro"
        Me.tbRegistro.ReadOnly = True
        Me.tbRegistro.Size = New System.Drawing.Size(20, 20)
        Me.tbRegistro.TabIndex = 11
        Me.tbRegistro.TabStop = False
        Me.tbRegistro.Visible = False
        '
        'tbSalir
        '
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(52, 157)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.ReadOnly = True
        Me.tbSalir.Size = New System.Drawing.Size(20, 20)
        Me.tbSalir.TabIndex = 12
        Me.tbSalir.TabStop = False
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(490, 106)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(39, 37)
        Me.btnBuscar.TabIndex = 10
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbCadena
        '
        Me.tbCadena.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCadena.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCadena.Location = New System.Drawing.Point(67, 113)
        Me.tbCadena.Name = "tbCadena"
        Me.tbCadena.Size = New System.Drawing.Size(418, 23)
        Me.tbCadena.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "&Buscar"
        '
        'ucBuscarCodProdSAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbCadena)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.tbRegistro)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dgvProductos)
        Me.Controls.Add(Me.gbBotonesPaginacion)
        Me.Controls.Add(Me.cbClases)
        Me.Controls.Add(Me.cbGrupos)
        Me.Controls.Add(Me.cbDivisiones)
        Me.Controls.Add(Me.cbTipos)
        Me.Controls.Add(Me.lblClase)
        Me.Controls.Add(Me.lblGrupo)
        Me.Controls.Add(Me.lblDivision)
        Me.Controls.Add(Me.lblTipo)
        Me.Name = "ucBuscarCodProdSAT"
        Me.Size = New System.Drawing.Size(530, 509)
        Me.gbBotonesPaginacion.ResumeLayout(False)
        Me.gbBotonesPaginacion.PerformLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbClases As System.Windows.Forms.ComboBox
    Friend WithEvents cbGrupos As System.Windows.Forms.ComboBox
    Friend WithEvents cbDivisiones As System.Windows.Forms.ComboBox
    Friend WithEvents cbTipos As System.Windows.Forms.ComboBox
    Friend WithEvents lblClase As System.Windows.Forms.Label
    Friend WithEvents lblGrupo As System.Windows.Forms.Label
    Friend WithEvents lblDivision As System.Windows.Forms.Label
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents gbBotonesPaginacion As System.Windows.Forms.GroupBox
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbRegistro As System.Windows.Forms.TextBox
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents tbCadena As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
