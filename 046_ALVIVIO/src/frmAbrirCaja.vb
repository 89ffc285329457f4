''' <summary>
''' Host of 102's ucPuntoDeVentaConfiguracion, shown as a dialog by Ventas > Operar caja, Pago de
''' servicios and Abonar a crédito when no till is open: the till, date and printers are chosen in
''' it, and it closes when the control is left.
''' </summary>
Public Class frmAbrirCaja
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcPuntoDeVentaConfiguracion1 As teldeTec.ucPuntoDeVentaConfiguracion

    Public Sub New()
        Me.UcPuntoDeVentaConfiguracion1 = New teldeTec.ucPuntoDeVentaConfiguracion
        Me.SuspendLayout()
        Me.UcPuntoDeVentaConfiguracion1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPuntoDeVentaConfiguracion1.Name = "UcPuntoDeVentaConfiguracion1"
        Me.ClientSize = New System.Drawing.Size(701, 380)
        Me.Controls.Add(Me.UcPuntoDeVentaConfiguracion1)
        Me.Name = "frmAbrirCaja"
        Me.Text = "Abrir caja"
        Me.ResumeLayout(False)
    End Sub

    Private Sub UcPuntoDeVentaConfiguracion1_SalirDelControl() Handles UcPuntoDeVentaConfiguracion1.SalirDelControl
        Me.Close()
    End Sub
End Class
