''' <summary>
''' Hosts the zone editor for ucZonas; closes when the control is done.
''' </summary>
Public Class frmZona

    Private Sub UcZona1_CerrarElControl() Handles UcZona1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
