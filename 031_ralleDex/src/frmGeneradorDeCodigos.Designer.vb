<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneradorDeCodigos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeneradorDeCodigos))
        UcGeneradorDeCodigos1 = New landaLia.ucGeneradorDeCodigos()
        Me.SuspendLayout()
        '
        'UcGeneradorDeCodigos1
        '
        Me.UcGeneradorDeCodigos1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcGeneradorDeCodigos1.Location = New System.Drawing.Point(0, 0)
        Me.UcGeneradorDeCodigos1.Name = "UcGeneradorDeCodigos1"
        Me.UcGeneradorDeCodigos1.Size = New System.Drawing.Size(539, 509)
        Me.UcGeneradorDeCodigos1.TabIndex = 0
        '
        'frmGeneradorDeCodigos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 509)
        Me.Controls.Add(Me.UcGeneradorDeCodigos1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGeneradorDeCodigos"
        Me.Text = "Generador de Códigos"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcGeneradorDeCodigos1 As landaLia.ucGeneradorDeCodigos
End Class
