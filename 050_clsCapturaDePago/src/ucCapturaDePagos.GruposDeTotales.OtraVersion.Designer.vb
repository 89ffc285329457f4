Partial Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents gbCambio As System.Windows.Forms.GroupBox

    Friend WithEvents gbTotalDelPago As System.Windows.Forms.GroupBox
End Class
