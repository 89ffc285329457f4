''' <summary>
''' Window hosting the cash-box list control, docked to fill it.
''' </summary>
Public Class frmCorteDeCaja

    Private Sub UcListaDeCajas1_Load(sender As Object, e As EventArgs) Handles UcListaDeCajas1.Load

    End Sub
End Class
