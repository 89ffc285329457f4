<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotaDeCreditoP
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
        Me.UcNotaDeCreditoP1 = New ucNotaDeCreditoP()
        Me.SuspendLayout()
        '
        'UcNotaDeCreditoP1
        '
        Me.UcNotaDeCreditoP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcNotaDeCreditoP1.Location = New System.Drawing.Point(0, 0)
        Me.UcNotaDeCreditoP1.Name = "UcNotaDeCreditoP1"
        Me.UcNotaDeCreditoP1.Size = New System.Drawing.Size(743, 536)
        Me.UcNotaDeCreditoP1.TabIndex = 0
        '
        'frmNotaDeCreditoP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(743, 536)
        Me.Controls.Add(Me.UcNotaDeCreditoP1)
        Me.Name = "frmNotaDeCreditoP"
        Me.Text = "NOTA DE CREDITO DE PROVEEDOR"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcNotaDeCreditoP1 As ucNotaDeCreditoP
End Class
