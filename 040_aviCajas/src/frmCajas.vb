''' <summary>
''' Hosts the cash-register editor for the catalogue grid; closes when the control is done.
''' </summary>
Public Class frmCajas

    ''' <summary>
    ''' Set when the control asks to close from InicializarControl (no letterhead or legend on
    ''' record), before the grid shows this form: it closes as soon as it is shown.
    ''' </summary>
    Private CerrarAlMostrar As Boolean = False

    Private Sub UcCajas1_CerrarElControl() Handles UcCajas1.CerrarElControl
        If Not Me.Visible Then CerrarAlMostrar = True : Exit Sub
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmCajas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If CerrarAlMostrar Then Me.Close()
    End Sub
End Class
