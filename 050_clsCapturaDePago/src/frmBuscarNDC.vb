Public Class frmBuscarNDC

    ''' <summary>
    ''' Hidden and closed; closed from ShowDialog, the form and its search control are not disposed.
    ''' </summary>
    Private Sub UcBuscarndc1_SeleccionTerminada(Sender As Object, e As clsBuscarNDC.SeleccionTerminadaEventArgs) Handles UcBuscarNDC1.SeleccionTerminada
        Me.Hide()
        Me.Close()
    End Sub

End Class
