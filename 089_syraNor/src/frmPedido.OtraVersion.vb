Public Class frmPedido

  ''' <summary>
  ''' Hides rather than closes, so the form and its control survive.
  ''' </summary>
  Private Sub UcPedido1_CerrarElControl() Handles UcPedido1.CerrarElControl
    Me.Hide()
  End Sub
End Class
