Imports clsAVI7N.ADO.AccesoDatos

#Region " Enumeraciones "

''' <summary>
'''     Define la continuidad de los datos.
''' </summary>
Public Enum SeleccionTerminadaEstatus As Integer
    SinSeleccion = 0
    SeleccionRealizada = 1
End Enum

#End Region

''' <summary>
''' Contiene los datos relevantes a un registro en el momento de su selección.
''' </summary>
Public Class InfoRegistroSeleccionTerminada

#Region " Métodos "

    Public Sub Inicializar(ByVal pdrDatos As InfoRow)

        ' The status depends only on whether a row was passed, so calling with Nothing also resets
        ' a previous selection to SinSeleccion.
        Estatus = IIf(pdrDatos IsNot Nothing, SeleccionTerminadaEstatus.SeleccionRealizada, SeleccionTerminadaEstatus.SinSeleccion)
        ' The stored row is Nothing exactly when Estatus is SinSeleccion.
        DatosInicialRegistro = pdrDatos

    End Sub

#End Region

#Region " Propiedades "

    ''' <summary>
    ''' Stays SinSeleccion until Inicializar is called with a row.
    ''' </summary>
    Public Property Estatus() As SeleccionTerminadaEstatus = SeleccionTerminadaEstatus.SinSeleccion

    Public Property DatosInicialRegistro() As InfoRow

#End Region

End Class
