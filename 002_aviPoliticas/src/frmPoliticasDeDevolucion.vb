''' <summary>
''' Hosts the return-policy catalogue opened from the cash-register menu.
''' </summary>
Public Class frmPoliticasDeDevolucion
End Class
