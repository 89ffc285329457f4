<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNiveles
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
        Me.UcNiveles1 = New ucNiveles()
        Me.SuspendLayout()
        '
        'UcNiveles1
        '
        Me.UcNiveles1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcNiveles1.Name = "UcNiveles1"
        Me.UcNiveles1.TabIndex = 0
        '
        'frmNiveles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 434)
        Me.Controls.Add(Me.UcNiveles1)
        Me.Name = "frmNiveles"
        Me.Text = "CATALOGO DE NIVELES"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcNiveles1 As ucNiveles
End Class
