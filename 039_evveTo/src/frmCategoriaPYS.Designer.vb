<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategoriaPYS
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
        Me.UcCategoria1 = New ucCategoria()
        Me.SuspendLayout()
        '
        'UcCategoria1
        '
        Me.UcCategoria1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcCategoria1.Location = New System.Drawing.Point(0, 0)
        Me.UcCategoria1.Name = "UcCategoria1"
        Me.UcCategoria1.Size = New System.Drawing.Size(521, 194)
        Me.UcCategoria1.TabIndex = 0
        '
        'frmCategoriaPYS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 194)
        Me.Controls.Add(Me.UcCategoria1)
        Me.MaximizeBox = False
        Me.Name = "frmCategoriaPYS"
        Me.Text = "Categoría"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcCategoria1 As ucCategoria
End Class
