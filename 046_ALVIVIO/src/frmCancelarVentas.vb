''' <summary>
''' Host of 077's ucCancelarVentas, opened from Ventas > Cancelar ventas (VenCancelarVentas_Click);
''' the control fills it.
''' </summary>
Public Class frmCancelarVentas
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCancelarVentas1 As jaldeNix.ucCancelarVentas

    Public Sub New()
        Me.UcCancelarVentas1 = New jaldeNix.ucCancelarVentas
        Me.SuspendLayout()
        Me.UcCancelarVentas1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCancelarVentas1.Name = "UcCancelarVentas1"
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.UcCancelarVentas1)
        Me.Name = "frmCancelarVentas"
        Me.Text = "Cancelar ventas"
        Me.ResumeLayout(False)
    End Sub
End Class
