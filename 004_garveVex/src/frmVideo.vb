''' <summary>The product editor's second tutorial: opens Video as clsVideoTutorial does.</summary>
Public Class frmVideo
    Inherits Form
    Public Property Video As String = ""

    Private Sub frmVideo_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim oVt As New clsVideoTutorial.clsVideoTutorial With {.Video = Video}
        oVt.VideoTutorial()
        Close()
    End Sub
End Class
