''' <summary>
''' Hosts the supplier credit note editor that ucNDCProveedor opens; closes when the control is
''' done.
''' </summary>
Public Class frmNotaDeCreditoP

    Private Sub UcNotaDeCreditoP1_CerrarElControl() Handles UcNotaDeCreditoP1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
