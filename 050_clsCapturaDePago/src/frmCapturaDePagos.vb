Public Class frmCapturaDePagos

    ''' <summary>
    ''' Hide keeps this instance for reuse; a dialog shown modally is not disposed when it closes, so
    ''' Close after it only ends the modal loop, which Mono needs to give its owner input back.
    ''' </summary>
    Private Sub UcCapturaDePagos1_SalirDePagos() Handles UcCapturaDePagos1.SalirDePagos
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmCapturaDePagos_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.KeyPreview = True
    End Sub

    Private Sub frmCapturaDePagos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim asciicode As Short
        asciicode = Asc(UCase(e.KeyChar))
        ' Keys.Escape is 27, the Escape character's code, so they compare directly. The capture
        ' cancels itself, as on its own Escape, and its SalirDePagos hides the form.
        If asciicode = Windows.Forms.Keys.Escape Then
            UcCapturaDePagos1.frmCapturaDePago_KeyPress(sender, e)
            e.Handled = True
        End If
    End Sub
End Class
