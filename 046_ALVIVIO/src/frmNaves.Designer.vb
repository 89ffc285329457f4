<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNaves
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
        Me.UcNaves1 = New norsaVia.ucNaves()
        Me.SuspendLayout()
        '
        'UcNaves1
        '
        Me.UcNaves1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcNaves1.Location = New System.Drawing.Point(0, 0)
        Me.UcNaves1.Name = "UcNaves1"
        Me.UcNaves1.Size = New System.Drawing.Size(748, 481)
        Me.UcNaves1.TabIndex = 0
        '
        'frmNaves
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 481)
        Me.Controls.Add(Me.UcNaves1)
        Me.Name = "frmNaves"
        Me.Text = "Naves"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcNaves1 As norsaVia.ucNaves
End Class
