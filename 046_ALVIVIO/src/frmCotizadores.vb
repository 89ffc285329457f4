''' <summary>
''' Hosts the quote tools control; hides and closes when it asks.
''' </summary>
Public Class frmCotizadores

    Private Sub UcCotizadores1_CerrarElControl() Handles UcCotizadores1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
