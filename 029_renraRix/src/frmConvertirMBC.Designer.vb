<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertirMBC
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
        Me.UcConvertirMBC1 = New ucConvertirProducto()
        Me.SuspendLayout()
        '
        'UcConvertirMBC1
        '
        Me.UcConvertirMBC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcConvertirMBC1.Location = New System.Drawing.Point(0, 0)
        Me.UcConvertirMBC1.Name = "UcConvertirMBC1"
        Me.UcConvertirMBC1.Size = New System.Drawing.Size(805, 510)
        Me.UcConvertirMBC1.TabIndex = 0
        '
        'frmConvertirMBC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(805, 510)
        Me.Controls.Add(Me.UcConvertirMBC1)
        Me.Name = "frmConvertirMBC"
        Me.Text = "Conversión"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcConvertirMBC1 As ucConvertirProducto
End Class
