Public Class frmCapturaDePagosPOS

    ''' <summary>
    ''' Hides; a dialog shown modally is not disposed when it closes, so Close after it keeps this
    ''' instance and its entries for reuse and only ends ShowDialog, which Mono needs.
    ''' </summary>
    Private Sub UcCapturaDePagosPOS1_SalirDePagos() Handles UcCapturaDePagosPOS1.SalirDePagos
        Me.Hide()
        Me.Close()
    End Sub
End Class
