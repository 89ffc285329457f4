<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZona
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
        Me.UcZona1 = New ucZona()
        Me.SuspendLayout()
        '
        'UcZona1
        '
        Me.UcZona1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcZona1.Location = New System.Drawing.Point(0, 0)
        Me.UcZona1.Name = "UcZona1"
        Me.UcZona1.Size = New System.Drawing.Size(543, 140)
        Me.UcZona1.TabIndex = 0
        '
        'frmZona
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 140)
        Me.Controls.Add(Me.UcZona1)
        Me.MaximizeBox = False
        Me.Name = "frmZona"
        Me.Text = "Zona"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcZona1 As ucZona
End Class
