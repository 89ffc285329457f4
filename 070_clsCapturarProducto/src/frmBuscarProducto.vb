''' <summary>
''' Hides the search window when its search control finishes a selection or when Escape is pressed,
''' setting CerrarPorEscape first in the Escape case; a dialog shown modally is not disposed when it
''' closes, so Close after hiding only ends ShowDialog, which Mono needs to give the owner input back.
''' </summary>
Public Class frmBuscarProducto

    Private Sub UcBuscarp1_SeleccionTerminada() Handles UcBuscarP1.SeleccionTerminada
        Me.Hide()
        Me.Close()
    End Sub

    'Descripción: Cerrar la ventana al presionar escape

    Private Sub frmBuscarProducto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview lets this form see Escape first.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = System.Windows.Forms.Keys.Escape Then
            CerrarPorEscape = True
            Me.Hide()
            Me.Close()
        End If
    End Sub

End Class
