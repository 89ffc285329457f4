''' <summary>
''' Provides one clsProcGenerales instance that any code in the project can reach as oProcGenerales.
''' </summary>
Module mdlDefinicionesGlobales
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
End Module
