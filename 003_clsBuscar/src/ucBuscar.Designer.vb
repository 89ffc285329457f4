<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBuscar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBuscar))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnZ = New System.Windows.Forms.Button()
        Me.btnY = New System.Windows.Forms.Button()
        Me.btnX = New System.Windows.Forms.Button()
        Me.btnW = New System.Windows.Forms.Button()
        Me.btnV = New System.Windows.Forms.Button()
        Me.btnU = New System.Windows.Forms.Button()
        Me.btnT = New System.Windows.Forms.Button()
        Me.btnS = New System.Windows.Forms.Button()
        Me.btnR = New System.Windows.Forms.Button()
        Me.btnQ = New System.Windows.Forms.Button()
        Me.btnP = New System.Windows.Forms.Button()
        Me.btnO = New System.Windows.Forms.Button()
        Me.btnÑ = New System.Windows.Forms.Button()
        Me.btnN = New System.Windows.Forms.Button()
        Me.btnM = New System.Windows.Forms.Button()
        Me.btnL = New System.Windows.Forms.Button()
        Me.btnK = New System.Windows.Forms.Button()
        Me.btnJ = New System.Windows.Forms.Button()
        Me.btnI = New System.Windows.Forms.Button()
        Me.btnH = New System.Windows.Forms.Button()
        Me.btnG = New System.Windows.Forms.Button()
        Me.btnF = New System.Windows.Forms.Button()
        Me.btnE = New System.Windows.Forms.Button()
        Me.btnD = New System.Windows.Forms.Button()
        Me.btnC = New System.Windows.Forms.Button()
        Me.btnB = New System.Windows.Forms.Button()
        Me.btnA = New System.Windows.Forms.Button()
        Me.tbRegistro = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbCadena = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbFotografia = New System.Windows.Forms.GroupBox()
        Me.pbFotografia = New System.Windows.Forms.PictureBox()
        Me.chbVerFotografia = New System.Windows.Forms.CheckBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvRegistros = New System.Windows.Forms.DataGridView()
        Me.dgvLlave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.gbFotografia.SuspendLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDescripcion.BackColor = System.Drawing.Color.Yellow
        Me.tbDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcion.Enabled = False
        Me.tbDescripcion.Location = New System.Drawing.Point(605, 329)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.ReadOnly = True
        Me.tbDescripcion.Size = New System.Drawing.Size(20, 20)
        Me.tbDescripcion.TabIndex = 7
        Me.tbDescripcion.TabStop = False
        Me.tbDescripcion.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnZ)
        Me.GroupBox1.Controls.Add(Me.btnY)
        Me.GroupBox1.Controls.Add(Me.btnX)
        Me.GroupBox1.Controls.Add(Me.btnW)
        Me.GroupBox1.Controls.Add(Me.btnV)
        Me.GroupBox1.Controls.Add(Me.btnU)
        Me.GroupBox1.Controls.Add(Me.btnT)
        Me.GroupBox1.Controls.Add(Me.btnS)
        Me.GroupBox1.Controls.Add(Me.btnR)
        Me.GroupBox1.Controls.Add(Me.btnQ)
        Me.GroupBox1.Controls.Add(Me.btnP)
        Me.GroupBox1.Controls.Add(Me.btnO)
        Me.GroupBox1.Controls.Add(Me.btnÑ)
        Me.GroupBox1.Controls.Add(Me.btnN)
        Me.GroupBox1.Controls.Add(Me.btnM)
        Me.GroupBox1.Controls.Add(Me.btnL)
        Me.GroupBox1.Controls.Add(Me.btnK)
        Me.GroupBox1.Controls.Add(Me.btnJ)
        Me.GroupBox1.Controls.Add(Me.btnI)
        Me.GroupBox1.Controls.Add(Me.btnH)
        Me.GroupBox1.Controls.Add(Me.btnG)
        Me.GroupBox1.Controls.Add(Me.btnF)
        Me.GroupBox1.Controls.Add(Me.btnE)
        Me.GroupBox1.Controls.Add(Me.btnD)
        Me.GroupBox1.Controls.Add(Me.btnC)
        Me.GroupBox1.Controls.Add(Me.btnB)
        Me.GroupBox1.Controls.Add(Me.btnA)
        Me.GroupBox1.Location = New System.Drawing.Point(563, 236)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 79)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleccion alfabetica"
        '
        'btnZ
        '
        Me.btnZ.Location = New System.Drawing.Point(222, 47)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Size = New System.Drawing.Size(18, 22)
        Me.btnZ.TabIndex = 26
        Me.btnZ.Text = "Z"
        Me.btnZ.UseVisualStyleBackColor = True
        '
        'btnY
        '
        Me.btnY.Location = New System.Drawing.Point(204, 47)
        Me.btnY.Name = "btnY"
        Me.btnY.Size = New System.Drawing.Size(18, 22)
        Me.btnY.TabIndex = 25
        Me.btnY.Text = "Y"
        Me.btnY.UseVisualStyleBackColor = True
        '
        'btnX
        '
        Me.btnX.Location = New System.Drawing.Point(186, 47)
        Me.btnX.Name = "btnX"
        Me.btnX.Size = New System.Drawing.Size(18, 22)
        Me.btnX.TabIndex = 24
        Me.btnX.Text = "X"
        Me.btnX.UseVisualStyleBackColor = True
        '
        'btnW
        '
        Me.btnW.Location = New System.Drawing.Point(168, 47)
        Me.btnW.Name = "btnW"
        Me.btnW.Size = New System.Drawing.Size(18, 22)
        Me.btnW.TabIndex = 23
        Me.btnW.Text = "W"
        Me.btnW.UseVisualStyleBackColor = True
        '
        'btnV
        '
        Me.btnV.Location = New System.Drawing.Point(150, 47)
        Me.btnV.Name = "btnV"
        Me.btnV.Size = New System.Drawing.Size(18, 22)
        Me.btnV.TabIndex = 22
        Me.btnV.Text = "V"
        Me.btnV.UseVisualStyleBackColor = True
        '
        'btnU
        '
        Me.btnU.Location = New System.Drawing.Point(132, 47)
        Me.btnU.Name = "btnU"
        Me.btnU.Size = New System.Drawing.Size(18, 22)
        Me.btnU.TabIndex = 21
        Me.btnU.Text = "U"
        Me.btnU.UseVisualStyleBackColor = True
        '
        'btnT
        '
        Me.btnT.Location = New System.Drawing.Point(114, 47)
        Me.btnT.Name = "btnT"
        Me.btnT.Size = New System.Drawing.Size(18, 22)
        Me.btnT.TabIndex = 20
        Me.btnT.Text = "T"
        Me.btnT.UseVisualStyleBackColor = True
        '
        'btnS
        '
        Me.btnS.Location = New System.Drawing.Point(96, 47)
        Me.btnS.Name = "btnS"
        Me.btnS.Size = New System.Drawing.Size(18, 22)
        Me.btnS.TabIndex = 19
        Me.btnS.Text = "S"
        Me.btnS.UseVisualStyleBackColor = True
        '
        'btnR
        '
        Me.btnR.Location = New System.Drawing.Point(78, 47)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(18, 22)
        Me.btnR.TabIndex = 18
        Me.btnR.Text = "R"
        Me.btnR.UseVisualStyleBackColor = True
        '
        'btnQ
        '
        Me.btnQ.Location = New System.Drawing.Point(60, 47)
        Me.btnQ.Name = "btnQ"
        Me.btnQ.Size = New System.Drawing.Size(18, 22)
        Me.btnQ.TabIndex = 17
        Me.btnQ.Text = "Q"
        Me.btnQ.UseVisualStyleBackColor = True
        '
        'btnP
        '
        Me.btnP.Location = New System.Drawing.Point(42, 47)
        Me.btnP.Name = "btnP"
        Me.btnP.Size = New System.Drawing.Size(18, 22)
        Me.btnP.TabIndex = 16
        Me.btnP.Text = "P"
        Me.btnP.UseVisualStyleBackColor = True
        '
        'btnO
        '
        Me.btnO.Location = New System.Drawing.Point(24, 47)
        Me.btnO.Name = "btnO"
        Me.btnO.Size = New System.Drawing.Size(18, 22)
        Me.btnO.TabIndex = 15
        Me.btnO.Text = "O"
        Me.btnO.UseVisualStyleBackColor = True
        '
        'btnÑ
        '
        Me.btnÑ.Location = New System.Drawing.Point(6, 47)
        Me.btnÑ.Name = "btnÑ"
        Me.btnÑ.Size = New System.Drawing.Size(18, 22)
        Me.btnÑ.TabIndex = 14
        Me.btnÑ.Text = "Ñ"
        Me.btnÑ.UseVisualStyleBackColor = True
        '
        'btnN
        '
        Me.btnN.Location = New System.Drawing.Point(240, 19)
        Me.btnN.Name = "btnN"
        Me.btnN.Size = New System.Drawing.Size(18, 22)
        Me.btnN.TabIndex = 13
        Me.btnN.Text = "N"
        Me.btnN.UseVisualStyleBackColor = True
        '
        'btnM
        '
        Me.btnM.Location = New System.Drawing.Point(222, 19)
        Me.btnM.Name = "btnM"
        Me.btnM.Size = New System.Drawing.Size(18, 22)
        Me.btnM.TabIndex = 12
        Me.btnM.Text = "M"
        Me.btnM.UseVisualStyleBackColor = True
        '
        'btnL
        '
        Me.btnL.Location = New System.Drawing.Point(204, 19)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(18, 22)
        Me.btnL.TabIndex = 11
        Me.btnL.Text = "L"
        Me.btnL.UseVisualStyleBackColor = True
        '
        'btnK
        '
        Me.btnK.Location = New System.Drawing.Point(186, 19)
        Me.btnK.Name = "btnK"
        Me.btnK.Size = New System.Drawing.Size(18, 22)
        Me.btnK.TabIndex = 10
        Me.btnK.Text = "K"
        Me.btnK.UseVisualStyleBackColor = True
        '
        'btnJ
        '
        Me.btnJ.Location = New System.Drawing.Point(168, 19)
        Me.btnJ.Name = "btnJ"
        Me.btnJ.Size = New System.Drawing.Size(18, 22)
        Me.btnJ.TabIndex = 9
        Me.btnJ.Text = "J"
        Me.btnJ.UseVisualStyleBackColor = True
        '
        'btnI
        '
        Me.btnI.Location = New System.Drawing.Point(150, 19)
        Me.btnI.Name = "btnI"
        Me.btnI.Size = New System.Drawing.Size(18, 22)
        Me.btnI.TabIndex = 8
        Me.btnI.Text = "I"
        Me.btnI.UseVisualStyleBackColor = True
        '
        'btnH
        '
        Me.btnH.Location = New System.Drawing.Point(132, 19)
        Me.btnH.Name = "btnH"
        Me.btnH.Size = New System.Drawing.Size(18, 22)
        Me.btnH.TabIndex = 7
        Me.btnH.Text = "H"
        Me.btnH.UseVisualStyleBackColor = True
        '
        'btnG
        '
        Me.btnG.Location = New System.Drawing.Point(114, 19)
        Me.btnG.Name = "btnG"
        Me.btnG.Size = New System.Drawing.Size(18, 22)
        Me.btnG.TabIndex = 6
        Me.btnG.Text = "G"
        Me.btnG.UseVisualStyleBackColor = True
        '
        'btnF
        '
        Me.btnF.Location = New System.Drawing.Point(96, 19)
        Me.btnF.Name = "btnF"
        Me.btnF.Size = New System.Drawing.Size(18, 22)
        Me.btnF.TabIndex = 5
        Me.btnF.Text = "F"
        Me.btnF.UseVisualStyleBackColor = True
        '
        'btnE
        '
        Me.btnE.Location = New System.Drawing.Point(78, 19)
        Me.btnE.Name = "btnE"
        Me.btnE.Size = New System.Drawing.Size(18, 22)
        Me.btnE.TabIndex = 4
        Me.btnE.Text = "E"
        Me.btnE.UseVisualStyleBackColor = True
        '
        'btnD
        '
        Me.btnD.Location = New System.Drawing.Point(60, 19)
        Me.btnD.Name = "btnD"
        Me.btnD.Size = New System.Drawing.Size(18, 22)
        Me.btnD.TabIndex = 3
        Me.btnD.Text = "D"
        Me.btnD.UseVisualStyleBackColor = True
        '
        'btnC
        '
        Me.btnC.Location = New System.Drawing.Point(42, 19)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(18, 22)
        Me.btnC.TabIndex = 2
        Me.btnC.Text = "C"
        Me.btnC.UseVisualStyleBackColor = True
        '
        'btnB
        '
        Me.btnB.Location = New System.Drawing.Point(24, 19)
        Me.btnB.Name = "btnB"
        Me.btnB.Size = New System.Drawing.Size(18, 22)
        Me.btnB.TabIndex = 1
        Me.btnB.Text = "B"
        Me.btnB.UseVisualStyleBackColor = True
        '
        'btnA
        '
        Me.btnA.Location = New System.Drawing.Point(6, 19)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(18, 22)
        Me.btnA.TabIndex = 0
        Me.btnA.Text = "A"
        Me.btnA.UseVisualStyleBackColor = True
        '
        'tbRegistro
        '
        Me.tbRegistro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegistro.BackColor = System.Drawing.Color.Yellow
        Me.tbRegistro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRegistro.Enabled = False
        Me.tbRegistro.Location = New System.Drawing.Point(583, 329)
        Me.tbRegistro.Name = "tbRegistro"
        Me.tbRegistro.ReadOnly = True
        Me.tbRegistro.Size = New System.Drawing.Size(20, 20)
        Me.tbRegistro.TabIndex = 6
        Me.tbRegistro.TabStop = False
        Me.tbRegistro.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.Location = New System.Drawing.Point(563, 316)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(264, 45)
        Me.btnAceptar.TabIndex = 8
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tbCadena
        '
        Me.tbCadena.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCadena.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCadena.Location = New System.Drawing.Point(53, 8)
        Me.tbCadena.Name = "tbCadena"
        Me.tbCadena.Size = New System.Drawing.Size(466, 21)
        Me.tbCadena.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Buscar"
        '
        'gbFotografia
        '
        Me.gbFotografia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFotografia.Controls.Add(Me.pbFotografia)
        Me.gbFotografia.Controls.Add(Me.chbVerFotografia)
        Me.gbFotografia.Location = New System.Drawing.Point(563, 6)
        Me.gbFotografia.Name = "gbFotografia"
        Me.gbFotografia.Size = New System.Drawing.Size(264, 224)
        Me.gbFotografia.TabIndex = 4
        Me.gbFotografia.TabStop = False
        Me.gbFotografia.Text = "Ver &fotografia"
        '
        'pbFotografia
        '
        Me.pbFotografia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbFotografia.Location = New System.Drawing.Point(6, 19)
        Me.pbFotografia.Name = "pbFotografia"
        Me.pbFotografia.Size = New System.Drawing.Size(252, 199)
        Me.pbFotografia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbFotografia.TabIndex = 22
        Me.pbFotografia.TabStop = False
        '
        'chbVerFotografia
        '
        Me.chbVerFotografia.AutoSize = True
        Me.chbVerFotografia.Location = New System.Drawing.Point(92, 0)
        Me.chbVerFotografia.Name = "chbVerFotografia"
        Me.chbVerFotografia.Size = New System.Drawing.Size(40, 17)
        Me.chbVerFotografia.TabIndex = 0
        Me.chbVerFotografia.Text = "No"
        Me.chbVerFotografia.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(523, 3)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 32)
        Me.btnBuscar.TabIndex = 2
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'dgvRegistros
        '
        Me.dgvRegistros.AllowUserToAddRows = False
        Me.dgvRegistros.AllowUserToDeleteRows = False
        Me.dgvRegistros.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvRegistros.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvRegistros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvRegistros.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRegistros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRegistros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvLlave, Me.dgvDescripcion})
        Me.dgvRegistros.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRegistros.Location = New System.Drawing.Point(4, 39)
        Me.dgvRegistros.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dgvRegistros.MultiSelect = False
        Me.dgvRegistros.Name = "dgvRegistros"
        Me.dgvRegistros.RowHeadersWidth = 51
        Me.dgvRegistros.RowTemplate.Height = 24
        Me.dgvRegistros.Size = New System.Drawing.Size(554, 322)
        Me.dgvRegistros.TabIndex = 3
        '
        'dgvLlave
        '
        Me.dgvLlave.HeaderText = "Llave"
        Me.dgvLlave.MinimumWidth = 6
        Me.dgvLlave.Name = "dgvLlave"
        Me.dgvLlave.ReadOnly = True
        Me.dgvLlave.Width = 58
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.MinimumWidth = 6
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'ucBuscar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvRegistros)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.tbRegistro)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbCadena)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gbFotografia)
        Me.Name = "ucBuscar"
        Me.Size = New System.Drawing.Size(831, 364)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbFotografia.ResumeLayout(False)
        Me.gbFotografia.PerformLayout()
        CType(Me.pbFotografia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnZ As System.Windows.Forms.Button
    Friend WithEvents btnY As System.Windows.Forms.Button
    Friend WithEvents btnX As System.Windows.Forms.Button
    Friend WithEvents btnW As System.Windows.Forms.Button
    Friend WithEvents btnV As System.Windows.Forms.Button
    Friend WithEvents btnU As System.Windows.Forms.Button
    Friend WithEvents btnT As System.Windows.Forms.Button
    Friend WithEvents btnS As System.Windows.Forms.Button
    Friend WithEvents btnR As System.Windows.Forms.Button
    Friend WithEvents btnQ As System.Windows.Forms.Button
    Friend WithEvents btnP As System.Windows.Forms.Button
    Friend WithEvents btnO As System.Windows.Forms.Button
    Friend WithEvents btnÑ As System.Windows.Forms.Button
    Friend WithEvents btnN As System.Windows.Forms.Button
    Friend WithEvents btnM As System.Windows.Forms.Button
    Friend WithEvents btnL As System.Windows.Forms.Button
    Friend WithEvents btnK As System.Windows.Forms.Button
    Friend WithEvents btnJ As System.Windows.Forms.Button
    Friend WithEvents btnI As System.Windows.Forms.Button
    Friend WithEvents btnH As System.Windows.Forms.Button
    Friend WithEvents btnG As System.Windows.Forms.Button
    Friend WithEvents btnF As System.Windows.Forms.Button
    Friend WithEvents btnE As System.Windows.Forms.Button
    Friend WithEvents btnD As System.Windows.Forms.Button
    Friend WithEvents btnC As System.Windows.Forms.Button
    Friend WithEvents btnB As System.Windows.Forms.Button
    Friend WithEvents btnA As System.Windows.Forms.Button
    Friend WithEvents tbRegistro As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbCadena As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbFotografia As System.Windows.Forms.GroupBox
    Friend WithEvents pbFotografia As System.Windows.Forms.PictureBox
    Friend WithEvents chbVerFotografia As System.Windows.Forms.CheckBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvRegistros As System.Windows.Forms.DataGridView
    Friend WithEvents dgvLlave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
