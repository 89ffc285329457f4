Imports clsBuscar.clsBuscar

Public Class frmBuscar

    ''' <summary>
    ''' Hides and closes once the search control reports a finished selection (Mono re-enables the
    ''' owner windows of a modal dialog only when it closes); the caller still reads UcBuscar1.
    ''' </summary>
    Private Sub UcBuscar1_SeleccionTerminada() Handles UcBuscar1.SeleccionTerminada
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim hKeyAscii As Short

        hKeyAscii = Asc(e.KeyChar)

        ' Code 27 is Escape; the designer's KeyPreview lets the form receive it first.
        If hKeyAscii = 27 Then
            Me.Hide()
            Me.Close()
        End If
    End Sub
End Class
