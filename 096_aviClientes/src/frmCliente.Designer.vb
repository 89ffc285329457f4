<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCliente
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
        Me.UcCliente1 = New ucCliente()
        Me.SuspendLayout()
        '
        'UcCliente1
        '
        Me.UcCliente1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCliente1.Location = New System.Drawing.Point(0, 0)
        Me.UcCliente1.Name = "UcCliente1"
        Me.UcCliente1.Size = New System.Drawing.Size(707, 533)
        Me.UcCliente1.TabIndex = 0
        '
        'frmCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 533)
        Me.Controls.Add(Me.UcCliente1)
        Me.Name = "frmCliente"
        Me.Text = "Cliente"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcCliente1 As ucCliente
End Class
