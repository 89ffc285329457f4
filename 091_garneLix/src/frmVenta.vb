''' <summary>
''' Hosts ucVenta. One sale of the account statement (ucEstadoDeCuentaO opens it).
''' </summary>
Public Class frmVenta
End Class
