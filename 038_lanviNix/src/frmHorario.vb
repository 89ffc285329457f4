''' <summary>
''' Hosts the work-schedule editor that ucHorarios and 062's ucPlaza open; closes when the control is done.
''' </summary>
Public Class frmHorario

    Private Sub UcHorario1_CerrarElControl() Handles UcHorario1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
