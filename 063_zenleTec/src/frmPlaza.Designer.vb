<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlaza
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlaza))
        Me.UcPlaza1 = New aviPlazas.ucPlaza
        Me.SuspendLayout()
        '
        'UcPlaza1
        '
        Me.UcPlaza1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPlaza1.Location = New System.Drawing.Point(0, 0)
        Me.UcPlaza1.Name = "UcPlaza1"
        Me.UcPlaza1.Size = New System.Drawing.Size(598, 342)
        Me.UcPlaza1.TabIndex = 0
        '
        'frmPlaza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 342)
        Me.Controls.Add(Me.UcPlaza1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlaza"
        Me.Text = "Plaza"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents UcPlaza1 As aviPlazas.ucPlaza
End Class
