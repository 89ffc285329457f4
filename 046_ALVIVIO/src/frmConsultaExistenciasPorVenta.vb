''' <summary>
''' Hosts 055's ucExistenciasPorVenta, stock by sale (Compras > Reportes > Existencias por
''' venta). Written from the menu's call.
''' </summary>
Public Class frmConsultaExistenciasPorVenta
    Inherits System.Windows.Forms.Form

    Public WithEvents UcExistenciasPorVenta1 As melbeTra.ucExistenciasPorVenta

    Public Sub New()
        UcExistenciasPorVenta1 = New melbeTra.ucExistenciasPorVenta With {.Name = "UcExistenciasPorVenta1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 650)
        Controls.Add(UcExistenciasPorVenta1)
        Name = "frmConsultaExistenciasPorVenta"
        Text = "Existencias por venta"
    End Sub
End Class
