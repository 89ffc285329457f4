''' <summary>
''' Hosts ucPagos. The payments of one sale of the account statement (ucEstadoDeCuentaO opens it).
''' </summary>
Public Class frmPagos
End Class
