''' <summary>
''' Hosts ucTransferenciaMBC to consult, modify or delete a transfer (ucTransferencias); closes when the control is done.
''' </summary>
Public Class frmTransferenciaMBC

    Private Sub UcTransferenciaMBC1_CerrarElControl() Handles UcTransferenciaMBC1.CerrarElControl
        Me.Hide()
        Me.Close()
    End Sub
End Class
