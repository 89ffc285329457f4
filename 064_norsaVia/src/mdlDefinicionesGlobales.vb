''' <summary>
''' What the bay and zone screens share: the data class they read and write through, and the modes
''' ucNaves hands to ucNave (the numbers ucNave and ucZona compare).
''' </summary>
Module mdlDefinicionesGlobales
    Public oMantAnaqueles As New clsAVI7N.clsMantAnaqueles

    Public Enum ModoDeOperacion
        Agregar_Registro = 2
        Modificar_Registro = 3
        Borrar_Registro = 4
        Ver_Detalles_del_Registro = 5
    End Enum
End Module
