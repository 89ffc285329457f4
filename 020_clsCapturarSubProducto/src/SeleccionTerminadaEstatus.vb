''' <summary>
''' Identifica si el espejo de selección de barras muestra la forma 
''' en que se cortaron las barras (SeleccionRealizada), 
''' o la forma en que se quiere cortar (SinSeleccion)
''' </summary>
Public Enum SeleccionTerminadaEstatus As Integer
    ''' <summary>
    ''' No se ha hecho ninguna selección de barras.
    ''' </summary>
    SinSeleccion = 0

    ''' <summary>
    ''' El usuario ha hecho una selección de barras a mostrar y
    ''' el programa la está mostrando.
    ''' </summary>
    SeleccionRealizada = 1

End Enum
