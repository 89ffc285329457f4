''' <summary>
''' Window hosting the product-conversion control, anchored to all edges.
''' </summary>
Public Class frmConversiones

End Class
