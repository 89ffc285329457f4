''' <summary>
''' Hosts the shrinkage-type editor for the catalogue grid; closes when the control is done.
''' </summary>
Public Class frmTiposDeMerma

    Private Sub UcTipoDeMerma1_CerrarElControl() Handles UcTipoDeMerma1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
