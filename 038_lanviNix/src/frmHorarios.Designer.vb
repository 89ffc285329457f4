<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHorarios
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
        Me.UcHorarios1 = New ucHorarios()
        Me.SuspendLayout()
        '
        'UcHorarios1
        '
        Me.UcHorarios1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcHorarios1.Name = "UcHorarios1"
        Me.UcHorarios1.TabIndex = 0
        '
        'frmHorarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.UcHorarios1)
        Me.Name = "frmHorarios"
        Me.Text = "CATALOGO DE HORARIOS"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcHorarios1 As ucHorarios
End Class
