''' <summary>
''' Outcome of a search in ucBuscarXP and ucBuscarXPOS: the status (SeleccionTerminadaEstatus) and
''' its message, filled when a record is accepted.
''' </summary>
Public Class clsSeleccionTerminada
    Inherits EventArgs

    Public Property ErrorNumber As SeleccionTerminadaEstatus = SeleccionTerminadaEstatus.SinSeleccion
    Public Property Message As String = ""
End Class
