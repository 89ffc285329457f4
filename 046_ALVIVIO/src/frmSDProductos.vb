''' <summary>
''' Partial form whose designer half docks the product subdivision module to fill the window.
''' </summary>
Public Class frmSDProductos

End Class
