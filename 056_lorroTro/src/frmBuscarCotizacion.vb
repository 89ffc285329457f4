''' <summary>
''' Host of the quotation search (clsBuscarCotizacion.ucBuscarCotizacion) that ucCaja and
''' ucCotizador open modally; they read Registro and Fecha from UcBuscarCotizacion1 afterwards.
''' </summary>
Public Class frmBuscarCotizacion
    ''' <summary>
    ''' Hides and closes (not disposed from ShowDialog), so the caller can still read the control's results.
    ''' </summary>
    Private Sub UcBuscarCotizacion1_SeleccionTerminada() Handles UcBuscarCotizacion1.SeleccionTerminada
        Me.Hide()
        ' Closed after hiding, so Mono gives input back to the screen that asked.
        Me.Close()
    End Sub

    Private Sub frmBuscarCotizacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so Esc reaches the form even when the control has focus.
        Select Case Asc(e.KeyChar)
            Case 27 'Esc
                Me.Hide()
                Me.Close()
        End Select
    End Sub
End Class
