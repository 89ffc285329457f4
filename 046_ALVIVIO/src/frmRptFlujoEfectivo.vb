''' <summary>
''' Partial form whose designer half docks the cash-flow report module to fill the window.
''' </summary>
Public Class frmRptFlujoEfectivo

End Class
