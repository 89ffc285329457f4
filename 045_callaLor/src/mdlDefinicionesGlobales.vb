''' <summary>
''' What the statistics panels (ucVentasDiarias, ucVentasMes) share, as the sibling parts' modules
''' hold it: the general data set their host hands them, and the data class they query through.
''' </summary>
Module mdlDefinicionesGlobales
    Public pDGyCP As New DataSet
    Public oMantOpCaja As New clsAVI7N.clsMantOpCaja
End Module
