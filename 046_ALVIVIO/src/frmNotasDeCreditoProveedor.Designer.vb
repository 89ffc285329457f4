<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotasDeCreditoProveedor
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
        Me.UcNDCProveedor1 = New aviNDCProveedor.ucNDCProveedor()
        Me.SuspendLayout()
        '
        'UcNDCProveedor1
        '
        Me.UcNDCProveedor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcNDCProveedor1.Location = New System.Drawing.Point(0, 0)
        Me.UcNDCProveedor1.Name = "UcNDCProveedor1"
        Me.UcNDCProveedor1.Size = New System.Drawing.Size(933, 512)
        Me.UcNDCProveedor1.TabIndex = 0
        '
        'frmNotasDeCreditoProveedor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 512)
        Me.Controls.Add(Me.UcNDCProveedor1)
        Me.Name = "frmNotasDeCreditoProveedor"
        Me.Text = "NOTAS DE CREDITO DE PROVEEDORES"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcNDCProveedor1 As aviNDCProveedor.ucNDCProveedor
End Class
