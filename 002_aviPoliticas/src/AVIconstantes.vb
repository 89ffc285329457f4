''' <summary>
''' Capture modes that ucPoliticas hands to ucPolitica through ProcesoDeOperacion. Each value is
''' the mode number the capture panels of this part compare against (mdlDefinicionesGlobales):
''' add 2, change 3, delete 4, view 5.
''' </summary>
Public Module AVIconstantes
    Public Enum EnumCapturas As Integer
        eAlta = AgregandoRegistro
        eCambio = ModificandoRegistro
        eEliminar = BorrandoRegistro
        eConsultar = ConsultandoRegistro
    End Enum
End Module
