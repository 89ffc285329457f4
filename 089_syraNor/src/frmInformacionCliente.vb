Public Class frmInformacionCliente

    ''' <summary>
    ''' KeyPreview lets the form catch Esc from the hosted control, and hiding keeps the instance
    ''' reusable.
    ''' </summary>
    Private Sub frmInformacionCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If CShort(Asc(e.KeyChar)) = Keys.Escape Then
            Me.Hide()
        End If
    End Sub

End Class
