Imports System.IO
Imports System.Data.OleDb
Imports System.Xml
Imports System.Text

''' <summary>
''' Holds the state shared by the public cancellation method and its private helpers: folder
''' paths, key and certificate bytes and names from the branch row, and the streams used to
''' write files. GenerarCancelacionCFDI40 sets these fields, and the helpers read RAU from them,
''' so the helpers only work after that method has filled them, and one instance should run one
''' cancellation at a time.
''' </summary>
Public Class clsGenerarCancelacion40

    Dim oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Dim oPGTimbres As New clsProcGenerales.clsTimbres
    Dim oFacturar As New clsAVI7N.clsFacturacion
    ''' <summary>
    ''' Builds the PDF report at the end of a successful run.
    ''' </summary>
    Dim oRptCancelacion40 As New aviRptCancelacion40.clsRptCancelacion40
    ''' <summary>
    ''' Filled by DSDatosParaCancelar; the first row of its "Almacen" table supplies the folder
    ''' paths and the certificate data.
    ''' </summary>
    Dim dsInformacion As DataSet
    ''' <summary>
    ''' Working folder for the request XML, the key and certificate files and the raw reply.
    ''' Some paths join it to a file name by plain concatenation, so it must end with a path
    ''' separator for those files to land inside the folder.
    ''' </summary>
    Dim RAU As String = ""
    Dim RAF_PDF As String = ""
    Dim RAF_XML As String = ""
    Dim RAF_LOG As String = ""
    ''' <summary>
    ''' Raw key and certificate bytes from the database, written to RAU and then read back as
    ''' text to build the request.
    ''' </summary>
    Dim binarioKey() As Byte
    Dim binarioCer() As Byte
    Dim NombreKey As String = ""
    Dim NombreCer As String = ""
    Dim noCertificado As String = ""

    ''' <summary>
    ''' A single stream reused for both the key write and the certificate write.
    ''' </summary>
    Dim wFile As IO.FileStream
    ''' <summary>
    ''' Used by GenerarTimbrado40 to save the service reply.
    ''' </summary>
    Dim objStreamWriter As StreamWriter

    ''' <summary>
    ''' Runs the whole cancellation and returns True only if no step stops it; every failure
    ''' returns False early with CodError and MsgError set. TipoDeProceso decides whether errors
    ''' are also shown in message boxes. On success, TipoDeCancelacion comes from the reply and
    ''' NombreCXML, ArchivoCXML, NombreCPDF and ArchivoCPDF point to the stored acknowledgement
    ''' and its report.
    ''' </summary>
    Public Function GenerarCancelacionCFDI40(SRV As String, BDD As String,
                                         IdFacturaE As Integer, IdAbonoE As Integer,
                                         RFCEmisor As String, RFCReceptor As String,
                                         Fecha As String, UUID As String, Total As Decimal,
                                         Serie As String, Folio As Integer,
                                         ClaveDeCancelacion As String,
                                         FolioSustitucion As Object,
                                         VersionDeDemostracion As Boolean,
                                         ByRef TipoDeCancelacion As String,
                                         ByRef NombrePDF As String, ByRef ArchivoPDF As String,
                                         ByRef NombreXML As String, ByRef ArchivoXML As String,
                                                      ByRef NombreCPDF As String, ByRef ArchivoCPDF As String,
                                         ByRef NombreCXML As String, ByRef ArchivoCXML As String,
                                         ByRef CodErr As Integer,
                                         Optional TipoDeProceso As Boolean = False,
                                         Optional ByRef CodError As String = "",
                                         Optional ByRef MsgError As String = "") As Boolean

        Dim Continuar As Boolean = True
        Dim clvUser As String = ""
        Dim clvPswrd As String = ""
        Dim idPaquete As Integer = 0
        Dim idCliente As Integer = 0
        Dim maxTimbres As Integer = 0
        Dim entregados As Integer = 0
        Dim FechaInicio As String = ""
        Dim FechaFinal As String = ""
        Dim FVigencia As Date = Nothing
        Dim FV As String = Nothing
        Dim FechaAHora As Date = Now
        ' Today's date as yyyy-MM-dd text, so it can be compared as a string with the expiry
        ' text FV.
        Dim FA = Format(FechaAHora, "yyyy-MM-dd")
        Dim CertE As String = ""
        Dim binarioKeyE As String = ""

        ' Stores the server and database names in Servidor and BaseDeDatos before any data
        ' access.
        Servidor = SRV
        BaseDeDatos = BDD
        ' Progress window for the whole run; each stage sets one of its flags and refreshes
        ' it.
        Dim oFrmAvance As New frmAvance
        oFrmAvance.Show()
        oFrmAvance.Refresh()
        oFrmAvance.TimbresDisponibles = True

        ' Demo mode uses fixed credentials and skips the package, expiry and stamp checks; the
        ' web service is not called in this mode.
        If VersionDeDemostracion Then
            clvUser = "test"
            clvPswrd = "TEST"
        Else
            ' Fills in the package id, customer id, service credentials, stamp limit, stamps
            ' delivered and validity dates; a False result stops the run.
            Continuar = oPGTimbres.InformacionDePaqueteClienteParaGenerarFacturas(idPaquete,
                                                                                  idCliente,
                                                                                  clvUser,
                                                                                  clvPswrd,
                                                                                  maxTimbres,
                                                                                  entregados,
                                                                                  FechaInicio,
                                                                                  FechaFinal,
                                                                                  CodErr)

            If Not Continuar Then
                oFrmAvance.Hide()
                oFrmAvance.Dispose()
                CodError = "ERR.PAQUETE"
                MsgError = "Error al obtener las credenciales para facturacion. Notifique a su administrador de sistemas. Error: [" & Continuar.ToString.Trim & "]"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
                Return False
            End If

            ' Expiry is one year after FechaFinal, read as yyyy-MM-dd: characters 1-4 give the
            ' year, 6-7 the month and 9-10 the day. A FechaFinal of year Y, month M, day D
            ' gives an FV of year Y+1, same month and day.
            If FechaFinal.Trim > "" Then
                Dim anio As Integer = 0
                Dim mes As String = ""
                Dim dia As String = ""
                ' A non-numeric part becomes year 0 or an empty month or day, and CDate then
                ' raises an error on the text built from it.
                anio = IIf(IsNumeric(Mid(FechaFinal, 1, 4)), Mid(FechaFinal, 1, 4), 0)
                mes = IIf(IsNumeric(Mid(FechaFinal, 6, 2)), Mid(FechaFinal, 6, 2), "")
                dia = IIf(IsNumeric(Mid(FechaFinal, 9, 2)), Mid(FechaFinal, 9, 2), "")
                FV = anio + 1 & "-" & mes & "-" & dia
                FVigencia = CDate(FV)
                ' This is an ordinal string comparison. It orders zero-padded yyyy-MM-dd texts
                ' the same way as dates, so the run stops on or after the expiry day.
                If FA >= FV Then
                    oFrmAvance.Hide()
                    oFrmAvance.Dispose()
                    CodError = "ERR.VIGENCIA"
                    MsgError = "Error la fecha de vigencia de sus timbres llego a su fin, es necesario adquirir un nuevo paquete de timbres. Notifique a su administrador de sistemas."
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
                    Return False
                Else
                    ' In the last ten days before expiry the run only records WARNING and goes
                    ' on; later checks treat WARNING like no error.
                    If FechaAHora >= FVigencia.AddDays(-10) Then
                        CodError = "WARNING"
                        MsgError = "La fecha de vigencia de sus timbres esta por llegar a su limite. Notifique a su administrador de sistemas."
                        If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
                    End If
                End If
            End If

            oFrmAvance.Disponibles = maxTimbres
            oFrmAvance.TDisponibles = True
            oFrmAvance.Refresh()

            ' With no stamps at all, the run stops, and this message box appears even when
            ' TipoDeProceso is False.
            If maxTimbres <= 0 Then
                oFrmAvance.Hide()
                oFrmAvance.Dispose()
                MsgBox("No cuenta con timbres disponibles. NO PUEDE FACTURAR. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!")
                CodError = "ERR.TIMBRES"
                MsgError = "No cuenta con timbres disponibles. NO PUEDE FACTURAR. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!"
                Return False
            End If

            ' Reaching or passing the limit only shows a message; the cancellation still
            ' proceeds.
            If maxTimbres <= entregados Then
                If VersionDeDemostracion Then
                Else
                    MsgBox("Actualmente quedan " & maxTimbres & " timbres. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!")
                End If
            End If
        End If

        oFrmAvance.RecopilandoInformacion = True
        ' Loads the branch and customer data for the invoice and credit note ids given.
        dsInformacion = oFacturar.DSDatosParaCancelar(BDD, SRV, IdFacturaE, IdAbonoE)
        oFrmAvance.RInformacion = True
        oFrmAvance.Refresh()

        ' Must run before the reads below, because they take row 0 of "Almacen" without
        ' checking that it exists.
        If Not ValidaInformacionDeAlmacen(dsInformacion, CodError, MsgError, CodErr) Then
            If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
            oFrmAvance.Hide()
            oFrmAvance.Dispose()
            Return False
        End If

        RAU = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta de utilerias").ToString.Trim
        RAF_PDF = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas PDF").ToString.Trim
        RAF_XML = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas XML").ToString.Trim
        RAF_LOG = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivos log").ToString.Trim
        ' The item is assigned directly to a byte array, so these columns must hold binary
        ' data.
        binarioKey = dsInformacion.Tables("Almacen").Rows(0).Item("ArchivoKey")
        binarioCer = dsInformacion.Tables("Almacen").Rows(0).Item("ArchivoCer")
        NombreKey = dsInformacion.Tables("Almacen").Rows(0).Item("NombreKey").ToString.Trim
        NombreCer = dsInformacion.Tables("Almacen").Rows(0).Item("NombreCer").ToString.Trim
        noCertificado = dsInformacion.Tables("Almacen").Rows(0).Item("NoCertificado").ToString.Trim

        If Not ValidaInformacionDeCliente(dsInformacion, CodError, MsgError, CodErr) Then
            If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
            oFrmAvance.Hide()
            oFrmAvance.Dispose()
            Return False
        End If

        If Not ValidaArchivosCadenaOriginal(RAU, CodError, MsgError, CodErr) Then
            If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
            oFrmAvance.Hide()
            oFrmAvance.Dispose()
            Return False
        End If

        If Not CrearCarpetasDeFacturacion(RAU, RAF_PDF, RAF_XML, RAF_LOG, CodError, MsgError, CodErr) Then
            If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
            oFrmAvance.Hide()
            oFrmAvance.Dispose()
            Return False
        End If

        ' Always True here, since every path that set it False has already returned.
        If Continuar Then

            oFrmAvance.GenerandoXML = True
            oFrmAvance.Refresh()

            ' This first call writes the request with an empty key and certificate so the
            ' check below can confirm the file can be created in RAU. The call at 247
            ' overwrites it with the real values.
            GeneraCancelacionXML40(Folio, Serie, binarioKeyE, CertE, RFCEmisor, UUID, Total, RFCReceptor, Fecha, ClaveDeCancelacion, FolioSustitucion)

            ' The name must match the one built in GeneraCancelacionXML40 and the one read
            ' back before sending; change all three together.
            If Not File.Exists(RAU & "Cancelacion" & Folio & Serie.Trim & ".xml") Then
                CodError = "CANCELACION.XML"
                MsgError = "No existe el archivo de Cancelacion XML correspondiente. PROCESO CANCELADO"
                oFrmAvance.Hide()
                oFrmAvance.Dispose()
                Return False
            End If

            ' Clears any earlier key file before the current branch's bytes are written.
            If File.Exists(Path.Combine(RAU.Trim, NombreKey.Trim)) Then File.Delete(Path.Combine(RAU.Trim, NombreKey.Trim))

            Try
                wFile = New FileStream(System.IO.Path.Combine(RAU.Trim, NombreKey.Trim), FileMode.Create)
                wFile.Write(binarioKey, 0, Convert.ToInt32(binarioKey.Length))
                wFile.Close()
                If Not File.Exists(System.IO.Path.Combine(RAU.Trim, NombreKey.Trim)) Then
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)
                    oFrmAvance.Hide()
                    oFrmAvance.Dispose()
                    Return False
                End If
            Catch ex As Exception
                CodError = "ERR:PEM"
                MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)
                oFrmAvance.Hide()
                oFrmAvance.Dispose()
                Return False
            End Try


            If File.Exists(Path.Combine(RAU, NombreCer.Trim)) Then File.Delete(Path.Combine(RAU, NombreCer.Trim))

            Try
                wFile = New FileStream(System.IO.Path.Combine(RAU, NombreCer.Trim), FileMode.Create)
                wFile.Write(binarioCer, 0, Convert.ToInt32(binarioCer.Length - 1))
                wFile.Close()
                If Not File.Exists(System.IO.Path.Combine(RAU, NombreCer.Trim)) Then
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie.Trim)
                    oFrmAvance.Hide()
                    oFrmAvance.Dispose()
                    Return False
                End If
            Catch ex As Exception
                CodError = "ERR:CER.TXT"
                MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie.Trim)
                oFrmAvance.Hide()
                oFrmAvance.Dispose()
                Return False
            End Try

            oFrmAvance.SellandoFactura = True
            oFrmAvance.Refresh()

            ' Reads the key file back as text through QuitarSaltosAUnArchivo, then decodes it
            ' with DecodePEMKey.
            binarioKeyE = QuitarSaltosAUnArchivo(System.IO.Path.Combine(RAU, NombreKey.Trim))
            If File.Exists(Path.Combine(RAU.Trim, NombreKey.Trim)) Then File.Delete(Path.Combine(RAU.Trim, NombreKey.Trim))

            Dim key As New G3SOpenSSLKey.G3SOpenSSL

            Dim clave As Object = key.DecodePEMKey(binarioKeyE)
            ' The decoded key's text is UTF-8 encoded and then Base64 encoded for the
            ' llaveCertificado attribute; for example, text "AB" (bytes 0x41 0x42) becomes
            ' "QUI=".
            binarioKeyE = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(clave.ToString()))

            CertE = QuitarSaltosAUnArchivo(System.IO.Path.Combine(RAU, NombreCer.Trim))

            ' Rewrites the same request file, now with the encoded key and the certificate
            ' text.
            GeneraCancelacionXML40(Folio, Serie, binarioKeyE, CertE, RFCEmisor, UUID, Total, RFCReceptor, Fecha, ClaveDeCancelacion, FolioSustitucion)

            oFrmAvance.SFactura = True
            oFrmAvance.Refresh()
            oFrmAvance.TimbrandoFactura = True
            oFrmAvance.Refresh()

            ' In demo mode the stage is only marked done. No reply file exists, so the move
            ' further down fails and its error is ignored.
            If VersionDeDemostracion Then
                oFrmAvance.TFactura = True
                oFrmAvance.Refresh()
            Else

                Dim oServicioPAC3S As New TCancelacion.Cancelacion
                Dim nodoTimbrado As System.Xml.XmlNode
                ' Sends the request file's text with the package credentials.
                ' GenerarTimbrado40 saves the reply and turns it into CodError, MsgError and
                ' TipoDeCancelacion.
                nodoTimbrado = oServicioPAC3S.CancelarComprobante(QuitarSaltosAUnArchivo(System.IO.Path.Combine(RAU, "Cancelacion" & Folio & Serie.Trim & ".xml")), clvUser, clvPswrd)
                GenerarTimbrado40(nodoTimbrado, RAU, Folio, Serie, TipoDeCancelacion, CodError, MsgError)
                oFrmAvance.TFactura = True
                oFrmAvance.Refresh()

            End If

            ' A blank code or WARNING counts as success; outside demo mode, one used stamp is
            ' counted and the invoice consecutive is incremented.
            If CodError.Trim = "" Or CodError = "WARNING" Then
                If Not VersionDeDemostracion Then
                    Dim CodEr As String = ""
                    Dim MsgEr As String = ""
                    If Not oPGTimbres.ContabilizarUnTimbreUtilizado(idPaquete, idCliente, CodEr, MsgEr) Then
                        ' A counting failure is reported only when it comes with a code; a
                        ' False result with a blank code is ignored.
                        If CodEr > "" Then
                            CodError = CodEr
                            MsgError = MsgEr
                        End If
                    End If

                    'ACTUALIZAR el consecutivo de facturas
                    Dim drInformacion As OleDbDataReader = Nothing

                    ' The reader's first row carries "Resultado". "NOK", or no row at all,
                    ' only shows a message and does not stop the run.
                    drInformacion = oMantAlmacenes.IncrementaConsecutivoFacturasXIdFacturaE(BDD, SRV, IdFacturaE)
                    If drInformacion.HasRows Then
                        drInformacion.Read()
                        If drInformacion.Item("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al incrementar el consecutivo de facturas local. Notifique a su administrador de sistema.", MsgBoxStyle.Critical, "ERROR AL OBTENER INFORMACION")
                        End If
                    Else
                        MsgBox("Ocurrio un error al incrementar el consecutivo de facturas. Notifique a su administrador de sistema.", MsgBoxStyle.Critical, "ERROR AL OBTENER INFORMACION")
                    End If
                    drInformacion.Close()
                End If
            Else
                ' On a service error, the generated key, certificate and request files are
                ' removed before returning False.
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)
                oFrmAvance.Hide()
                oFrmAvance.Dispose()
                Return False
            End If

            ' Any non-blank code or message other than WARNING, including one set while counting
            ' the stamp, returns False here, before the reply is moved and the report is built.
            If (CodError.Trim > "" Or MsgError.Trim > "") And CodError <> "WARNING" Then
                oFrmAvance.Hide()
                oFrmAvance.Dispose()
                Return False
            End If

            oFrmAvance.GInformacion = True
            oFrmAvance.Refresh()

            Try
                ' Moves the reply from the working folder to RAF_XML, replacing an earlier copy.
                ' Outside demo mode a failed move stops the process with an error.
                File.Copy(System.IO.Path.Combine(RAU, "RCancelacion" & Serie.Trim & Folio.ToString & ".xml"), Path.Combine(RAF_XML, "RCancelacion" & Serie.Trim & Folio.ToString & ".xml"), True)
                File.Delete(System.IO.Path.Combine(RAU, "RCancelacion" & Serie.Trim & Folio.ToString & ".xml"))
            Catch ex As Exception
                If Not VersionDeDemostracion Then
                    CodError = "ERR:RESPUESTA.XML"
                    MsgError = "No se pudo mover el archivo de respuesta de la cancelacion. " & ex.Message
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError)
                    oFrmAvance.Hide()
                    oFrmAvance.Dispose()
                    Return False
                End If
            End Try

            ' Serie comes before Folio, the same order used when GenerarTimbrado40 saved the
            ' reply. ArchivoRXML is built by concatenation, so RAF_XML must end with a
            ' separator.
            Dim NombreRXML As String = "RCancelacion" & Serie.Trim & Folio & ".xml"
            Dim ArchivoRXML As String = RAF_XML & "RCancelacion" & Serie.Trim & Folio & ".xml"

            Dim NombreRPDF As String = ""
            Dim ArchivoRPDF As String = ""

            oFrmAvance.GenerandoImpresion = True

            ' The PDF name and path start empty and are handed to the report generator;
            ' whatever they hold afterwards is returned through NombreCPDF and ArchivoCPDF.
            oRptCancelacion40.GenerarReporteDeCancelacion40(SRV, BDD, IdFacturaE, "", NombreRPDF, ArchivoRPDF)

            NombreCXML = NombreRXML
            ArchivoCXML = ArchivoRXML
            NombreCPDF = NombreRPDF
            ArchivoCPDF = ArchivoRPDF

        End If

        oFrmAvance.Hide()
        oFrmAvance.Dispose()

        Return Continuar
    End Function


    ''' <summary>
    ''' Writes the cancellation request to RAU as "Cancelacion" + Folio + Serie + ".xml". The
    ''' root Cancelacion element carries the key, certificate and issuer; it holds Folios with
    ''' one Folio carrying UUID, total, receiver, motivo and an optional folioSustitucion. When
    ''' UUID is Nothing, no file is written.
    ''' </summary>
    Private Sub GeneraCancelacionXML40(Folio As Integer, Serie As String, sello As String, certificado As String, RfcEmisor As String, UUID As String, total As Decimal, rfcReceptor As String, Fecha As String, ClaveDeCancelacion As String, FolioSustitucion As String)
        If Not IsNothing(UUID) Then

            Dim objXMLTextWriter As New XmlTextWriter(RAU.ToString.Trim & "Cancelacion" & Folio.ToString.Trim & Serie.ToString.Trim & ".xml", Encoding.UTF8)
            Dim Nivel As Integer = 0

            ' No indentation, so the request is written as a single line.
            objXMLTextWriter.Formatting = Formatting.None

            ' Writes the XML declaration with standalone="no".
            objXMLTextWriter.WriteStartDocument(False)

            objXMLTextWriter.WriteStartElement("Cancelacion")
            objXMLTextWriter.WriteAttributeString("llaveCertificado", sello.Trim)
            objXMLTextWriter.WriteAttributeString("certificado", certificado.Trim)
            objXMLTextWriter.WriteAttributeString("rfcEmisor", RfcEmisor.Trim)
            objXMLTextWriter.WriteStartElement("Folios")
            objXMLTextWriter.WriteStartElement("Folio")
            objXMLTextWriter.WriteAttributeString("UUID", UUID.Trim)
            ' The Decimal is converted to text with the invariant culture, so 1234.50 is written
            ' as "1234.50" whatever the current decimal separator.
            objXMLTextWriter.WriteAttributeString("total", total.ToString(System.Globalization.CultureInfo.InvariantCulture))
            objXMLTextWriter.WriteAttributeString("rfcReceptor", rfcReceptor.Trim)
            objXMLTextWriter.WriteAttributeString("motivo", ClaveDeCancelacion.ToString.Trim)
            ' The substitution folio attribute is written only when the value is non-blank.
            If FolioSustitucion.ToString.Trim > "" Then
                objXMLTextWriter.WriteAttributeString("folioSustitucion", FolioSustitucion.ToString.Trim)
            End If
            ' Closes Folio, Folios and Cancelacion, in that order.
            objXMLTextWriter.WriteEndElement()
            objXMLTextWriter.WriteEndElement()
            objXMLTextWriter.WriteEndElement()

            objXMLTextWriter.Flush()  'Limpia Buffer'
            objXMLTextWriter.Close()  'Cierra el Documento'

        End If
    End Sub

    ''' <summary>
    ''' Saves the reply's OuterXml to RAU as "RCancelacion" + Serie + Folio + ".xml", then reads
    ''' that file back and scans the attributes of every element, whatever its name. For
    ''' single-value attributes the last one seen wins; codigo and mensaje collect every value.
    ''' It returns the last Fecha found, or an empty string if there is none.
    ''' </summary>
    Private Function GenerarTimbrado40(ByRef Respuesta As XmlNode,
                               RAU As String,
                               Folio As Integer, Serie As String,
                               ByRef TipoDeCancelacion As String,
                               ByRef CodError As String, ByRef MsgError As String) As String
        Dim xmlReader As XmlTextReader = Nothing
        Dim esValido As Boolean = False
        Dim UUID As String = ""
        Dim Estatus As String = ""
        Dim Fecha As String = ""
        Dim codigo As String = ""
        Dim mensaje As String = ""

        ' Writes the reply through the shared text helpers using the objStreamWriter field.
        oProcGenerales.AbrirArchivoDeTextoEscritura(objStreamWriter, Path.Combine(RAU, "RCancelacion" & Serie.Trim & Folio.ToString & ".xml"))
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, Respuesta.OuterXml)
        oProcGenerales.CerrarArchivoDeTextoEscritura(objStreamWriter)

        xmlReader = New XmlTextReader(Path.Combine(RAU, "RCancelacion" & Serie.Trim & Folio.ToString & ".xml"))

        While (xmlReader.Read()) 'MOVER AL SIGUENTE NODO'
            Select Case xmlReader.NodeType        'OBTENER EL TIPO DE NODO.'
                Case XmlNodeType.Element 'COMPROBAR SI EL NODO ES ELEMENTO'
                    Debug.Print("<" + xmlReader.Name)
                    If xmlReader.HasAttributes Then     'SI TIENE ATRIBUTOS'
                        While xmlReader.MoveToNextAttribute()   'MOVERSE HACIA EL SIGUIENTE ATRIBUTO'
                            Select Case xmlReader.Name
                                Case "esValido"
                                    ' Boolean.Parse accepts "true" or "false" in any letter
                                    ' case and throws a FormatException on other text, such as
                                    ' "1".
                                    esValido = Boolean.Parse(xmlReader.Value)

                                Case "UUID"
                                    UUID = xmlReader.Value

                                Case "Estatus"
                                    Estatus = xmlReader.Value

                                Case "Fecha"
                                    Fecha = xmlReader.Value

                                Case "tipoCancelacion"
                                    TipoDeCancelacion = xmlReader.Value

                                Case "codigo"
                                    ' Values are joined with a trailing bar; codes "A" and "B"
                                    ' on two elements give "A|B|".
                                    codigo &= xmlReader.Value & "|"
                                Case "mensaje"
                                    mensaje &= xmlReader.Value & "|"
                            End Select
                        End While
                    End If
                Case XmlNodeType.Text 'COMPROBAR SI EL NODO ES TEXTO'
                Case XmlNodeType.EndElement 'FIN DEL ELEMENTO'
            End Select
        End While

        xmlReader.Close()
        xmlReader.Dispose()

        ' esValido stays False if the reply has no such attribute. Only a valid reply with
        ' Estatus "201" leaves CodError and MsgError untouched. A valid reply with any other
        ' Estatus puts that Estatus in CodError; an invalid one puts the collected codes in
        ' CodError.
        If esValido Then
            If Estatus = "201" Then
            Else
                CodError = Estatus
                MsgError = "La cancelacion ha fallado"
                Try
                    File.Delete(Path.Combine(RAU, "RCancelacion" & Serie.Trim & Folio.ToString & ".xml"))
                Catch ex As Exception

                End Try

            End If
        Else
            CodError = codigo
            MsgError = "La cancelacion ha fallado. " & mensaje.Trim
        End If

        ' The caller ignores this value; the reply's results reach it only through the ByRef
        ' arguments.
        Return Fecha
    End Function

End Class
