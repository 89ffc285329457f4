Public Class frmBuscarClaveProductoSAT

    Private Sub UcBuscarCodProdSAT1_SeleccionTerminada(ByVal Sender As Object, ByVal e As clsBuscarP.clsSeleccionTerminadaEventArgs) Handles UcBuscarCodProdSAT1.SeleccionTerminada
        ' The form is hidden and then disposed, so this instance cannot be shown again. Each
        ' search needs a new form.
        Me.Hide()
        MyBase.Dispose()
    End Sub

End Class
