''' <summary>
''' Host of 045's daily purchases, sales and profit report (Ventas > Estadisticas > Compra Venta
''' Utilidad diaria), written from the menu handler that opens it: the control fills the window.
''' </summary>
Public Class frmCompraVentaUtilidadXDD
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcCompraVentaUtilidadDiaria1 As New callaLor.ucCompraVentaUtilidadDiaria With {.Dock = DockStyle.Fill, .Name = "UcCompraVentaUtilidadDiaria1"}

    Public Sub New()
        ClientSize = New Size(1024, 640)
        Controls.Add(UcCompraVentaUtilidadDiaria1)
        Name = "frmCompraVentaUtilidadXDD"
        Text = "Compra Venta Utilidad diaria"
    End Sub
End Class
