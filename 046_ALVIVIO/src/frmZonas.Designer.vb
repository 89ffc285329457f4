<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZonas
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
        Me.UcZonas1 = New norsaVia.ucZonas()
        Me.SuspendLayout()
        '
        'UcZonas1
        '
        Me.UcZonas1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcZonas1.Location = New System.Drawing.Point(0, 0)
        Me.UcZonas1.Name = "UcZonas1"
        Me.UcZonas1.Size = New System.Drawing.Size(748, 481)
        Me.UcZonas1.TabIndex = 0
        '
        'frmZonas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 481)
        Me.Controls.Add(Me.UcZonas1)
        Me.Name = "frmZonas"
        Me.Text = "Zonas"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcZonas1 As norsaVia.ucZonas
End Class
