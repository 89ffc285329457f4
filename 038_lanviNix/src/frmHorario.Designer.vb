<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHorario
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
        Me.UcHorario1 = New ucHorario()
        Me.SuspendLayout()
        '
        'UcHorario1
        '
        Me.UcHorario1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcHorario1.Name = "UcHorario1"
        Me.UcHorario1.TabIndex = 0
        '
        'frmHorario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 665)
        Me.Controls.Add(Me.UcHorario1)
        Me.Name = "frmHorario"
        Me.Text = "HORARIO"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcHorario1 As ucHorario
End Class
