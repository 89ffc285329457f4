<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlazas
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
        Me.UcPlazas1 = New ucPlazas()
        Me.SuspendLayout()
        '
        'UcPlazas1
        '
        Me.UcPlazas1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPlazas1.Name = "UcPlazas1"
        Me.UcPlazas1.TabIndex = 0
        '
        'frmPlazas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.UcPlazas1)
        Me.Name = "frmPlazas"
        Me.Text = "CATALOGO DE PLAZAS"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcPlazas1 As ucPlazas
End Class
