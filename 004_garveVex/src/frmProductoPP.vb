''' <summary>Plain window the product editor shows modally (PRODUCTO PP); nothing is read back.</summary>
Public Class frmProductoPP
    Inherits Form
    Public Sub New()
        Text = "PRODUCTO PP"
    End Sub
End Class
