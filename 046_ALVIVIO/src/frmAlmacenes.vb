''' <summary>
''' No code here; the designer part fills the window with the warehouses control.
''' </summary>
Public Class frmAlmacenes

End Class
