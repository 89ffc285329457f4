<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubCategoriasPYS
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
        Me.UcSubCategorias1 = New evveTo.ucSubCategorias()
        Me.SuspendLayout()
        '
        'UcSubCategorias1
        '
        Me.UcSubCategorias1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSubCategorias1.Location = New System.Drawing.Point(0, 0)
        Me.UcSubCategorias1.Name = "UcSubCategorias1"
        Me.UcSubCategorias1.Size = New System.Drawing.Size(984, 596)
        Me.UcSubCategorias1.TabIndex = 0
        '
        'frmSubCategoriasPYS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 596)
        Me.Controls.Add(Me.UcSubCategorias1)
        Me.Name = "frmSubCategoriasPYS"
        Me.Text = "Subcategorías de productos y servicios"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcSubCategorias1 As evveTo.ucSubCategorias
End Class
