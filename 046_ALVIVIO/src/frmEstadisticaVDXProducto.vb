''' <summary>
''' Window hosting the daily sales-by-product statistics control, docked to fill.
''' </summary>
Public Class frmEstadisticaVDXProducto

End Class
