Imports clsAVI7N
Imports aviRptCancelacion40
Public Class clsGenerarCancelacion40PPD
    ''' <summary>
    ''' Store maintenance object, used only after a successful cancellation to raise the local
    ''' invoice consecutive.
    ''' </summary>
    Dim oMantAlmacenes As New clsMantAlmacenes
    ''' <summary>
    ''' Stamp-package helper: supplies the provider credentials, the balance and the package
    ''' date, and records each stamp that is used.
    ''' </summary>
    Dim oPGTimbres As New clsProcGenerales.clsTimbres
    Dim oFacturar As New clsFacturacion
    Dim oRptCancelacion40 As New clsRptCancelacion40PPD
    ''' <summary>
    ''' Held at class level, so it keeps the data from the most recent call. It must contain an
    ''' Almacen table whose first row holds the folder paths, the key and certificate bytes and
    ''' their file names.
    ''' </summary>
    Dim dsInformacion As DataSet
    '-----------------------------------------------------------------------------------------------------------
    Dim RAU As String = "", RAF_PDF As String = "", RAF_XML As String = "", RAF_LOG As String = ""
    ''' <summary>
    ''' Raw key and certificate bytes taken from the Almacen row. They are written to files in
    ''' RAU so they can be read back as text for the request.
    ''' </summary>
    Dim binarioKey(), binarioCer(), binarioPFX() As Byte
    Dim NombreKey As String = "", NombreCer As String = "", noCertificado As String = ""
    '-----------------------------------------------------------
    Private wFile As System.IO.FileStream
    ''' <summary>
    ''' Shared writer that GenerarTimbrado40PPD uses to save the provider response to disk.
    ''' </summary>
    Private objStreamWriter As System.IO.StreamWriter
    Private objStreamReader As System.IO.StreamReader

    ''' <summary>
    ''' Runs the whole cancellation of one payment-complement invoice: it checks the stamp
    ''' package, loads the store and client data, writes the key, the certificate and the signed
    ''' request into RAU, submits the request, counts the used stamp and produces the report. It
    ''' returns the response Fecha when it succeeds. Failure paths return either an empty string
    ''' or the text False (a Boolean returned as String), so callers should rely on CodError and
    ''' MsgError. TipoDeProceso True also shows each error in a message box.
    ''' </summary>
    Public Function GenerarCancelacionCFDI40PPD(ByVal SRV As String, ByVal BDD As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer, ByVal RFCEmisor As String, ByVal RFCReceptor As String, ByVal Fecha As Object, ByVal UUID As String, ByVal Total As Decimal,
                                      ByVal Folio As Object, ByVal Serie As Object, ByVal ClaveDeCancelacion As String, ByVal FolioSustitucion As Object,
                                      ByVal VersionDeDemostracion As Boolean, ByRef TipoDeCancelacion As String, ByRef NombrePDF As String, ByRef ArchivoPDF As String, ByRef NombreXML As String, ByRef ArchivoXML As String, ByRef NombreCPDF As String, ByRef ArchivoCPDF As String, ByRef NombreCXML As String, ByRef ArchivoCXML As String, ByRef CodErr As Integer,
                                      Optional ByVal TipoDeProceso As Boolean = False, Optional ByRef CodError As String = "", Optional ByRef MsgError As String = "") As String
        Dim GENERADOCORRECTAMENTE As String = ""
        Dim resp As Integer = 0
        Dim UsuarioPAC As String = "", PasswordPAC As String = "", IdEmpresa As Integer = 0, IdTimbreF As Integer = 0
        Dim Disponibles As Integer = 0, Vendidos As Integer = 0, PeriodoTimbre As String = "", FechaPaquete As String = ""
        Dim fchvigencia As Date = Nothing, FchVigFalta As String = Nothing
        Dim Hoy As Date = Now, HoyS As String = Format(Hoy, "yyyy-MM-dd")
        Dim CertificadoSinSaltos As String = "", PEMSinSaltos As String = ""
        '--------------------------------------------------------------------
        mdlDefinicionesGenerales.Servidor = SRV
        mdlDefinicionesGenerales.BaseDeDatos = BDD
        ' Progress form kept on screen through every step; most exit paths hide and dispose it
        ' before returning.
        Dim oAvance As New frmAvance
        oAvance.Show()
        oAvance.Refresh()
        oAvance.TimbresDisponibles = True
        ' Demo mode uses fixed provider credentials and skips the package, expiry and balance
        ' checks, so resp stays 0.
        If VersionDeDemostracion = True Then
            UsuarioPAC = "test" : PasswordPAC = "TEST"
        Else
            ' The lookup fills the credentials, the balance and the package date by reference.
            ' Its result is converted to an integer, and a False result (0) stops the process
            ' with ERR.PAQUETE.
            resp = CInt(oPGTimbres.InformacionDePaqueteClienteParaGenerarFacturas(IdEmpresa, IdTimbreF, UsuarioPAC, PasswordPAC, Disponibles, Vendidos, PeriodoTimbre, FechaPaquete, CodErr))
            If Not resp Then
                oAvance.Hide() : oAvance.Dispose()
                CodError = "ERR.PAQUETE"
                MsgError = "Error al obtener las credenciales para facturacion. Notifique a su administrador de sistemas. Error: [" & resp.ToString().Trim() & "]"
                If TipoDeProceso = True Then MsgBox(CodError & " " & MsgError)
                Return False
            End If
            ' FechaPaquete is read as year-month-day at fixed positions 1-4, 6-7 and 9-10.
            ' Stamps stay valid for one year, so a package from year N expires on the same
            ' month and day of year N+1.
            If FechaPaquete.Trim() > "" Then
                Dim AŇoN As Integer = 0, MesN As String = "", DiaN As String = ""
                AŇoN = IIf(IsNumeric(Mid(FechaPaquete, 1, 4)) = True, Mid(FechaPaquete, 1, 4), 0)
                MesN = IIf(IsNumeric(Mid(FechaPaquete, 6, 2)) = True, Mid(FechaPaquete, 6, 2), "")
                DiaN = IIf(IsNumeric(Mid(FechaPaquete, 9, 2)) = True, Mid(FechaPaquete, 9, 2), "")
                ' The + is applied before the &, so the year is incremented numerically. Month
                ' and day stay as text so their leading zeros survive and the string
                ' comparison below matches date order.
                FchVigFalta = AŇoN + 1 & "-" & MesN & "-" & DiaN
                fchvigencia = FchVigFalta
                ' Both sides use the yyyy-MM-dd form, so the text comparison orders them like
                ' dates. The expiry day itself already counts as expired.
                If HoyS >= FchVigFalta Then
                    oAvance.Hide() : oAvance.Dispose()
                    CodError = "ERR.VIGENCIA"
                    MsgError = "Error la fecha de vigencia de sus timbres llego a su fin, es necesario adquirir un nuevo paquete de timbres. Notifique a su administrador de sistemas."
                    If TipoDeProceso = True Then MsgBox(CodError & " " & MsgError)
                    Return False
                ElseIf Hoy >= fchvigencia.AddDays(-10) Then
                    CodError = "WARNING"
                    MsgError = "La fecha de vigencia de sus timbres esta por llegar a su limite. Notifique a su administrador de sistemas."
                    If TipoDeProceso = True Then MsgBox(CodError & " " & MsgError)
                End If
            End If
            '-------------------------------------------------------------------------------------------------------------------------------------
            oAvance.Disponibles = Disponibles
            oAvance.TDisponibles = True
            oAvance.Refresh()
            ' An empty balance stops the process with ERR.TIMBRES. When the balance is at or
            ' below Vendidos, the user is only warned and the cancellation continues.
            If Disponibles <= 0 Then
                oAvance.Hide() : oAvance.Dispose()
                MsgBox("No cuenta con timbres disponibles. NO PUEDE FACTURAR. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!")
                CodError = "ERR.TIMBRES"
                MsgError = "No cuenta con timbres disponibles. NO PUEDE FACTURAR. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!"
                Return False
            ElseIf Disponibles <= Vendidos Then
                If VersionDeDemostracion = True Then
                Else
                    MsgBox("Actualmente quedan " & Disponibles & " timbres. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!")
                End If
            End If
        End If
        '--------------------------------------------------------------------------------------------------
        '--Se obtienen todos los datos necesarios para generar la cancelación
        '--------------------------------------------------------------------------------------------------
        oAvance.RecopilandoInformacion = True
        ' Loads every table needed to cancel this invoice and payment. The validations below
        ' must pass before row 0 of Almacen is read.
        dsInformacion = oFacturar.DSDatosParaCancelar(BDD, SRV, IdFacturaE, IdAbonoE)
        oAvance.RInformacion = True
        oAvance.Refresh()
        '----------------------------------------------------------------------------------------------------------------------------
        '------------------------ Validaciones de información ---------------------------------------------------------------
        If ValidaInformacionDeAlmacen(dsInformacion, CodError, MsgError, CodErr) = False Then
            If TipoDeProceso = True Then MsgBox(CodError & " " & MsgError)
            oAvance.Hide() : oAvance.Dispose()
            Return False
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------
        RAU = dsInformacion.Tables("Almacen").Rows(0)("Ruta de utilerias").ToString().Trim()
        RAF_PDF = dsInformacion.Tables("Almacen").Rows(0)("Ruta archivo de facturas PDF").ToString().Trim()
        RAF_XML = dsInformacion.Tables("Almacen").Rows(0)("Ruta archivo de facturas XML").ToString().Trim()
        RAF_LOG = dsInformacion.Tables("Almacen").Rows(0)("Ruta archivos log").ToString().Trim()
        binarioKey = dsInformacion.Tables("Almacen").Rows(0)("ArchivoKey")
        binarioCer = dsInformacion.Tables("Almacen").Rows(0)("ArchivoCer")
        NombreKey = dsInformacion.Tables("Almacen").Rows(0)("NombreKey").ToString().Trim()
        NombreCer = dsInformacion.Tables("Almacen").Rows(0)("NombreCer").ToString().Trim()
        noCertificado = dsInformacion.Tables("Almacen").Rows(0)("NoCertificado").ToString().Trim()
        '-------------------------------------------------------------------------------------------------------------------------------------
        If ValidaInformacionDeCliente(dsInformacion, CodError, MsgError, CodErr) = False Then
            If TipoDeProceso = True Then MsgBox(CodError & " " & MsgError)
            oAvance.Hide() : oAvance.Dispose()
            Return False
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------
        If ValidaArchivosCadenaOriginal(RAU, CodError, MsgError, CodErr) = False Then
            If TipoDeProceso = True Then MsgBox(CodError & " " & MsgError)
            oAvance.Hide() : oAvance.Dispose()
            Return False
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------
        If CrearCarpetasDeFacturacion(RAU, RAF_PDF, RAF_XML, RAF_LOG, CodError, MsgError, CodErr) = False Then
            If TipoDeProceso = True Then MsgBox(CodError & " " & MsgError)
            oAvance.Hide() : oAvance.Dispose()
            Return False
        End If
        '--------------------------------------------------------------------------------------------------------------------
        '--Generación del archivo de cancelacion CancelacionPPD*.xml
        '--------------------------------------------------------------------------------------------------------------------
        If resp <> 0 Then
            oAvance.GenerandoXML = True
            oAvance.Refresh()
            ' This first pass writes the request with empty key and certificate attributes.
            ' The existence check below only confirms that the file appeared under the
            ' expected name; the file is rewritten once the key and certificate have been read
            ' back.
            GeneraCancelacionXML40PPD(Folio.ToString().Trim(), Serie.ToString().Trim(), PEMSinSaltos, CertificadoSinSaltos, RFCEmisor, UUID, Total, RFCReceptor, Fecha, ClaveDeCancelacion, FolioSustitucion)
            ' File name is CancelacionPPD, then Serie, then the integer Folio; for example
            ' serie A and folio 15 give CancelacionPPDA15.xml.
            If System.IO.File.Exists(System.IO.Path.Combine(RAU, "CancelacionPPD" & Serie.ToString().Trim() & CInt(Folio).ToString() & ".xml")) = False Then
                CodError = "CANCELACION.XML"
                MsgError = "No existe el archivo de Cancelacion XML correspondiente. PROCESO CANCELADO"
                oAvance.Hide() : oAvance.Dispose()
                Return GENERADOCORRECTAMENTE
            End If
            '--------------------------------------------------------------------------------------------------------------------
            '--Generación de los archivos de la llave y del certificado
            '--------------------------------------------------------------------------------------------------------------------
            If System.IO.File.Exists(RAU.Trim() & NombreKey.Trim()) Then System.IO.File.Delete(RAU.Trim() & NombreKey.Trim())
            Try
                wFile = New System.IO.FileStream(RAU.Trim() & NombreKey.Trim, System.IO.FileMode.Create)
                wFile.Write(binarioKey, 0, System.Convert.ToInt32(binarioKey.Length))
                wFile.Close()
                If System.IO.File.Exists(RAU.Trim() & NombreKey.Trim()) = False Then
                    CodError = "ERR:PEM"
                    MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)
                    oAvance.Hide() : oAvance.Dispose()
                    Return GENERADOCORRECTAMENTE
                End If
            Catch generatexterror As Exception
                If wFile IsNot Nothing Then wFile.Close()
                CodError = "ERR:PEM"
                MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)
                oAvance.Hide() : oAvance.Dispose()
                Return GENERADOCORRECTAMENTE
            End Try
            '----------------------------
            If System.IO.File.Exists(RAU & NombreCer.Trim()) Then System.IO.File.Delete(RAU & NombreCer.Trim())
            Try
                wFile = New System.IO.FileStream(RAU.Trim & NombreCer.Trim, System.IO.FileMode.Create)
                ' Only Length - 1 bytes are written, so the last byte of the stored
                ' certificate is left out of the file.
                wFile.Write(binarioCer, 0, System.Convert.ToInt32(binarioCer.Length - 1))
                wFile.Close()
                If System.IO.File.Exists(RAU.Trim() & NombreCer.Trim()) = False Then
                    CodError = "ERR:CER.TXT"
                    MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie.Trim())
                    oAvance.Hide() : oAvance.Dispose()
                    Return GENERADOCORRECTAMENTE
                End If
            Catch generatexterror As Exception
                CodError = "ERR:CER.TXT"
                MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie.Trim())
                oAvance.Hide() : oAvance.Dispose()
                Return GENERADOCORRECTAMENTE
            End Try
            '------------------------------------------------------------------------------
            PEMSinSaltos = QuitarSaltosAUnArchivo(RAU & NombreKey.Trim())
            If System.IO.File.Exists(RAU.Trim() & NombreKey.Trim()) Then System.IO.File.Delete(RAU.Trim() & NombreKey.Trim())
            Dim oG3SOpenSSL As New G3SOpenSSLKey.G3SOpenSSL
            Dim PEMDecodificado = oG3SOpenSSL.DecodePEMKey(PEMSinSaltos)
            PEMSinSaltos = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(PEMDecodificado.ToString()))
            CertificadoSinSaltos = QuitarSaltosAUnArchivo(RAU & NombreCer.Trim())
            ' Rewrites the same request file, now with the encoded key and the certificate
            ' text.
            GeneraCancelacionXML40PPD(Folio, Serie, PEMSinSaltos, CertificadoSinSaltos, RFCEmisor, UUID, Total, RFCReceptor, Fecha, ClaveDeCancelacion, FolioSustitucion)
            '------------------Timbrado--------------------------------------------------------
            If VersionDeDemostracion = True Then

            Else
                Dim oTcancelacion As New TCancelacion.Cancelacion
                Dim respuesta As System.Xml.XmlNode
                ' Sends the request file's text with the package credentials. The provider's
                ' XML answer is then parsed by GenerarTimbrado40PPD, which sets
                ' TipoDeCancelacion, CodError and MsgError and returns the response date.
                respuesta = oTcancelacion.CancelarComprobante(QuitarSaltosAUnArchivo(System.IO.Path.Combine(RAU, "CancelacionPPD" & Serie.Trim() & CInt(Folio).ToString() & ".xml")), UsuarioPAC, PasswordPAC)
                GENERADOCORRECTAMENTE = GenerarTimbrado40PPD(respuesta, RAU, Folio, Serie, TipoDeCancelacion, CodError, MsgError)
            End If
            '---------------------------------------------------------------------------------------
        End If
        '-----------------------------------------------------------------------------------------------
        If CodError.Trim() = "" Or CodError = "WARNING" Then
            If VersionDeDemostracion = True Then
            Else
                Dim codigo1 As String = "", mensaje1 As String = ""
                ' Both assignments belong to the inner If, so a failed count changes the error
                ' only when it returns a code.
                If oPGTimbres.ContabilizarUnTimbreUtilizado(IdEmpresa, IdTimbreF, codigo1, mensaje1) = False Then If codigo1 > "" Then CodError = codigo1 : MsgError = mensaje1
                Dim oreaderc As OleDb.OleDbDataReader = Nothing
                ' The reader's Resultado column reports whether the local consecutive was
                ' raised. NOK, or no rows at all, only shows a message and does not stop the
                ' report.
                oreaderc = oMantAlmacenes.IncrementaConsecutivoFacturasXIdFacturaE(BDD, SRV, IdFacturaE)
                If oreaderc.HasRows Then
                    oreaderc.Read()
                    If oreaderc("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al incrementar el consecutivo de facturas local. Notifique a su administrador de sistema.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL OBTENER INFORMACION")
                    End If
                Else
                    MsgBox("Ocurrio un error al incrementar el consecutivo de facturas. Notifique a su administrador de sistema.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL OBTENER INFORMACION")
                End If
                oreaderc.Close()
            End If
        Else
            If TipoDeProceso = True Then MsgBox(CodError & " " & MsgError)
            BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Folio, Serie)
            oAvance.Hide() : oAvance.Dispose()
            Return False
        End If
        '-------------------------------------------------------------------------------------------
        '--Generación del reporte de cancelación
        '--------------------------------------------------------------------------------------------------
        If (CodError.Trim() > "" Or MsgError.Trim() > "") And CodError <> "WARNING" Then
            oAvance.Hide() : oAvance.Dispose()
            Return False
        End If
        Try
            ' Moves the saved response from the work folder into the XML folder, replacing an
            ' earlier copy. Outside demo mode a failed move stops the process with an error.
            System.IO.File.Copy(System.IO.Path.Combine(RAU, "RCancelacionPPD" & Serie.Trim() & Folio.ToString() & ".xml"), System.IO.Path.Combine(RAF_XML, "RCancelacionPPD" & Serie.Trim() & Folio.ToString() & ".xml"), True)
            System.IO.File.Delete(System.IO.Path.Combine(RAU, "RCancelacionPPD" & Serie.Trim() & Folio.ToString() & ".xml"))
        Catch ex As Exception
            If VersionDeDemostracion = False Then
                CodError = "ERR:RESPUESTA.XML"
                MsgError = "No se pudo mover el archivo de respuesta de la cancelacion. " & ex.Message
                If TipoDeProceso = True Then MsgBox(CodError & " " & MsgError)
                oAvance.Hide() : oAvance.Dispose()
                Return False
            End If

        End Try
        '---------------------------------------------------------------------------------
        Dim NombreRespuestaXML As String = "RCancelacionPPD" & Serie.Trim() & Folio.ToString() & ".xml"
        Dim ArchivoRespuestaXML As String = RAF_XML & "RCancelacionPPD" & Serie.Trim() & Folio.ToString() & ".xml"
        Dim NombreReportePDF As String = "", ArchivoReportePDF As String = ""
        oAvance.GenerandoImpresion = True
        ' The report class fills the PDF name and path by reference; these are passed back
        ' through NombreCPDF and ArchivoCPDF.
        oRptCancelacion40.GenerarReporteDeCancelacion40PPD(SRV, BDD, IdFacturaE, "", NombreReportePDF, ArchivoReportePDF)
        '------------------------------------------------------------------------------
        NombreCXML = NombreRespuestaXML
        ArchivoCXML = ArchivoRespuestaXML
        NombreCPDF = NombreReportePDF
        ArchivoCPDF = ArchivoReportePDF
        oAvance.Hide() : oAvance.Dispose()
        Return GENERADOCORRECTAMENTE
    End Function
    ''' <summary>
    ''' Builds the provider request in a single line: a Cancelacion element with the key,
    ''' certificate and issuer RFC, holding Folios and one Folio. That Folio carries the UUID,
    ''' the total, the receiver RFC, the motivo and, when it is not blank, folioSustitucion.
    ''' Nothing is written when UUID is Nothing.
    ''' </summary>
    Private Sub GeneraCancelacionXML40PPD(ByVal Folio As Integer, ByVal Serie As Object, ByVal Sello As String, ByVal Certificado As String, ByVal RfcEmisor As String,
                                       ByVal UUID As String, ByVal total As Decimal, ByVal rfcReceptor As String, ByVal Fecha As String, ByVal ClaveDeCancelacion As String, ByVal FolioSustitucion As String)
        If Not IsNothing(UUID) Then
            Dim writer As New System.Xml.XmlTextWriter(System.IO.Path.Combine(RAU.ToString().Trim(), "CancelacionPPD" & Serie.Trim() & Folio.ToString() & ".xml"), System.Text.Encoding.UTF8)
            Dim totaladdenda As Integer = 0
            writer.Formatting = System.Xml.Formatting.None
            ' The False argument writes standalone="no" into the XML declaration.
            writer.WriteStartDocument(False)
            writer.WriteStartElement("Cancelacion")
            writer.WriteAttributeString("llaveCertificado", Sello.Trim())
            writer.WriteAttributeString("certificado", Certificado.Trim())
            writer.WriteAttributeString("rfcEmisor", RfcEmisor.Trim())
            writer.WriteStartElement("Folios")
            '-----------------------------------------------------
            writer.WriteStartElement("Folio")
            writer.WriteAttributeString("UUID", UUID.Trim())
            ' The Decimal total is turned into text with the invariant culture, so it carries a
            ' period whatever the current number format.
            writer.WriteAttributeString("total", total.ToString(System.Globalization.CultureInfo.InvariantCulture))
            writer.WriteAttributeString("rfcReceptor", rfcReceptor.Trim())
            writer.WriteAttributeString("motivo", ClaveDeCancelacion.ToString().Trim())
            ' The substitute folio is optional, so the attribute is added only when its
            ' trimmed text is not empty.
            If FolioSustitucion.ToString().Trim() > "" Then writer.WriteAttributeString("folioSustitucion", FolioSustitucion.ToString().Trim())
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.Flush()
            writer.Close()
        End If

    End Sub
    ''' <summary>
    ''' Saves the response's OuterXml as RCancelacionPPD plus serie and folio in RAU, then reads
    ''' it back and scans every attribute of every element. Single-valued attributes keep the
    ''' last value seen, while codigo and mensaje collect every occurrence followed by a pipe,
    ''' so codes a and b become "a|b|". It returns the Fecha value, or an empty string when the
    ''' response has none.
    ''' </summary>
    Private Function GenerarTimbrado40PPD(ByRef Respuesta As System.Xml.XmlNode, RAU As String, Folio As Integer, Serie As String, ByRef TipoDeCancelacion As String, ByRef CodError As String, ByRef MsgError As String) As String
        Dim xmlReader As System.Xml.XmlTextReader = Nothing
        '========================================================================================================================
        Dim canceladoco As Boolean = False, uuidr As String = "", estatus As String = "", fechar As String = "", codigoscan As String = "", mensajescan As String = ""
        oProcGenerales.AbrirArchivoDeTextoEscritura(objStreamWriter, System.IO.Path.Combine(RAU, "RCancelacionPPD" & Serie.Trim() & Folio.ToString() & ".xml"))
        oProcGenerales.EscribirLineaDeTexto(objStreamWriter, Respuesta.OuterXml)
        oProcGenerales.CerrarArchivoDeTextoEscritura(objStreamWriter)
        xmlReader = New System.Xml.XmlTextReader(System.IO.Path.Combine(RAU, "RCancelacionPPD" & Serie.Trim() & Folio.ToString() & ".xml"))
        While (xmlReader.Read())
            Select Case xmlReader.NodeType
                Case Xml.XmlNodeType.Element
                    Debug.Print("<" & xmlReader.Name)

                    If xmlReader.HasAttributes Then
                        While (xmlReader.MoveToNextAttribute())
                            If xmlReader.Name = "esValido" Then
                                ' Boolean.Parse accepts only true or false text, ignoring
                                ' case; any other esValido value raises an exception here.
                                canceladoco = Boolean.Parse(xmlReader.Value)
                            ElseIf xmlReader.Name = "UUID" Then
                                uuidr = xmlReader.Value
                            ElseIf xmlReader.Name = "Estatus" Then
                                estatus = xmlReader.Value
                            ElseIf xmlReader.Name = "Fecha" Then
                                fechar = xmlReader.Value
                            ElseIf xmlReader.Name = "tipoCancelacion" Then
                                TipoDeCancelacion = xmlReader.Value
                            ElseIf xmlReader.Name = "codigo" Then
                                codigoscan = codigoscan & xmlReader.Value & "|"
                            ElseIf xmlReader.Name = "mensaje" Then
                                mensajescan = mensajescan & xmlReader.Value & "|"
                            End If
                        End While
                    End If
                Case Xml.XmlNodeType.Text
                Case Xml.XmlNodeType.EndElement
            End Select
        End While
        xmlReader.Close()
        xmlReader.Dispose()
        ' Success needs both esValido true and Estatus 201. A valid response with another
        ' status puts that status in CodError.
        If canceladoco = True Then
            If estatus = "201" Then
            Else
                CodError = estatus
                MsgError = "La cancelacion ha fallado"
                Try
                    System.IO.File.Delete(System.IO.Path.Combine(RAU, "RCancelacionPPD" & Serie.Trim() & Folio.ToString() & ".xml"))
                Catch ex As Exception

                End Try
            End If
        Else
            CodError = codigoscan
            MsgError = "La cancelacion ha fallado. " & mensajescan.Trim()
        End If
        Return fechar
    End Function
End Class
