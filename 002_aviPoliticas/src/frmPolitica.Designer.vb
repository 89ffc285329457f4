<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPolitica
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
        Me.UcPolitica1 = New ucPolitica()
        Me.SuspendLayout()
        '
        'UcPolitica1
        '
        Me.UcPolitica1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcPolitica1.Location = New System.Drawing.Point(0, 0)
        Me.UcPolitica1.Name = "UcPolitica1"
        Me.UcPolitica1.Size = New System.Drawing.Size(831, 113)
        Me.UcPolitica1.TabIndex = 0
        '
        'frmPolitica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 113)
        Me.Controls.Add(Me.UcPolitica1)
        Me.MaximizeBox = False
        Me.Name = "frmPolitica"
        Me.Text = "Política"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcPolitica1 As ucPolitica
End Class
