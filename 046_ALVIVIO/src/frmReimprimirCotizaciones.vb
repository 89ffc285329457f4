''' <summary>
''' Partial form whose designer half docks the quote-reprint module to fill the window.
''' </summary>
Public Class frmReimprimirCotizaciones

End Class
