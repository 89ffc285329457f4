''' <summary>
''' Partial form whose designer half docks the products report module to fill the window.
''' </summary>
Public Class frmReporteDeProductos

End Class
