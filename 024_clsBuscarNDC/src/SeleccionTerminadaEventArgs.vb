''' <summary>
''' Lo que reciben los manejadores del evento SeleccionTerminada de los controles de búsqueda:
''' el estatus de la selección (SeleccionTerminadaEstatus) y un mensaje para el usuario.
''' Los controles de búsqueda 015 y 028 lo toman de aquí.
''' </summary>
Public Class SeleccionTerminadaEventArgs
    Inherits EventArgs

    Public Property ErrorNumber As SeleccionTerminadaEstatus = SeleccionTerminadaEstatus.SinSeleccion
    Public Property Message As String = ""

End Class
