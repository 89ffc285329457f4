''' <summary>
''' The kits' data object. The other globals the kit screen reads (pDGyCP, pMON, oProcGenerales,
''' oMantCompras…) and LLenarComboDeMonedas are 004's, whose modules hold the same names.
''' </summary>
Public Module mdlDefinicionesGlobales
    Public oMantKits As New clsALVIVIO.clsMantKits
End Module
