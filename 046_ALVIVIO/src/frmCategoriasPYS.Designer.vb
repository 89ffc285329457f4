<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategoriasPYS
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
        Me.UcCategoriasPYS1 = New evveTo.ucCategoriasPYS()
        Me.SuspendLayout()
        '
        'UcCategoriasPYS1
        '
        Me.UcCategoriasPYS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCategoriasPYS1.Location = New System.Drawing.Point(0, 0)
        Me.UcCategoriasPYS1.Name = "UcCategoriasPYS1"
        Me.UcCategoriasPYS1.Size = New System.Drawing.Size(958, 521)
        Me.UcCategoriasPYS1.TabIndex = 0
        '
        'frmCategoriasPYS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(958, 521)
        Me.Controls.Add(Me.UcCategoriasPYS1)
        Me.Name = "frmCategoriasPYS"
        Me.Text = "Categorías de productos y servicios"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcCategoriasPYS1 As evveTo.ucCategoriasPYS
End Class
