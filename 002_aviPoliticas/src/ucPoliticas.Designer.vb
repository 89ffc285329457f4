<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPoliticas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPoliticas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbActualizar = New System.Windows.Forms.TextBox()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.tbBuscar = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvRegistros = New System.Windows.Forms.DataGridView()
        Me.dgvIdPoliticaE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvVigente = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvModificarPolitica = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.gbPaginar = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPaginar.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(776, 4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 96
        Me.pbVideoTutorial.TabStop = False
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(136, 402)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(69, 55)
        Me.btnConsultar.TabIndex = 93
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(441, 9)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(47, 42)
        Me.btnBuscar.TabIndex = 88
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbActualizar
        '
        Me.tbActualizar.BackColor = System.Drawing.Color.Yellow
        Me.tbActualizar.Enabled = False
        Me.tbActualizar.Location = New System.Drawing.Point(298, 402)
        Me.tbActualizar.Name = "tbActualizar"
        Me.tbActualizar.Size = New System.Drawing.Size(17, 20)
        Me.tbActualizar.TabIndex = 95
        Me.tbActualizar.Visible = False
        '
        'btnBorrar
        '
        Me.btnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBorrar.BackgroundImage = CType(resources.GetObject("btnBorrar.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Location = New System.Drawing.Point(205, 402)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(69, 55)
        Me.btnBorrar.TabIndex = 94
        Me.btnBorrar.Text = "&Borrar"
        Me.btnBorrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(67, 402)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(69, 55)
        Me.btnModificar.TabIndex = 92
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.BackgroundImage = CType(resources.GetObject("btnNuevo.BackgroundImage"), System.Drawing.Image)
        Me.btnNuevo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNuevo.Location = New System.Drawing.Point(4, 402)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 55)
        Me.btnNuevo.TabIndex = 91
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'tbBuscar
        '
        Me.tbBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBuscar.Location = New System.Drawing.Point(88, 15)
        Me.tbBuscar.Name = "tbBuscar"
        Me.tbBuscar.Size = New System.Drawing.Size(348, 34)
        Me.tbBuscar.TabIndex = 87
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 29)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "Buscar"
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
        Me.dgvRegistros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRegistros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdPoliticaE, Me.dgvDescripcion, Me.dgvFecha, Me.dgvVigente, Me.dgvModificarPolitica})
        Me.dgvRegistros.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRegistros.Location = New System.Drawing.Point(4, 57)
        Me.dgvRegistros.Name = "dgvRegistros"
        Me.dgvRegistros.RowHeadersWidth = 51
        Me.dgvRegistros.Size = New System.Drawing.Size(796, 339)
        Me.dgvRegistros.TabIndex = 90
        '
        'dgvIdPoliticaE
        '
        Me.dgvIdPoliticaE.HeaderText = "IdPoliticaE"
        Me.dgvIdPoliticaE.MinimumWidth = 6
        Me.dgvIdPoliticaE.Name = "dgvIdPoliticaE"
        Me.dgvIdPoliticaE.ReadOnly = True
        Me.dgvIdPoliticaE.Width = 125
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 125
        '
        'dgvFecha
        '
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.MinimumWidth = 6
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 125
        '
        'dgvVigente
        '
        Me.dgvVigente.HeaderText = "Vigente"
        Me.dgvVigente.MinimumWidth = 6
        Me.dgvVigente.Name = "dgvVigente"
        Me.dgvVigente.ReadOnly = True
        Me.dgvVigente.Width = 125
        '
        'dgvModificarPolitica
        '
        Me.dgvModificarPolitica.HeaderText = "Modificar"
        Me.dgvModificarPolitica.MinimumWidth = 6
        Me.dgvModificarPolitica.Name = "dgvModificarPolitica"
        Me.dgvModificarPolitica.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvModificarPolitica.Width = 125
        '
        'gbPaginar
        '
        Me.gbPaginar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPaginar.Controls.Add(Me.tbPaginas)
        Me.gbPaginar.Controls.Add(Me.tbPagina)
        Me.gbPaginar.Controls.Add(Me.btnFinal)
        Me.gbPaginar.Controls.Add(Me.btnAdelante)
        Me.gbPaginar.Controls.Add(Me.btnAtras)
        Me.gbPaginar.Controls.Add(Me.btnInicio)
        Me.gbPaginar.Controls.Add(Me.Label2)
        Me.gbPaginar.Location = New System.Drawing.Point(490, 4)
        Me.gbPaginar.Name = "gbPaginar"
        Me.gbPaginar.Size = New System.Drawing.Size(281, 50)
        Me.gbPaginar.TabIndex = 89
        Me.gbPaginar.TabStop = False
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(156, 12)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 34)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(73, 12)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 34)
        Me.tbPagina.TabIndex = 2
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(243, 9)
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
        Me.btnAdelante.Location = New System.Drawing.Point(207, 9)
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
        Me.btnAtras.Location = New System.Drawing.Point(38, 9)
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
        Me.btnInicio.Location = New System.Drawing.Point(5, 9)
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
        Me.Label2.Location = New System.Drawing.Point(122, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 29)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucPoliticas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbActualizar)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.tbBuscar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvRegistros)
        Me.Controls.Add(Me.gbPaginar)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "ucPoliticas"
        Me.Size = New System.Drawing.Size(804, 462)
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPaginar.ResumeLayout(False)
        Me.gbPaginar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pbVideoTutorial As PictureBox
    Friend WithEvents btnConsultar As Button
    Friend WithEvents btnBuscar As Button
    Friend WithEvents tbActualizar As TextBox
    Friend WithEvents btnBorrar As Button
    Friend WithEvents btnModificar As Button
    Friend WithEvents btnNuevo As Button
    Friend WithEvents tbBuscar As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvRegistros As DataGridView
    Friend WithEvents gbPaginar As GroupBox
    Friend WithEvents tbPaginas As TextBox
    Friend WithEvents tbPagina As TextBox
    Friend WithEvents btnFinal As Button
    Friend WithEvents btnAdelante As Button
    Friend WithEvents btnAtras As Button
    Friend WithEvents btnInicio As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents dgvIdPoliticaE As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As DataGridViewTextBoxColumn
    Friend WithEvents dgvVigente As DataGridViewCheckBoxColumn
    Friend WithEvents dgvModificarPolitica As DataGridViewButtonColumn
End Class
