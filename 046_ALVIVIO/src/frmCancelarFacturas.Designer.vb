<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancelarFacturas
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
        Me.UcCancelarFacturas1 = New valtaRo.ucCancelarFacturas()
        Me.SuspendLayout()
        '
        'UcCancelarFacturas1
        '
        Me.UcCancelarFacturas1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCancelarFacturas1.Location = New System.Drawing.Point(0, 0)
        Me.UcCancelarFacturas1.Name = "UcCancelarFacturas1"
        Me.UcCancelarFacturas1.Size = New System.Drawing.Size(819, 544)
        Me.UcCancelarFacturas1.TabIndex = 0
        '
        'frmCancelarFacturas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 544)
        Me.Controls.Add(Me.UcCancelarFacturas1)
        Me.Name = "frmCancelarFacturas"
        Me.Text = "Cancelar Facturas"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcCancelarFacturas1 As valtaRo.ucCancelarFacturas
End Class
