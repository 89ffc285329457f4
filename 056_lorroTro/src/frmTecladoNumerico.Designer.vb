<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTecladoNumerico
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTecladoNumerico))
        Me.UcTecladoNumerico1 = New weldaDex.ucTecladoNumerico
        Me.SuspendLayout()
        '
        'UcTecladoNumerico1
        '
        Me.UcTecladoNumerico1.CampoDestino = Nothing
        Me.UcTecladoNumerico1.Location = New System.Drawing.Point(0, 0)
        Me.UcTecladoNumerico1.MaximumSize = New System.Drawing.Size(272, 224)
        Me.UcTecladoNumerico1.MinimumSize = New System.Drawing.Size(272, 224)
        Me.UcTecladoNumerico1.Name = "UcTecladoNumerico1"
        Me.UcTecladoNumerico1.Size = New System.Drawing.Size(272, 224)
        Me.UcTecladoNumerico1.TabIndex = 0
        Me.UcTecladoNumerico1.TecladoNEP = False
        '
        'frmTecladoNumerico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 225)
        Me.Controls.Add(Me.UcTecladoNumerico1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTecladoNumerico"
        Me.Text = "Teclado Numérico"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcTecladoNumerico1 As weldaDex.ucTecladoNumerico

End Class
