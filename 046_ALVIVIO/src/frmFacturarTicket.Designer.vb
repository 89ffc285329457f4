<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturarTicket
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
        Me.UcFacturarVenta1 = New ucFacturarVenta()
        Me.SuspendLayout()
        '
        'UcFacturarVenta1
        '
        Me.UcFacturarVenta1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcFacturarVenta1.Location = New System.Drawing.Point(0, 0)
        Me.UcFacturarVenta1.Name = "UcFacturarVenta1"
        Me.UcFacturarVenta1.Size = New System.Drawing.Size(800, 500)
        Me.UcFacturarVenta1.TabIndex = 0
        '
        'frmFacturarTicket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.UcFacturarVenta1)
        Me.Name = "frmFacturarTicket"
        Me.Text = "Facturar ticket"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcFacturarVenta1 As ucFacturarVenta
End Class
