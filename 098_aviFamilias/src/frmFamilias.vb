''' <summary>
''' Hosts the family editor for the families grid; closes when the control is done.
''' </summary>
Public Class frmFamilias

    Private Sub UcFamilias1_CerrarElControl() Handles UcFamilias1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
