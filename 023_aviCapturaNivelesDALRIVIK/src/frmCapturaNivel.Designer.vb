<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapturaNivel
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
        Me.UcCapturaNivel1 = New ucCapturaNivel()
        Me.SuspendLayout()
        '
        'UcCapturaNivel1
        '
        Me.UcCapturaNivel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCapturaNivel1.Location = New System.Drawing.Point(0, 0)
        Me.UcCapturaNivel1.Name = "UcCapturaNivel1"
        Me.UcCapturaNivel1.Size = New System.Drawing.Size(577, 107)
        Me.UcCapturaNivel1.TabIndex = 0
        '
        'frmCapturaNivel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(577, 107)
        Me.Controls.Add(Me.UcCapturaNivel1)
        Me.MaximizeBox = False
        Me.Name = "frmCapturaNivel"
        Me.Text = "Nivel"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcCapturaNivel1 As ucCapturaNivel
End Class
