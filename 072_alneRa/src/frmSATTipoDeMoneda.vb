''' <summary>
''' Hosts the exchange-rate editor ucSATTipoDeMoneda for the currencies list; closes when the
''' control is done.
''' </summary>
Public Class frmSATTipoDeMoneda

    Private Sub UcSATTipoDeMoneda1_CerrarElControl() Handles UcSATTipoDeMoneda1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
