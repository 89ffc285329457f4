Public Class frmOrdenDeCompraMCB

    ''' <summary>
    ''' Hides and closes this window when CerrarElControl is raised (Mono re-enables the owner of a
    ''' modal dialog only when it closes).
    ''' </summary>
    Private Sub UcOrdenDeCompraMCB1_CerrarElControl() Handles UcOrdenDeCompraMCB1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
