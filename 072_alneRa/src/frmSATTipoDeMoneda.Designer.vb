<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSATTipoDeMoneda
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
        Me.UcSATTipoDeMoneda1 = New ucSATTipoDeMoneda()
        Me.SuspendLayout()
        '
        'UcSATTipoDeMoneda1
        '
        Me.UcSATTipoDeMoneda1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSATTipoDeMoneda1.Location = New System.Drawing.Point(0, 0)
        Me.UcSATTipoDeMoneda1.Name = "UcSATTipoDeMoneda1"
        Me.UcSATTipoDeMoneda1.Size = New System.Drawing.Size(730, 360)
        Me.UcSATTipoDeMoneda1.TabIndex = 0
        '
        'frmSATTipoDeMoneda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 360)
        Me.Controls.Add(Me.UcSATTipoDeMoneda1)
        Me.MaximizeBox = False
        Me.Name = "frmSATTipoDeMoneda"
        Me.Text = "Tipo de cambio"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcSATTipoDeMoneda1 As ucSATTipoDeMoneda
End Class
