''' <summary>
''' Host of 085's list of the movements made by applying physical inventories (ucMovimientos), which Productos >
''' Inventario > Movimientos opens as a child of the main window after setting UcMovimientos1's properties.
''' </summary>
Public Class frmMovimientosInventario
    Inherits System.Windows.Forms.Form

    Friend WithEvents UcMovimientos1 As ralbeVia.ucMovimientos

    Public Sub New()
        UcMovimientos1 = New ralbeVia.ucMovimientos With {.Name = "UcMovimientos1", .Dock = DockStyle.Fill}
        ClientSize = UcMovimientos1.Size
        Controls.Add(UcMovimientos1)
        Name = "frmMovimientosInventario"
        Text = "Movimientos generados"
    End Sub
End Class
