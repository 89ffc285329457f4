''' <summary>
''' Outcome of a product search: the status (SeleccionTerminadaEstatus) and its message, filled by
''' ucBuscarP when a record is accepted.
''' </summary>
Public Class clsSeleccionTerminadaEventArgs
    Inherits EventArgs

    Public Property ErrorNumber As SeleccionTerminadaEstatus = SeleccionTerminadaEstatus.SinSeleccion
    Public Property Message As String = ""
End Class

''' <summary>
''' Parameterless work that BuscarRegistros hands to Invoke to run on the control's own thread.
''' </summary>
Public Delegate Sub VoidCallback()
