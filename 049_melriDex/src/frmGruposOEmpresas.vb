''' <summary>
''' Hosts ucGruposOEmpresas. Terceros > Clientes > Grupos o empresas: the groups and the customers of each.
''' </summary>
Public Class frmGruposOEmpresas
End Class
