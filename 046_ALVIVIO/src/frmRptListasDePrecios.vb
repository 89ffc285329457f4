''' <summary>
''' Partial form whose designer half docks the price-list report module to fill the window.
''' </summary>
Public Class frmRptListasDePrecios

End Class
