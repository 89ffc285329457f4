''' <summary>
''' Hosts ucEstadoDeCuenta. Terceros > Clientes > Estado de cuenta: a customer's sales on credit, payments and balance.
''' </summary>
Public Class frmEstadoDeCuenta
End Class
