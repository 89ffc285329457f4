<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnaquel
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
        Me.UcAnaquel1 = New ucAnaquel()
        Me.SuspendLayout()
        '
        'UcAnaquel1
        '
        Me.UcAnaquel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcAnaquel1.Location = New System.Drawing.Point(0, 0)
        Me.UcAnaquel1.Name = "UcAnaquel1"
        Me.UcAnaquel1.Size = New System.Drawing.Size(420, 250)
        Me.UcAnaquel1.TabIndex = 0
        '
        'frmAnaquel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 250)
        Me.Controls.Add(Me.UcAnaquel1)
        Me.MaximizeBox = False
        Me.Name = "frmAnaquel"
        Me.Text = "Anaquel"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcAnaquel1 As ucAnaquel
End Class
