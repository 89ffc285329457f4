''' <summary>
''' Window hosting the daily collections control, anchored to all edges.
''' </summary>
Public Class frmCXCDiaria

End Class
