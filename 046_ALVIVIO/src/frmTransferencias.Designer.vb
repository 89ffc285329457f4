<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferencias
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
        Me.UcTransferencias1 = New aviTransferenciaDeProducto.ucTransferencias()
        Me.SuspendLayout()
        '
        'UcTransferencias1
        '
        Me.UcTransferencias1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcTransferencias1.Location = New System.Drawing.Point(0, 0)
        Me.UcTransferencias1.Name = "UcTransferencias1"
        Me.UcTransferencias1.Size = New System.Drawing.Size(734, 448)
        Me.UcTransferencias1.TabIndex = 0
        '
        'frmTransferencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 448)
        Me.Controls.Add(Me.UcTransferencias1)
        Me.Name = "frmTransferencias"
        Me.Text = "Transferencia de producto"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcTransferencias1 As aviTransferenciaDeProducto.ucTransferencias
End Class
