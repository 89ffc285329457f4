Public Class frmBuscarClaveProductoSAT

    Private Sub UcBuscarCodProdSAT1_SeleccionTerminada(ByVal Sender As Object, ByVal e As clsBuscarP.clsSeleccionTerminadaEventArgs) Handles UcBuscarCodProdSAT1.SeleccionTerminada
        ' Closing ends the search's ShowDialog; its callers (004 ucProducto, 031 ucArmaKits) read
        ' the key chosen and then dispose the form. Hidden and disposed here, inside its own modal
        ' loop, it left its owner disabled under Mono.
        Me.Close()
    End Sub

End Class
