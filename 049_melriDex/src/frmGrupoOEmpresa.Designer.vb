<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrupoOEmpresa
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
        Me.UcGrupoOEmpresa1 = New ucGrupoOEmpresa()
        Me.SuspendLayout()
        '
        'UcGrupoOEmpresa1
        '
        Me.UcGrupoOEmpresa1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcGrupoOEmpresa1.Location = New System.Drawing.Point(0, 0)
        Me.UcGrupoOEmpresa1.Name = "UcGrupoOEmpresa1"
        Me.UcGrupoOEmpresa1.Size = New System.Drawing.Size(707, 533)
        Me.UcGrupoOEmpresa1.TabIndex = 0
        '
        'frmGrupoOEmpresa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 533)
        Me.Controls.Add(Me.UcGrupoOEmpresa1)
        Me.Name = "frmGrupoOEmpresa"
        Me.Text = "Grupo o empresa"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcGrupoOEmpresa1 As ucGrupoOEmpresa
End Class
