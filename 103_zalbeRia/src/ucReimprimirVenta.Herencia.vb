Partial Public Class ucReimprimirVenta
    Inherits System.Windows.Forms.UserControl

End Class
