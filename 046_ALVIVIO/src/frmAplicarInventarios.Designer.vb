<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAplicarInventarios
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAplicarInventarios))
        Me.UcAplicarInventarios1 = New ralbeVia.ucAplicarInventarios()
        Me.SuspendLayout()
        '
        'UcAplicarInventarios1
        '
        Me.UcAplicarInventarios1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcAplicarInventarios1.Location = New System.Drawing.Point(0, 0)
        Me.UcAplicarInventarios1.Name = "UcAplicarInventarios1"
        Me.UcAplicarInventarios1.Size = New System.Drawing.Size(871, 511)
        Me.UcAplicarInventarios1.TabIndex = 0
        '
        'frmAplicarInventarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 511)
        Me.Controls.Add(Me.UcAplicarInventarios1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAplicarInventarios"
        Me.Text = "Aplicar Inventarios"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcAplicarInventarios1 As ralbeVia.ucAplicarInventarios

End Class
