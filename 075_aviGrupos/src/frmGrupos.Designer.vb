<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrupos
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
        Me.UcGrupos1 = New ucGrupos()
        Me.SuspendLayout()
        '
        'UcGrupos1
        '
        Me.UcGrupos1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcGrupos1.Name = "UcGrupos1"
        Me.UcGrupos1.TabIndex = 0
        '
        'frmGrupos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.UcGrupos1)
        Me.Name = "frmGrupos"
        Me.Text = "CATALOGO DE GRUPOS"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcGrupos1 As ucGrupos
End Class
