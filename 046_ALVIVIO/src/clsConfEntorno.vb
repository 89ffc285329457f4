Namespace Global.clsConfiguraEntorno
    ''' <summary>
    ''' Asks, on a first run (Main2), for the settings of this computer's working environment: the
    ''' wallpaper image of the main window. _InformacionOK tells whether the user gave one.
    ''' </summary>
    Public Class clsConfEntorno
        Public _InformacionOK As Boolean = False
        Public _PapelTapiz As String = ""

        Public Sub SolicitarInformacion()
            Using fd As New OpenFileDialog()
                fd.Title = "Seleccione el papel tapiz"
                fd.InitialDirectory = Application.StartupPath
                fd.Filter = "Imagenes JPG y PNG|*.jpg;*.png"
                fd.FileName = ""
                _InformacionOK = fd.ShowDialog() = DialogResult.OK AndAlso fd.FileName.Trim <> ""
                If _InformacionOK Then _PapelTapiz = fd.FileName
            End Using
        End Sub
    End Class
End Namespace
