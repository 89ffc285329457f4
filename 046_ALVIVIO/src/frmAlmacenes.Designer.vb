<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlmacenes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlmacenes))
        Me.UcAlmacenes1 = New norraNix.ucAlmacenes()
        Me.SuspendLayout()
        '
        'UcAlmacenes1
        '
        Me.UcAlmacenes1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcAlmacenes1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.UcAlmacenes1.Location = New System.Drawing.Point(0, 0)
        Me.UcAlmacenes1.Name = "UcAlmacenes1"
        Me.UcAlmacenes1.Size = New System.Drawing.Size(734, 448)
        Me.UcAlmacenes1.TabIndex = 0
        '
        'frmAlmacenes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(733, 450)
        Me.Controls.Add(Me.UcAlmacenes1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAlmacenes"
        Me.Text = "Almacenes"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcAlmacenes1 As norraNix.ucAlmacenes

End Class
