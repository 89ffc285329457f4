Public Class frmCapturaDePagosPOS

    ''' <summary>
    ''' Hide, not Close, so this instance and its entries can be reused.
    ''' </summary>
    Private Sub UcCapturaDePagosPOS1_SalirDePagos() Handles UcCapturaDePagosPOS1.SalirDePagos
        Me.Hide()
    End Sub
End Class
