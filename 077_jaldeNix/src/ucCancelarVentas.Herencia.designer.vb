Partial Class ucCancelarVentas
    Inherits System.Windows.Forms.UserControl

End Class
