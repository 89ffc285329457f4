''' <summary>
''' The video library (Ayuda > Aula virtual): VideotecaIndice shows the index of video tutorials,
''' frmVTIndice, and returns when it is closed.
''' </summary>
Public Class clsVideotecaIndice
    Public Sub VideotecaIndice()
        Using Formulario As New frmVTIndice
            Formulario.StartPosition = FormStartPosition.CenterScreen
            Formulario.ShowDialog()
        End Using
    End Sub
End Class
