''' <summary>
''' Opens the tutorial video of a screen: the screen sets Video to the link and calls
''' VideoTutorial, which hands the link to the system's browser.
''' </summary>
Public Class clsVideoTutorial
    Public Property Video As String = ""

    Public Sub VideoTutorial()
        If Video.Trim = "" Then Exit Sub
        Try
            Process.Start(Video)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Video tutorial")
        End Try
    End Sub
End Class
