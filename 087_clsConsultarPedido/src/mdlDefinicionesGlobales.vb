''' <summary>
''' The part's shared values, written from ucConsultarPedido: the company data set its host hands
''' in (and printing passes on) and the orders' data object.
''' </summary>
Module mdlDefinicionesGlobales
    Public pDGyCP As New DataSet
    Public oMantPedidos As New clsAVI7N.clsMantPedidos
End Module
