Public Class frmSeleccionDePedido

    ''' <summary>
    ''' Hides when the hosted selector raises its exit event.
    ''' </summary>
    Private Sub UcSeleccionDePedido1_SalirDeSeleccionDeImpresion() Handles UcSeleccionDePedido1.SalirDeSeleccionDeImpresion
        Me.Hide()
    End Sub

    Private Sub frmSeleccionDePedido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Esc also hides the window, keeping the instance for the next selection.
        If CShort(Asc(e.KeyChar)) = Keys.Escape Then
            Me.Hide()
        End If

    End Sub
End Class
