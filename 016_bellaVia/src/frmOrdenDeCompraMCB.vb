Public Class frmOrdenDeCompraMCB

    ''' <summary>
    ''' Hides this window, keeping it alive, when CerrarElControl is raised.
    ''' </summary>
    Private Sub UcOrdenDeCompraMCB1_CerrarElControl() Handles UcOrdenDeCompraMCB1.CerrarElControl
        Me.Hide()
    End Sub
End Class
