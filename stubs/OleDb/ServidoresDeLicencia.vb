' STAND-IN (stubs/OleDb): the licence and stamp servers the program dials by fixed name
' (catalogues ControlCentral and ControlBELTAVEL) and the vendor database behind the hidden central
' connection string (empty in this build, so it names no catalogue). It always refuses: opening such
' a connection fails, the same for any input, as a server that cannot be reached.
Namespace SustitutoDeDatos

    Friend Module ServidoresDeLicencia
        Private ReadOnly Catalogos As String() = {"ControlCentral", "ControlBELTAVEL"}

        Friend Sub Revisar(catalogo As String)
            If catalogo = "" OrElse Catalogos.Contains(catalogo, StringComparer.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException("[DBNETLIB][ConnectionOpen (Connect()).]El servidor de licencias no existe o se denegó el acceso.")
            End If
        End Sub
    End Module

End Namespace
