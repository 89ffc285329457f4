''' <summary>
''' Host of 010's ucCambiarProductosVenta, opened from Ventas > Notas de crédito and Terceros >
''' Clientes > Cambiar productos de una venta (CambiarProductosDeUnaVenta); the control fills it.
''' </summary>
Public Class frmCambiarProductosVenta
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCambiarProductosVenta1 As aviCambiarProductosVenta.ucCambiarProductosVenta

    Public Sub New()
        Me.UcCambiarProductosVenta1 = New aviCambiarProductosVenta.ucCambiarProductosVenta
        Me.SuspendLayout()
        Me.UcCambiarProductosVenta1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCambiarProductosVenta1.Name = "UcCambiarProductosVenta1"
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.UcCambiarProductosVenta1)
        Me.Name = "frmCambiarProductosVenta"
        Me.Text = "Cambiar productos de una venta"
        Me.ResumeLayout(False)
    End Sub
End Class
