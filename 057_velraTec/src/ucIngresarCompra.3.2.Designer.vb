Partial Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

End Class
