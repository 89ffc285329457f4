''' <summary>
''' Only hosts a ucCalculaProductoLibre control; every amount starts at zero.
''' </summary>
Public Class frmCalculaProductoLibre

End Class
