<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapturarEstructura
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
        Me.UcCapturarEstructura1 = New ucCapturarEstructura()
        Me.SuspendLayout()
        '
        'UcCapturarEstructura1
        '
        Me.UcCapturarEstructura1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcCapturarEstructura1.Location = New System.Drawing.Point(0, 0)
        Me.UcCapturarEstructura1.Name = "UcCapturarEstructura1"
        Me.UcCapturarEstructura1.Size = New System.Drawing.Size(718, 410)
        Me.UcCapturarEstructura1.TabIndex = 0
        '
        'frmCapturarEstructura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 410)
        Me.Controls.Add(Me.UcCapturarEstructura1)
        Me.MaximizeBox = False
        Me.Name = "frmCapturarEstructura"
        Me.Text = "Estructura del generador de códigos"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcCapturarEstructura1 As ucCapturarEstructura
End Class
