''' <summary>
''' The operation a screen opened from the viewer runs: the client and product controls are opened
''' for consultation only (ConsultandoRegistro, 8, in the parts' state codes).
''' </summary>
Module mdlDefinicionesGlobales
    Public Enum TipoDeOperacion
        Consultar = 8
    End Enum
End Module
