<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientes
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
        Me.UcClientes1 = New ucClientes()
        Me.SuspendLayout()
        '
        'UcClientes1
        '
        Me.UcClientes1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcClientes1.Location = New System.Drawing.Point(0, 0)
        Me.UcClientes1.Name = "UcClientes1"
        Me.UcClientes1.Size = New System.Drawing.Size(723, 434)
        Me.UcClientes1.TabIndex = 0
        '
        'frmClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 434)
        Me.Controls.Add(Me.UcClientes1)
        Me.Name = "frmClientes"
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcClientes1 As ucClientes
End Class
