Public Class frmCapturaDeAbonos

    ''' <summary>
    ''' Hide rather than Close keeps this instance for reuse.
    ''' </summary>
    Private Sub UcCapturaDeAbonos1_SalirDeAbonos() Handles UcCapturaDeAbonos1.SalirDeAbonos
        Me.Hide()
    End Sub

    Private Sub frmCapturaDeAbonos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim asciicode As Short
        asciicode = Asc(UCase(e.KeyChar))
        ' Keys.Escape is 27, the Escape character's code, so they compare directly.
        If asciicode = Windows.Forms.Keys.Escape Then
            Me.Hide()
        End If
    End Sub
End Class
