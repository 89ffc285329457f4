<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferenciaMBC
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
        Me.UcTransferenciaMBC1 = New ucTransferenciaMBC()
        Me.SuspendLayout()
        '
        'UcTransferenciaMBC1
        '
        Me.UcTransferenciaMBC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcTransferenciaMBC1.Location = New System.Drawing.Point(0, 0)
        Me.UcTransferenciaMBC1.Name = "UcTransferenciaMBC1"
        Me.UcTransferenciaMBC1.Size = New System.Drawing.Size(805, 510)
        Me.UcTransferenciaMBC1.TabIndex = 0
        '
        'frmTransferenciaMBC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(805, 510)
        Me.Controls.Add(Me.UcTransferenciaMBC1)
        Me.Name = "frmTransferenciaMBC"
        Me.Text = "Transferencia de producto"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcTransferenciaMBC1 As ucTransferenciaMBC
End Class
