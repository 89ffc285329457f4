''' <summary>
''' Hides the form, rather than closing it, once the search control finishes a selection.
''' </summary>
Public Class frmBuscar

    Private Sub UcBuscar1_SeleccionTerminada() Handles UcBuscar1.SeleccionTerminada
        Me.Hide()
    End Sub
End Class
