''' <summary>
''' Wait dialogs: a screen shows one (Show, BringToFront, Refresh) while a long query or save runs
''' and closes it when the work ends.
''' </summary>
Public Class frmEspere
    Inherits Form

    Public Sub New()
        Me.New("Espere un momento, procesando información...")
    End Sub

    Protected Sub New(ByVal Mensaje As String)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ClientSize = New Size(360, 80)
        Me.Text = "Espere"
        Me.Controls.Add(New Label With {.Text = Mensaje, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub
End Class

Public Class frmEspereRegistrandoInformacion
    Inherits frmEspere

    Public Sub New()
        MyBase.New("Espere un momento, registrando información...")
    End Sub
End Class
