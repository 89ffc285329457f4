''' <summary>
''' Partial form whose designer half docks the general purchases module to fill the window.
''' </summary>
Public Class frmRptGeneralDeCompras

End Class
