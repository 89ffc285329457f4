''' <summary>
''' Hosts the quote tools control; hides and closes when it asks.
''' </summary>
Public Class frmCotizadores

    ''' <summary>
    ''' Set when the control asks to close from InicializarControl (no letterhead or legend on
    ''' record), before the grid shows this form: it closes as soon as it is shown.
    ''' </summary>
    Private CerrarAlMostrar As Boolean = False

    Private Sub UcCotizadores1_CerrarElControl() Handles UcCotizadores1.CerrarElControl
        If Not Me.Visible Then CerrarAlMostrar = True : Exit Sub
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmCotizadores_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If CerrarAlMostrar Then Me.Close()
    End Sub
End Class
