Imports CrystalDecisions.CrystalReports.Engine

Imports AVI7N.clsProcGenerales
Imports AVI7N.clsAVI7N

Imports ALVIVIO.My.Resources

Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form
    '
    '
    '
    '
    '
    '
    Private Sub VenCerrarCaja_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenCerrarCaja.Click
        '
    End Sub
    '
    '

    '
    Private Sub VenNDCReportesDeNotasDeCredito_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles VenNDCReportesDeNotasDeCredito.Click
        '
    End Sub
    '
    '

    ''' <summary>
    ''' KeyData holds the whole key combination, so only plain Alt+C, Alt+O or Alt+P match.
    ''' Alt+Shift+C, for instance, falls through and does nothing.
    ''' </summary>
    Private Sub mdiMenuPrincipal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Alt Or Keys.C
                VenCotizar_Click(sender, e)

            Case Keys.Alt Or Keys.O
                VenOperarCaja_Click(sender, e)

            Case Keys.Alt Or Keys.P
                ProProCatalogo_Click(sender, e)

        End Select
    End Sub

End Class
