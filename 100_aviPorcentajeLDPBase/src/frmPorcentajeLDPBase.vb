''' <summary>
''' Hosts the price-list percentage editor for the catalogue grid; closes when the control is done.
''' </summary>
Public Class frmPorcentajeLDPBase

    Private Sub UcPorcentajeLDPBase1_CerrarElControl() Handles UcPorcentajeLDPBase1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
