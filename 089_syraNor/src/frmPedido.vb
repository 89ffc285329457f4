Public Class frmPedido

    ''' <summary>
    ''' Hiding instead of closing keeps the form and its ucPedido state for reuse.
    ''' </summary>
    Private Sub UcPedido1_CerrarElControl() Handles UcPedido1.CerrarElControl
        Me.Hide()
    End Sub

End Class
