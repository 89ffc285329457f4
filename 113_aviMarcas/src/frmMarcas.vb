''' <summary>
''' Hosts the brand editor for the catalogue grid (AVI013MAR); closes when the control is done.
''' </summary>
Public Class frmMarcas

    Private Sub UcMarcas1_CerrarElControl() Handles UcMarcas1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
