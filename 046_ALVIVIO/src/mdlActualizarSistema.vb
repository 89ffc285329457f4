''' <summary>
''' Supports a self-update flow by splitting a download path into folder, file name and base name,
''' deleting any existing .exe of that base name, unpacking the matching .zip in the same folder,
''' and launching an update executable. Results come back as a Boolean success or an integer code.
''' </summary>
Module mdlActualizarSistema

    Public Function SeparaRutaYNombreDeArchivo(ByVal RutaDelArchivo As String, Optional ByRef RutaOrigen As String = "", Optional ByRef Nombre As String = "", Optional ByRef NombreSinExtension As String = "") As Boolean
        SeparaRutaYNombreDeArchivo = False
        Dim PosicionInicial As Integer = 0
        Try
            ' Only "/" counts as a separator: "a/b/setup.zip" gives position 4, so the folder is
            ' "a/b/", the name is "setup.zip" and the base name is "setup". With no "/", the
            ' position is 0, so the folder is empty and the name is the whole path.
            PosicionInicial = InStrRev(RutaDelArchivo.Trim, "/")
            RutaOrigen = Mid(RutaDelArchivo, 1, PosicionInicial)
            Nombre = Mid(RutaDelArchivo.Trim, PosicionInicial + 1)
            PosicionInicial = InStrRev(Nombre.Trim, ".")
            ' A name with no dot keeps its whole text as the base name.
            NombreSinExtension = If(PosicionInicial > 0, Mid(Nombre.Trim, 1, PosicionInicial - 1), Nombre.Trim)
            SeparaRutaYNombreDeArchivo = True
        Catch ex As Exception
            SeparaRutaYNombreDeArchivo = False
        End Try
    End Function
    Public Function RenombrarArchivo(ByVal RutaDeDescarga As String, ByVal NombreSinExtension As String) As Boolean
        RenombrarArchivo = False
        ' If the old .exe exists but cannot be deleted, the function returns False and extraction
        ' is never tried.
        If System.IO.File.Exists(System.IO.Path.Combine(RutaDeDescarga, NombreSinExtension.Trim & ".exe")) Then
            Try
                Kill(System.IO.Path.Combine(RutaDeDescarga, NombreSinExtension.Trim & ".exe"))
            Catch ex As Exception
                Exit Function
            End Try
        End If
        RenombrarArchivo = ExtractZip(System.IO.Path.Combine(RutaDeDescarga, NombreSinExtension.Trim & ".zip"), RutaDeDescarga)
    End Function

    Private Function ExtractZip(ByVal ZipFile As String, ByVal Output As String) As Boolean
        ExtractZip = False
        Try
            Dim objShell, objSrc, objDst
            ' The late-bound Windows Shell object treats the zip path as a folder, so its entries
            ' can be enumerated as items.
            objShell = Activator.CreateInstance(Type.GetTypeFromProgID("Shell.Application"))
            objDst = objShell.NameSpace(Output.ToString)
            objSrc = objShell.NameSpace(ZipFile.ToString)
            Dim item As Object
            For Each item In objSrc.Items
                ' Each top-level entry of the zip is handed to the output folder. Any COM error
                ' makes the result False.
                objDst.MoveHere(item)
            Next
            ExtractZip = True
        Catch ex As Exception
            ExtractZip = False
        End Try
    End Function

    Public Function EjecutarArchivo(ByVal Descripcion As String, ByVal RutaDeActualizacion As String) As Integer
        EjecutarArchivo = 0      '   0 => NO SE PUEDE EJECUTAR
        Dim Proceso As System.Diagnostics.Process
        Dim RutaAEjecutar As String = ""
        If System.IO.File.Exists(RutaDeActualizacion) Then
            ' The flag is set before the start attempt and stays set even if the start fails.
            gActualizandoSistema = True
            RutaAEjecutar = RutaDeActualizacion.Trim
            Proceso = New System.Diagnostics.Process()
            With Proceso
                .StartInfo.FileName = RutaAEjecutar
                Try
                    Proceso.Start()
                    ' The codes are 3 when the process started, 1 when starting failed after the
                    ' message, and 0 when the file does not exist.
                    EjecutarArchivo = 3
                Catch exc As Exception
                    MsgBox("Ocurrio un error al actualizar: [" & exc.Message.Trim & "]. Notifique a su Administrador de sistemas.")
                    EjecutarArchivo = 1
                End Try
            End With
            Proceso.Dispose()
        Else
            EjecutarArchivo = 0      '   0 => NO SE PUEDE EJECUTAR
        End If
    End Function

End Module
