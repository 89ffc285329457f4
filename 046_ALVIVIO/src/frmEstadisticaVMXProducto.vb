''' <summary>
''' Window hosting the monthly sales statistics control, docked to fill.
''' </summary>
Public Class frmEstadisticaVMXProducto

End Class
