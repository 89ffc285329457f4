Public Class frmArmaKit

    ''' <summary>
    ''' Hiding instead of closing keeps this form and its kit control alive for reuse.
    ''' </summary>
    Private Sub UcArmaKits1_CerrarElControl() Handles UcArmaKits1.CerrarElControl
        Me.Hide()
    End Sub

End Class
