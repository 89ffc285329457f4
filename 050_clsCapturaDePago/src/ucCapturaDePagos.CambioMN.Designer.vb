Partial Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents gbCambioMN As System.Windows.Forms.GroupBox
End Class
