' Handles the billing (SAT) buttons of the warehouse control: choosing the logo, the utilities,
' PDF, XML and log folders, loading the .key and .cer files, and picking a fiscal regime and a
' generic customer from lookup forms. The key and certificate loaders share one pattern: copy the
' chosen file into the utilities folder, write a batch file there, run it with
' oProcGenerales.EjecutarShell so openssl converts the file, read the result into binarioKey or
' binarioCer, then delete the temporary files. Each loader disables its own button until the
' matching Quitar handler clears the text boxes and the byte array. The ofd and fbd dialogs are
' shared fields, so every handler sets all the properties it relies on before showing them.
' btnValidaEmitirFacturas reads the same text boxes and the utilities folder to confirm that
' invoicing has what it needs.
Partial Public Class ucAlmacen
    Inherits UserControl

    Private Sub pbMsgFacturacion_Click(sender As Object, e As EventArgs) Handles pbMsgFacturacion.Click
        MsgBox("Facturacion:" & vbCrLf & vbCrLf & "Si el Almacen emite facturas. Debe estar registrado ante el SAT." & vbCrLf & "Si el Almacen expide facturas. Debe asignar el Almacen con el que expide las facturas.", vbInformation, "ALMACEN DE FACTURACION")
    End Sub

    Private Sub btnImagenDeArchivo_Click(sender As Object, e As EventArgs) Handles btnImagenDeArchivo.Click

        Dim wArchivo As Object
        ' The picture box size is passed to CargarImagen so the loaded image is produced for the
        ' logo's current dimensions.
        Dim Ancho As Integer = pbLogotipo.Width
        Dim Alto As Integer = pbLogotipo.Height

        With ofd
            .Filter = "Imagenes JPG *.jpg|*.jpg"
            .FilterIndex = 1
            .FileName = ""
            ' The dialog result is not checked, so a cancelled dialog leaves wArchivo as the empty
            ' name set above.
            .ShowDialog()
            wArchivo = .FileName
        End With

        Try
            ' Any exception from CargarImagen is swallowed, so a failed load leaves the previous
            ' logo in place.
            pbLogotipo.Image = oProcGenerales.CargarImagen(wArchivo, Ancho, Alto)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnQuitarImagen_Click(sender As Object, e As EventArgs) Handles btnQuitarImagen.Click
        pbLogotipo.Image = Nothing
    End Sub

    Private Sub btnBuscarRDeR_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnAgregarCuentas_Click(sender As Object, e As EventArgs) Handles btnAgregarCuentas.Click
        ' The dialog gets the same server, database and warehouse code as this control, so the
        ' accounts it adds belong to the warehouse being edited.
        Dim wfrm As New frmAgregarCuentasFinancieras
        With wfrm
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .DGyCP = pDGyCP 'FACTURAR, DEVOLUCIONES .. PREFIJO .. SUFIJO
            .Almacen = tbAlmacen.Text
            .ShowDialog(Me)
        End With
        wfrm.Dispose()
        ' Runs after the modal dialog closes, so the list reloads with any accounts added there.
        CargarCuentasFinancieras()
    End Sub

    Private Sub btnBuscarRutaUtilerias_Click(sender As Object, e As EventArgs) Handles btnBuscarRutaUtilerias.Click
        Try
            With fbd
                ' fbd is shared by the four folder buttons, so Reset clears the previous caller's
                ' description and path before this one configures it.
                .Reset()
                .Description = " Seleccionar la carpeta de utilerias para generacion de CFDI"
                .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .ShowNewFolderButton = False
                ' On Cancel the text box keeps its current path; only an OK result replaces it.
                If (.ShowDialog() = DialogResult.OK) Then
                    tbRutaUtilerias.Text = .SelectedPath
                End If
                .Dispose()
            End With
        Catch Ex As Exception
            ' If the dialog fails, the error is shown and the utilities path is blanked, so the
            ' key and cer loaders will refuse to run until a folder is set again.
            MsgBox(Ex.Message, vbCritical)
            tbRutaUtilerias.Text = ""
        End Try
    End Sub

    Private Sub btnBuscarRutaPDF_Click(sender As Object, e As EventArgs) Handles btnBuscarRutaPDF.Click
        Try
            With fbd
                .Reset()
                .Description = " Seleccionar la carpeta de resguardo de PDF's"
                .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .ShowNewFolderButton = False
                ' The same flow as the utilities folder; the path can also be typed by hand, and
                ' btnValidaEmitirFacturas creates it if it does not exist yet.
                If (.ShowDialog() = DialogResult.OK) Then
                    tbRutaPDF.Text = .SelectedPath
                End If
                .Dispose()
            End With
        Catch Ex As Exception
            MsgBox(Ex.Message, vbCritical)
            tbRutaPDF.Text = ""
        End Try
    End Sub

    Private Sub btnBuscarRutaXML_Click(sender As Object, e As EventArgs) Handles btnBuscarRutaXML.Click
        Try
            With fbd
                .Reset()
                .Description = " Seleccionar la carpeta de resguardo de XML's"
                .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .ShowNewFolderButton = False
                If (.ShowDialog() = DialogResult.OK) Then
                    tbRutaXML.Text = .SelectedPath
                End If
                .Dispose()
            End With
        Catch Ex As Exception
            MsgBox(Ex.Message, vbCritical)
            tbRutaXML.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' The log folder follows the same pattern, and a failure leaves the path blank.
    ''' </summary>
    Private Sub btnBuscarRutaLOGS_Click(sender As Object, e As EventArgs) Handles btnBuscarRutaLOGS.Click
        Try
            With fbd
                .Reset()
                .Description = " Seleccionar la carpeta de resguardo de LOG's"
                .SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .ShowNewFolderButton = False
                If (.ShowDialog() = DialogResult.OK) Then
                    tbRutaLOGS.Text = .SelectedPath
                End If
                .Dispose()
            End With
        Catch Ex As Exception
            MsgBox(Ex.Message, vbCritical)
            tbRutaLOGS.Text = ""
        End Try
    End Sub
    Private Sub btnCargarArchivoKey_Click(sender As Object, e As EventArgs) Handles btnCargarArchivoKey.Click

        Dim wBaseArchivo As String
        Dim wPosicionPunto As Integer
        Dim wClave As String

        ' A blank folder stops the load. A typed folder that does not exist yet is created,
        ' because the copied .key, the batch file and the .pem output are all written there.
        If tbRutaUtilerias.Text.Trim > "" Then
            If Not IO.Directory.Exists(tbRutaUtilerias.Text.Trim) Then
                IO.Directory.CreateDirectory(tbRutaUtilerias.Text.Trim)
            End If
        Else
            MsgBox("Debe asignar una carpeta para las utilerias de facturacion. Asignela y vuelva a intentarlo.", vbCritical, "CARPETA DE UTLIERIAS")
            Exit Sub
        End If

        With ofd
            .Title = "BUSCAR ARCHIVO .KEY"
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "*.key"
            .Filter = "KEY (*.key)|*.key|Todos los archivos (*.*)|*.*"
            .FilterIndex = 1
            .InitialDirectory = "C:\"
            ' Cancelling the dialog ends the handler before any file is copied or any text box
            ' changes.
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With

        wBaseArchivo = ofd.FileName.Trim
        ' The last dot position only rejects names without an extension. For "clave.key" it is 6,
        ' and the output name becomes "clave.key.pem".
        wPosicionPunto = InStrRev(ofd.SafeFileName, ".", , CompareMethod.Text)
        tbNombreArchivoKey.Text = ofd.SafeFileName.Trim & ".pem"
        Dim wArchivoKey As String = ofd.SafeFileName.Trim
        If wPosicionPunto = 0 Then
            MsgBox("El archivo debe ser de tipos .key.", vbCritical, "TIPO DE ARCHIVO NO VALIDO")
            Exit Sub
        End If
        ' InputBox returns an empty string on Cancel, so both Cancel and a blank entry are stopped
        ' by the length check that follows.
        wClave = InputBox("Especifique la contraseña de desencriptacion del archivo .key" & vbCrLf & vbCrLf & "ESTE PROCESO SE EJECUTA SOLO UNA VEZ POR ARCHIVO .KEY" & vbCrLf & "LA CONTRASEÑA NO SERÁ REGISTRADA EN EL SISTEMA.", "CONTRASEÑA DE APERTURA", "")
        If Len(Trim(wClave)) = 0 Then
            MsgBox("No se especificó la contraseña de apertura del archivo .key", vbCritical, "PROCESO CANCELADO")
            Exit Sub
        End If

        'Comando para crear el archivo .PEM
        Dim wArchivoCompleto As String = wBaseArchivo.Trim
        ' The key is copied into the utilities folder because the batch changes into that folder
        ' and names the input file without a path.
        IO.File.Copy(wArchivoCompleto.Trim, IO.Path.Combine(tbRutaUtilerias.Text, wArchivoKey.Trim), True)

        ' Any earlier batch is deleted so the new one holds only the current folder and file
        ' names.
        If IO.File.Exists(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoPEM.bat")) Then
            Kill(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoPEM.bat"))
        End If

        oProcGenerales.AbrirArchivoDeTextoEscritura(objStreamWriter, IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoPEM.bat"))
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, "@echo off")
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, "cd\")
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, "cd """ & tbRutaUtilerias.Text.Trim & """")
        ' The passphrase is not written into the batch; openssl reads it from the CSD_KEY_PASS
        ' environment variable through -passin env:, and converts the DER-encoded PKCS#8 key to
        ' PEM.
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, "openssl pkcs8 -inform DER -in """ & wArchivoKey.Trim & """ -passin env:CSD_KEY_PASS -out """ & tbNombreArchivoKey.Text.Trim & """")
        oProcGenerales.CerrarArchivoDeTextoEscritura(objStreamWriter)

        'Shell
        If IO.File.Exists(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoPEM.bat")) Then
            ' The variable is set on this process just before the batch runs and is cleared right
            ' after, so it exists only for the length of that call.
            Environment.SetEnvironmentVariable("CSD_KEY_PASS", Trim(wClave))
            Dim wResultado As Integer = oProcGenerales.EjecutarShell(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoPEM.bat"), "", tbRutaUtilerias.Text.Trim)
            Environment.SetEnvironmentVariable("CSD_KEY_PASS", Nothing)
            ' A result above zero from EjecutarShell is treated as a failed conversion, and the
            ' handler stops before anything is read.
            If wResultado > 0 Then
                MsgBox("Fallo en el proceso de creacion del desencriptado del archivo .key", vbOKOnly)
                Exit Sub
            End If
        Else
            MsgBox("El archivo GenArchivoPEM.bat no fue creado. Proceso Cancelado", vbCritical, "CREACION DE ARCHIVO .BAT")
            Exit Sub
        End If

        ' The output file is checked before reading, because the batch can finish without error
        ' and still not produce the .pem file.
        If IO.File.Exists(IO.Path.Combine(UCase(tbRutaUtilerias.Text.Trim), UCase(tbNombreArchivoKey.Text.Trim))) Then

        Else
            MsgBox("El archivo " & tbNombreArchivoKey.Text.Trim & " no fue creado. Proceso Cancelado", vbCritical, "CREACION DE ARCHIVO .PEM")
            Exit Sub
        End If

        ' The .pem exists at this point, so the copied .key is no longer needed in the utilities
        ' folder.
        IO.File.Delete(IO.Path.Combine(tbRutaUtilerias.Text, wArchivoKey.Trim)) 'Borra el key del archivo copiado
        wFile = Nothing
        wFile = New IO.FileStream(IO.Path.Combine(tbRutaUtilerias.Text.Trim, tbNombreArchivoKey.Text.Trim), IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        ' ReDim takes an upper bound, so the array holds exactly the file's length in bytes; a
        ' 1200-byte .pem gives indexes 0 to 1199.
        ReDim binarioKey(CInt(wFile.Length) - 1)

        wFile.Read(binarioKey, 0, CInt(binarioKey.Length))
        wFile.Close()
        ' btnValidaEmitirFacturas only checks that tbArchivoKey is not empty; the key bytes
        ' themselves stay in binarioKey.
        tbArchivoKey.Text = Convert.ToString(binarioKey)
        ' The button stays disabled until btnQuitarArchivoKey clears the key and enables it again.
        btnCargarArchivoKey.Enabled = False

        Try
            ' The converted .pem and the batch are deleted with errors ignored, so a locked or
            ' missing file does not undo a load that has already succeeded.
            Kill(IO.Path.Combine(tbRutaUtilerias.Text.Trim, tbNombreArchivoKey.Text.Trim))
        Catch ex As Exception

        End Try
        Try
            Kill(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoPEM.bat"))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnQuitarArchivoKey_Click(sender As Object, e As EventArgs) Handles btnQuitarArchivoKey.Click
        tbArchivoKey.Text = ""
        tbNombreArchivoKey.Text = ""
        ' Clearing binarioKey together with both text boxes keeps the loaded bytes and the
        ' displayed state in step.
        binarioKey = Nothing
        btnCargarArchivoKey.Enabled = True
    End Sub

    Private Sub btnBuscarNumeroDeCertificado_Click(sender As Object, e As EventArgs) Handles btnBuscarNumeroDeCertificado.Click
        Dim wBaseArchivo As String
        Dim wPosicionPunto As Integer
        Dim wNombreArchivoCer As String

        With ofd
            .Title = "BUSCAR ARCHIVO .CER"
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "*.cer"
            .Filter = "CER (*.cer)|*.cer|Todos los archivos (*.*)|*.*"
            .FilterIndex = 1
            .InitialDirectory = "C:\"
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With

        ' The folder part is the full name minus the bare file name: "C:\certs\ABC123.cer" (19
        ' characters) minus "ABC123.cer" (10) gives "C:\certs\".
        wBaseArchivo = Mid(ofd.FileName, 1, Len(Trim(ofd.FileName)) - Len(Trim(ofd.SafeFileName)))
        wPosicionPunto = InStrRev(ofd.SafeFileName, ".", , CompareMethod.Text)
        ' The certificate number is the file name without its extension: the dot in "ABC123.cer"
        ' is at 7, so the name is the first 6 characters, "ABC123". Math.Max keeps the length at
        ' zero when there is no dot.
        wNombreArchivoCer = Mid(Trim(ofd.SafeFileName), 1, Math.Max(wPosicionPunto - 1, 0))
        tbNumeroDeCertificado.Text = Trim(wNombreArchivoCer)

        ' With no dot, the number box has already been set to empty by the line above before this
        ' message appears.
        If wPosicionPunto = 0 Then
            MsgBox("El archivo debe ser de tipos .cer.", vbCritical, "TIPO DE ARCHIVO NO VALIDO")
            Exit Sub
        End If

        ' The button stays disabled until btnQuitarNumeroCer clears the number and enables it
        ' again.
        btnBuscarNumeroDeCertificado.Enabled = False
    End Sub

    Private Sub btnQuitarNumeroCer_Click(sender As Object, e As EventArgs) Handles btnQuitarNumeroCer.Click
        tbNumeroDeCertificado.Text = ""
        btnBuscarNumeroDeCertificado.Enabled = True
    End Sub
    Private Sub btnCargarArchivoCer_Click(sender As Object, e As EventArgs) Handles btnCargarArchivoCer.Click
        ' cargar el archivo cer para ser enviado a la base de datos.

        Dim wBaseArchivo As String
        Dim wPosicionPunto As Integer
        Dim wNombreArchivoCer As String

        ' A blank folder stops the load, and a missing one is created because the copy, the batch
        ' and the .tb output all go there.
        If tbRutaUtilerias.Text.Trim > "" Then
            If Not IO.Directory.Exists(tbRutaUtilerias.Text.Trim) Then
                IO.Directory.CreateDirectory(tbRutaUtilerias.Text.Trim)
            End If
        Else
            MsgBox("Debe asignar una carpeta para las utilerias de facturacion. Asignela y vuelva a intentarlo.", vbCritical, "CARPETA DE UTLIERIAS")
            Exit Sub
        End If

        With ofd
            .Title = "BUSCAR ARCHIVO .cer"
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "*.cer"
            .Filter = "CER (*.cer)|*.cer|Todos los archivos (*.*)|*.*"
            .FilterIndex = 1
            .InitialDirectory = "C:\"
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With

        wBaseArchivo = Mid(ofd.FileName, 1, Len(Trim(ofd.FileName)) - Len(Trim(ofd.SafeFileName)))
        wPosicionPunto = InStrRev(ofd.SafeFileName, ".", , CompareMethod.Text)
        ' The output name adds ".tb" to the full file name, so "ABC123.cer" produces
        ' "ABC123.cer.tb" in the utilities folder.
        tbNombreArchivoCer.Text = ofd.SafeFileName.Trim & ".tb"
        wNombreArchivoCer = ofd.SafeFileName.Trim
        If wPosicionPunto = 0 Then
            MsgBox("El archivo debe ser de tipos .cer.", vbCritical, "TIPO DE ARCHIVO NO VALIDO")
            Exit Sub
        End If

        Dim wArchivoCompleto As String = IO.Path.Combine(wBaseArchivo.Trim, wNombreArchivoCer.Trim)
        ' The certificate is copied next to the batch because the openssl command below names it
        ' without a path.
        IO.File.Copy(IO.Path.Combine(wBaseArchivo.Trim, wNombreArchivoCer.Trim), IO.Path.Combine(tbRutaUtilerias.Text, wNombreArchivoCer.Trim), True)
        ' Like the key batch, an existing GenArchivoCER.bat is removed first, so the batch
        ' holds the current folder and file names.
        If IO.File.Exists(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoCER.bat")) Then
            Kill(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoCER.bat"))
        End If
        oProcGenerales.AbrirArchivoDeTextoEscritura(objStreamWriter, IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoCER.bat"))
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, "@echo off")
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, "cd\")
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, "cd """ & tbRutaUtilerias.Text.Trim & """")
        ' openssl enc -base64 writes a Base64 text copy of the certificate, which is what this
        ' handler loads into binarioCer.
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, "openssl enc -base64 -in """ & wNombreArchivoCer.Trim & """ -out """ & tbNombreArchivoCer.Text.Trim & """")
        oProcGenerales.CerrarArchivoDeTextoEscritura(objStreamWriter)
        'Shell
        If Not IO.File.Exists(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoCER.bat")) Then
            MsgBox("El archivo GenArchivoCER.bat no fue creado. Proceso Cancelado", vbCritical, "CREACION DE ARCHIVO .BAT")
            Exit Sub
        End If

        ' As with the key, a result above zero from EjecutarShell counts as failure and stops the
        ' handler before any file is read.
        If oProcGenerales.EjecutarShell(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoCER.bat"), "", tbRutaUtilerias.Text.Trim) > 0 Then
            MsgBox("Fallo en el proceso de creacion del desencriptado del archivo .cer", vbOKOnly)
            Exit Sub
        End If

        ' The output is checked separately, because the batch can return success without writing
        ' the .tb file.
        If IO.File.Exists(IO.Path.Combine(tbRutaUtilerias.Text.Trim, tbNombreArchivoCer.Text.Trim)) Then

        Else
            MsgBox("El archivo certificado.tb no fue creado. Proceso Cancelado", vbCritical, "CREACION DE ARCHIVO .tb")
            Exit Sub
        End If

        wFile = Nothing
        wFile = New IO.FileStream(IO.Path.Combine(tbRutaUtilerias.Text.Trim, tbNombreArchivoCer.Text.Trim), IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        ' The array is sized to the whole .tb file and filled with a single Read call.
        ReDim binarioCer(CInt(wFile.Length) - 1)
        wFile.Read(binarioCer, 0, CInt(binarioCer.Length))
        wFile.Close()
        tbArchivoCer.Text = Convert.ToString(binarioCer)
        ' The button stays disabled until btnQuitarArchivoCer clears the certificate and enables
        ' it again.
        btnCargarArchivoCer.Enabled = False

        Try
            ' The .tb output and the batch are removed with errors ignored; the Base64 bytes
            ' remain in binarioCer.
            Kill(IO.Path.Combine(tbRutaUtilerias.Text.Trim, tbNombreArchivoCer.Text.Trim))
        Catch ex As Exception

        End Try
        Try
            Kill(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "GenArchivoCER.bat"))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnQuitarArchivoCer_Click(sender As Object, e As EventArgs) Handles btnQuitarArchivoCer.Click
        tbArchivoCer.Text = ""
        tbNombreArchivoCer.Text = ""
        ' Clearing binarioCer with both text boxes returns the certificate section to its unloaded
        ' state.
        binarioCer = Nothing
        btnCargarArchivoCer.Enabled = True
    End Sub

    Private Sub btnValidaEmitirFacturas_Click(sender As Object, e As EventArgs) Handles btnValidaEmitirFacturas.Click
        'Carpeta de utilerias .. en caso de que no exista, la crea.
        Try
            ' Each folder is created in its own Try, so a failure on one shows a message and the
            ' checks on the rest still run.
            If tbRutaUtilerias.Text.Trim > "" Then
                If Not IO.Directory.Exists(tbRutaUtilerias.Text.Trim) Then
                    IO.Directory.CreateDirectory(tbRutaUtilerias.Text.Trim)
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo utilerias")
        End Try

        'Carpeta de Facturas PDF's.. en caso de que no exista, la crea.
        Try
            If tbRutaPDF.Text.Trim > "" Then
                If Not IO.Directory.Exists(tbRutaPDF.Text.Trim) Then
                    IO.Directory.CreateDirectory(tbRutaPDF.Text.Trim)
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo facturas PDF")
        End Try

        'Carpeta de Facturas XML's.. en caso de que no exista, la crea.
        Try
            If tbRutaXML.Text.Trim > "" Then
                If Not IO.Directory.Exists(tbRutaXML.Text.Trim) Then
                    IO.Directory.CreateDirectory(tbRutaXML.Text.Trim)
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo facturas XML")
        End Try

        'Carpeta de Log's de Facturas .. en caso de que no exista, la crea.
        Try
            If tbRutaLOGS.Text.Trim > "" Then
                If Not IO.Directory.Exists(tbRutaLOGS.Text.Trim) Then
                    IO.Directory.CreateDirectory(tbRutaLOGS.Text.Trim)
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo logs")
        End Try

        ' The key, certificate-number and cer checks only warn and let the routine continue; only
        ' the missing utility files below end it early.
        If Len(tbArchivoKey.Text.Trim) = 0 Then
            MsgBox("No se ha cargado el archivo KEY. Verifique la informacion en el catalogo de Almacen, seccion SAT.")
        End If

        If Len(tbNumeroDeCertificado.Text.Trim) = 0 Then
            MsgBox("No se ha cargado el nombre del Certificado. Verifique la informacion en el catalogo de Almacen, seccion SAT.")
        End If

        If Len(tbArchivoCer.Text.Trim) = 0 Then
            MsgBox("No se ha cargado el archivo CER. Verifique la informacion en el catalogo de Almacen, seccion SAT.")
        End If

        ' All four utility files must be in the utilities folder, because the invoicing steps look
        ' for them there.
        If Not IO.File.Exists(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "xsltproc.exe")) Then
            MsgBox("No existe el archivo exe para procesos xslt. PROCESO CANCELADO. Verifique la informacion en el catalogo de Almacen, seccion SAT.")
            Exit Sub
        End If

        If Not IO.File.Exists(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "openssl.exe")) Then
            MsgBox("No existe el archivo exe para procesos ssl. PROCESO CANCELADO. Verifique la informacion en el catalogo de Almacen, seccion SAT.")
            Exit Sub
        End If

        If Not IO.File.Exists(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "cadenaoriginal_4_0.xslt")) Then
            MsgBox("No existe el archivo cadena original xslt correspondiente. PROCESO CANCELADO. Verifique la informacion en el catalogo de Almacen, seccion SAT.")
            Exit Sub
        End If

        If Not IO.File.Exists(IO.Path.Combine(tbRutaUtilerias.Text.Trim, "utilerias.xslt")) Then
            MsgBox("No existe el archivo utilerias xslt correspondiente. PROCESO CANCELADO. Verifique la informacion en el catalogo de Almacen, seccion SAT.")
            Exit Sub
        End If

        ' This message appears whenever the four files exist, even if the key, number or cer
        ' warnings were shown above.
        MsgBox("Validaciones correctas. Cuenta con lo necesario para generar facturas.", vbInformation, "PUEDE GENERAR FACTURAS")

    End Sub

    Private Sub btnBuscarRegimen_Click(sender As Object, e As EventArgs) Handles btnBuscarRegimen.Click

        Dim wfrm As New frmBuscar()
        With wfrm
            ' This lookup reads the fixed "SAT" database, not pBaseDeDatos, for the fiscal regime
            ' catalogue.
            .UcBuscar1.BaseDeDatos = "SAT"
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "dbo.SATRegimenFiscal"
            .UcBuscar1.CampoLlave = "RegimenFiscal"
            .UcBuscar1.CampoDescripcion = "Descripcion"
            .UcBuscar1.CampoFotografia = Nothing
            ' ShowDialog cannot be called on a form that is already visible, so the form is hidden
            ' before it is shown modally.
            .Visible = False
            .ShowDialog(Me)

            Try
                ' Only a numeric code above zero counts as a selection; otherwise both regime
                ' boxes keep their values, and an exception clears them both.
                If IsNumeric(.UcBuscar1.Registro) AndAlso .UcBuscar1.Registro > 0 Then
                    tbRegimenFiscal.Text = .UcBuscar1.Registro
                    tbRegimenFiscalDescripcion.Text = .UcBuscar1.Descripcion
                End If
            Catch ex As Exception
                tbRegimenFiscal.Text = ""
                tbRegimenFiscalDescripcion.Text = ""
            End Try
        End With
        wfrm.Dispose()

    End Sub

    Private Sub btnBuscarCteGenerico_Click(sender As Object, e As EventArgs) Handles btnBuscarCteGenerico.Click
        Dim wfrm As New frmBuscar()
        With wfrm
            ' Unlike the regime lookup, customers come from the warehouse's own database,
            ' pBaseDeDatos.
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "AVI023CLI"
            .UcBuscar1.CampoLlave = "Cliente"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = Nothing
            .Visible = False
            .ShowDialog(Me)

            Try
                ' A numeric key above zero is required, so closing the lookup without choosing
                ' leaves the current customer in place, while an exception clears both boxes.
                If IsNumeric(.UcBuscar1.Registro) AndAlso .UcBuscar1.Registro > 0 Then
                    tbClienteGenerico.Text = .UcBuscar1.Registro
                    tbClienteGenericoNombre.Text = .UcBuscar1.Descripcion
                End If
            Catch ex As Exception
                tbClienteGenerico.Text = ""
                tbClienteGenericoNombre.Text = ""
            End Try
        End With
        wfrm.Dispose()
    End Sub

    Private Sub btnComprarTimbres_Click(sender As Object, e As EventArgs) Handles btnComprarTimbres.Click

    End Sub
End Class
