<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubCategoria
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
        Me.UcSubCategoria1 = New ucSubCategoria()
        Me.SuspendLayout()
        '
        'UcSubCategoria1
        '
        Me.UcSubCategoria1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcSubCategoria1.Location = New System.Drawing.Point(0, 0)
        Me.UcSubCategoria1.Name = "UcSubCategoria1"
        Me.UcSubCategoria1.Size = New System.Drawing.Size(668, 194)
        Me.UcSubCategoria1.TabIndex = 0
        '
        'frmSubCategoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 194)
        Me.Controls.Add(Me.UcSubCategoria1)
        Me.MaximizeBox = False
        Me.Name = "frmSubCategoria"
        Me.Text = "Subcategoría"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcSubCategoria1 As ucSubCategoria
End Class
