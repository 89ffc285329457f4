<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNivel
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
        Me.UcNivel1 = New ucNivel()
        Me.SuspendLayout()
        '
        'UcNivel1
        '
        Me.UcNivel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcNivel1.Name = "UcNivel1"
        Me.UcNivel1.TabIndex = 0
        '
        'frmNivel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 159)
        Me.Controls.Add(Me.UcNivel1)
        Me.Name = "frmNivel"
        Me.Text = "NIVEL DE ESCALAFON"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcNivel1 As ucNivel
End Class
