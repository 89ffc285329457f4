Public Enum SeleccionTerminadaEstatus
    ''' <summary>
    ''' Being zero, this is the value an unassigned variable of this enum holds.
    ''' </summary>
    SinSeleccion = 0
    SeleccionRealizada = 1
End Enum
