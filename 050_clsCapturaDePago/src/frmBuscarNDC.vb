Public Class frmBuscarNDC

    ''' <summary>
    ''' Hide, not Close, so the form and its search control stay alive for reuse.
    ''' </summary>
    Private Sub UcBuscarndc1_SeleccionTerminada(Sender As Object, e As clsBuscarNDC.SeleccionTerminadaEventArgs) Handles UcBuscarNDC1.SeleccionTerminada
        Me.Hide()
    End Sub

End Class
