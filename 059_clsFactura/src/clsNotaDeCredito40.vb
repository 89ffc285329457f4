' Builds the note's XML in memory as one DOM tree: every cfdi element passes through Nodo and
' every amount through Importe, so each attribute is a name/value pair and each amount has two
' decimals. The order of steps matters: the tree is saved before the XSLT reads it, the seal is
' added only after the original chain is taken from that saved copy, and the stamp is put under
' Complemento only after sealing. The class fields are created once per instance and used only by
' the public methods.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Xsl
Imports System.Security.Cryptography

''' <summary>
''' The CFDI 4.0 of a customer credit note (an egreso, "E"), written from its caller (065
''' ucNotaDeCredito.GenerarNotaDeCredito) and built, sealed and stamped in the steps of
''' clsFactura40: the stamp package is checked unless in demonstration mode; the note, the invoices
''' it relates to and its taxes are read (042 clsFacturacion.DSDatosParaNotaDeCredito40); the XML
''' is written in the branch's utilities folder, its original chain made with the branch's XSLT and
''' sealed with the branch's key; the stamp comes from the stamping service (fixed values in
''' demonstration mode); the stamped XML is kept in the branch's XML folder, and the note's series,
''' folio and stamp are recorded (042 teldeLin.clsMantNDC40). Returns 0 once it has run; CodError
''' holds what stopped it ("" or WARNING when the note was stamped).
''' </summary>
Public Class clsNotaDeCredito40
    ''' <summary>
    ''' Namespace of every element made by Nodo; the stamp element uses the TimbreFiscalDigital
    ''' namespace below, with the tfd prefix.
    ''' </summary>
    Private Const NS_CFDI As String = "http://www.sat.gob.mx/cfd/4"
    Private Const NS_TFD As String = "http://www.sat.gob.mx/TimbreFiscalDigital"

    Dim oFacturar As New clsAVI7N.clsFacturacion
    Dim oPGTimbres As New clsProcGenerales.clsTimbres
    Dim oMantNDC40 As New teldeLin.clsMantNDC40
    Dim oMantAlmacenes As New clsAVI7N.clsMantAlmacenes

    Public Function GenerarCFDI_NDC4_0(ByVal SRV As String, ByVal BDD As String, ByVal Almacen As Integer, ByVal IdNDCE As Integer,
                                       ByVal TipoDeComprobante As String, ByVal VersionDeDemostracion As Boolean, ByRef IncluirAddenda As String,
                                       ByRef NombrePDF As String, ByRef ArchivoPDF As String, ByRef NombreXML As String, ByRef ArchivoXML As String,
                                       ByVal GenerarPDF As Boolean, ByVal VisualizarPDF As Boolean, ByRef IdFacturaE As Object,
                                       ByRef Habilitar As Boolean, ByRef CodError As String, ByRef MsgError As String,
                                       ByRef NombreAmbiente As String, ByRef Moneda As String, ByRef EnviarDocsAlServidorWE As Boolean) As Integer
        ' Filled by reference by the stamp-package call; FechaDesde and FechaHasta are later
        ' passed to the stamping service, and IdClientePQT and IdPaquete to the stamp count.
        Dim IdClientePQT As Integer = 0, IdPaquete As Integer = 0, FolGratis As Integer = 0, FolOriginales As Integer = 0
        Dim FechaDesde As String = "", FechaHasta As String = "", FechaVence As String = "", FechaCompra As String = ""
        Dim TDecimales As Integer = 0
        ' Output values start as "not enabled, no error", so each early Return 0 leaves only the
        ' code and message set before it.
        Habilitar = False
        CodError = ""
        MsgError = ""

        '1. EL PAQUETE DE TIMBRES (salvo en demostración)
        If Not VersionDeDemostracion Then
            If Not oPGTimbres.InformacionDePaqueteClienteParaGenerarFacturas(IdClientePQT, IdPaquete, FechaDesde, FechaHasta, FolGratis,
                                                                              FolOriginales, FechaVence, FechaCompra, TDecimales) Then
                CodError = "ERR.PAQUETE"
                MsgError = "Error al obtener las credenciales para facturacion. Notifique a su administrador de sistemas."
                Return 0
            End If
            ' A package that reads correctly but has zero or fewer free stamps still stops the
            ' process before anything is built.
            If FolGratis <= 0 Then
                CodError = "ERR.TIMBRES"
                MsgError = "No cuenta con timbres disponibles. NO PUEDE FACTURAR. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!"
                Return 0
            End If
        End If

        '2. RECOPILAR LA INFORMACION DE LA NOTA
        Dim ds As DataSet = oFacturar.DSDatosParaNotaDeCredito40(BDD, SRV, IdNDCE)
        ' OrElse stops before reading Rows when the NDC table is absent, so a missing table and an
        ' empty one end the same way.
        If Not ds.Tables.Contains("NDC") OrElse ds.Tables("NDC").Rows.Count = 0 Then
            CodError = "ERR.NDC"
            MsgError = "La nota de crédito [" & IdNDCE & "] no existe o no tiene productos. PROCESO CANCELADO"
            Return 0
        End If
        Dim NDC As DataRow = ds.Tables("NDC").Rows(0)
        ' A non-null UUID means the note already holds a stamp, so stamping it again is refused.
        If Not NDC.IsNull("UUID") Then
            CodError = "ERR.NDC.TIMBRADA"
            MsgError = "La nota de crédito ya fue timbrada con el UUID [" & NDC("UUID").ToString & "]. PROCESO CANCELADO"
            Return 0
        End If
        ' OrElse means the validation runs only when the table exists; if either is missing, the
        ' method returns at once.
        If Not ds.Tables.Contains("Almacen") OrElse Not ValidaInformacionDeAlmacen(ds, CodError, MsgError, TDecimales) Then Return 0
        If Not ds.Tables.Contains("Cliente") OrElse Not ValidaInformacionDeCliente(ds, CodError, MsgError, TDecimales) Then Return 0
        Dim ALM As DataRow = ds.Tables("Almacen").Rows(0)
        Dim CTE As DataRow = ds.Tables("Cliente").Rows(0)
        Dim RAU As String = ALM("Ruta de utilerias").ToString.Trim
        Dim RAF_PDF As String = ALM("Ruta archivo de facturas PDF").ToString.Trim
        Dim RAF_XML As String = ALM("Ruta archivo de facturas XML").ToString.Trim
        If Not ValidaArchivosCadenaOriginal(RAU, CodError, MsgError, TDecimales) Then Return 0
        If Not CrearCarpetasDeFacturacion(RAU, RAF_PDF, RAF_XML, ALM("Ruta archivos log").ToString.Trim, CodError, MsgError, TDecimales) Then Return 0

        '3. ARMAR EL COMPROBANTE: la nota, los CFDI que devuelve (relación 03) y lo devuelto de cada renglón
        Moneda = NDC("Moneda").ToString.Trim
        Dim Serie As String = ALM("Letra de notas de credito").ToString.Trim
        ' A null or non-numeric consecutive counts as 0, so the first folio is 1; a stored 41
        ' gives folio 42.
        Dim Folio As Integer = If(IsNumeric(ALM("Consecutivo de notas de credito")), CInt(ALM("Consecutivo de notas de credito")), 0) + 1
        Dim Fecha As String = Format(Now, "yyyy-MM-ddTHH:mm:ss")
        Dim SubTotal As Decimal = 0, Traslados As Decimal = 0
        ' SubTotal adds each line's amount after rounding it to cents, so it matches the Importe
        ' values written on the concepts.
        For Each R As DataRow In ds.Tables("NDC").Rows
            SubTotal += Math.Round(CDec(R("Importe")), 2)
        Next
        For Each R As DataRow In ds.Tables("NdCImpuestos").Rows
            Traslados += Math.Round(CDec(R("Importe")), 2)
        Next
        Dim Doc As New XmlDocument
        ' Nodo drops empty values, so TipoCambio is not written for MXN. A stored FormaDePago of 3
        ' becomes "03", and a null one becomes "01". Total is SubTotal plus the rounded taxes.
        Dim Comprobante = Nodo(Doc, Doc, "Comprobante", {"Version", "4.0", "Serie", Serie, "Folio", CStr(Folio), "Fecha", Fecha,
            "FormaPago", If(NDC.IsNull("FormaDePago"), "01", Format(Val(NDC("FormaDePago")), "00")), "NoCertificado", ALM("NoCertificado").ToString.Trim,
            "SubTotal", Importe(SubTotal), "Moneda", Moneda, "TipoCambio", If(Moneda = "MXN", "", CDec(NDC("TipoCambio")).ToString("0.######")),
            "Total", Importe(SubTotal + Traslados), "TipoDeComprobante", TipoDeComprobante, "Exportacion", "01", "MetodoPago", "PUE",
            "LugarExpedicion", ALM("CodigoPostal").ToString.Trim})
        ' Relation type 03 lists each source invoice's UUID; the whole CfdiRelacionados node is
        ' left out when there are none.
        If ds.Tables("FOrigenI").Rows.Count > 0 Then
            Dim Relacionados = Nodo(Doc, Comprobante, "CfdiRelacionados", {"TipoRelacion", "03"})
            For Each R As DataRow In ds.Tables("FOrigenI").Rows
                Nodo(Doc, Relacionados, "CfdiRelacionado", {"UUID", R("UUID").ToString.Trim})
            Next
        End If
        Nodo(Doc, Comprobante, "Emisor", {"Rfc", ALM("RFC").ToString.Trim, "Nombre", ALM("Nombre").ToString.Trim, "RegimenFiscal", ALM("ClaveRegimenFiscal").ToString.Trim})
        Nodo(Doc, Comprobante, "Receptor", {"Rfc", CTE("RFC").ToString.Trim, "Nombre", CTE("Nombre").ToString.Trim, "DomicilioFiscalReceptor", CTE("CodigoPostal").ToString.Trim,
            "RegimenFiscalReceptor", CTE("ClaveRegimenFiscal").ToString.Trim, "UsoCFDI", "G02"})
        Dim Conceptos = Nodo(Doc, Comprobante, "Conceptos", {})
        For Each R As DataRow In ds.Tables("NDC").Rows
            ' Lines without a product key get 84111506. ObjetoImp is "02" only when the tax table
            ' has rows for this line's IdVentaD.
            Dim Concepto = Nodo(Doc, Conceptos, "Concepto", {"ClaveProdServ", If(R.IsNull("ClaveProdServ"), "84111506", R("ClaveProdServ").ToString.Trim),
                "NoIdentificacion", R("Producto").ToString.Trim, "Cantidad", CDec(R("CantidadDevuelta")).ToString("0.###"), "ClaveUnidad", "ACT",
                "Descripcion", R("Descripcion").ToString.Trim, "ValorUnitario", Importe(R("Precio")), "Importe", Importe(R("Importe")),
                "ObjetoImp", If(ds.Tables("NdCImpuestos").Select("IdVentaD = " & R("IdVentaD")).Length > 0, "02", "01")})
            Dim Suyos = ds.Tables("NdCImpuestos").Select("IdVentaD = " & R("IdVentaD"))
            If Suyos.Length > 0 Then
                ' Impuestos and Traslados are nested under the concept only when the line has
                ' taxes, so untaxed concepts carry no empty Impuestos node.
                Dim T = Nodo(Doc, Nodo(Doc, Concepto, "Impuestos", {}), "Traslados", {})
                For Each I As DataRow In Suyos
                    Nodo(Doc, T, "Traslado", {"Base", Importe(I("Base")), "Impuesto", I("Impuesto").ToString.Trim, "TipoFactor", I("TipoFactor").ToString.Trim,
                        "TasaOCuota", CDec(I("TasaOCuota")).ToString("0.000000"), "Importe", Importe(I("Importe"))})
                Next
            End If
        Next
        ' The document-level tax summary is written only when some tax was moved.
        If Traslados > 0 Then
            Dim T = Nodo(Doc, Nodo(Doc, Comprobante, "Impuestos", {"TotalImpuestosTrasladados", Importe(Traslados)}), "Traslados", {})
            ' Tax rows are grouped by tax, factor and six-decimal rate. For example, two rows of
            ' "002|Tasa|0.160000" with bases 100 and 50 become one Traslado with Base 150.00, and
            ' the key is split back into its three parts.
            For Each Grupo In ds.Tables("NdCImpuestos").Rows.Cast(Of DataRow).GroupBy(Function(I) I("Impuesto").ToString.Trim & "|" & I("TipoFactor").ToString.Trim & "|" & CDec(I("TasaOCuota")).ToString("0.000000"))
                Dim Clave = Grupo.Key.Split("|"c)
                Nodo(Doc, T, "Traslado", {"Base", Importe(Grupo.Sum(Function(I) CDec(I("Base")))), "Impuesto", Clave(0), "TipoFactor", Clave(1),
                    "TasaOCuota", Clave(2), "Importe", Importe(Grupo.Sum(Function(I) CDec(I("Importe"))))})
            Next
        End If

        '4. CADENA ORIGINAL Y SELLO con la llave y el certificado del almacén
        Dim ArchivoDeTrabajo As String = Path.Combine(RAU, "notadecredito" & Folio & ".xml")
        Dim Llave As String = Path.Combine(RAU, ALM("NombreKey").ToString.Trim)
        Dim Certificado As String = Path.Combine(RAU, ALM("NombreCer").ToString.Trim)
        ' The transform reads the XML from a file path, so the tree is saved here, still without
        ' Sello or Certificado; the chain therefore never includes them.
        Doc.Save(ArchivoDeTrabajo)
        Dim Cadena As String
        Try
            Dim oXslt As New XslCompiledTransform
            ' XsltSettings(False, False) turns off document() and embedded script. The resolver
            ' lets the stylesheet load the includes it names, relative to the utilities folder.
            oXslt.Load(Path.Combine(RAU, "cadenaoriginal_4_0.xslt"), New XsltSettings(False, False), New XmlUrlResolver)
            Using Escritor As New StringWriter
                oXslt.Transform(ArchivoDeTrabajo, Nothing, Escritor)
                Cadena = Escritor.ToString
            End Using
            ' The branch's key and certificate are stored as bytes in the row and written to files
            ' so they can be read as text. Finally removes them after success, on the Catch
            ' return, or on any other exit from the Try.
            File.WriteAllBytes(Llave, CType(ALM("ArchivoKey"), Byte()))
            File.WriteAllBytes(Certificado, CType(ALM("ArchivoCer"), Byte()))
            Dim Rsa As New RSACryptoServiceProvider
            ' The key file's text, with its line breaks removed, is decoded into RSA XML
            ' parameters for the provider.
            Rsa.FromXmlString(New G3SOpenSSLKey.G3SOpenSSL().DecodePEMKey(QuitarSaltosAUnArchivo(Llave)))
            ' The seal is the SHA-256 RSA signature of the UTF-8 chain, in base64; Certificado is
            ' the certificate file's text on one line.
            Comprobante.SetAttribute("Sello", Convert.ToBase64String(Rsa.SignData(Encoding.UTF8.GetBytes(Cadena), CryptoConfig.MapNameToOID("SHA256"))))
            Comprobante.SetAttribute("Certificado", QuitarSaltosAUnArchivo(Certificado))
        Catch ex As Exception
            CodError = "ERR:GENSELLO"
            MsgError = "No se generó el sello de la nota de crédito. " & ex.Message & " PROCESO CANCELADO"
            Return 0
        Finally
            If File.Exists(Llave) Then File.Delete(Llave)
            If File.Exists(Certificado) Then File.Delete(Certificado)
        End Try

        '5. TIMBRADO
        Dim Timbre As XmlElement = Doc.CreateElement("tfd", "TimbreFiscalDigital", NS_TFD)
        If VersionDeDemostracion Then
            Dim Fijos() As String = {"Version", "1.1", "UUID", "SINVALOR-7FF6-43EC-A705-3EE2DE7A3048", "FechaTimbrado", "2018-01-01T12:22:22",
                "RfcProvCertif", "XXXX010101XXX", "SelloCFD", Comprobante.GetAttribute("Sello"), "NoCertificadoSAT", ALM("NombreCer").ToString.Trim, "SelloSAT", "===SELLO_SAT==="}
            ' Fijos holds name/value pairs, read two at a time.
            For i = 0 To Fijos.Length - 1 Step 2
                Timbre.SetAttribute(Fijos(i), Fijos(i + 1))
            Next
        Else
            ' The service gets the sealed XML as text; its answer carries an esValido attribute,
            ' which Boolean.Parse expects to be true or false.
            Dim Respuesta As XmlNode = New TimbradoFEProduccion.wsTimbrado().obtenerTimbrado(Doc.OuterXml, FechaDesde, FechaHasta)
            If Not Boolean.Parse(Respuesta.Attributes.GetNamedItem("esValido").Value) Then
                CodError = "ERR:TIMBRADO"
                ' Each Error node adds "codigo - mensaje", joined by spaces.
                MsgError = String.Join(" ", Respuesta.SelectNodes("//Error").Cast(Of XmlNode).Select(Function(E) E.Attributes("codigo").Value & " - " & E.Attributes("mensaje").Value))
                Return 0
            End If
            ' Only attributes without a prefix go onto the stamp, so prefixed ones such as xsi: or
            ' xmlns: declarations are left out.
            For Each Atributo As XmlAttribute In Respuesta.FirstChild.Attributes
                If Atributo.Prefix = "" Then Timbre.SetAttribute(Atributo.LocalName, Atributo.Value)
            Next
            ' A stamp is counted and the branch's note consecutive advanced only after a real
            ' stamp; demonstration mode changes neither.
            oPGTimbres.ContabilizarUnTimbreUtilizado(IdClientePQT, IdPaquete, "", "")
            oMantAlmacenes.IncrementaConsecutivoNotasDeCredito(BDD, SRV, Almacen).Close()
        End If
        ' Complemento is created last, so it follows Conceptos and Impuestos inside Comprobante.
        Nodo(Doc, Comprobante, "Complemento", {}).AppendChild(Timbre)

        '6. GUARDAR EL XML TIMBRADO Y REGISTRAR LA NOTA
        NombreXML = ALM("RFC").ToString.Trim & "_NDC_" & Format(Now, "yyyyMMdd") & "_" & Serie & Folio & ".xml"
        ' The XML folder is joined by plain concatenation, so its stored path has to end in a
        ' separator.
        ArchivoXML = RAF_XML & NombreXML
        Doc.Save(ArchivoXML)
        ' The working copy in the utilities folder is removed only once the stamped XML has been
        ' saved.
        File.Delete(ArchivoDeTrabajo)
        oMantNDC40.RegrabarDatosComprobanteNDC40(BDD, SRV, IdNDCE, "4.0", Serie, Folio, Fecha, Comprobante.GetAttribute("Sello"),
            Comprobante.GetAttribute("FormaPago"), ALM("NoCertificado").ToString.Trim, Comprobante.GetAttribute("Certificado"), Nothing, SubTotal, 0D,
            NDC("TipoCambio"), Moneda, SubTotal + Traslados, New clsImporteALetra.clsImporteALetra().ImporteALetra(SubTotal + Traslados, Moneda),
            TipoDeComprobante, "01", "PUE", ALM("CodigoPostal").ToString.Trim, Nothing, 0D, Traslados).Close()
        ' GetAttribute returns "" for any attribute the stamp lacks, such as Leyenda in
        ' demonstration mode.
        oMantNDC40.RegrabarDatosComplementoTFDNDC40(BDD, SRV, IdNDCE, Timbre.GetAttribute("Version"), Timbre.GetAttribute("UUID"),
            Timbre.GetAttribute("FechaTimbrado"), Timbre.GetAttribute("RfcProvCertif"), Timbre.GetAttribute("Leyenda"), Timbre.GetAttribute("SelloCFD"),
            Timbre.GetAttribute("NoCertificadoSAT"), Timbre.GetAttribute("SelloSAT"), DBNull.Value, Cadena).Close()
        If GenerarPDF Then Call New talvoRio.clsRptNDC40().GenerarReporteDeNotaDeCredito40(SRV, BDD, IdNDCE, NombrePDF, ArchivoPDF)
        ' Habilitar turns True only when the whole path, recording included, has run.
        Habilitar = True
        Return 0
    End Function

    ''' <summary>
    ''' Undoes a credit note whose CFDI was not stamped (sp_RollBackNotaDeCredito40), so its returned
    ''' pieces can be returned again.
    ''' </summary>
    Public Sub ReversarNotaDeCredito40(ByVal SRV As String, ByVal BDD As String, ByVal IdNDCE As Integer)
        oFacturar.DSReversarNotaDeCredito40(BDD, SRV, IdNDCE)
    End Sub

    ''' <summary>An element of the CFDI 4.0 namespace with its attributes (empty values left out), appended to its parent.</summary>
    Private Function Nodo(Doc As XmlDocument, Padre As XmlNode, Nombre As String, Atributos() As String) As XmlElement
        ' Every element gets the cfdi prefix in the CFDI 4.0 namespace; passing the document
        ' itself as Padre makes the element the root.
        Dim E As XmlElement = Doc.CreateElement("cfdi", Nombre, NS_CFDI)
        ' Atributos must hold an even number of entries; an empty value skips its pair, so
        ' optional attributes are simply left out.
        For i = 0 To Atributos.Length - 1 Step 2
            If Atributos(i + 1) <> "" Then E.SetAttribute(Atributos(i), Atributos(i + 1))
        Next
        Padre.AppendChild(E)
        Return E
    End Function

    ''' <summary>
    ''' Math.Round on Decimal rounds halves to even, so 12.345 gives "12.34" and 12.355 gives
    ''' "12.36". The invariant culture always writes a dot as the decimal separator.
    ''' </summary>
    Private Function Importe(Valor As Object) As String
        Return Math.Round(CDec(Valor), 2).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
