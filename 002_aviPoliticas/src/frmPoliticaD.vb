''' <summary>
''' Hosts the editor of one detail line of a return policy; closes when the control is done.
''' </summary>
Public Class frmPoliticaD

    Private Sub UcPoliticaD1_CerrarElControl() Handles UcPoliticaD1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
