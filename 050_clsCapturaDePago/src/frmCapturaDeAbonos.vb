Public Class frmCapturaDeAbonos

    ''' <summary>
    ''' Closed after hiding: closed from ShowDialog, this instance is not disposed and stays for reuse.
    ''' </summary>
    Private Sub UcCapturaDeAbonos1_SalirDeAbonos() Handles UcCapturaDeAbonos1.SalirDeAbonos
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmCapturaDeAbonos_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.KeyPreview = True
    End Sub

    Private Sub frmCapturaDeAbonos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim asciicode As Short
        asciicode = Asc(UCase(e.KeyChar))
        ' Keys.Escape is 27, the Escape character's code, so they compare directly. The capture
        ' cancels itself, as on its own Escape, and its SalirDeAbonos hides the form.
        If asciicode = Windows.Forms.Keys.Escape Then
            UcCapturaDeAbonos1.frmCapturaDePago_KeyPress(sender, e)
            e.Handled = True
        End If
    End Sub
End Class
