Imports System.Data.SqlClient
Public Class frmBuscarPorProductoPOS
    ''' <summary>
    ''' Hides instead of closing, so the form and its search control stay alive for reuse.
    ''' </summary>
    Private Sub UcBuscarXPOS1_SeleccionTerminada() Handles UcBuscarXPOS1.SeleccionTerminada
        Me.Hide()
    End Sub

    Private Sub frmBuscarPorProductoPOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc gives the character code; 27 is Esc, which also just hides the form.
        Select Case Asc(e.KeyChar)
            Case 27 'Esc
                Me.Hide()
        End Select
    End Sub
End Class
