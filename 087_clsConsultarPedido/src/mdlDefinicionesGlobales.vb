''' <summary>
''' The part's shared values, written from ucConsultarPedido's calls: the catalogue data set its
''' host hands in (DGyCP) and the orders' data class it reads the order through.
''' </summary>
Module mdlDefinicionesGlobales
    Public pDGyCP As New DataSet
    Public oMantPedidos As New clsAVI7N.clsMantPedidos
End Module
