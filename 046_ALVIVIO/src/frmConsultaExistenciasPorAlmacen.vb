''' <summary>
''' Hosts 055's ucExistenciasPorAlmacen, stock by warehouse (Productos > Reportes > Existencias,
''' Compras > Reportes > Existencias por producto). Written from the menu's calls.
''' </summary>
Public Class frmConsultaExistenciasPorAlmacen
    Inherits System.Windows.Forms.Form

    Public WithEvents UcExistenciasPorAlmacen1 As melbeTra.ucExistenciasPorAlmacen

    Public Sub New()
        UcExistenciasPorAlmacen1 = New melbeTra.ucExistenciasPorAlmacen With {.Name = "UcExistenciasPorAlmacen1", .Dock = DockStyle.Fill}
        ClientSize = New Size(1000, 650)
        Controls.Add(UcExistenciasPorAlmacen1)
        Name = "frmConsultaExistenciasPorAlmacen"
        Text = "Existencias por almacen"
    End Sub
End Class
