<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucProductos
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProductos))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbActualizar = New System.Windows.Forms.TextBox()
        Me.btnModificarPrecios = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.tbBuscar = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvRegistros = New System.Windows.Forms.DataGridView()
        Me.gbPaginar = New System.Windows.Forms.GroupBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCopiar = New System.Windows.Forms.Button()
        Me.btnMultiplicar = New System.Windows.Forms.Button()
        Me.btnKits = New System.Windows.Forms.Button()
        Me.btnSeries = New System.Windows.Forms.Button()
        Me.btnImagenesWeb = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPaginar.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(567, 4)
        Me.btnBuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(63, 52)
        Me.btnBuscar.TabIndex = 52
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbActualizar
        '
        Me.tbActualizar.BackColor = System.Drawing.Color.Yellow
        Me.tbActualizar.Enabled = False
        Me.tbActualizar.Location = New System.Drawing.Point(956, 481)
        Me.tbActualizar.Margin = New System.Windows.Forms.Padding(4)
        Me.tbActualizar.Name = "tbActualizar"
        Me.tbActualizar.Size = New System.Drawing.Size(21, 22)
        Me.tbActualizar.TabIndex = 51
        Me.tbActualizar.Visible = False
        '
        'btnModificarPrecios
        '
        Me.btnModificarPrecios.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificarPrecios.BackgroundImage = CType(resources.GetObject("btnModificarPrecios.BackgroundImage"), System.Drawing.Image)
        Me.btnModificarPrecios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificarPrecios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarPrecios.Location = New System.Drawing.Point(188, 454)
        Me.btnModificarPrecios.Margin = New System.Windows.Forms.Padding(4)
        Me.btnModificarPrecios.Name = "btnModificarPrecios"
        Me.btnModificarPrecios.Size = New System.Drawing.Size(92, 68)
        Me.btnModificarPrecios.TabIndex = 50
        Me.btnModificarPrecios.Text = "Modifica precio"
        Me.btnModificarPrecios.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificarPrecios.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(96, 454)
        Me.btnModificar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(92, 68)
        Me.btnModificar.TabIndex = 49
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.BackgroundImage = CType(resources.GetObject("btnNuevo.BackgroundImage"), System.Drawing.Image)
        Me.btnNuevo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNuevo.Enabled = False
        Me.btnNuevo.Location = New System.Drawing.Point(836, 454)
        Me.btnNuevo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(83, 68)
        Me.btnNuevo.TabIndex = 58
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = True
        Me.btnNuevo.Visible = False
        '
        'tbBuscar
        '
        Me.tbBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBuscar.Location = New System.Drawing.Point(115, 11)
        Me.tbBuscar.Margin = New System.Windows.Forms.Padding(4)
        Me.tbBuscar.Name = "tbBuscar"
        Me.tbBuscar.Size = New System.Drawing.Size(443, 34)
        Me.tbBuscar.TabIndex = 45
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 29)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Buscar"
        '
        'dgvRegistros
        '
        Me.dgvRegistros.AllowUserToAddRows = False
        Me.dgvRegistros.AllowUserToDeleteRows = False
        Me.dgvRegistros.AllowUserToOrderColumns = True
        Me.dgvRegistros.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvRegistros.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvRegistros.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRegistros.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvRegistros.ColumnHeadersHeight = 29
        Me.dgvRegistros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRegistros.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRegistros.Location = New System.Drawing.Point(4, 63)
        Me.dgvRegistros.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvRegistros.Name = "dgvRegistros"
        Me.dgvRegistros.RowHeadersWidth = 51
        Me.dgvRegistros.Size = New System.Drawing.Size(1004, 384)
        Me.dgvRegistros.TabIndex = 47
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
        Me.gbPaginar.Location = New System.Drawing.Point(632, -2)
        Me.gbPaginar.Margin = New System.Windows.Forms.Padding(4)
        Me.gbPaginar.Name = "gbPaginar"
        Me.gbPaginar.Padding = New System.Windows.Forms.Padding(4)
        Me.gbPaginar.Size = New System.Drawing.Size(375, 62)
        Me.gbPaginar.TabIndex = 46
        Me.gbPaginar.TabStop = False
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
        'btnCopiar
        '
        Me.btnCopiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopiar.BackgroundImage = CType(resources.GetObject("btnCopiar.BackgroundImage"), System.Drawing.Image)
        Me.btnCopiar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCopiar.Enabled = False
        Me.btnCopiar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopiar.Location = New System.Drawing.Point(293, 454)
        Me.btnCopiar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCopiar.Name = "btnCopiar"
        Me.btnCopiar.Size = New System.Drawing.Size(92, 68)
        Me.btnCopiar.TabIndex = 53
        Me.btnCopiar.Text = "Copiar"
        Me.btnCopiar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCopiar.UseVisualStyleBackColor = True
        Me.btnCopiar.Visible = False
        '
        'btnMultiplicar
        '
        Me.btnMultiplicar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMultiplicar.BackgroundImage = CType(resources.GetObject("btnMultiplicar.BackgroundImage"), System.Drawing.Image)
        Me.btnMultiplicar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnMultiplicar.Enabled = False
        Me.btnMultiplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMultiplicar.Location = New System.Drawing.Point(385, 454)
        Me.btnMultiplicar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMultiplicar.Name = "btnMultiplicar"
        Me.btnMultiplicar.Size = New System.Drawing.Size(92, 68)
        Me.btnMultiplicar.TabIndex = 54
        Me.btnMultiplicar.Text = "Copiar"
        Me.btnMultiplicar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMultiplicar.UseVisualStyleBackColor = True
        Me.btnMultiplicar.Visible = False
        '
        'btnKits
        '
        Me.btnKits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKits.BackgroundImage = CType(resources.GetObject("btnKits.BackgroundImage"), System.Drawing.Image)
        Me.btnKits.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKits.Location = New System.Drawing.Point(581, 454)
        Me.btnKits.Margin = New System.Windows.Forms.Padding(4)
        Me.btnKits.Name = "btnKits"
        Me.btnKits.Size = New System.Drawing.Size(92, 68)
        Me.btnKits.TabIndex = 56
        Me.btnKits.Text = "Kits"
        Me.btnKits.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnKits.UseVisualStyleBackColor = True
        '
        'btnSeries
        '
        Me.btnSeries.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSeries.BackgroundImage = CType(resources.GetObject("btnSeries.BackgroundImage"), System.Drawing.Image)
        Me.btnSeries.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSeries.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeries.Location = New System.Drawing.Point(489, 454)
        Me.btnSeries.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSeries.Name = "btnSeries"
        Me.btnSeries.Size = New System.Drawing.Size(92, 68)
        Me.btnSeries.TabIndex = 55
        Me.btnSeries.Text = "Series"
        Me.btnSeries.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeries.UseVisualStyleBackColor = True
        '
        'btnImagenesWeb
        '
        Me.btnImagenesWeb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImagenesWeb.BackgroundImage = CType(resources.GetObject("btnImagenesWeb.BackgroundImage"), System.Drawing.Image)
        Me.btnImagenesWeb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImagenesWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImagenesWeb.Location = New System.Drawing.Point(673, 454)
        Me.btnImagenesWeb.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImagenesWeb.Name = "btnImagenesWeb"
        Me.btnImagenesWeb.Size = New System.Drawing.Size(92, 68)
        Me.btnImagenesWeb.TabIndex = 57
        Me.btnImagenesWeb.Text = "Imagenes Web"
        Me.btnImagenesWeb.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImagenesWeb.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(4, 454)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(92, 68)
        Me.btnConsultar.TabIndex = 48
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'ucProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnImagenesWeb)
        Me.Controls.Add(Me.btnMultiplicar)
        Me.Controls.Add(Me.btnCopiar)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbActualizar)
        Me.Controls.Add(Me.btnModificarPrecios)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.tbBuscar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvRegistros)
        Me.Controls.Add(Me.gbPaginar)
        Me.Controls.Add(Me.btnKits)
        Me.Controls.Add(Me.btnSeries)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucProductos"
        Me.Size = New System.Drawing.Size(1012, 526)
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPaginar.ResumeLayout(False)
        Me.gbPaginar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBuscar As Button
    Friend WithEvents tbActualizar As TextBox
    Friend WithEvents btnModificarPrecios As Button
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
    Friend WithEvents btnCopiar As Button
    Friend WithEvents btnMultiplicar As Button
    Friend WithEvents btnKits As Button
    Friend WithEvents btnSeries As Button
    Friend WithEvents btnImagenesWeb As Button
    Friend WithEvents btnConsultar As Button
End Class
