''' <summary>
''' Hosts the code-structure editor for ucEstructuras; closes when the control is done.
''' </summary>
Public Class frmCapturarEstructura

    Private Sub UcCapturarEstructura1_CerrarElControl() Handles UcCapturarEstructura1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
