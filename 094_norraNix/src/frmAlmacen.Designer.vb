<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlmacen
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
        Me.UcAlmacen1 = New ucAlmacen()
        Me.SuspendLayout()
        '
        'UcAlmacen1
        '
        Me.UcAlmacen1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcAlmacen1.Location = New System.Drawing.Point(0, 0)
        Me.UcAlmacen1.Name = "UcAlmacen1"
        Me.UcAlmacen1.Size = New System.Drawing.Size(901, 520)
        Me.UcAlmacen1.TabIndex = 0
        '
        'frmAlmacen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 520)
        Me.Controls.Add(Me.UcAlmacen1)
        Me.MaximizeBox = False
        Me.Name = "frmAlmacen"
        Me.Text = "Almacén"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcAlmacen1 As ucAlmacen
End Class
