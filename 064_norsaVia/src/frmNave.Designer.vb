<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNave
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UcNave1 = New ucNave()
        Me.SuspendLayout()
        '
        'UcNave1
        '
        Me.UcNave1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcNave1.Location = New System.Drawing.Point(0, 0)
        Me.UcNave1.Name = "UcNave1"
        Me.UcNave1.Size = New System.Drawing.Size(563, 259)
        Me.UcNave1.TabIndex = 0
        '
        'frmNave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 259)
        Me.Controls.Add(Me.UcNave1)
        Me.MaximizeBox = False
        Me.Name = "frmNave"
        Me.Text = "Nave"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcNave1 As ucNave
End Class
