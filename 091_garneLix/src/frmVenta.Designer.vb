<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVenta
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
        Me.UcVenta1 = New ucVenta()
        Me.SuspendLayout()
        '
        'UcVenta1
        '
        Me.UcVenta1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcVenta1.Location = New System.Drawing.Point(0, 0)
        Me.UcVenta1.Name = "UcVenta1"
        Me.UcVenta1.Size = New System.Drawing.Size(745, 434)
        Me.UcVenta1.TabIndex = 0
        '
        'frmVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 434)
        Me.Controls.Add(Me.UcVenta1)
        Me.Name = "frmVenta"
        Me.Text = "Venta"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcVenta1 As ucVenta
End Class
