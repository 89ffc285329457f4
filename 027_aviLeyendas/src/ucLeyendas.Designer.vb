<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucLeyendas
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucLeyendas))
        Me.tbLinea = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgvDescripciones = New System.Windows.Forms.DataGridView()
        Me.dgvRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNegritas = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvDoubleSize = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvModificar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblFecha = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbNumero = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAgregarLinea = New System.Windows.Forms.Button()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.cmbAnchoDelPapel = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbTipoDeImpresora = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDobleSize = New System.Windows.Forms.Label()
        Me.chbDoubleSize = New System.Windows.Forms.CheckBox()
        Me.lblBold = New System.Windows.Forms.Label()
        Me.chbBold = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbDALRIVIK = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbCPL = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.dgvDescripciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'dgvDescripciones
        '
        Me.dgvDescripciones.AllowUserToAddRows = False
        Me.dgvDescripciones.AllowUserToDeleteRows = False
        Me.dgvDescripciones.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvDescripciones.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvDescripciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDescripciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDescripciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvRegistro, Me.dgvDescripcion, Me.dgvNegritas, Me.dgvDoubleSize, Me.dgvModificar, Me.dgvBorrar})
        Me.dgvDescripciones.Location = New System.Drawing.Point(8, 90)
        Me.dgvDescripciones.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDescripciones.Name = "dgvDescripciones"
        Me.dgvDescripciones.RowHeadersWidth = 51
        Me.dgvDescripciones.Size = New System.Drawing.Size(777, 336)
        Me.dgvDescripciones.TabIndex = 8
        '
        'dgvRegistro
        '
        Me.dgvRegistro.HeaderText = "R."
        Me.dgvRegistro.MinimumWidth = 6
        Me.dgvRegistro.Name = "dgvRegistro"
        Me.dgvRegistro.ReadOnly = True
        Me.dgvRegistro.Width = 125
        '
        'dgvDescripcion
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvDescripcion.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 125
        '
        'dgvNegritas
        '
        Me.dgvNegritas.HeaderText = "Negritas"
        Me.dgvNegritas.MinimumWidth = 6
        Me.dgvNegritas.Name = "dgvNegritas"
        Me.dgvNegritas.Width = 125
        '
        'dgvDoubleSize
        '
        Me.dgvDoubleSize.HeaderText = "Doble tamaño"
        Me.dgvDoubleSize.MinimumWidth = 6
        Me.dgvDoubleSize.Name = "dgvDoubleSize"
        Me.dgvDoubleSize.Width = 125
        '
        'dgvModificar
        '
        Me.dgvModificar.HeaderText = "Modificar"
        Me.dgvModificar.MinimumWidth = 6
        Me.dgvModificar.Name = "dgvModificar"
        Me.dgvModificar.Width = 125
        '
        'dgvBorrar
        '
        Me.dgvBorrar.HeaderText = "Borrar"
        Me.dgvBorrar.MinimumWidth = 6
        Me.dgvBorrar.Name = "dgvBorrar"
        Me.dgvBorrar.Width = 125
        '
        'lblFecha
        '
        Me.lblFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFecha.Location = New System.Drawing.Point(165, 541)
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
        Me.Label4.Location = New System.Drawing.Point(4, 544)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Fecha de actualizacion"
        '
        'lblUsuario
        '
        Me.lblUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUsuario.Location = New System.Drawing.Point(165, 512)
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
        Me.Label3.Location = New System.Drawing.Point(4, 516)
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
        Me.tbDescripcion.Location = New System.Drawing.Point(96, 32)
        Me.tbDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.Size = New System.Drawing.Size(688, 22)
        Me.tbDescripcion.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 36)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descripcion"
        '
        'tbNumero
        '
        Me.tbNumero.Location = New System.Drawing.Point(96, 4)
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
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Numero"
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
        Me.pbVideoTutorial.Location = New System.Drawing.Point(754, 0)
        Me.pbVideoTutorial.Margin = New System.Windows.Forms.Padding(4)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(33, 31)
        Me.pbVideoTutorial.TabIndex = 87
        Me.pbVideoTutorial.TabStop = False
        '
        'cmbAnchoDelPapel
        '
        Me.cmbAnchoDelPapel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAnchoDelPapel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAnchoDelPapel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnchoDelPapel.FormattingEnabled = True
        Me.cmbAnchoDelPapel.Items.AddRange(New Object() {"48", "58", "80"})
        Me.cmbAnchoDelPapel.Location = New System.Drawing.Point(383, 59)
        Me.cmbAnchoDelPapel.Name = "cmbAnchoDelPapel"
        Me.cmbAnchoDelPapel.Size = New System.Drawing.Size(70, 24)
        Me.cmbAnchoDelPapel.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(270, 63)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Ancho del papel"
        '
        'cmbTipoDeImpresora
        '
        Me.cmbTipoDeImpresora.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeImpresora.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeImpresora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeImpresora.FormattingEnabled = True
        Me.cmbTipoDeImpresora.Items.AddRange(New Object() {"Escritorio", "Portatil"})
        Me.cmbTipoDeImpresora.Location = New System.Drawing.Point(96, 59)
        Me.cmbTipoDeImpresora.Name = "cmbTipoDeImpresora"
        Me.cmbTipoDeImpresora.Size = New System.Drawing.Size(160, 24)
        Me.cmbTipoDeImpresora.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 62)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Tipo de Imp."
        '
        'lblDobleSize
        '
        Me.lblDobleSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDobleSize.AutoSize = True
        Me.lblDobleSize.Location = New System.Drawing.Point(502, 472)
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
        Me.chbDoubleSize.Location = New System.Drawing.Point(603, 469)
        Me.chbDoubleSize.Name = "chbDoubleSize"
        Me.chbDoubleSize.Size = New System.Drawing.Size(47, 20)
        Me.chbDoubleSize.TabIndex = 19
        Me.chbDoubleSize.Text = "No"
        Me.chbDoubleSize.UseVisualStyleBackColor = True
        '
        'lblBold
        '
        Me.lblBold.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBold.AutoSize = True
        Me.lblBold.Location = New System.Drawing.Point(379, 472)
        Me.lblBold.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBold.Name = "lblBold"
        Me.lblBold.Size = New System.Drawing.Size(58, 16)
        Me.lblBold.TabIndex = 16
        Me.lblBold.Text = "Negritas"
        '
        'chbBold
        '
        Me.chbBold.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chbBold.AutoSize = True
        Me.chbBold.Location = New System.Drawing.Point(440, 469)
        Me.chbBold.Name = "chbBold"
        Me.chbBold.Size = New System.Drawing.Size(47, 20)
        Me.chbBold.TabIndex = 17
        Me.chbBold.Text = "No"
        Me.chbBold.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(131, 472)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "de"
        '
        'tbDALRIVIK
        '
        Me.tbDALRIVIK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbDALRIVIK.Location = New System.Drawing.Point(85, 469)
        Me.tbDALRIVIK.Margin = New System.Windows.Forms.Padding(4)
        Me.tbDALRIVIK.Name = "tbDALRIVIK"
        Me.tbDALRIVIK.ReadOnly = True
        Me.tbDALRIVIK.Size = New System.Drawing.Size(43, 22)
        Me.tbDALRIVIK.TabIndex = 12
        Me.tbDALRIVIK.TabStop = False
        Me.tbDALRIVIK.Text = "0"
        Me.tbDALRIVIK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(204, 472)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Max. (Letra normal)"
        '
        'tbCPL
        '
        Me.tbCPL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbCPL.Location = New System.Drawing.Point(157, 469)
        Me.tbCPL.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCPL.Name = "tbCPL"
        Me.tbCPL.ReadOnly = True
        Me.tbCPL.Size = New System.Drawing.Size(43, 22)
        Me.tbCPL.TabIndex = 14
        Me.tbCPL.TabStop = False
        Me.tbCPL.Text = "0"
        Me.tbCPL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 471)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Caracteres:"
        '
        'ucLeyendas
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
        Me.Name = "ucLeyendas"
        Me.Size = New System.Drawing.Size(791, 569)
        CType(Me.dgvDescripciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbLinea As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents dgvDescripciones As DataGridView
    Friend WithEvents lblFecha As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lblUsuario As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnAceptar As Button
    Friend WithEvents tbDescripcion As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tbNumero As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnAgregarLinea As Button
    Friend WithEvents pbVideoTutorial As PictureBox
    Friend WithEvents dgvRegistro As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvNegritas As DataGridViewCheckBoxColumn
    Friend WithEvents dgvDoubleSize As DataGridViewCheckBoxColumn
    Friend WithEvents dgvModificar As DataGridViewButtonColumn
    Friend WithEvents dgvBorrar As DataGridViewButtonColumn
    Friend WithEvents cmbAnchoDelPapel As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents cmbTipoDeImpresora As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents lblDobleSize As Label
    Friend WithEvents chbDoubleSize As CheckBox
    Friend WithEvents lblBold As Label
    Friend WithEvents chbBold As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents tbDALRIVIK As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents tbCPL As TextBox
    Friend WithEvents Label8 As Label
End Class
