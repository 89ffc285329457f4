<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProveedor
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
        Me.UcProveedores1 = New ucProveedores()
        Me.SuspendLayout()
        '
        'UcProveedores1
        '
        Me.UcProveedores1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcProveedores1.Location = New System.Drawing.Point(0, 0)
        Me.UcProveedores1.Name = "UcProveedores1"
        Me.UcProveedores1.Size = New System.Drawing.Size(933, 570)
        Me.UcProveedores1.TabIndex = 0
        '
        'frmProveedor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 570)
        Me.Controls.Add(Me.UcProveedores1)
        Me.Name = "frmProveedor"
        Me.Text = "Proveedores"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcProveedores1 As ucProveedores
End Class
