''' <summary>
''' Outcome of the sub-product capture: the status (SeleccionTerminadaEstatus) and its message,
''' filled when the capture is accepted.
''' </summary>
Public Class clsSeleccionTerminada
    Inherits EventArgs

    Public Property ErrorNumber As SeleccionTerminadaEstatus = SeleccionTerminadaEstatus.SinSeleccion
    Public Property Message As String = ""
End Class
