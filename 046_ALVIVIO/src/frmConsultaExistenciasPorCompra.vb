''' <summary>
''' Hosts 055's ucExistenciasPorCompra, stock by purchase (Compras > Reportes > Existencias por
''' compra). Written from the menu's call.
''' </summary>
Public Class frmConsultaExistenciasPorCompra
    Inherits System.Windows.Forms.Form

    Public WithEvents UcExistenciasPorCompra1 As melbeTra.ucExistenciasPorCompra

    Public Sub New()
        UcExistenciasPorCompra1 = New melbeTra.ucExistenciasPorCompra With {.Name = "UcExistenciasPorCompra1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 650)
        Controls.Add(UcExistenciasPorCompra1)
        Name = "frmConsultaExistenciasPorCompra"
        Text = "Existencias por compra"
    End Sub
End Class
