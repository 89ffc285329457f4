''' <summary>
''' Adds no code; the window has only its designer-set title, size and icon.
''' </summary>
Public Class frmModificarProducto

End Class
