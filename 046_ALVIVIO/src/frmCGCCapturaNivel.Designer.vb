<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCGCCapturaNivel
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
        Me.UcCapturaNiveles1 = New aviCapturaNivelesDALRIVIK.ucCapturaNiveles()
        Me.SuspendLayout()
        '
        'UcCapturaNiveles1
        '
        Me.UcCapturaNiveles1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCapturaNiveles1.Location = New System.Drawing.Point(0, 0)
        Me.UcCapturaNiveles1.Name = "UcCapturaNiveles1"
        Me.UcCapturaNiveles1.Size = New System.Drawing.Size(763, 428)
        Me.UcCapturaNiveles1.TabIndex = 0
        '
        'frmCGCCapturaNivel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(763, 428)
        Me.Controls.Add(Me.UcCapturaNiveles1)
        Me.MaximizeBox = False
        Me.Name = "frmCGCCapturaNivel"
        Me.Text = "Captura de niveles"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcCapturaNiveles1 As aviCapturaNivelesDALRIVIK.ucCapturaNiveles
End Class
