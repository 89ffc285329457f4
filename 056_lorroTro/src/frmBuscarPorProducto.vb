Imports System.Data.SqlClient
Public Class frmBuscarPorProducto
    ''' <summary>
    ''' Hides instead of closing, so the form and its control stay alive for reuse.
    ''' </summary>
    Private Sub UcBuscarxp1_SeleccionTerminada() Handles UcBuscarXP1.SeleccionTerminada
        Me.Hide()
    End Sub

    Private Sub frmBuscarPorProducto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so Esc reaches the form even when the control has focus.
        Select Case Asc(e.KeyChar)
            Case 27 'Esc
                Me.Hide()
        End Select
    End Sub
End Class
