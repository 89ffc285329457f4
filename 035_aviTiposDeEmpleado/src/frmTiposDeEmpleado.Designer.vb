<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTiposDeEmpleado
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
        Me.UcTiposDeEmpleado1 = New ucTiposDeEmpleado()
        Me.SuspendLayout()
        '
        'UcTiposDeEmpleado1
        '
        Me.UcTiposDeEmpleado1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcTiposDeEmpleado1.Name = "UcTiposDeEmpleado1"
        Me.UcTiposDeEmpleado1.TabIndex = 0
        '
        'frmTiposDeEmpleado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.UcTiposDeEmpleado1)
        Me.Name = "frmTiposDeEmpleado"
        Me.Text = "CATALOGO DE TIPOS DE EMPLEADO"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcTiposDeEmpleado1 As ucTiposDeEmpleado
End Class
