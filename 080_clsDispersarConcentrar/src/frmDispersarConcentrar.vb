''' <summary>
''' Asks whether the clicked line is split (Dispersar, "D") or merged (Concentrar, "C"). Closing
''' without choosing leaves DispersarConcentrar empty.
''' </summary>
Public Class frmDispersarConcentrar
    Inherits Form

    Private pDispersarConcentrar As String = ""
    Private WithEvents btnDispersar As New Button With {.Text = "&Dispersar", .Location = New Point(8, 8), .Size = New Size(110, 48)}
    Private WithEvents btnConcentrar As New Button With {.Text = "&Concentrar", .Location = New Point(126, 8), .Size = New Size(110, 48)}

    Public ReadOnly Property DispersarConcentrar() As String
        Get
            Return pDispersarConcentrar
        End Get
    End Property

    Public Sub New()
        Me.Text = "Dispersar o concentrar"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(244, 64)
        Me.Controls.Add(btnDispersar)
        Me.Controls.Add(btnConcentrar)
    End Sub

    ' Closed after hiding, so Mono gives input back to the screen that asked (029's capture).
    Private Sub btnDispersar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDispersar.Click
        pDispersarConcentrar = "D"
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub btnConcentrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnConcentrar.Click
        pDispersarConcentrar = "C"
        Me.Hide()
        Me.Close()
    End Sub
End Class
