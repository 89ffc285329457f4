''' <summary>
''' What the position editor uses as module members (the other parts' modules hold the same).
''' </summary>
Module mdlDefinicionesGlobales
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
End Module
