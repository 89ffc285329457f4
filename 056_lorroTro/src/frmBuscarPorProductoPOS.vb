Imports System.Data.SqlClient
Public Class frmBuscarPorProductoPOS
    ''' <summary>
    ''' Hides, so the form and its search control stay alive for reuse; a dialog shown modally is not
    ''' disposed when it closes, so Close after it only ends ShowDialog, which Mono needs.
    ''' </summary>
    Private Sub UcBuscarXPOS1_SeleccionTerminada() Handles UcBuscarXPOS1.SeleccionTerminada
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmBuscarPorProductoPOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc gives the character code; 27 is Esc, which also just hides the form.
        Select Case Asc(e.KeyChar)
            Case 27 'Esc
                Me.Hide()
                Me.Close()
        End Select
    End Sub
End Class
