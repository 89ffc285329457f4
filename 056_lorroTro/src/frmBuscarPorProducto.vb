Imports System.Data.SqlClient
Public Class frmBuscarPorProducto
    ''' <summary>
    ''' Hides, then closes: a dialog shown modally is not disposed when it closes, so its control
    ''' keeps the pick for the caller, and Close ends ShowDialog, which Mono needs to give the owner
    ''' input back.
    ''' </summary>
    Private Sub UcBuscarxp1_SeleccionTerminada() Handles UcBuscarXP1.SeleccionTerminada
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmBuscarPorProducto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so Esc reaches the form even when the control has focus.
        Select Case Asc(e.KeyChar)
            Case 27 'Esc
                Me.Hide()
                Me.Close()
        End Select
    End Sub
End Class
