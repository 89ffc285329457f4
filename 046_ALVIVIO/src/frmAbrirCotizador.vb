''' <summary>
''' Host of 081's ucCotizacionConfiguracion, shown as a dialog by Ventas > Cotizar when no quoting
''' station is open: the station and its printers are chosen in it, and it closes when the control
''' is left.
''' </summary>
Public Class frmAbrirCotizador
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCotizacionConfiguracion1 As weldeRen.ucCotizacionConfiguracion

    Public Sub New()
        Me.UcCotizacionConfiguracion1 = New weldeRen.ucCotizacionConfiguracion
        Me.SuspendLayout()
        Me.UcCotizacionConfiguracion1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCotizacionConfiguracion1.Name = "UcCotizacionConfiguracion1"
        Me.ClientSize = New System.Drawing.Size(701, 346)
        Me.Controls.Add(Me.UcCotizacionConfiguracion1)
        Me.Name = "frmAbrirCotizador"
        Me.Text = "Abrir cotizador"
        Me.ResumeLayout(False)
    End Sub

    Private Sub UcCotizacionConfiguracion1_SalirDelControl() Handles UcCotizacionConfiguracion1.SalirDelControl
        Me.Close()
    End Sub
End Class
