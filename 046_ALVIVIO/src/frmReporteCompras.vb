''' <summary>
''' Partial form whose designer half docks the purchases report module to fill the window.
''' </summary>
Public Class frmReporteCompras

End Class
