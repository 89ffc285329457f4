<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductosYServicios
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
        Me.UcProductosYServicios1 = New evveTo.ucProductosYServicios()
        Me.SuspendLayout()
        '
        'UcProductosYServicios1
        '
        Me.UcProductosYServicios1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcProductosYServicios1.Location = New System.Drawing.Point(0, 0)
        Me.UcProductosYServicios1.Name = "UcProductosYServicios1"
        Me.UcProductosYServicios1.Size = New System.Drawing.Size(987, 598)
        Me.UcProductosYServicios1.TabIndex = 0
        '
        'frmProductosYServicios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(987, 598)
        Me.Controls.Add(Me.UcProductosYServicios1)
        Me.Name = "frmProductosYServicios"
        Me.Text = "Productos y servicios"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcProductosYServicios1 As evveTo.ucProductosYServicios
End Class
