''' <summary>
''' Objects the part's screens use without declaring them (ucCalculaProductoLibre: tax grids and
''' box painting), one instance each, as the other parts' modules of the same name hold them.
''' </summary>
Module mdlDefinicionesGlobales
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
    Public oMantImpuestos As New clsAVI7N.clsMantImpuestos
End Module
