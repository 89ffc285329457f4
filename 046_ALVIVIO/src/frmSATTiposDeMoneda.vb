''' <summary>
''' Partial form whose designer half docks the currency-type module, shown with a wait cursor.
''' </summary>
Public Class frmSATTiposDeMoneda

End Class
