<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucMembretes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMembretes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblFecha = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbNumero = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvDescripciones = New System.Windows.Forms.DataGridView()
        Me.dgvRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBold = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvDobleTamaño = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvModificar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tbLinea = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnAgregarLinea = New System.Windows.Forms.Button()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbTipoDeImpresora = New System.Windows.Forms.ComboBox()
        Me.cmbAnchoDelPapel = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbCPL = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbDALRIVIK = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chbBold = New System.Windows.Forms.CheckBox()
        Me.lblBold = New System.Windows.Forms.Label()
        Me.lblDobleSize = New System.Windows.Forms.Label()
        Me.chbDoubleSize = New System.Windows.Forms.CheckBox()
        CType(Me.dgvDescripciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFecha
        '
        Me.lblFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFecha.Location = New System.Drawing.Point(165, 537)
        Me.lblFecha.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.ReadOnly = True
        Me.lblFecha.Size = New System.Drawing.Size(163, 22)
        Me.lblFecha.TabIndex = 24
        Me.lblFecha.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 540)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Fecha de actualizacion"
        '
        'lblUsuario
        '
        Me.lblUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUsuario.Location = New System.Drawing.Point(165, 508)
        Me.lblUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.ReadOnly = True
        Me.lblUsuario.Size = New System.Drawing.Size(163, 22)
        Me.lblUsuario.TabIndex = 22
        Me.lblUsuario.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 512)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 16)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Usuario"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(704, 489)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(83, 76)
        Me.btnAceptar.TabIndex = 25
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Location = New System.Drawing.Point(96, 33)
        Me.tbDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(688, 22)
        Me.tbDescripcion.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 37)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descripcion"
        '
        'tbNumero
        '
        Me.tbNumero.Location = New System.Drawing.Point(96, 5)
        Me.tbNumero.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNumero.Name = "tbNumero"
        Me.tbNumero.ReadOnly = True
        Me.tbNumero.Size = New System.Drawing.Size(43, 22)
        Me.tbNumero.TabIndex = 1
        Me.tbNumero.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Numero"
        '
        'dgvDescripciones
        '
        Me.dgvDescripciones.AllowUserToAddRows = False
        Me.dgvDescripciones.AllowUserToDeleteRows = False
        Me.dgvDescripciones.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvDescripciones.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDescripciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDescripciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDescripciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDescripciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvRegistro, Me.dgvDescripcion, Me.dgvBold, Me.dgvDobleTamaño, Me.dgvModificar, Me.dgvBorrar})
        Me.dgvDescripciones.Location = New System.Drawing.Point(8, 94)
        Me.dgvDescripciones.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDescripciones.Name = "dgvDescripciones"
        Me.dgvDescripciones.RowHeadersWidth = 51
        Me.dgvDescripciones.Size = New System.Drawing.Size(777, 334)
        Me.dgvDescripciones.TabIndex = 8
        '
        'dgvRegistro
        '
        Me.dgvRegistro.HeaderText = "R."
        Me.dgvRegistro.MinimumWidth = 6
        Me.dgvRegistro.Name = "dgvRegistro"
        Me.dgvRegistro.ReadOnly = True
        Me.dgvRegistro.Width = 49
        '
        'dgvDescripcion
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvDescripcion.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 108
        '
        'dgvBold
        '
        Me.dgvBold.HeaderText = "Negritas"
        Me.dgvBold.MinimumWidth = 6
        Me.dgvBold.Name = "dgvBold"
        Me.dgvBold.Width = 64
        '
        'dgvDobleTamaño
        '
        Me.dgvDobleTamaño.HeaderText = "Doble tamaño"
        Me.dgvDobleTamaño.MinimumWidth = 6
        Me.dgvDobleTamaño.Name = "dgvDobleTamaño"
        Me.dgvDobleTamaño.Width = 98
        '
        'dgvModificar
        '
        Me.dgvModificar.HeaderText = "Modificar"
        Me.dgvModificar.MinimumWidth = 6
        Me.dgvModificar.Name = "dgvModificar"
        Me.dgvModificar.Width = 68
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.MinimumWidth = 6
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 50
        '
        'tbLinea
        '
        Me.tbLinea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbLinea.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbLinea.Location = New System.Drawing.Point(57, 443)
        Me.tbLinea.Margin = New System.Windows.Forms.Padding(4)
        Me.tbLinea.MaxLength = 40
        Me.tbLinea.Name = "tbLinea"
        Me.tbLinea.Size = New System.Drawing.Size(637, 22)
        Me.tbLinea.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 448)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Linea"
        '
        'btnAgregarLinea
        '
        Me.btnAgregarLinea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgregarLinea.BackgroundImage = CType(resources.GetObject("btnAgregarLinea.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregarLinea.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAgregarLinea.Location = New System.Drawing.Point(704, 431)
        Me.btnAgregarLinea.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAgregarLinea.Name = "btnAgregarLinea"
        Me.btnAgregarLinea.Size = New System.Drawing.Size(81, 50)
        Me.btnAgregarLinea.TabIndex = 20
        Me.btnAgregarLinea.Text = "Subir"
        Me.btnAgregarLinea.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregarLinea.UseVisualStyleBackColor = True
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(751, 0)
        Me.pbVideoTutorial.Margin = New System.Windows.Forms.Padding(4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(33, 31)
        Me.pbVideoTutorial.TabIndex = 86
        Me.pbVideoTutorial.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 63)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Tipo de Imp."
        '
        'cmbTipoDeImpresora
        '
        Me.cmbTipoDeImpresora.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeImpresora.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeImpresora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeImpresora.FormattingEnabled = True
        Me.cmbTipoDeImpresora.Items.AddRange(New Object() {"Escritorio", "Portatil"})
        Me.cmbTipoDeImpresora.Location = New System.Drawing.Point(96, 60)
        Me.cmbTipoDeImpresora.Name = "cmbTipoDeImpresora"
        Me.cmbTipoDeImpresora.Size = New System.Drawing.Size(160, 24)
        Me.cmbTipoDeImpresora.TabIndex = 5
        '
        'cmbAnchoDelPapel
        '
        Me.cmbAnchoDelPapel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAnchoDelPapel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAnchoDelPapel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnchoDelPapel.FormattingEnabled = True
        Me.cmbAnchoDelPapel.Items.AddRange(New Object() {"48", "58", "80"})
        Me.cmbAnchoDelPapel.Location = New System.Drawing.Point(383, 60)
        Me.cmbAnchoDelPapel.Name = "cmbAnchoDelPapel"
        Me.cmbAnchoDelPapel.Size = New System.Drawing.Size(70, 24)
        Me.cmbAnchoDelPapel.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(270, 64)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Ancho del papel"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 471)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Caracteres:"
        '
        'tbCPL
        '
        Me.tbCPL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbCPL.Location = New System.Drawing.Point(158, 469)
        Me.tbCPL.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCPL.Name = "tbCPL"
        Me.tbCPL.ReadOnly = True
        Me.tbCPL.Size = New System.Drawing.Size(43, 22)
        Me.tbCPL.TabIndex = 14
        Me.tbCPL.TabStop = False
        Me.tbCPL.Text = "0"
        Me.tbCPL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(205, 472)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Max. (Letra normal)"
        '
        'tbDALRIVIK
        '
        Me.tbDALRIVIK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbDALRIVIK.Location = New System.Drawing.Point(86, 469)
        Me.tbDALRIVIK.Margin = New System.Windows.Forms.Padding(4)
        Me.tbDALRIVIK.Name = "tbDALRIVIK"
        Me.tbDALRIVIK.ReadOnly = True
        Me.tbDALRIVIK.Size = New System.Drawing.Size(43, 22)
        Me.tbDALRIVIK.TabIndex = 12
        Me.tbDALRIVIK.TabStop = False
        Me.tbDALRIVIK.Text = "0"
        Me.tbDALRIVIK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(132, 472)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "de"
        '
        'chbBold
        '
        Me.chbBold.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbBold.AutoSize = True
        Me.chbBold.Location = New System.Drawing.Point(441, 469)
        Me.chbBold.Name = "chbBold"
        Me.chbBold.Size = New System.Drawing.Size(47, 20)
        Me.chbBold.TabIndex = 17
        Me.chbBold.Text = "No"
        Me.chbBold.UseVisualStyleBackColor = True
        '
        'lblBold
        '
        Me.lblBold.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBold.AutoSize = True
        Me.lblBold.Location = New System.Drawing.Point(380, 472)
        Me.lblBold.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBold.Name = "lblBold"
        Me.lblBold.Size = New System.Drawing.Size(58, 16)
        Me.lblBold.TabIndex = 16
        Me.lblBold.Text = "Negritas"
        '
        'lblDobleSize
        '
        Me.lblDobleSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDobleSize.AutoSize = True
        Me.lblDobleSize.Location = New System.Drawing.Point(503, 472)
        Me.lblDobleSize.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDobleSize.Name = "lblDobleSize"
        Me.lblDobleSize.Size = New System.Drawing.Size(92, 16)
        Me.lblDobleSize.TabIndex = 18
        Me.lblDobleSize.Text = "Doble tamaño"
        '
        'chbDoubleSize
        '
        Me.chbDoubleSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbDoubleSize.AutoSize = True
        Me.chbDoubleSize.Location = New System.Drawing.Point(604, 469)
        Me.chbDoubleSize.Name = "chbDoubleSize"
        Me.chbDoubleSize.Size = New System.Drawing.Size(47, 20)
        Me.chbDoubleSize.TabIndex = 19
        Me.chbDoubleSize.Text = "No"
        Me.chbDoubleSize.UseVisualStyleBackColor = True
        '
        'ucMembretes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblDobleSize)
        Me.Controls.Add(Me.chbDoubleSize)
        Me.Controls.Add(Me.lblBold)
        Me.Controls.Add(Me.chbBold)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbDALRIVIK)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbCPL)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbAnchoDelPapel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbTipoDeImpresora)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.btnAgregarLinea)
        Me.Controls.Add(Me.tbLinea)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dgvDescripciones)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbNumero)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucMembretes"
        Me.Size = New System.Drawing.Size(791, 569)
        CType(Me.dgvDescripciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvDescripciones As System.Windows.Forms.DataGridView
    Friend WithEvents tbLinea As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAgregarLinea As System.Windows.Forms.Button
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoDeImpresora As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAnchoDelPapel As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbCPL As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dgvRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBold As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvDobleTamaño As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvModificar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dgvBorrar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents tbDALRIVIK As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chbBold As System.Windows.Forms.CheckBox
    Friend WithEvents lblBold As System.Windows.Forms.Label
    Friend WithEvents lblDobleSize As System.Windows.Forms.Label
    Friend WithEvents chbDoubleSize As System.Windows.Forms.CheckBox

End Class
