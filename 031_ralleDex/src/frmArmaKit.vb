Public Class frmArmaKit

    ''' <summary>
    ''' Hides and then closes the form: Mono gives input back to the window under a modal dialog
    ''' only when it closes. The control is done, so no operation is in progress while Mono
    ''' validates its boxes on closing (a kit just saved is not offered again as an existing code).
    ''' </summary>
    Private Sub UcArmaKits1_CerrarElControl() Handles UcArmaKits1.CerrarElControl
        Me.Hide()
        UcArmaKits1.ProcesoDeOperacion = 0
        Me.Close()
    End Sub

End Class
