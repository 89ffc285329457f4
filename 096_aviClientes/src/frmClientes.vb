''' <summary>
''' Hosts ucClientes. The customers catalogue (Terceros > Clientes > Catálogo); the till names it too.
''' </summary>
Public Class frmClientes
End Class
