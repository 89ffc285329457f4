<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGruposOEmpresas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UcGruposOEmpresas1 = New ucGruposOEmpresas()
        Me.SuspendLayout()
        '
        'UcGruposOEmpresas1
        '
        Me.UcGruposOEmpresas1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcGruposOEmpresas1.Location = New System.Drawing.Point(0, 0)
        Me.UcGruposOEmpresas1.Name = "UcGruposOEmpresas1"
        Me.UcGruposOEmpresas1.Size = New System.Drawing.Size(900, 560)
        Me.UcGruposOEmpresas1.TabIndex = 0
        '
        'frmGruposOEmpresas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.UcGruposOEmpresas1)
        Me.Name = "frmGruposOEmpresas"
        Me.Text = "Grupos o empresas"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcGruposOEmpresas1 As ucGruposOEmpresas
End Class
