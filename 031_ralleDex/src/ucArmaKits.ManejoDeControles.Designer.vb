Partial Class ucArmaKits
    Inherits System.Windows.Forms.UserControl

End Class
