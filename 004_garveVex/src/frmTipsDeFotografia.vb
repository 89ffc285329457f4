''' <summary>Plain window the product editor shows modally (CONSEJOS PARA FOTOGRAFIAR EL PRODUCTO); nothing is read back.</summary>
Public Class frmTipsDeFotografia
    Inherits Form
    Public Sub New()
        Text = "CONSEJOS PARA FOTOGRAFIAR EL PRODUCTO"
    End Sub
End Class
