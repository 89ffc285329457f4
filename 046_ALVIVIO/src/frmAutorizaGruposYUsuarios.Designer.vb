<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutorizaGruposYUsuarios
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutorizaGruposYUsuarios))
        Me.UcAutorizaGruposYUsuarios1 = New aviAutorizacionDeIngreso.ucAutorizaGruposYUsuarios()
        Me.SuspendLayout()
        '
        'UcAutorizaGruposYUsuarios1
        '
        Me.UcAutorizaGruposYUsuarios1.BaseDeDatos = ""
        Me.UcAutorizaGruposYUsuarios1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcAutorizaGruposYUsuarios1.Location = New System.Drawing.Point(0, 0)
        Me.UcAutorizaGruposYUsuarios1.Name = "UcAutorizaGruposYUsuarios1"
        Me.UcAutorizaGruposYUsuarios1.Servidor = ""
        Me.UcAutorizaGruposYUsuarios1.Size = New System.Drawing.Size(697, 481)
        Me.UcAutorizaGruposYUsuarios1.TabIndex = 0
        '
        'frmAutorizaGruposYUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 481)
        Me.Controls.Add(Me.UcAutorizaGruposYUsuarios1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAutorizaGruposYUsuarios"
        Me.Text = "Autoriza Grupos y Usuarios"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcAutorizaGruposYUsuarios1 As aviAutorizacionDeIngreso.ucAutorizaGruposYUsuarios

End Class
