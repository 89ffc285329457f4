''' <summary>
''' Hides the sub-product window once its capture control reports the selection finished.
''' </summary>
Public Class frmCapturarSubProducto

    Private Sub UcCapturarSubProducto1_SeleccionTerminada() Handles UcCapturarSubProducto1.SeleccionTerminada
        Me.Hide()
    End Sub

End Class
