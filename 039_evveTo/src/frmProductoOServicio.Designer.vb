<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductoOServicio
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
        Me.UcProductoOServicio1 = New ucProductoOServicio()
        Me.SuspendLayout()
        '
        'UcProductoOServicio1
        '
        Me.UcProductoOServicio1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcProductoOServicio1.Location = New System.Drawing.Point(0, 0)
        Me.UcProductoOServicio1.Name = "UcProductoOServicio1"
        Me.UcProductoOServicio1.Size = New System.Drawing.Size(807, 198)
        Me.UcProductoOServicio1.TabIndex = 0
        '
        'frmProductoOServicio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 198)
        Me.Controls.Add(Me.UcProductoOServicio1)
        Me.MaximizeBox = False
        Me.Name = "frmProductoOServicio"
        Me.Text = "Producto o servicio"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcProductoOServicio1 As ucProductoOServicio
End Class
