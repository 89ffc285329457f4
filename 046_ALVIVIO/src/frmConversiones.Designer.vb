<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConversiones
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConversiones))
        Me.UcConversiones1 = New renraRix.ucConversiones()
        Me.SuspendLayout()
        '
        'UcConversiones1
        '
        Me.UcConversiones1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcConversiones1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.UcConversiones1.Location = New System.Drawing.Point(0, 0)
        Me.UcConversiones1.Name = "UcConversiones1"
        Me.UcConversiones1.Size = New System.Drawing.Size(750, 448)
        Me.UcConversiones1.TabIndex = 0
        '
        'frmConversiones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 450)
        Me.Controls.Add(Me.UcConversiones1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConversiones"
        Me.Text = "Conversiones"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcConversiones1 As renraRix.ucConversiones
End Class
