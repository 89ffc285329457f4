<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTecladoAlfanumerico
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTecladoAlfanumerico))
        Me.UcTecladoAlfanumerico1 = New weldaDex.ucTecladoAlfanumerico
        Me.SuspendLayout()
        '
        'UcTecladoAlfanumerico1
        '
        Me.UcTecladoAlfanumerico1.CampoDestino = Nothing
        Me.UcTecladoAlfanumerico1.Location = New System.Drawing.Point(0, 0)
        Me.UcTecladoAlfanumerico1.MaximumSize = New System.Drawing.Size(1030, 226)
        Me.UcTecladoAlfanumerico1.MinimumSize = New System.Drawing.Size(1030, 226)
        Me.UcTecladoAlfanumerico1.Name = "UcTecladoAlfanumerico1"
        Me.UcTecladoAlfanumerico1.Size = New System.Drawing.Size(1030, 226)
        Me.UcTecladoAlfanumerico1.TabIndex = 0
        Me.UcTecladoAlfanumerico1.TecladoANEP = False
        '
        'frmTecladoAlfanumerico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1035, 228)
        Me.Controls.Add(Me.UcTecladoAlfanumerico1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTecladoAlfanumerico"
        Me.Text = "Teclado Alfanumérico"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcTecladoAlfanumerico1 As weldaDex.ucTecladoAlfanumerico

End Class
