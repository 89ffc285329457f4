''' <summary>
''' Only the designer-built layout defines this form; it adds no handlers.
''' </summary>
Public Class frmModificarProducto

End Class
