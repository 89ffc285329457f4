Imports System.IO
Imports clsGARLERA7N
Imports garleraRptCancelacion40
Imports ThoughtWorks

''' <summary>
''' Holds the warehouse paths, certificate bytes and stream handles as instance fields that every
''' public cancellation call overwrites, so calls on one instance must not overlap. Each public
''' method runs in the same order: load the package credentials, read warehouse row 0 from
''' dsInformacion, make sure the output folders exist, write the request XML into RAU, send it,
''' parse the reply, count a stamp, move the reply into RAF_XML, store it through clsMantCFDI40 and
''' delete the temporary files.
''' </summary>
Public Class clsGenerarCancelacion40G

#Region "DECLARACIONES"
    Private oMantAlmacenes As New clsGARLERA7N.clsMantAlmacenes
    ''' <summary>
    ''' Supplies the stamping package credentials at the start of each call and counts one used
    ''' stamp after a successful reply.
    ''' </summary>
    Private oPGTimbres As New clsProcGenerales.clsTimbres
    Private oFacturar As New clsGARLERA7N.clsFacturacion
    Private oRptCancelacion40 As New garleraRptCancelacion40.clsRptCancelacion40

    ''' <summary>
    ''' Must already hold a table named "Almacen" before any public method runs. Only row 0 is read,
    ''' for the four folder paths, the key, certificate and PFX bytes, and the key and certificate
    ''' file names. An empty table ends the call with CodError "ALM002".
    ''' </summary>
    Private dsInformacion As DataSet

    ''' <summary>
    ''' Folder paths from the warehouse row. File names are added by plain concatenation, so each
    ''' path is expected to end with a directory separator. The folder-creation blocks drop the last
    ''' character before calling Directory.CreateDirectory for the same reason.
    ''' </summary>
    Private RAU As String = ""
    Private RAF_PDF As String = ""
    Private RAF_XML As String = ""
    Private RAF_LOG As String = ""

    ''' <summary>
    ''' Raw file contents from the warehouse row. binarioKey and binarioCer are written to RAU under
    ''' NombreKey and NombreCer, read back and embedded in the request. binarioPFX is passed only to
    ''' the signer in GenerarCancelacionMultipleCFDI40.
    ''' </summary>
    Private binarioKey() As Byte
    Private binarioCer() As Byte
    Private binarioPFX() As Byte

    ''' <summary>
    ''' File names under RAU for the written key and certificate; the cleanup routines delete RAU
    ''' plus these names.
    ''' </summary>
    Private NombreKey As String = ""
    Private NombreCer As String = ""

    Private noCertificado As String = ""

    ''' <summary>
    ''' Shared stream fields. wFile is reused for each key and certificate write, and
    ''' objStreamWriter is passed to oProcGenerales for every reply and log file, so each use must
    ''' open and close it before the next.
    ''' </summary>
    Private wFile As System.IO.FileStream
    Private objStreamWriter As System.IO.StreamWriter
    Private objStreamReader As System.IO.StreamReader

    ''' <summary>
    ''' Row indexes into ArrUUIDS, whose second dimension has one column per invoice. Row 0 is the
    ''' id passed to GrabarPDFyXML. Rows 1, 2, 3, 6 and 7 are the receptor RFC, UUID, total,
    ''' cancellation reason and substitute folio that GeneraCancelacionMultipleXML40Certificado
    ''' writes.
    ''' </summary>
    Private Const ele_IdVenta = 0
    Private Const ele_RFCReceptor = 1
    Private Const ele_UUID = 2
    Private Const ele_Total = 3
    Private Const ele_Folio = 4
    Private Const ele_Serie = 5
    Private Const ele_ClaveDeCancelacion = 6
    Private Const ele_FolioSustitucion = 7

    ''' <summary>
    ''' Row indexes into the reply array filled by GenerarTimbradoMultiple40, in the order it stores
    ''' the esValido, UUID, Estatus, Fecha, tipoCancelacion, codigo and mensaje attributes.
    ''' rc_Columnas equals the first-dimension upper bound 6 used in its ReDim.
    ''' </summary>
    Private Const rc_EsValido = 0
    Private Const rc_UUID = 1
    Private Const rc_Estatus = 2
    Private Const rc_FechaTimbrado = 3
    Private Const rc_TipoDeCancelacion = 4
    Private Const rc_Codigo = 5
    Private Const rc_Errores = 6
    Private Const rc_Columnas = 6

#End Region

    ''' <summary>
    ''' Cancels a batch of invoices by handing ArrUUIDS and the PFX bytes to the dllSignature
    ''' signer, which must produce RAU &amp; "CancelacionM" &amp; Fecha as yyyyMMddHHmmss &amp;
    ''' ".xml"; that file's contents are then sent to the service. Fecha alone names every temporary
    ''' and reply file, so two batches with the same Fecha down to the second share and overwrite
    ''' the same files. Returns the value from GenerarTimbradoMultiple40, or "" whenever CodError or
    ''' MsgError ends up non-empty.
    ''' </summary>
    <Obsolete>
    Public Function GenerarCancelacionMultipleCFDI40(SRV As String, BDD As String, Almacen As Integer, RFCEmisor As String, Fecha As Date, ArrUUIDS As Object(,), VersionDeDemostracion As Boolean, ByRef TipoDeCancelacion As String, ByRef CodErr As Integer, Optional ByRef CodError As String = "", Optional ByRef MsgError As String = "") As String
        Dim sRespuesta As String = ""
        Dim iResultado As Integer = 0

        Dim ArrRCancelacion As Object(,) = Nothing

        Dim Usuario As String = ""
        Dim Password As String = ""

        Dim iPaqueteCliente As Integer = 0
        Dim iPaqueteId As Integer = 0
        Dim iIdImpresor As Integer = 0
        Dim iIdSerieImpresor As Integer = 0
        Dim RutaCertificadosM As String = ""
        Dim PasswordCerM As String = ""

        Dim strCadenaKey As String = ""
        Dim strCadenaCer As String = ""

        ' The storage step later passes these module-level values to clsMantCFDI40, and they stay
        ' set after this call returns.
        mdlDefinicionesGenerales.Servidor = SRV
        mdlDefinicionesGenerales.BaseDeDatos = BDD

        ' Fills Usuario and Password for the service call, and iPaqueteId and iPaqueteCliente for
        ' the stamp count, through ByRef arguments. CodErr is passed through to the caller.
        iResultado = If(oPGTimbres.InformacionDePaqueteClienteParaGenerarFacturas(iPaqueteCliente, iPaqueteId, Usuario, Password, iIdImpresor, iIdSerieImpresor, RutaCertificadosM, PasswordCerM, CodErr) = True, 0, 1)
        If iResultado > 0 Then
            'Hubo un error al procesar la informacion
            CodError = "ERR.PAQUETE"
            MsgError = "Error al obtener las credenciales para facturacion. Notifique a su administrador de sistemas. Error: [" & iResultado.ToString.Trim & "]"

            Return sRespuesta
        End If

        ' Only row 0 of the "Almacen" table is used, and the Almacen argument appears only in the
        ' error text. The dataset must therefore already describe the intended warehouse.
        If dsInformacion.Tables("Almacen").Rows.Count > 0 Then
            RAU = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta de utilerias").ToString.Trim
            RAF_PDF = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas PDF").ToString.Trim
            RAF_XML = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas XML").ToString.Trim
            RAF_LOG = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivos log").ToString.Trim

            binarioKey = dsInformacion.Tables("Almacen").Rows(0).Item("archivoKey")
            binarioCer = dsInformacion.Tables("Almacen").Rows(0).Item("archivoCer")
            binarioPFX = dsInformacion.Tables("Almacen").Rows(0).Item("archivoPFX")

            NombreKey = dsInformacion.Tables("Almacen").Rows(0).Item("NombreKey").ToString.Trim
            NombreCer = dsInformacion.Tables("Almacen").Rows(0).Item("NombreCer").ToString.Trim
        Else
            'No se ha podido obtener la informacion del Almacen={0}. Notifique a su administrador de sistema.
            CodError = "ALM002"
            MsgError = "No se ha podido obtener la informacion del Almacen=[" & Almacen & "]. Notifique a su administrador de sistema."

            Return sRespuesta
        End If

        ' Each folder is created in its own Try, so a failure shows a message box and the next
        ' folder is still tried. Mid drops the trailing separator: a RAU of "C:\Util\" checks and
        ' creates "C:\Util". An empty path is skipped.
        Try
            If RAU.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAU, 1, Len(RAU.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAU, 1, Len(RAU.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo utilerias")
        End Try

        Try
            If RAF_PDF.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAF_PDF, 1, Len(RAF_PDF.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAF_PDF, 1, Len(RAF_PDF.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo facturas PDF")
        End Try

        Try
            If RAF_XML.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAF_XML, 1, Len(RAF_XML.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAF_XML, 1, Len(RAF_XML.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo facturas XML")
        End Try

        Try
            If RAF_LOG.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAF_LOG, 1, Len(RAF_LOG.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAF_LOG, 1, Len(RAF_LOG.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo logs")
        End Try

        ' CodError is reset here, so any earlier value from the caller is discarded. A nonzero
        ' code becomes, for example, "ERR:BASESAT3".
        If iResultado = 0 Then
            CodError = ""
        Else
            CodError = "ERR:BASESAT" & iResultado
        End If

        ' Codes 1 to 7 each name one missing warehouse setting; any other value leaves MsgError as
        ' it was.
        Select Case iResultado
            Case 1
                MsgError = "No se ha especificado la ruta de utilerias para la generacion de facturas. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 2
                MsgError = "No se ha especificado la ruta donde quedaran registrados los archivos XML de facturas. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 3
                MsgError = "No se ha realizado el proceso de archivo KEY. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 4
                MsgError = "No se ha realizado el proceso de archivo CER. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 5
                MsgError = "No se ha especificado el nombre del archivo .KEY para facturar. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 6
                MsgError = "No se ha especificado el nombre del archivo .CER para facturar. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 7
                MsgError = "No se ha especificado la ruta donde quedaran registrados los archivos LOG de facturas. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case Else
        End Select

        If iResultado > 0 Then
            Return sRespuesta
        End If

        Dim firmador As dllSignature.xmlSignatureCancelacion
        firmador = New dllSignature.xmlSignatureCancelacion
        ' The signer receives the emitter RFC, Fecha, the PFX bytes and the whole ArrUUIDS array.
        ' Its only checked result is the request file tested next.
        firmador.CreaFirmaParaCancelacion(RAU, RFCEmisor, Fecha, binarioPFX, "<PFX_PASSWORD>", ArrUUIDS)

        'contemplar que no se genero el archivo xml de la cancelacion
        If Not System.IO.File.Exists(RAU + "CancelacionM" + Format(Fecha, "yyyyMMdd") + Format(Fecha, "HHmmss") + ".xml") Then
            CodError = "CancelacionM.XML"
            MsgError = "No existe el archivo de Cancelacion XML correspondiente. PROCESO CANCELADO"
            Return sRespuesta
        End If

        ' In demonstration mode nothing is sent and no reply is parsed. sRespuesta stays "", and
        ' CodError keeps the "" set above, which lets the stamp-count step below run.
        If VersionDeDemostracion Then
        Else
            Dim docCancel As TCancelacion.Cancelacion = New TCancelacion.Cancelacion()

            ' The request file's contents, not its path, go to the web service together with the
            ' package credentials. GenerarTimbradoMultiple40 writes the reply node to disk, parses
            ' it, and may set CodError and MsgError.
            Dim xmlDoc As Xml.XmlNode = docCancel.CancelarComprobante(mdlDefinicionesGenerales.QuitarSaltosAUnArchivo(RAU + "CancelacionM" + Format(Fecha, "yyyyMMdd") + Format(Fecha, "HHmmss") + ".xml"), Usuario, Password)
            sRespuesta = GenerarTimbradoMultiple40(xmlDoc, RAU, Fecha, ArrRCancelacion, CodError, MsgError)
        End If

        'Si el proceso se ejecuto al 100% generara el estado de CodError="" y asignar adecuadamente el arreglo de Timbres
        If CodError.Trim = "" Or CodError = "WARNING" Then
            Dim CodigoError As String = ""
            Dim MensajeError As String = ""

            ' A stamp is counted when CodError is "" or "WARNING". If counting returns False, its
            ' code and message replace the current ones only when a code was given; a False with
            ' an empty code leaves the result unchanged.
            If oPGTimbres.ContabilizarUnTimbreUtilizado(iPaqueteId, iPaqueteCliente, CodigoError, MensajeError) = False Then
                If CodigoError > "" Then
                    CodError = CodigoError
                    MsgError = MensajeError
                End If
            End If
        End If

        'Si hubo un error activo el MsgError entonces lee los datos de regreso
        If CodError.Trim > "" Or MsgError.Trim > "" Then
            ' A "WARNING" code also ends here. A warning is therefore counted as a used stamp, but
            ' the method returns "" and skips the move and storage steps.
            sRespuesta = ""
            Return sRespuesta
        End If

        'AQUI SE COPIA EL ARCHIVO XML A LA RUTA XML
        Try
            ' Each move has its own Try with an empty Catch. If the PDF move throws (missing source
            ' or existing target), the XML move is still attempted and the method carries on.
            System.IO.File.Move(Path.Combine(RAU, "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".pdf"), Path.Combine(RAF_XML, "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".pdf"))
        Catch ex As Exception
        End Try

        Try
            System.IO.File.Move(Path.Combine(RAU, "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml"), Path.Combine(RAF_XML, "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml"))
        Catch ex As Exception
        End Try

        ' Bare names and full paths for the stored files. The full paths concatenate RAF_XML
        ' directly, so they match the Path.Combine targets above only when RAF_XML ends with a
        ' separator.
        Dim NombreArchivoPDF As String = "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".pdf"
        Dim NombreArchivoPDFCan As String = RAF_XML & "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".pdf"
        Dim NombreArchivoXML As String = "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml"
        Dim NombreArchivoXMLCan As String = RAF_XML & "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml"

        ' Makes one storage call per invoice column, each with the same batch reply. For three
        ' invoices ArrUUIDS is dimensioned (7, 2) and i runs 0 to 2, storing row 0 of each column
        ' as the second id. MsgError is passed on every call, so only the last call's message
        ' remains.
        For i As Integer = 0 To UBound(ArrUUIDS, 2)
            GrabarPDFyXML(Almacen, ArrUUIDS(0, i), "", "", "", "", NombreArchivoPDF, NombreArchivoPDFCan, NombreArchivoXML, NombreArchivoXMLCan, MsgError)
        Next

        'AQUI SE DEBEN DE BORRAR LOS ARCHIVOS QUE NO SE USARAN
        BorrarArchivosGeneradosM(NombreKey, NombreCer, Fecha)

        Return sRespuesta
    End Function

    ''' <summary>
    ''' Cancels a batch by building the request XML itself. The key and certificate bytes are
    ''' written to RAU and read back, and the key is converted through BELTAVELOpenSSL and
    ''' Base64-encoded before both strings are embedded in the request. It then follows the same
    ''' send, parse, stamp-count, move and store steps as GenerarCancelacionMultipleCFDI40, with the
    ''' same Fecha-based file names.
    ''' </summary>
    <Obsolete>
    Public Function GenerarCancelacionMultipleCFDI40Certificado(SRV As String, BDD As String, Almacen As Integer, RFCEmisor As String, Fecha As Date, ArrUUIDS As Object(,), VersionDeDemostracion As Boolean, ByRef TipoDeCancelacion As String, ByRef CodErr As Integer, Optional ByRef CodError As String = "", Optional ByRef MsgError As String = "") As String
        Dim sRespuesta As String = ""
        Dim iResultado As Integer = 0

        Dim ArrRCancelacion As Object(,) = Nothing

        Dim Usuario As String = ""
        Dim Password As String = ""

        Dim iPaqueteCliente As Integer = 0
        Dim iPaqueteId As Integer = 0
        Dim iIdImpresor As Integer = 0
        Dim iIdSerieImpresor As Integer = 0
        Dim RutaCertificadosM As String = ""
        Dim PasswordCerM As String = ""

        Dim strCadenaKey As String = ""
        Dim strCadenaCer As String = ""

        mdlDefinicionesGenerales.Servidor = SRV
        mdlDefinicionesGenerales.BaseDeDatos = BDD

        ' Same credential lookup as the PFX variant; Usuario and Password are only used later, in
        ' the service call.
        iResultado = If(oPGTimbres.InformacionDePaqueteClienteParaGenerarFacturas(iPaqueteCliente, iPaqueteId, Usuario, Password, iIdImpresor, iIdSerieImpresor, RutaCertificadosM, PasswordCerM, CodErr) = True, 0, 1)
        If iResultado > 0 Then
            'Hubo un error al procesar la informacion
            CodError = "ERR.PAQUETE"
            MsgError = "Error al obtener las credenciales para facturacion. Notifique a su administrador de sistemas. Error: [" & iResultado.ToString.Trim & "]"

            Return sRespuesta
        End If

        ' Same row-0 load as the PFX variant, except that the PFX bytes are not read here.
        If dsInformacion.Tables("Almacen").Rows.Count > 0 Then
            RAU = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta de utilerias").ToString.Trim
            RAF_PDF = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas PDF").ToString.Trim
            RAF_XML = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas XML").ToString.Trim
            RAF_LOG = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivos log").ToString.Trim

            binarioKey = dsInformacion.Tables("Almacen").Rows(0).Item("archivoKey")
            binarioCer = dsInformacion.Tables("Almacen").Rows(0).Item("archivoCer")

            NombreKey = dsInformacion.Tables("Almacen").Rows(0).Item("NombreKey").ToString.Trim
            NombreCer = dsInformacion.Tables("Almacen").Rows(0).Item("NombreCer").ToString.Trim
        Else
            'No se ha podido obtener la informacion del Almacen={0}. Notifique a su administrador de sistema.
            CodError = "ALM002"
            MsgError = "No se ha podido obtener la informacion del Almacen=[" & Almacen & "]. Notifique a su administrador de sistema."

            Return sRespuesta
        End If

        ' Folder preparation and the error-code mapping below behave exactly as in
        ' GenerarCancelacionMultipleCFDI40.
        Try
            If RAU.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAU, 1, Len(RAU.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAU, 1, Len(RAU.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo utilerias")
        End Try

        Try
            If RAF_PDF.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAF_PDF, 1, Len(RAF_PDF.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAF_PDF, 1, Len(RAF_PDF.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo facturas PDF")
        End Try

        Try
            If RAF_XML.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAF_XML, 1, Len(RAF_XML.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAF_XML, 1, Len(RAF_XML.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo facturas XML")
        End Try

        Try
            If RAF_LOG.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAF_LOG, 1, Len(RAF_LOG.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAF_LOG, 1, Len(RAF_LOG.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo logs")
        End Try

        If iResultado = 0 Then
            CodError = ""
        Else
            CodError = "ERR:BASESAT" & iResultado
        End If

        Select Case iResultado
            Case 1
                MsgError = "No se ha especificado la ruta de utilerias para la generacion de facturas. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 2
                MsgError = "No se ha especificado la ruta donde quedaran registrados los archivos XML de facturas. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 3
                MsgError = "No se ha realizado el proceso de archivo KEY. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 4
                MsgError = "No se ha realizado el proceso de archivo CER. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 5
                MsgError = "No se ha especificado el nombre del archivo .KEY para facturar. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 6
                MsgError = "No se ha especificado el nombre del archivo .CER para facturar. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 7
                MsgError = "No se ha especificado la ruta donde quedaran registrados los archivos LOG de facturas. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case Else
        End Select

        If iResultado > 0 Then
            Return sRespuesta
        End If

        ' First pass, with strCadenaKey and strCadenaCer still empty. It writes the request with
        ' empty key and certificate attributes, and the existence check after it stops the process
        ' when RAU cannot receive files. The real request is written again below once both strings
        ' are filled.
        GeneraCancelacionMultipleXML40Certificado(strCadenaKey, strCadenaCer, Fecha, RFCEmisor, ArrUUIDS)

        'contemplar que no se genero el archivo xml de la cancelacion
        If Not System.IO.File.Exists(RAU + "CancelacionM" + Format(Fecha, "yyyyMMdd") + Format(Fecha, "HHmmss") + ".xml") Then
            CodError = "CancelacionM.XML"
            MsgError = "No existe el archivo de Cancelacion XML correspondiente. PROCESO CANCELADO"
            Return sRespuesta
        End If

        ' Any key left from an earlier run is removed before the fresh bytes are written.
        If System.IO.File.Exists(RAU.Trim & NombreKey.Trim) Then
            System.IO.File.Delete(RAU.Trim & NombreKey.Trim)
        End If

        Try
            ' On a write exception or a missing file, the temporary key, certificate and request
            ' files are deleted and the call returns "" with ERR:PEM.
            wFile = New System.IO.FileStream(RAU.Trim & NombreKey.Trim, System.IO.FileMode.Create)
            wFile.Write(binarioKey, 0, Convert.ToInt32(binarioKey.Length))
            wFile.Close()

            If Not System.IO.File.Exists(RAU.Trim & NombreKey.Trim) Then
                CodError = "ERR:PEM"
                MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
                BorrarArchivosGeneradosM(NombreKey, NombreCer, Fecha)
                Return sRespuesta
            End If
        Catch ex As Exception
            CodError = "ERR:PEM"
            MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
            BorrarArchivosGeneradosM(NombreKey, NombreCer, Fecha)
            Return sRespuesta
        End Try

        ' The certificate is handled the same way as the key; its failure code is ERR:CER.TXT.
        If System.IO.File.Exists(RAU & NombreCer.Trim) Then
            System.IO.File.Delete(RAU & NombreCer.Trim)
        End If

        Try
            wFile = New System.IO.FileStream(RAU.Trim & NombreCer.Trim, System.IO.FileMode.Create)
            wFile.Write(binarioCer, 0, Convert.ToInt32(binarioCer.Length - 1))
            wFile.Close()

            If Not System.IO.File.Exists(RAU.Trim & NombreCer.Trim) Then
                CodError = "ERR:CER.TXT"
                MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
                BorrarArchivosGeneradosM(NombreKey, NombreCer, Fecha)
                Return sRespuesta
            End If
        Catch ex As Exception
            CodError = "ERR:CER.TXT"
            MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
            BorrarArchivosGeneradosM(NombreKey, NombreCer, Fecha)
            Return sRespuesta
        End Try

        ' Reads back the key written just above. It must run after that write and before any
        ' cleanup deletes the file.
        strCadenaKey = QuitarSaltosAUnArchivo(RAU & NombreKey.Trim)

        Dim operacionesSSL As BELTAVELOpenSSLKey.BELTAVELOpenSSL = New BELTAVELOpenSSLKey.BELTAVELOpenSSL()

        'convierte un pem de llave privada a PKCS#8. Siempre regresa una llave no encriptada
        Dim pemDoc As Object = operacionesSSL.DecodePEMKey(strCadenaKey)

        ' The decoded key object is turned into text with ToString, its UTF-8 bytes are
        ' Base64-encoded, and the result becomes the llaveCertificado attribute; the text "ab"
        ' would become "YWI=". ASCIIEncoding.UTF8 resolves to the shared Encoding.UTF8.
        strCadenaKey = Convert.ToBase64String(System.Text.ASCIIEncoding.UTF8.GetBytes(pemDoc.ToString()))

        ' The certificate text is embedded unencoded, as read. This second call overwrites the
        ' request file written by the first pass.
        strCadenaCer = QuitarSaltosAUnArchivo(RAU & NombreCer.Trim)
        GeneraCancelacionMultipleXML40Certificado(strCadenaKey, strCadenaCer, Fecha, RFCEmisor, ArrUUIDS)

        If VersionDeDemostracion Then
        Else
            ' From here the flow matches GenerarCancelacionMultipleCFDI40: send, parse into
            ' ArrRCancelacion, count a stamp, move and store.
            Dim docCancel As TCancelacion.Cancelacion = New TCancelacion.Cancelacion()

            Dim xmlDoc As Xml.XmlNode = docCancel.CancelarComprobante(mdlDefinicionesGenerales.QuitarSaltosAUnArchivo(RAU + "CancelacionM" + Format(Fecha, "yyyyMMdd") + Format(Fecha, "HHmmss") + ".xml"), Usuario, Password)
            sRespuesta = GenerarTimbradoMultiple40(xmlDoc, RAU, Fecha, ArrRCancelacion, CodError, MsgError)
        End If

        'Si el proceso se ejecuto al 100% generara el estado de CodError="" y asignar adecuadamente el arreglo de Timbres
        If CodError.Trim = "" Or CodError = "WARNING" Then
            Dim CodigoError As String = ""
            Dim MensajeError As String = ""

            If oPGTimbres.ContabilizarUnTimbreUtilizado(iPaqueteId, iPaqueteCliente, CodigoError, MensajeError) = False Then
                If CodigoError > "" Then
                    CodError = CodigoError
                    MsgError = MensajeError
                End If
            End If
        End If

        'Si hubo un error activo el MsgError entonces lee los datos de regreso
        If CodError.Trim > "" Or MsgError.Trim > "" Then
            BorrarArchivosGeneradosM(NombreKey, NombreCer, Fecha)
            sRespuesta = ""
            Return sRespuesta
        End If

        'AQUI SE COPIA EL ARCHIVO XML A LA RUTA XML
        Try
            System.IO.File.Move(Path.Combine(RAU, "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".pdf"), Path.Combine(RAF_XML, "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".pdf"))
        Catch ex As Exception
        End Try

        Try
            System.IO.File.Move(Path.Combine(RAU, "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml"), Path.Combine(RAF_XML, "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml"))
        Catch ex As Exception
        End Try

        Dim NombreArchivoPDF As String = "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".pdf"
        Dim NombreArchivoPDFCan As String = RAF_XML & "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".pdf"
        Dim NombreArchivoXML As String = "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml"
        Dim NombreArchivoXMLCan As String = RAF_XML & "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml"

        ' Stores the same batch reply once per invoice column, as in the PFX variant.
        For i As Integer = 0 To UBound(ArrUUIDS, 2)
            GrabarPDFyXML(Almacen, ArrUUIDS(0, i), "", "", "", "", NombreArchivoPDF, NombreArchivoPDFCan, NombreArchivoXML, NombreArchivoXMLCan, MsgError)
        Next

        'AQUI SE DEBEN DE BORRAR LOS ARCHIVOS QUE NO SE USARAN
        BorrarArchivosGeneradosM(NombreKey, NombreCer, Fecha)

        Return sRespuesta
    End Function

    ''' <summary>
    ''' Cancels one invoice, identified by Serie and Folio, with a single request written under RAU
    ''' as CancelacionG plus Folio plus trimmed Serie. For Folio 125 and Serie "A" the request is
    ''' CancelacionG125A.xml and the reply RCancelacionG125A.xml. Key handling matches
    ''' GenerarCancelacionMultipleCFDI40Certificado. TipoDeCancelacion receives the reply's
    ''' tipoCancelacion attribute, and the return value is the reply's Fecha attribute, or "" on any
    ''' error.
    ''' </summary>
    Public Function GenerarCancelacionGlobalCFDI40(SRV As String, BDD As String, Almacen As Integer, Serie As String, Folio As Integer, RFCEmisor As String, RFCReceptor As String, Fecha As String, UUID As String, Total As Decimal, ClaveDeCancelacion As String, FolioSustitucion As Object, VersionDeDemostracion As Boolean, ByRef TipoDeCancelacion As String, ByRef CodErr As Integer, Optional ByRef CodError As String = "", Optional ByRef MsgError As String = "") As String
        Dim sRespuesta As String = ""
        Dim iResultado As Integer = 0

        Dim Usuario As String = ""
        Dim Password As String = ""

        Dim iPaqueteCliente As Integer = 0
        Dim iPaqueteId As Integer = 0
        Dim iIdImpresor As Integer = 0
        Dim iIdSerieImpresor As Integer = 0
        Dim RutaCertificadosM As String = ""
        Dim PasswordCerM As String = ""

        Dim strCadenaCer As String = ""
        Dim strCadenaKey As String = ""

        mdlDefinicionesGenerales.Servidor = SRV
        mdlDefinicionesGenerales.BaseDeDatos = BDD

        iResultado = If(oPGTimbres.InformacionDePaqueteClienteParaGenerarFacturas(iPaqueteCliente, iPaqueteId, Usuario, Password, iIdImpresor, iIdSerieImpresor, RutaCertificadosM, PasswordCerM, CodErr) = True, 0, 1)
        If iResultado > 0 Then
            'Hubo un error al procesar la informacion
            CodError = "ERR.PAQUETE"
            MsgError = "Error al obtener las credenciales para facturacion. Notifique a su administrador de sistemas. Error: [" & iResultado.ToString.Trim & "]"

            Return sRespuesta
        End If

        ' Same row-0 load and folder preparation as the batch methods; the PFX bytes are not read.
        If dsInformacion.Tables("Almacen").Rows.Count > 0 Then
            RAU = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta de utilerias").ToString.Trim
            RAF_PDF = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas PDF").ToString.Trim
            RAF_XML = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas XML").ToString.Trim
            RAF_LOG = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivos log").ToString.Trim

            binarioKey = dsInformacion.Tables("Almacen").Rows(0).Item("archivoKey")
            binarioCer = dsInformacion.Tables("Almacen").Rows(0).Item("archivoCer")

            NombreKey = dsInformacion.Tables("Almacen").Rows(0).Item("NombreKey").ToString.Trim
            NombreCer = dsInformacion.Tables("Almacen").Rows(0).Item("NombreCer").ToString.Trim
        Else
            'No se ha podido obtener la informacion del Almacen={0}. Notifique a su administrador de sistema.
            CodError = "ALM002"
            MsgError = "No se ha podido obtener la informacion del Almacen=[" & Almacen & "]. Notifique a su administrador de sistema."

            Return sRespuesta
        End If

        Try
            If RAU.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAU, 1, Len(RAU.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAU, 1, Len(RAU.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo utilerias")
        End Try

        Try
            If RAF_PDF.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAF_PDF, 1, Len(RAF_PDF.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAF_PDF, 1, Len(RAF_PDF.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo facturas PDF")
        End Try

        Try
            If RAF_XML.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAF_XML, 1, Len(RAF_XML.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAF_XML, 1, Len(RAF_XML.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo facturas XML")
        End Try

        Try
            If RAF_LOG.ToString.Trim > "" Then
                If Not (System.IO.Directory.Exists(Mid(RAF_LOG, 1, Len(RAF_LOG.Trim) - 1))) Then
                    System.IO.Directory.CreateDirectory(Mid(RAF_LOG, 1, Len(RAF_LOG.Trim) - 1))
                End If
            End If
        Catch ex As Exception
            MsgBox("Error al crear la carpeta de ruta de archivo logs")
        End Try

        If iResultado = 0 Then
            CodError = ""
        Else
            CodError = "ERR:BASESAT" & iResultado
        End If

        Select Case iResultado
            Case 1
                MsgError = "No se ha especificado la ruta de utilerias para la generacion de facturas. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 2
                MsgError = "No se ha especificado la ruta donde quedaran registrados los archivos XML de facturas. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 3
                MsgError = "No se ha realizado el proceso de archivo KEY. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 4
                MsgError = "No se ha realizado el proceso de archivo CER. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 5
                MsgError = "No se ha especificado el nombre del archivo .KEY para facturar. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 6
                MsgError = "No se ha especificado el nombre del archivo .CER para facturar. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case 7
                MsgError = "No se ha especificado la ruta donde quedaran registrados los archivos LOG de facturas. Verifique la informacion en el catalogo de Almacen, seccion SAT."
            Case Else
        End Select

        If iResultado > 0 Then
            Return sRespuesta
        End If

        ' First pass with empty key and certificate strings. Its file only proves RAU is writable
        ' before any key material is written there.
        GeneraCancelacionGlobalXML40(Folio, Serie, strCadenaKey, strCadenaCer, RFCEmisor, UUID, Total, RFCReceptor, Fecha, ClaveDeCancelacion, FolioSustitucion)

        'contemplar que no se genero el archivo xml de la cancelacion
        If Not System.IO.File.Exists(RAU & "CancelacionG" & Folio & Serie.Trim & ".xml") Then
            CodError = "CANCELACION.XML"
            MsgError = "No existe el archivo de Cancelacion XML correspondiente. PROCESO CANCELADO"
            Return sRespuesta
        End If

        If System.IO.File.Exists(RAU.Trim & NombreKey.Trim) Then
            System.IO.File.Delete(RAU.Trim & NombreKey.Trim)
        End If

        Try
            ' Failures here end the call with ERR:PEM after calling BorrarArchivosGenerados with
            ' the same RAU, names, Folio and Serie used to build the files.
            wFile = New System.IO.FileStream(RAU.Trim & NombreKey.Trim, System.IO.FileMode.Create)
            wFile.Write(binarioKey, 0, Convert.ToInt32(binarioKey.Length))
            wFile.Close()

            If Not System.IO.File.Exists(RAU.Trim & NombreKey.Trim) Then
                CodError = "ERR:PEM"
                MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)
                Return sRespuesta
            End If
        Catch ex As Exception
            CodError = "ERR:PEM"
            MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
            BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)
            Return sRespuesta
        End Try

        If System.IO.File.Exists(RAU & NombreCer.Trim) Then
            System.IO.File.Delete(RAU & NombreCer.Trim)
        End If

        Try
            wFile = New System.IO.FileStream(RAU.Trim & NombreCer.Trim, System.IO.FileMode.Create)
            wFile.Write(binarioCer, 0, Convert.ToInt32(binarioCer.Length - 1))
            wFile.Close()

            If Not System.IO.File.Exists(RAU.Trim & NombreCer.Trim) Then
                CodError = "ERR:CER.TXT"
                MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie.Trim)
                Return sRespuesta
            End If
        Catch ex As Exception
            CodError = "ERR:CER.TXT"
            MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
            BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie.Trim)
            Return sRespuesta
        End Try

        ' Same key conversion as the batch certificate variant: decode, take the UTF-8 bytes, then
        ' Base64-encode.
        strCadenaKey = mdlDefinicionesGenerales.QuitarSaltosAUnArchivo(RAU & NombreKey.Trim)

        Dim operacionesSSL As BELTAVELOpenSSLKey.BELTAVELOpenSSL = New BELTAVELOpenSSLKey.BELTAVELOpenSSL()

        'convierte un pem de llave privada a PKCS#8. Siempre regresa una llave no encriptada
        Dim pemDoc As Object = operacionesSSL.DecodePEMKey(strCadenaKey)

        strCadenaKey = Convert.ToBase64String(System.Text.ASCIIEncoding.UTF8.GetBytes(pemDoc.ToString()))

        strCadenaCer = mdlDefinicionesGenerales.QuitarSaltosAUnArchivo(RAU & NombreCer.Trim)
        ' Rewrites the CancelacionG file, this time with the real key and certificate strings.
        GeneraCancelacionGlobalXML40(Folio, Serie, strCadenaKey, strCadenaCer, RFCEmisor, UUID, Total, RFCReceptor, Fecha, ClaveDeCancelacion, FolioSustitucion)

        'AQUI COMIENZA LA CANCELACION REAL ante el SAT
        If VersionDeDemostracion Then
        Else
            Dim docCancel As TCancelacion.Cancelacion = New TCancelacion.Cancelacion()

            ' Sends the single-invoice request. GenerarTimbrado40 writes the reply to
            ' RCancelacionG plus Folio and Serie, fills TipoDeCancelacion and returns the Fecha
            ' attribute as sRespuesta.
            Dim xmlDoc As Xml.XmlNode = docCancel.CancelarComprobante(mdlDefinicionesGenerales.QuitarSaltosAUnArchivo(RAU & "CancelacionG" & Folio & Serie.Trim & ".xml"), Usuario, Password)
            sRespuesta = GenerarTimbrado40(xmlDoc, RAU, Folio, Serie, TipoDeCancelacion, CodError, MsgError)
        End If

        'Si el proceso se ejecuto al 100% generara el estado de CodError="" y asignar adecuadamente el arreglo de Timbres
        If CodError.Trim = "" Or CodError = "WARNING" Then
            Dim CodigoError As String = ""
            Dim MensajeError As String = ""

            If oPGTimbres.ContabilizarUnTimbreUtilizado(iPaqueteId, iPaqueteCliente, CodigoError, MensajeError) = False Then
                If CodigoError > "" Then
                    CodError = CodigoError
                    MsgError = MensajeError
                End If
            End If
        End If

        'Si hubo un error activo el MsgError entonces lee los datos de regreso
        If CodError.Trim > "" Or MsgError.Trim > "" Then
            BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)
            sRespuesta = ""
            Return sRespuesta
        End If

        'AQUI SE COPIA EL ARCHIVO XML A LA RUTA XML
        Try
            ' Only the reply XML is moved for a single cancellation. A failed move is ignored, and
            ' the stored path built below then names a location in RAF_XML that may not hold the
            ' file.
            System.IO.File.Move(RAU & "RCancelacionG" & Folio & Serie.Trim() & ".xml", RAF_XML & "RCancelacionG" & Folio & Serie.Trim() & ".xml")
        Catch ex As Exception
        End Try

        Dim NombreArchivoXMLC As String = "RCancelacionG" & Folio & Serie.Trim() & ".xml"
        Dim NombreArchivoXMLCan As String = RAF_XML & "RCancelacionG" & Folio & Serie.Trim() & ".xml"

        ' Stores the reply under warehouse, Serie and Folio. The empty strings leave the invoice
        ' PDF and XML byte arrays Nothing, and Folio is converted to the String parameter.
        GrabarPDFyXMLG(Almacen, Serie, Folio, "", "", "", "", NombreArchivoXMLC, NombreArchivoXMLCan, MsgError)

        'AQUI SE DEBEN DE BORRAR LOS ARCHIVOS QUE NO SE USARAN
        BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)

        Return sRespuesta
    End Function

    ''' <summary>
    ''' Reads up to four files into byte arrays and passes them, with their names, to
    ''' clsMantCFDI40.GrabarPDFyXML40 for the database in mdlDefinicionesGenerales. A file whose
    ''' path is blank is skipped and its array is passed as Nothing. The Boolean result is kept only
    ''' in a local, so failures surface solely through MsgError.
    ''' </summary>
    Private Sub GrabarPDFyXML(IdFacturaE As Integer, IdAbonoE As Integer, NombrePDF As String, FacturaPDF As String, NombreXML As String, FacturaXML As String, NombreCPDF As String, FacturaCPDF As String, NombreCXML As String, FacturaCXML As String, ByRef MsgError As String)
        Dim bRespuesta As Boolean = False

        Dim baTimbradoPDF() As Byte = Nothing
        Dim baTimbradoXML() As Byte = Nothing
        Dim baCancelacionPDF() As Byte = Nothing
        Dim baCancelacionXML() As Byte = Nothing

        Dim wFile As System.IO.FileStream
        Dim oMantCFDI As New clsGARLERA7N.clsMantCFDI40

        ' Each file is opened read-only, its Length sizes the array, and the stream is closed
        ' before the next file. There is no Try here, so an exception while opening or reading
        ' propagates to the caller.
        If FacturaPDF.Trim > "" Then
            wFile = Nothing
            wFile = New System.IO.FileStream(FacturaPDF.Trim, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            ReDim baTimbradoPDF(CInt(wFile.Length) - 1)
            wFile.Read(baTimbradoPDF, 0, baTimbradoPDF.Length)
            wFile.Close()
        End If

        If FacturaXML.Trim > "" Then
            wFile = Nothing
            wFile = New System.IO.FileStream(FacturaXML.Trim, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            ReDim baTimbradoXML(CInt(wFile.Length) - 1)
            wFile.Read(baTimbradoXML, 0, baTimbradoXML.Length)
            wFile.Close()
        End If

        If FacturaCPDF.Trim > "" Then
            wFile = Nothing
            wFile = New System.IO.FileStream(FacturaCPDF.Trim, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            ReDim baCancelacionPDF(CInt(wFile.Length) - 1)
            wFile.Read(baCancelacionPDF, 0, baCancelacionPDF.Length)
            wFile.Close()
        End If

        If FacturaCXML.Trim > "" Then
            wFile = Nothing
            wFile = New System.IO.FileStream(FacturaCXML.Trim, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            ReDim baCancelacionXML(CInt(wFile.Length) - 1)
            wFile.Read(baCancelacionXML, 0, baCancelacionXML.Length)
            wFile.Close()
        End If

        bRespuesta = oMantCFDI.GrabarPDFyXML40(mdlDefinicionesGenerales.BaseDeDatos, mdlDefinicionesGenerales.Servidor, IdFacturaE, IdAbonoE, NombrePDF, baTimbradoPDF, NombreXML, baTimbradoXML, NombreCPDF, baCancelacionPDF, NombreCXML, baCancelacionXML, MsgError)
    End Sub

    ''' <summary>
    ''' Global counterpart of GrabarPDFyXML that keys the stored files by Almacen, Serie and Folio
    ''' instead of record ids. It accepts only the invoice PDF, the invoice XML and the cancellation
    ''' XML; blank paths give Nothing arrays, as in GrabarPDFyXML.
    ''' </summary>
    Private Sub GrabarPDFyXMLG(Almacen As Integer, Serie As String, Folio As String, NombrePDF As String, FacturaPDF As String, NombreXML As String, FacturaXML As String, NombreXMLC As String, XMLCancelacion As String, ByRef MsgError As String)
        Dim bRespuesta As Boolean = False

        Dim baTimbradoPDF() As Byte = Nothing
        Dim baTimbradoXML() As Byte = Nothing
        Dim baCancelacionXML() As Byte = Nothing

        Dim wFile As System.IO.FileStream
        Dim oMantCFDI As New clsGARLERA7N.clsMantCFDI40

        If FacturaPDF.Trim > "" Then
            wFile = Nothing
            wFile = New System.IO.FileStream(FacturaPDF.Trim, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            ReDim baTimbradoPDF(CInt(wFile.Length) - 1)
            wFile.Read(baTimbradoPDF, 0, baTimbradoPDF.Length)
            wFile.Close()
        End If

        If FacturaXML.Trim > "" Then
            wFile = Nothing
            wFile = New System.IO.FileStream(FacturaXML.Trim, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            ReDim baTimbradoXML(CInt(wFile.Length) - 1)
            wFile.Read(baTimbradoXML, 0, baTimbradoXML.Length)
            wFile.Close()
        End If

        If XMLCancelacion.Trim > "" Then
            wFile = Nothing
            wFile = New System.IO.FileStream(XMLCancelacion.Trim, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            ReDim baCancelacionXML(CInt(wFile.Length) - 1)
            wFile.Read(baCancelacionXML, 0, baCancelacionXML.Length)
            wFile.Close()
        End If

        bRespuesta = oMantCFDI.GrabarPDFyXML40G(mdlDefinicionesGenerales.BaseDeDatos, mdlDefinicionesGenerales.Servidor, Almacen, Serie, Folio, NombrePDF, baTimbradoPDF, NombreXML, baTimbradoXML, NombreXMLC, baCancelacionXML, MsgError)
    End Sub


    ''' <summary>
    ''' Each delete has its own Try, so a failure on one file still lets the others be attempted;
    ''' File.Delete does not throw for a file that is already gone. The request name is rebuilt from
    ''' Fecha, so this must receive the same Fecha used when the file was written.
    ''' </summary>
    Private Sub BorrarArchivosGeneradosM(NombreKey As String, NombreCer As String, Fecha As Date)
        Try
            System.IO.File.Delete(RAU & NombreKey.Trim)
        Catch ex As Exception

        End Try

        Try
            System.IO.File.Delete(RAU & NombreCer.Trim)
        Catch ex As Exception

        End Try

        Try
            System.IO.File.Delete(RAU & "CancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs Archivo with Argumentos without a window and reads its standard output, then its
    ''' standard error, to the end. Each non-blank stream is written to a log in RAU named with a
    ''' prefix plus the trimmed arguments, with "|" replaced by "_": arguments "a|b" give
    ''' logShellOuta_b. It returns 0 in every case, whatever the process exit code.
    ''' </summary>
    Private Function EjecutarShell(Archivo As String, Optional Argumentos As String = "") As Integer
        Dim iResultado As Integer = 0

        Dim sArchivos As ProcessStartInfo = New ProcessStartInfo(Archivo, Argumentos)
        Dim proc As Diagnostics.Process = New Diagnostics.Process()
        sArchivos.UseShellExecute = False
        sArchivos.CreateNoWindow = True
        sArchivos.RedirectStandardOutput = True
        sArchivos.RedirectStandardError = True
        proc.StartInfo = sArchivos
        proc.Start()

        Dim objReader As IO.StreamReader = proc.StandardOutput
        Dim objErrReader As IO.StreamReader = proc.StandardError

        Dim sLinea As String = objReader.ReadToEnd()
        Dim sErrLinea As String = objErrReader.ReadToEnd()
        proc.Close()

        If Len(sLinea.Trim) > 0 Then
            oProcGenerales.AbrirArchivoDeTextoEscritura(objStreamWriter, RAU & "logShellOut" & Replace(Argumentos.Trim, "|", "_"))
            oProcGenerales.EscribirLineaDeTexto(objStreamWriter, sLinea)
            oProcGenerales.CerrarArchivoDeTextoEscritura(objStreamWriter)
        End If

        If Len(sErrLinea.Trim) > 0 Then
            oProcGenerales.AbrirArchivoDeTextoEscritura(objStreamWriter, RAU & "logShellErr" & Replace(Argumentos.Trim, "|", "_"))
            oProcGenerales.EscribirLineaDeTexto(objStreamWriter, sErrLinea)
            oProcGenerales.CerrarArchivoDeTextoEscritura(objStreamWriter)
        End If

        Return iResultado
    End Function

    ''' <summary>
    ''' Writes a one-folio cancellation request to RAU &amp; "Cancelacion" &amp; Folio &amp; Serie
    ''' &amp; ".xml", overwriting any earlier file of that name. The layout is a Cancelacion root
    ''' carrying the key, certificate and emitter RFC, then a Folios element, then one Folio element
    ''' with UUID, total, receptor RFC and motivo. A Nothing UUID returns before any file is
    ''' created.
    ''' </summary>
    Private Sub GeneraCancelacionXML40(Folio As Integer, Serie As Object, Sello As String, Certificado As String, RfcEmisor As String, UUID As String, total As Decimal, rfcReceptor As String, Fecha As String, ClaveDeCancelacion As String, FolioSustitucion As String)
        If IsNothing(UUID) Then
            Exit Sub
        End If

        Dim objFile As Xml.XmlTextWriter = New Xml.XmlTextWriter(RAU.ToString.Trim & "Cancelacion" & Folio.ToString.Trim & Serie.ToString.Trim & ".xml", System.Text.Encoding.UTF8)
        Dim i As Integer = 0

        ' No indentation is written, and WriteStartDocument(False) puts standalone="no" in the
        ' declaration.
        objFile.Formatting = Xml.Formatting.None
        objFile.WriteStartDocument(False)

        objFile.WriteStartElement("Cancelacion")

        objFile.WriteAttributeString("llaveCertificado", Sello.Trim)
        objFile.WriteAttributeString("certificado", Certificado.Trim)
        objFile.WriteAttributeString("rfcEmisor", RfcEmisor.Trim)

        objFile.WriteStartElement("Folios")

        objFile.WriteStartElement("Folio")

        objFile.WriteAttributeString("UUID", UUID.Trim)
        objFile.WriteAttributeString("total", total.ToString(System.Globalization.CultureInfo.InvariantCulture))
        objFile.WriteAttributeString("rfcReceptor", rfcReceptor.Trim)

        objFile.WriteAttributeString("motivo", ClaveDeCancelacion.ToString.Trim)
        If FolioSustitucion.ToString.Trim > "" Then
            objFile.WriteAttributeString("folioSustitucion", FolioSustitucion.ToString.Trim)
        End If

        ' Closes Folio, then Folios, then Cancelacion. Close after Flush writes the last bytes and
        ' releases the file, so the existence check and the service call can read it.
        objFile.WriteEndElement()

        objFile.WriteEndElement()
        objFile.WriteEndElement()

        objFile.Flush()
        objFile.Close()
    End Sub

    ''' <summary>
    ''' Same request layout as GeneraCancelacionXML40, but the file uses the "CancelacionG" prefix,
    ''' which is the name GenerarCancelacionGlobalCFDI40 checks and sends. It is called twice per
    ''' cancellation, and the second call overwrites the first file.
    ''' </summary>
    Private Sub GeneraCancelacionGlobalXML40(Folio As Integer, Serie As Object, Sello As String, Certificado As String, RfcEmisor As String, UUID As String, total As Decimal, rfcReceptor As String, Fecha As String, ClaveDeCancelacion As String, FolioSustitucion As String)
        If IsNothing(UUID) Then
            Exit Sub
        End If

        Dim objFile As Xml.XmlTextWriter = New Xml.XmlTextWriter(RAU.ToString.Trim & "CancelacionG" & Folio.ToString.Trim & Serie.ToString.Trim & ".xml", System.Text.Encoding.UTF8)
        Dim i As Integer = 0

        objFile.Formatting = Xml.Formatting.None
        objFile.WriteStartDocument(False)

        objFile.WriteStartElement("Cancelacion")

        objFile.WriteAttributeString("llaveCertificado", Sello.Trim)
        objFile.WriteAttributeString("certificado", Certificado.Trim)
        objFile.WriteAttributeString("rfcEmisor", RfcEmisor.Trim)

        objFile.WriteStartElement("Folios")

        objFile.WriteStartElement("Folio")

        objFile.WriteAttributeString("UUID", UUID.Trim)
        objFile.WriteAttributeString("total", total.ToString(System.Globalization.CultureInfo.InvariantCulture))
        objFile.WriteAttributeString("rfcReceptor", rfcReceptor.Trim)

        objFile.WriteAttributeString("motivo", ClaveDeCancelacion.ToString.Trim)
        ' folioSustitucion is written whenever the value is non-blank, whatever the motivo.
        If FolioSustitucion.ToString.Trim > "" Then
            objFile.WriteAttributeString("folioSustitucion", FolioSustitucion.ToString.Trim)
        End If

        objFile.WriteEndElement()

        objFile.WriteEndElement()
        objFile.WriteEndElement()

        objFile.Flush()
        objFile.Close()
    End Sub

    ''' <summary>
    ''' Writes one Folio element per column of ArrUUIDS under a single Folios element, into the
    ''' Fecha-named CancelacionM file that the batch methods check and send. A Nothing array returns
    ''' without creating the file.
    ''' </summary>
    Private Sub GeneraCancelacionMultipleXML40Certificado(Sello As String, Certificado As String, Fecha As Object, RFCEmisor As Object, ArrUUIDS As Object(,))
        If IsNothing(ArrUUIDS) Then
            Exit Sub
        End If

        Dim objFile As Xml.XmlTextWriter = New Xml.XmlTextWriter(RAU & "CancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml", System.Text.Encoding.UTF8)
        Dim i As Integer = 0

        objFile.Formatting = Xml.Formatting.None
        objFile.WriteStartDocument(False)

        objFile.WriteStartElement("Cancelacion")

        objFile.WriteAttributeString("llaveCertificado", Sello.Trim)
        objFile.WriteAttributeString("certificado", Certificado.Trim)
        objFile.WriteAttributeString("rfcEmisor", RFCEmisor.Trim)

        objFile.WriteStartElement("Folios")
        ' folioSustitucion is added from row 7 only for a column whose motivo is "01"; any other
        ' motivo omits it even when row 7 holds a value. Values are written as they are, without
        ' trimming.
        For j As Integer = 0 To UBound(ArrUUIDS, 2)
            objFile.WriteStartElement("Folio")
            objFile.WriteAttributeString("UUID", ArrUUIDS(2, j))
            objFile.WriteAttributeString("total", ArrUUIDS(3, j))
            objFile.WriteAttributeString("rfcReceptor", ArrUUIDS(1, j))

            objFile.WriteAttributeString("motivo", ArrUUIDS(6, j))
            If ArrUUIDS(6, j) = "01" Then
                objFile.WriteAttributeString("folioSustitucion", ArrUUIDS(7, j))
            End If

            objFile.WriteEndElement()
        Next

        objFile.WriteEndElement()
        objFile.WriteEndElement()

        objFile.Flush()
        objFile.Close()
    End Sub

    ''' <summary>
    ''' Saves the reply node's OuterXml to RCancelacionG plus Folio and trimmed Serie under RAU,
    ''' then reads that file back attribute by attribute. Success requires esValido true and Estatus
    ''' "201"; in that case CodError and MsgError are left as they were and the file stays for the
    ''' move step. A valid reply with another Estatus sets CodError to that status and deletes the
    ''' file. An invalid reply sets CodError to the joined codigo values and keeps the file. Returns
    ''' the last Fecha attribute seen.
    ''' </summary>
    Private Function GenerarTimbrado40(ByRef Respuesta As Xml.XmlNode, RAU As String, Folio As Integer, Serie As String, ByRef TipoDeCancelacion As String, ByRef CodError As String, ByRef MsgError As String) As String
        Dim respuestaXMLTimbre As System.Xml.XmlTextReader = Nothing

        Dim bEsValido As Boolean = False
        Dim sUUID As String = ""
        Dim sEstatus As String = ""
        Dim sFechaTimbrado As String = ""

        Dim sCodigo As String = ""
        Dim sMensaje As String = ""

        oProcGenerales.AbrirArchivoDeTextoEscritura(objStreamWriter, RAU & "RCancelacionG" & Folio.ToString() & Serie.Trim() & ".xml")
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, Respuesta.OuterXml)
        oProcGenerales.CerrarArchivoDeTextoEscritura(objStreamWriter)

        respuestaXMLTimbre = New System.Xml.XmlTextReader(RAU & "RCancelacionG" & Folio.ToString() & Serie.Trim() & ".xml")
        ' Clearing XmlResolver means the reader resolves no external entities or DTDs while
        ' parsing the saved reply.
        respuestaXMLTimbre.XmlResolver = Nothing

        ' Attributes are matched by name on every element in the reply, so a name that appears on
        ' several elements keeps its last value. The exceptions are codigo and mensaje, which
        ' accumulate with a "|" after each: codes "301" and "302" give "301|302|". Boolean.Parse
        ' accepts only true or false, in any letter case, and throws otherwise.
        While (respuestaXMLTimbre.Read())
            Select Case respuestaXMLTimbre.NodeType
                Case Xml.XmlNodeType.Element ' The node is an element.
                    ' Debug output only; Debug calls are compiled out of Release builds.
                    Debug.Print("<" + respuestaXMLTimbre.Name)

                    If respuestaXMLTimbre.HasAttributes Then
                        While respuestaXMLTimbre.MoveToNextAttribute() ' Read the attributes.
                            If respuestaXMLTimbre.Name = "esValido" Then
                                bEsValido = Boolean.Parse(respuestaXMLTimbre.Value)
                            ElseIf respuestaXMLTimbre.Name = "UUID" Then
                                sUUID = respuestaXMLTimbre.Value
                            ElseIf respuestaXMLTimbre.Name = "Estatus" Then
                                sEstatus = respuestaXMLTimbre.Value
                            ElseIf respuestaXMLTimbre.Name = "Fecha" Then
                                sFechaTimbrado = respuestaXMLTimbre.Value
                            ElseIf respuestaXMLTimbre.Name = "tipoCancelacion" Then
                                TipoDeCancelacion = respuestaXMLTimbre.Value
                            ElseIf respuestaXMLTimbre.Name = "codigo" Then
                                sCodigo += respuestaXMLTimbre.Value & "|"
                            ElseIf respuestaXMLTimbre.Name = "mensaje" Then
                                sMensaje += respuestaXMLTimbre.Value & "|"
                            End If
                        End While
                    End If

                Case Xml.XmlNodeType.Text

                Case Xml.XmlNodeType.EndElement
            End Select
        End While
        respuestaXMLTimbre.Close()
        respuestaXMLTimbre.Dispose()

        If bEsValido = True Then
            If sEstatus = "201" Then
            Else
                CodError = sEstatus
                MsgError = "La cancelacion ha fallado"

                Try
                    System.IO.File.Delete(RAU & "RCancelacionG" & Folio.ToString() & Serie.Trim() & ".xml")
                Catch ex As Exception

                End Try
            End If
        Else
            CodError = sCodigo
            ' MsgError carries the joined mensaje values. Trim removes surrounding spaces, but the
            ' final "|" stays.
            MsgError = "La cancelacion ha fallado. " & sMensaje.Trim
        End If

        Return sFechaTimbrado
    End Function

    ''' <summary>
    ''' Batch counterpart of GenerarTimbrado40. It writes the reply to the Fecha-named RCancelacionM
    ''' file, reads every matching attribute into column 0 of ArrRCancelacion, and judges the whole
    ''' batch from that single column using the same esValido and Estatus "201" rules. codigo and
    ''' mensaje are stored rather than joined, so each new occurrence replaces the earlier one.
    ''' </summary>
    Private Function GenerarTimbradoMultiple40(ByRef Respuesta As Xml.XmlNode, RAU As String, Fecha As Date, ByRef ArrRCancelacion As Object(,), ByRef CodError As String, ByRef MsgError As String) As String
        Dim bEsValido As Boolean = False
        Dim sUUID As String = Nothing
        Dim sEstatus As String = Nothing

        Dim sCodigo As String = Nothing
        Dim sMensaje As String = Nothing

        Dim respuestaXMLTimbre As System.Xml.XmlTextReader = Nothing

        ' Rows follow the rc_ constants, and there is one column. The array is never widened, so
        ' UBound(ArrRCancelacion, 2) is always 0 in the loop below; every Folio in the reply
        ' writes into the same column, and the last one wins.
        ReDim ArrRCancelacion(6, 0)

        oProcGenerales.AbrirArchivoDeTextoEscritura(objStreamWriter, RAU & "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml")
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, Respuesta.OuterXml)
        oProcGenerales.CerrarArchivoDeTextoEscritura(objStreamWriter)

        respuestaXMLTimbre = New System.Xml.XmlTextReader(RAU & "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml")
        respuestaXMLTimbre.XmlResolver = Nothing
        While (respuestaXMLTimbre.Read())
            Select Case respuestaXMLTimbre.NodeType
                Case Xml.XmlNodeType.Element ' The node is an element.
                    Debug.Print("<" + respuestaXMLTimbre.Name)

                    If respuestaXMLTimbre.HasAttributes Then
                        While respuestaXMLTimbre.MoveToNextAttribute() ' Read the attributes.
                            If respuestaXMLTimbre.Name = "esValido" Then
                                ArrRCancelacion(0, UBound(ArrRCancelacion, 2)) = Boolean.Parse(respuestaXMLTimbre.Value)
                            ElseIf respuestaXMLTimbre.Name = "UUID" Then
                                ArrRCancelacion(1, UBound(ArrRCancelacion, 2)) = respuestaXMLTimbre.Value
                            ElseIf respuestaXMLTimbre.Name = "Estatus" Then
                                ArrRCancelacion(2, UBound(ArrRCancelacion, 2)) = respuestaXMLTimbre.Value
                            ElseIf respuestaXMLTimbre.Name = "Fecha" Then
                                ArrRCancelacion(3, UBound(ArrRCancelacion, 2)) = respuestaXMLTimbre.Value
                            ElseIf respuestaXMLTimbre.Name = "tipoCancelacion" Then
                                ArrRCancelacion(4, UBound(ArrRCancelacion, 2)) = respuestaXMLTimbre.Value
                            ElseIf respuestaXMLTimbre.Name = "codigo" Then
                                ArrRCancelacion(5, UBound(ArrRCancelacion, 2)) = respuestaXMLTimbre.Value
                            ElseIf respuestaXMLTimbre.Name = "mensaje" Then
                                ArrRCancelacion(6, UBound(ArrRCancelacion, 2)) = respuestaXMLTimbre.Value
                            End If
                        End While
                    End If

                Case Xml.XmlNodeType.Text

                Case Xml.XmlNodeType.EndElement
            End Select
        End While
        respuestaXMLTimbre.Close()
        respuestaXMLTimbre.Dispose()

        If Not IsNothing(ArrRCancelacion) Then
            bEsValido = Boolean.Parse(ArrRCancelacion(0, 0))
            sUUID = ArrRCancelacion(3, 0)
            sEstatus = ArrRCancelacion(2, 0)
            sCodigo = ArrRCancelacion(5, 0)
            sMensaje = ArrRCancelacion(6, 0)
        End If

        If bEsValido = True Then
            If sEstatus = "201" Then
            Else
                CodError = sEstatus
                MsgError = "La cancelacion ha fallado"

                Try
                    ' A reply with a status other than "201" is deleted here, while the file for
                    ' an invalid reply is kept.
                    System.IO.File.Delete(RAU & "RCancelacionM" & Format(Fecha, "yyyyMMdd") & Format(Fecha, "HHmmss") & ".xml")
                Catch ex As Exception

                End Try
            End If
        Else
            CodError = sCodigo
            MsgError = "La cancelacion ha fallado. " & sMensaje.Trim
        End If

        Return sUUID
    End Function

    ''' <summary>
    ''' Writes a status-query request to RAU &amp; "ConsComprobante" &amp; Folio &amp; trimmed Serie
    ''' &amp; ".xml" as a single ConsultaCfdi element. Its attributes hold both RFCs, the UUID, the
    ''' total, the certificate and the key. A Nothing UUID returns without creating the file.
    ''' </summary>
    Private Sub GeneraConsultaComprobanteXML40(Folio As Integer, Serie As String, rfcReceptor As String, rfcEmisor As String, UUID As String, total As Decimal, Certificado As String, llaveCertificado As String)
        If IsNothing(UUID) Then
            Exit Sub
        End If

        Dim objFile As Xml.XmlTextWriter = New Xml.XmlTextWriter(RAU & "ConsComprobante" & Folio & Serie.Trim() & ".xml", System.Text.Encoding.UTF8)
        Dim i As Integer = 0

        objFile.Formatting = Xml.Formatting.None
        objFile.WriteStartDocument(False)

        objFile.WriteStartElement("ConsultaCfdi")

        objFile.WriteAttributeString("rfcEmisor", rfcEmisor.Trim)
        objFile.WriteAttributeString("rfcReceptor", rfcReceptor.Trim)

        objFile.WriteAttributeString("UUID", UUID.Trim)
        objFile.WriteAttributeString("total", total.ToString(System.Globalization.CultureInfo.InvariantCulture))

        objFile.WriteAttributeString("certificado", Certificado.Trim)
        objFile.WriteAttributeString("llaveCertificado", llaveCertificado.Trim)

        objFile.WriteEndElement()

        objFile.Flush()
        objFile.Close()
    End Sub

    ''' <summary>
    ''' Writes the query reply over the same ConsComprobante file name used for the request, then
    ''' reads it element by element and copies text into four ByRef outputs. It always returns
    ''' "Procesado". Outputs whose elements are absent keep the values the caller passed in.
    ''' </summary>
    Private Function GenerarConsComprobante40(ByRef Respuesta As Xml.XmlNode, RAU As String, Folio As Integer, Serie As String, ByRef CodigoEstatus As String, ByRef EsCancelable As String, ByRef Estado As String, ByRef EstatusCancelacion As String) As String
        Dim respuestaXMLTimbre As System.Xml.XmlTextReader = Nothing

        Dim i As Integer = 0

        oProcGenerales.AbrirArchivoDeTextoEscritura(objStreamWriter, RAU & "ConsComprobante" & Folio.ToString() & Serie.Trim() & ".xml")
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, Respuesta.OuterXml)
        oProcGenerales.CerrarArchivoDeTextoEscritura(objStreamWriter)

        respuestaXMLTimbre = New System.Xml.XmlTextReader(RAU & "ConsComprobante" & Folio.ToString() & Serie.Trim() & ".xml")
        respuestaXMLTimbre.XmlResolver = Nothing

        While (respuestaXMLTimbre.Read())
            Select Case respuestaXMLTimbre.NodeType
                Case Xml.XmlNodeType.Element ' The node is an element.
                    ' i records which of the four elements was seen last, and it is not reset at
                    ' end tags. Text under a later, unrelated element is therefore also copied to
                    ' that same output, with the last text winning. Text seen before any of the
                    ' four names is ignored because i starts at 0.
                    If respuestaXMLTimbre.Name = "CodigoEstatus" Then
                        i = 1
                    ElseIf respuestaXMLTimbre.Name = "EsCancelable" Then
                        i = 2
                    ElseIf respuestaXMLTimbre.Name = "Estado" Then
                        i = 3
                    ElseIf respuestaXMLTimbre.Name = "EstatusCancelacion" Then
                        i = 4
                    End If

                Case Xml.XmlNodeType.Text
                    Select Case i
                        Case 1
                            CodigoEstatus = respuestaXMLTimbre.Value
                        Case 2
                            EsCancelable = respuestaXMLTimbre.Value
                        Case 3
                            Estado = respuestaXMLTimbre.Value
                        Case 4
                            EstatusCancelacion = respuestaXMLTimbre.Value
                    End Select

                Case Xml.XmlNodeType.EndElement
            End Select
        End While
        respuestaXMLTimbre.Close()
        respuestaXMLTimbre.Dispose()

        Return "Procesado"
    End Function
End Class
