<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrupos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGrupos))
        Me.clbGrupos = New System.Windows.Forms.CheckedListBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbNombreDelGrupo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbGrupo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'clbGrupos
        '
        Me.clbGrupos.FormattingEnabled = True
        Me.clbGrupos.Location = New System.Drawing.Point(10, 84)
        Me.clbGrupos.Name = "clbGrupos"
        Me.clbGrupos.Size = New System.Drawing.Size(314, 169)
        Me.clbGrupos.TabIndex = 10
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 257)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(314, 10)
        Me.ProgressBar1.TabIndex = 11
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Enabled = False
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(261, 273)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 12
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(234, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Crear una copia de las autorizaciones del grupo:"
        '
        'tbNombreDelGrupo
        '
        Me.tbNombreDelGrupo.Location = New System.Drawing.Point(10, 31)
        Me.tbNombreDelGrupo.Name = "tbNombreDelGrupo"
        Me.tbNombreDelGrupo.Size = New System.Drawing.Size(314, 20)
        Me.tbNombreDelGrupo.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Especifique un nombre unico de grupo"
        '
        'tbGrupo
        '
        Me.tbGrupo.BackColor = System.Drawing.Color.Yellow
        Me.tbGrupo.Enabled = False
        Me.tbGrupo.Location = New System.Drawing.Point(309, 62)
        Me.tbGrupo.Name = "tbGrupo"
        Me.tbGrupo.ReadOnly = True
        Me.tbGrupo.Size = New System.Drawing.Size(14, 20)
        Me.tbGrupo.TabIndex = 17
        Me.tbGrupo.TabStop = False
        Me.tbGrupo.Text = "0"
        Me.tbGrupo.Visible = False
        '
        'frmGrupos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(333, 341)
        Me.Controls.Add(Me.tbGrupo)
        Me.Controls.Add(Me.clbGrupos)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbNombreDelGrupo)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGrupos"
        Me.Text = "Grupos de acceso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents clbGrupos As CheckedListBox
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents btnAceptar As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents tbNombreDelGrupo As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents tbGrupo As TextBox
End Class
