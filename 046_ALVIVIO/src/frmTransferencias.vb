''' <summary>
''' Hosts ucTransferencias, the list of product transfers (Compras > Transferencia de producto).
''' </summary>
Public Class frmTransferencias
End Class
