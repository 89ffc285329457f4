''' <summary>
''' Hosts the department editor for the catalogue grid (AVI007DEP); closes when the control is done.
''' </summary>
Public Class frmDepartamentos

    Private Sub UcDepartamentos1_CerrarElControl() Handles UcDepartamentos1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
