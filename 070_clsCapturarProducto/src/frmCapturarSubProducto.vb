''' <summary>
''' Closes the sub-product window once its capture control reports the selection finished.
''' </summary>
Public Class frmCapturarSubProducto

    Private Sub UcCapturarSubProducto1_SeleccionTerminada() Handles UcCapturarSubProducto1.SeleccionTerminada
        ' Closing ends the ShowDialog of its callers (056 ucCaja, ucCotizador; 070), which read the
        ' sub-products after it; hidden inside its modal loop it left the till or quoter disabled
        ' under Mono.
        Me.Close()
    End Sub

End Class
