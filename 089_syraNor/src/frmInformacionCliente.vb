Public Class frmInformacionCliente

    ''' <summary>
    ''' KeyPreview lets the form catch Esc from the hosted control; it hides and then closes, as Mono
    ''' gives input back to the window under a modal dialog only when it closes.
    ''' </summary>
    Private Sub frmInformacionCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If CShort(Asc(e.KeyChar)) = Keys.Escape Then
            Me.Hide()
            Me.Close()
        End If
    End Sub

End Class
