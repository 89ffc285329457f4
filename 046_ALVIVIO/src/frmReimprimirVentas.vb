''' <summary>
''' Partial form whose designer half docks the sale-reprint module to fill the window.
''' </summary>
Public Class frmReimprimirVentas

End Class
