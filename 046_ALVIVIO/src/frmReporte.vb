''' <summary>
''' Holds a window-filling Crystal Reports viewer with its refresh, close, copy, parameter and
''' group-tree buttons hidden.
''' </summary>
Public Class frmReporte

End Class
