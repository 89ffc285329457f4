''' <summary>
''' The server and database the invoice classes work on (set by each public entry point) and the
''' reading of a working file as one line of text, as the stamping and cancellation requests send it.
''' </summary>
Module mdlDefinicionesGenerales
    Public Servidor As String = ""
    Public BaseDeDatos As String = ""
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' The text of a file with its line breaks removed.
    ''' </summary>
    Public Function QuitarSaltosAUnArchivo(ByVal Archivo As String) As String
        Return System.IO.File.ReadAllText(Archivo).Replace(vbCr, "").Replace(vbLf, "")
    End Function
End Module
