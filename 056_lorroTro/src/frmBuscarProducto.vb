Imports System.Data.SqlClient
Public Class frmBuscarProducto

    ''' <summary>
    ''' Hides instead of closing, so the form and its control stay alive for reuse.
    ''' </summary>
    Private Sub UcBuscarp1_SeleccionTerminada() Handles UcBuscarP1.SeleccionTerminada
        Me.Hide()
    End Sub

    Private Sub frmBuscarProducto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case Asc(e.KeyChar)
            Case 27 'Esc
                ' Set here only on Esc, before hiding, which tells an Esc exit apart from a
                ' finished selection.
                CerrarPorEscape = True
                Me.Hide()
        End Select
    End Sub
End Class
