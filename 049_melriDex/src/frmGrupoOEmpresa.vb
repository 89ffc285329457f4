''' <summary>
''' Hosts ucGrupoOEmpresa. One group or company (the groups grid opens it to add, view, change or delete); closes when the control is done.
''' </summary>
Public Class frmGrupoOEmpresa

    Private Sub UcGrupoOEmpresa1_CerrarElControl() Handles UcGrupoOEmpresa1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
