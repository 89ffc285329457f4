''' <summary>
''' The part's shared values, written from its callers: the company data set that the orders list
''' receives from its host, the default currency, and the orders' data object.
''' </summary>
Module mdlDefinicionesGlobales
    Public pDGyCP As New DataSet
    Public pMON As String = ""
    Public oMantPedidos As New clsAVI7N.clsMantPedidos
End Module
