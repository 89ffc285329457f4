Imports telreNia
Imports clsAVI7N
Imports System.IO
Imports System.Xml
Imports System.Xml.Xsl
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Windows.Forms
Imports G3SOpenSSLKey.G3SOpenSSL
Imports ThoughtWorks.QRCode
Imports System.Math
Imports clsImporteALetra
Imports aviRptFact40G
Imports talvoRio
Imports clsProcGenerales
Imports clsFactura.TimbradoFEProduccion
''' <summary>
''' Turns one payment on a sale (IdVentaE, IdAbonoE) into a stamped Pagos 2.0 receipt, with
''' GenerarCFDI40PPD running every step in a fixed order: stamp-package checks, loading
''' dsInformacion, validation, handing the empty model objects to ArmarYRegistrarLaFactura40PPD,
''' then three writes of the same XML file by GeneraFacturaXML. The first write feeds the XSLT whose
''' original string GetSello signs, the second carries that seal and is sent for stamping, and the
''' third adds the stamp that GenerarTimbrado copied from the reply. CargarImagen and Image2Bytes
''' turn the QR file into bytes for the database, and the clsMantCFDI40PPD calls store the result
''' before the PDF report runs. Fields such as the folder paths, key and certificate bytes, Almacen,
''' Caja and wFile carry state between these steps and every run overwrites them, so calls on one
''' instance must not overlap.
''' </summary>
Public Class clsFactura40PPD
    ''' <summary>
    ''' Working folder read from "Ruta de utilerias": it holds the XSLT files, the key and
    ''' certificate copies, factura&lt;Folio&gt;.xml and .txt and the QR image. Several paths join
    ''' it by plain concatenation (for example RAU &amp; "factura" &amp; Folio &amp; ".xml"), so the
    ''' stored value has to end with a directory separator.
    ''' </summary>
    Dim RAU As String = ""
    ''' <summary>
    ''' PDF folder from the Almacen row; in this class it is only handed to
    ''' CrearCarpetasDeFacturacion.
    ''' </summary>
    Dim RAF_PDF As String = ""
    ''' <summary>
    ''' Final folder for the stamped XML. ArchivoXML is built by concatenating onto it, so it also
    ''' needs a trailing separator for the returned path to be correct.
    ''' </summary>
    Dim RAF_XML As String = ""
    ''' <summary>
    ''' Destination for the logShellErr_CO file, which is moved there once the receipt is stamped.
    ''' </summary>
    Dim RAF_LOG As String = ""
    ''' <summary>
    ''' DataSet from DSDatosParaFacturar40PPD; this class reads its DatosVenta and Almacen tables
    ''' directly and passes the whole set to the validators and to ArmarYRegistrarLaFactura40PPD.
    ''' </summary>
    Dim dsInformacion As DataSet
    Dim rsEmisor As SqlClient.SqlDataReader = Nothing
    Dim rsExpedido As SqlClient.SqlDataReader = Nothing
    Dim rsReceptor As SqlClient.SqlDataReader = Nothing
    ''' <summary>
    ''' Store and till numbers taken from DatosVenta, defaulting to 1 when the column is not
    ''' numeric; they pick which consecutive counter IncrementaConsecutivoComplementoDePago advances
    ''' after a successful stamp.
    ''' </summary>
    Dim Almacen As Integer = 0
    Dim Caja As Integer = 0
    Dim FoliosRestantes As Integer = 0
    Dim UltimoFolio As Integer = 0
    Dim NotificarCuandoQueden As Integer = 0
    Dim NombreDelReporte As String = ""
    ''' <summary>
    ''' Raw contents of the archivoKey and archivoCer columns, written unchanged into RAU under
    ''' NombreKey and NombreCer so they can be read back as text for signing and for the Certificado
    ''' attribute.
    ''' </summary>
    Dim binarioKey() As Byte
    Dim binarioCer() As Byte
    Dim NombreKey As String = ""
    Dim NombreCer As String = ""
    Dim noCertificado As String = ""
    ''' <summary>
    ''' One stream field reused for writing first the key file and then the certificate file; each
    ''' write opens and closes it inside the same Try block.
    ''' </summary>
    Private wFile As FileStream
    Private objStreamWriter As StreamWriter
    Private objStreamReader As StreamReader
    Dim oFacturar As New clsFacturacion
    Dim oMantVentas As New clsMantOpCaja
    Dim oMantProductos As New clsMantProductos
    Dim oMantAlmacenes As New clsMantAlmacenes
    Dim oMantPagos As New clsALVIVIO.clsMantPagos
    Dim oMantCXC As New clsALVIVIO.clsMantCXC
    Dim oImporteEnLetra As New clsImporteALetra.clsImporteALetra
    Dim oConsVentas As New clsMantOpCaja
    Dim oConsTpoDeMoneda As New clsMantTpoDeMoneda
    Dim oMantCFDI40 As New teldeLin.clsMantCFDI40
    Dim oMantCFDI40PPD As New clsMantCFDI40PPD
    ''' <summary>
    ''' Source of the stamp-package credentials and counts, and the object that records each stamp
    ''' actually spent.
    ''' </summary>
    Dim oPGTimbres As New clsProcGenerales.clsTimbres
    Dim oRptFact40 As New aviRptFact40G.clsRptFact40
    Dim oRptFact40PPD As New telreNia.clsRptFact40PPD
    ''' <summary>
    ''' Used only when stamping fails for comprobante type "P", to undo the records already created
    ''' for this sale and payment.
    ''' </summary>
    Dim oRollBackFact40PPD As New clsRollBackFactura40
    ''' <summary>
    ''' GetThumbnailImage requires an abort delegate; MycallBack always returns False, so the
    ''' thumbnail built in CargarImagen is never cut short.
    ''' </summary>
    Dim CallBack As Image.GetThumbnailImageAbort = AddressOf Me.MycallBack
    Public Function MycallBack() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Entry point. Every failure returns False with CodError and MsgError filled, and most failure
    ''' messages reach a message box only when TipoDeProceso is True; the exceptions are noted where
    ''' they occur. On the success path it returns True with IdFacturaE holding the new record id,
    ''' NombreXML and ArchivoXML naming the filed XML, and NombrePDF and ArchivoPDF as the report
    ''' leaves them. An IndiceACT above 0 attaches that third-party entry to every concept.
    ''' </summary>
    Public Function GenerarCFDI40PPD(ByVal SRV As String, ByVal BDD As String, ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer, ByVal TipoDeComprobante As String, ByVal VersionDeDemostracion As Boolean, ByRef NombrePDF As String, ByRef ArchivoPDF As String, ByRef NombreXML As String, ByRef ArchivoXML As String, ByRef IdFacturaE As Integer, Optional ByVal IndiceACT As Integer = 0, Optional ByVal TipoDeProceso As Boolean = 0, Optional ByRef CodError As String = "", Optional ByRef MsgError As String = "") As Boolean
        Dim bRegresa As Boolean = True
        Dim rsFTC As OleDb.OleDbDataReader = Nothing
        Dim oComprobante As New mdlCFDI4_0.Comprobante4_0
        Dim oInformacionGlobal As New mdlCFDI4_0.Comprobante4_0.InformacionGlobal4_0
        Dim oRelacionados As New mdlCFDI4_0.Comprobante4_0.Relacionados4_0
        Dim oRelacionado As New mdlCFDI4_0.Comprobante4_0.Relacionados4_0.Relacionado4_0
        Dim oEmisor As New mdlCFDI4_0.Comprobante4_0.Emisor4_0
        Dim oReceptor As New mdlCFDI4_0.Comprobante4_0.Receptor4_0
        Dim oConcepto As New mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0
        Dim oConImpuestos As New mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0
        Dim oConRetencion As New mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
        Dim oConACT As New mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.ACuentaTerceros4_0
        Dim oConInformacionAduanera As New mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0
        Dim oConCuentaPredial As New mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0
        Dim oConComplemento As New mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0
        Dim oConPartes As New mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0
        Dim oParInformacionAduanera As New mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0
        Dim oImpuestos As New mdlCFDI4_0.Comprobante4_0.Impuestos4_0
        Dim oRetenciones As New mdlCFDI4_0.Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
        Dim oTraslados As New mdlCFDI4_0.Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0
        Dim oPagos As New mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos
        Dim oPagTotales As New mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Totales
        Dim oPago As New mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago
        Dim oPagDocRel As New mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado
        Dim oPagDocRelRet As New mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado.ImpuestosDR.RetencionesDR.RetencionDR
        Dim oPagDocRelTra As New mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado.ImpuestosDR.TrasladosDR.TrasladoDR
        Dim oPagImpRet As New mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.RetencionesP.RetencionP
        Dim oPagImpTra As New mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.TrasladosP.TrasladoP
        Dim oComplemento As New mdlCFDI4_0.TimbreFiscalDigital4_0
        Dim oAddenda As New mdlCFDI4_0.Comprobante4_0.Addenda4_0
        ' Index into the payment arrays while they are saved; it is also passed to
        ' GeneraFacturaXML as its Folio argument.
        Dim XPago As Long = 0
        ' Starts True and gates assembly, stamping and the final return value; in demonstration
        ' mode the package query is skipped, so it stays True until assembly.
        Dim lsTimbrado As Boolean = True
        Dim iTimbresDisponibles As Integer = 0
        Dim iNumConcepto As Integer = 0
        Dim iDecimales As Integer = 0
        Dim Acuse As String = ""
        Dim Usuario As String = ""
        ' Package identifiers filled by InformacionDePaqueteClienteParaGenerarFacturas and handed
        ' back unchanged to ContabilizarUnTimbreUtilizado when a stamp is consumed.
        Dim JG As Integer = 0
        Dim JP As Integer = 0
        Dim iDisponibles As Integer = 0
        Dim iNotificarCuandoQueden As Integer = 0
        Dim sF As String = ""
        ' sD receives the package date from which the one-year validity below is computed.
        Dim sD As String = ""
        Dim FechaDeVigencia As Date = Nothing
        ' Taken once, so both validity checks compare against the same instant.
        Dim Fnw As DateTime = Now()
        Dim F As String = Format(Fnw, "yyyy-MM-dd")
        Dim IdDocumentoDR As String = ""
        Dim Observaciones As String = ""
        Dim pbQR As PictureBox = Nothing
        Dim AllOK As Boolean = True
        Dim IdPagoE As Integer = 0

        ' Cleared first, so every early return leaves 0 in the caller's variable.
        IdFacturaE = 0
        ' Copies the connection arguments into Servidor and BaseDeDatos, which the rollback call
        ' further down reads instead of SRV and BDD.
        Servidor = SRV
        BaseDeDatos = BDD

        ' Progress form shown for the whole run; each flag set below marks a step on it, and every
        ' return path hides and disposes it.
        Dim Wait As New frmAvance
        Wait.Show()
        Wait.Refresh()

        Wait.TimbresDisponibles = True
        ' Demonstration mode uses fixed credentials and skips the package, validity and stock
        ' checks as well as stamp counting.
        If VersionDeDemostracion Then
            Acuse = "test"
            Usuario = "TEST"
        Else
            ' Credentials, remaining stamps, warning threshold and dates all come back through
            ' ByRef arguments.
            lsTimbrado = oPGTimbres.InformacionDePaqueteClienteParaGenerarFacturas(JG, JP, Acuse, Usuario, iDisponibles, iNotificarCuandoQueden, sF, sD, iTimbresDisponibles)
            If lsTimbrado > 0 Then
                Wait.Hide()
                Wait.Dispose()
                CodError = "ERR.PAQUETE"
                MsgError = "Error al obtener las credenciales para facturacion. Notifique a su administrador de sistemas. Error: [" & lsTimbrado.ToString.Trim & "]"
                If TipoDeProceso Then
                    MsgBox(CodError & " " & MsgError)
                End If
                Return False
            End If
            '
            If sD.Trim > "" Then
                Dim _Y As Integer = 0
                Dim _M As String = ""
                Dim _D As String = ""
                ' sD is read by position: year in characters 1-4, month in 6-7 and day in 9-10. A
                ' non-numeric year becomes 0, and a non-numeric month or day becomes empty.
                _Y = IIf(IsNumeric(Mid(sD, 1, 4)), Mid(sD, 1, 4), 0)
                _M = IIf(IsNumeric(Mid(sD, 6, 2)), Mid(sD, 6, 2), "")
                _D = IIf(IsNumeric(Mid(sD, 9, 2)), Mid(sD, 9, 2), "")
                ' Validity ends one year after sD: the year is incremented while month and day are
                ' kept, so a package dated the 10th of a month in year N expires on the 10th of
                ' that month in year N+1. The string is converted to Date implicitly, so an empty
                ' month or day makes this assignment throw.
                FechaDeVigencia = _Y + 1 & "-" & _M & "-" & _D
                ' On or after the expiry instant no stamp may be used, and the run stops.
                If Fnw >= FechaDeVigencia Then
                    Wait.Hide()
                    Wait.Dispose()
                    CodError = "ERR.VIGENCIA"
                    MsgError = "Error la fecha de vigencia de sus timbres llego a su fin, es necesario adquirir un nuevo paquete de timbres. Notifique a su administrador de sistemas."
                    If TipoDeProceso Then
                        MsgBox(CodError & " " & MsgError)
                    End If
                    Return False
                ElseIf Fnw >= FechaDeVigencia.AddDays(-10) Then
                    CodError = "WARNING"
                    MsgError = "La fecha de vigencia de sus timbres esta por llegar a su limite. Notifique a su administrador de sistemas."
                    If TipoDeProceso Then
                        MsgBox(CodError & " " & MsgError)
                    End If
                End If
            End If
            '
            Wait.Disponibles = iDisponibles
            Wait.TDisponibles = True
            Wait.Refresh()
            '
            If Not iDisponibles > 0 Then
                ' With no stamps left the run stops, and this check never shows a message box,
                ' whatever TipoDeProceso says.
                Wait.Hide()
                Wait.Dispose()
                CodError = "ERR.TIMBRES"
                MsgError = "No cuenta con timbres disponibles. NO PUEDE FACTURAR. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!"
                Return False
            ElseIf iDisponibles <= iNotificarCuandoQueden Then
                If VersionDeDemostracion Then
                Else
                    MsgBox("Actualmente quedan " & iDisponibles & " timbres. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!")
                End If
            End If
        End If

        Wait.RecopilandoInformacion = True
        ' Loads everything needed for this sale and payment; the Almacen and Caja values below are
        ' read from it.
        dsInformacion = oFacturar.DSDatosParaFacturar40PPD(BDD, SRV, IdVentaE, IdAbonoE)
        Wait.RInformacion = True
        Wait.Refresh()

        '** cargar las variables de Almacen y caja
        If dsInformacion.Tables.Contains("DatosVenta") = True Then
            If dsInformacion.Tables("DatosVenta").Rows.Count > 0 Then
                If IsNumeric(dsInformacion.Tables("DatosVenta").Rows(0).Item("Almacen")) Then
                    Almacen = dsInformacion.Tables("DatosVenta").Rows(0).Item("Almacen")
                Else
                    Almacen = 1
                End If
                If IsNumeric(dsInformacion.Tables("DatosVenta").Rows(0).Item("Caja")) Then
                    Caja = dsInformacion.Tables("DatosVenta").Rows(0).Item("Caja")
                Else
                    Caja = 1
                End If
            End If
        End If

        ' Each validator gets the same CodError and MsgError, so its text reaches the caller
        ' unchanged; all of them run before any file is written.
        If ValidaInformacionDeAlmacen(dsInformacion, CodError, MsgError, iTimbresDisponibles) = False Then
            If TipoDeProceso Then
                MsgBox(CodError & " " & MsgError)
            End If
            Wait.Hide()
            Wait.Dispose()
            Return False
        End If

        ' Row 0 of Almacen is read only after ValidaInformacionDeAlmacen has passed; archivoKey
        ' and archivoCer are assigned straight to Byte arrays, so those columns must hold binary
        ' data.
        RAU = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta de utilerias").ToString.Trim
        RAF_PDF = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas PDF").ToString.Trim
        RAF_XML = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas XML").ToString.Trim
        RAF_LOG = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivos log").ToString.Trim
        binarioKey = dsInformacion.Tables("Almacen").Rows(0).Item("archivoKey")
        binarioCer = dsInformacion.Tables("Almacen").Rows(0).Item("archivoCer")
        NombreKey = dsInformacion.Tables("Almacen").Rows(0).Item("NombreKey").ToString.Trim
        NombreCer = dsInformacion.Tables("Almacen").Rows(0).Item("NombreCer").ToString.Trim
        noCertificado = dsInformacion.Tables("Almacen").Rows(0).Item("noCertificado").ToString.Trim

        If ValidaInformacionDeCliente(dsInformacion, CodError, MsgError, iTimbresDisponibles) = False Then
            If TipoDeProceso Then
                MsgBox(CodError & " " & MsgError)
            End If
            Wait.Hide()
            Wait.Dispose()
            Return False
        End If

        ' Checks that RAU holds the stylesheets used later for the original string, so a missing
        ' file fails here and not after the XML has been written.
        If ValidaArchivosCadenaOriginal(RAU, CodError, MsgError, iTimbresDisponibles) = False Then
            If TipoDeProceso Then
                MsgBox(CodError & " " & MsgError)
            End If
            Wait.Hide()
            Wait.Dispose()
            Return False
        End If

        ' A payment receipt needs an existing base invoice: the DatosVenta row must carry a
        ' non-null, non-zero "Numero de Factura". These two messages are shown regardless of
        ' TipoDeProceso.
        If dsInformacion.Tables("DatosVenta").Rows.Count > 0 Then
            '** validar que exista la factura base
            If IsDBNull(dsInformacion.Tables("DatosVenta").Rows(0).Item("Numero de Factura")) Or IsNothing(dsInformacion.Tables("DatosVenta").Rows(0).Item("Numero de Factura")) Then
                CodError = "ERR:FACTURA.OK"
                MsgError = "No se ha generado la factura BASE para poder generar un registro de pago. PROCESO CANCELADO"
                MsgBox(CodError & " " & MsgError)
                Wait.Hide()
                Wait.Dispose()
                Return False
            ElseIf IsNumeric(dsInformacion.Tables("DatosVenta").Rows(0).Item("Numero de factura")) Then
                If dsInformacion.Tables("DatosVenta").Rows(0).Item("Numero de factura") = 0 Then
                    CodError = "ERR:FACTURA.OK"
                    MsgError = "No se ha generado la factura BASE para poder generar un registro de pago. PROCESO CANCELADO"
                    MsgBox(CodError & " " & MsgError)
                    Wait.Hide()
                    Wait.Dispose()
                    Return False
                End If
            End If
        Else
            ' No DatosVenta row means the sale does not exist.
            CodError = "ERR.VENTA"
            MsgError = "La venta seleccionada no existe. LA VENTA NO PUEDE SER FACTURADA"
            If TipoDeProceso Then
                MsgBox(CodError & " " & MsgError)
            End If
            Wait.Hide()
            Wait.Dispose()
            Return False
        End If

        ' Creates the four folders if they are missing, before anything is written into them.
        If CrearCarpetasDeFacturacion(RAU, RAF_PDF, RAF_XML, RAF_LOG, CodError, MsgError, iTimbresDisponibles) = False Then
            If TipoDeProceso Then
                MsgBox(CodError & " " & MsgError)
            End If
            Wait.Hide()
            Wait.Dispose()
            Return False
        End If

        If lsTimbrado Then
            Wait.ArmandoFactura = True
            Wait.Refresh()
            ' Receives dsInformacion and the empty model objects, which GeneraFacturaXML later
            ' serializes; iDecimales, used there for amount formats, travels with them. A False
            ' result leads to the final Else below, which returns without deleting any files.
            lsTimbrado = ArmarYRegistrarLaFactura40PPD(BDD, SRV, IdVentaE, IdAbonoE, TipoDeComprobante, TipoDeProceso, dsInformacion,
                                                       iDecimales,
                                                       oComprobante, oRelacionados, oRelacionado, oEmisor, oReceptor, oConcepto, oConImpuestos, oConRetencion, oConACT, oConInformacionAduanera, oConCuentaPredial, oConComplemento, oConPartes, oParInformacionAduanera,
                                                       oImpuestos, oRetenciones, oTraslados,
                                                       oComplemento,
                                                       oAddenda,
                                                       oPagos, oPagTotales, oPago, oPagDocRel, oPagDocRelRet, oPagDocRelTra, oPagImpRet, oPagImpTra,
                                                       CodError, MsgError, iTimbresDisponibles)
            If lsTimbrado Then
                Wait.AFactura = True
                Wait.Refresh()
            End If
        End If

        If lsTimbrado Then
            '*
            Wait.GenerandoXML = True
            Wait.Refresh()
            ' First write, with Timbrar False and Sello and Certificado as assembly left them;
            ' this file exists only to be run through the XSLT that produces the original string.
            GeneraFacturaXML(oComprobante, oInformacionGlobal,
                                            oRelacionados, oRelacionado,
                                            oEmisor, oReceptor,
                                            oConcepto, oConACT, oComplemento, oAddenda, oPagos, oPagTotales, oPago, oPagDocRel, oPagDocRelRet, oPagDocRelTra, oPagImpRet, oPagImpTra, XPago, iDecimales, IndiceACT, False)
            ' The amount in words is not part of the XML; it is only stored with the comprobante
            ' record.
            oComprobante.ImporteEnLEtra = oImporteEnLetra.ImporteALetra(oComprobante.Total, oComprobante.Moneda)
            ' The XSLT reads this file next, so its absence after the first write stops the run
            ' before any key material reaches the disk.
            If Not File.Exists(RAU & "factura" & oComprobante.Folio & ".xml") Then
                CodError = "FACTURA.XML"
                MsgError = "No existe el archivo de factura XML correspondiente. PROCESO CANCELADO"
                If TipoDeProceso Then
                    MsgBox(CodError & " " & MsgError)
                End If
                Wait.Hide()
                Wait.Dispose()
                Return False
            End If
            '****************************************************************************
            '** obtener la cadena original del SAT 4.0
            '****************************************************************************
            Dim XslSett As New XsltSettings(False, False)
            ' XsltSettings(False, False) disables the document() function and embedded script; the
            ' XmlUrlResolver lets the stylesheet load the files it includes or imports.
            Dim xmlResolver As XmlUrlResolver = New XmlUrlResolver()
            Dim objXslTrans As System.Xml.Xsl.XslCompiledTransform = New System.Xml.Xsl.XslCompiledTransform()
            ' Tries cadenaoriginal_4_0.xslt first and falls back to cadenaoriginalG3S_4_0.xslt; if
            ' both fail, the message carries the first exception's text, not the second's.
            Try
                '** Transformamos la factura para obtener su cadena original
                objXslTrans.Load(Path.Combine(RAU.Trim, "cadenaoriginal_4_0.xslt"), XslSett, xmlResolver)
            Catch ex As Exception
                Try
                    objXslTrans.Load(Path.Combine(RAU.Trim, "cadenaoriginalG3S_4_0.xslt"), XslSett, xmlResolver)
                Catch ex1 As Exception
                    '** error formato de CO SAT incorrecto
                    CodError = "ERR:CADORIG.TXT"
                    MsgError = "No se cargó el archivo de cadena original.txt correspondiente. " & ex.Message & " PROCESO CANCELADO"
                    If TipoDeProceso Then
                        MsgBox(CodError & " " & MsgError)
                    End If
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
                    Wait.Hide()
                    Wait.Dispose()
                    Return False
                End Try
            End Try
            Try
                ' Writes the original string produced by the stylesheet to factura<Folio>.txt,
                ' which is read back below as the text to sign.
                objXslTrans.Transform(Path.Combine(RAU.Trim, "factura" + oComprobante.Folio + ".xml"), Path.Combine(RAU.Trim, "factura" & oComprobante.Folio & ".txt"))
            Catch ex As Exception
                '** error formato de CO SAT incorrecto
                CodError = "ERR:CADORIG.TXT"
                MsgError = "No se transformó el archivo XML a TXT correspondiente. " & ex.Message & " PROCESO CANCELADO"
                If TipoDeProceso Then
                    MsgBox(CodError & " " & MsgError)
                End If
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
                Wait.Hide()
                Wait.Dispose()
                Return False
            End Try
            ' Checked on its own because a transform can finish without leaving the file, and
            ' signing depends on it.
            If Not File.Exists(Path.Combine(RAU.Trim, "factura" + oComprobante.Folio + ".txt")) Then
                CodError = "ERR:FACTURA.TXT"
                MsgError = "No se genero el archivo de factura .txt correspondiente. PROCESO CANCELADO"
                If TipoDeProceso Then
                    MsgBox(CodError & " " & MsgError)
                End If
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
                Wait.Hide()
                Wait.Dispose()
                Return False
            End If
            '
            '** crear el archivo PEM
            '
            If File.Exists(Path.Combine(RAU.Trim, NombreKey.Trim)) Then
                ' Any key file left from a previous run is removed before the key bytes are
                ' written again.
                File.Delete(Path.Combine(RAU.Trim & NombreKey.Trim))
            End If

            Try
                ' FileMode.Create truncates an existing file, so the key on disk always matches
                ' the bytes from the database.
                wFile = New FileStream(Path.Combine(RAU.Trim, NombreKey.Trim), FileMode.Create)
                wFile.Write(binarioKey, 0, Convert.ToInt32(binarioKey.Length))
                wFile.Close()

                If Not File.Exists(RAU.Trim & NombreKey.Trim) Then
                    '** error file *.pem no generado
                    CodError = "ERR:PEM"
                    MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
                    If TipoDeProceso Then
                        MsgBox(CodError & " " & MsgError)
                    End If
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
                    Wait.Hide()
                    Wait.Dispose()
                    Return False
                End If
            Catch ex As Exception
                '** error file *.pem no generado
                CodError = "ERR:PEM"
                MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
                If TipoDeProceso Then
                    MsgBox(CodError & " " & MsgError)
                End If
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
                Wait.Hide()
                Wait.Dispose()
                Return False
            End Try
            '
            '**************************************************************************************
            '* Obtener el sello digital de la cadena original que se transformo en txt formateada
            '**************************************************************************************
            '** variable que almacena la key sin saltos de linea
            Dim cTextoKey_TMPTXT As String = Nothing
            '** variable que almacena la cadena original sin saltos de linea
            Dim cTextoCer_TMPTXT As String = Nothing
            '** variable que guardara el sello digital
            Dim cSelloDigital_TMPTXT As String = Nothing

            '************************************************************

            cTextoKey_TMPTXT = QuitarSaltosAUnArchivo(Path.Combine(RAU, NombreKey.Trim))
            ' The original string is read back without line breaks; the signature covers the exact
            ' bytes, so a break left by the transform would change the seal.
            cTextoCer_TMPTXT = QuitarSaltosAUnArchivo(Path.Combine(RAU, "factura" & oComprobante.Folio & ".txt"))

            Dim g3sSSL As New G3SOpenSSLKey.G3SOpenSSL()

            Dim pKey As Object

            ' DecodePEMKey turns the key text into the value GetSello passes to FromXmlString, so
            ' it has to come out as an RSA key in XML form.
            pKey = g3sSSL.DecodePEMKey(cTextoKey_TMPTXT)

            ' GetSello returns an empty string and sets ERR:GENSELLO on any failure; that empty
            ' result is the only failure test here.
            cSelloDigital_TMPTXT = GetSello(pKey, cTextoCer_TMPTXT, CodError, MsgError)

            If cSelloDigital_TMPTXT.Trim = "" Then
                If TipoDeProceso Then
                    MsgBox(CodError & " " & MsgError)
                End If
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
                Wait.Hide()
                Wait.Dispose()
                Return False
            End If

            '*
            If File.Exists(Path.Combine(RAU, NombreCer.Trim)) Then
                ' As with the key, an older certificate file is removed before it is rewritten.
                File.Delete(Path.Combine(RAU, NombreCer.Trim))
            End If

            Try
                wFile = New FileStream(Path.Combine(RAU.Trim, NombreCer.Trim), FileMode.Create)
                wFile.Write(binarioCer, 0, Convert.ToInt32(binarioCer.Length - 1))
                wFile.Close()

                If Not File.Exists(Path.Combine(RAU.Trim & NombreCer.Trim)) Then
                    CodError = "ERR:CER.TXT"
                    MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
                    If TipoDeProceso Then
                        MsgBox(CodError & " " & MsgError)
                    End If
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
                    Wait.Hide()
                    Wait.Dispose()
                    Return False
                End If
            Catch ex As Exception
                CodError = "ERR:CER.TXT"
                MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
                If TipoDeProceso Then
                    MsgBox(CodError & " " & MsgError)
                End If
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
                Wait.Hide()
                Wait.Dispose()
                Return False
            End Try
            '
            '*
            Wait.SellandoFactura = True
            Wait.Refresh()
            '*
            oComprobante.Sello = cSelloDigital_TMPTXT
            ' Seal and certificate text go into the model before the second write below, still
            ' without the stamp; that sealed file is what the web service receives.
            oComprobante.Certificado = QuitarSaltosAUnArchivo(Path.Combine(RAU, NombreCer.Trim))
            '*
            GeneraFacturaXML(oComprobante, oInformacionGlobal,
                                            oRelacionados, oRelacionado,
                                            oEmisor, oReceptor,
                                            oConcepto, oConACT, oComplemento, oAddenda, oPagos, oPagTotales, oPago, oPagDocRel, oPagDocRelRet, oPagDocRelTra, oPagImpRet, oPagImpTra, XPago, iDecimales, IndiceACT, False)
            '*
            Wait.SFactura = True
            Wait.Refresh()
            Wait.TimbrandoFactura = True
            Wait.Refresh()
            '*
            '*********************************************************************************************************************************
            ' TEST
            '
            If VersionDeDemostracion Then
                '
                oComplemento.Version = "2.1"
                ' Demonstration mode fills the stamp with fixed values instead of calling the
                ' service; NoCertificadoSAT takes the certificate file name.
                oComplemento.UUID = "SINVALOR-7FF6-43EC-A705-3EE2DE7A3048"
                oComplemento.FechaTimbrado = "2018-01-01T12:22:22"
                oComplemento.SelloCFD = "===SELLOCFD===ciQ4QSyjhrKNp8kFhOcEt/yoWBR8L+jjSJ4QYqTv/FYVoA/xOO8N04do71xVeYtt99QD0WLJs946bcADNRgI4aqOabVlGha21fwrsbbOuYaUyWOb3OOsM3KD6a4QZkPFDueaBuJyNM+WzcCBodw5+1rImw3j057TJAnamQC5ifo="
                oComplemento.Leyenda = ""
                oComplemento.RfcProvCertif = "XXXX010101XXX"
                oComplemento.NoCertificadoSAT = NombreCer.Trim
                oComplemento.SelloSAT = "===SELLO_SAT===ZmD0r+fTwiYiW7HfmrIPK5J4mVNwvEKWXrhfyg8yDxuCEvM7+kRpN0zgdyaC4m6EsOPRQLyOYJtVRpCae3FMGhbq3OmbrFCR9XZ4TvprIQm8WBoobBUCRNrclT5bX/K1KcWZv8GsGFzyQw6ZHRAdci7wHEaYSES/G3qI="
                '
                Wait.TFactura = True
                Wait.Refresh()
                '
            Else
                '*
                '*********************************************************************************************************************************
                '*** PARA PRODUCCION
                '*
                Dim ws2 As New TimbradoFEProduccion.wsTimbrado
                ' Sends the sealed XML as a single line of text with the package credentials;
                ' GenerarTimbrado then copies the stamp attributes from the reply, or sets
                ' ERR:TIMBRADO.
                Dim XmlResp As XmlNode = ws2.obtenerTimbrado(QuitarSaltosAUnArchivo(RAU + "factura" & oComprobante.Folio & ".xml"), Acuse, Usuario)
                GenerarTimbrado(XmlResp, oComplemento, CodError, MsgError)
                Wait.TFactura = True
                Wait.Refresh()
            End If
            '*
            If CodError.Trim = "" Or CodError = "WARNING" Then
                ' Reached on success, meaning no error code at all or only the validity warning
                ' set earlier.
                If Not VersionDeDemostracion Then
                    Dim RES_TIM As String
                    Dim MSG_TIM As String
                    Dim rbRegistro As OleDb.OleDbDataReader

                    RES_TIM = ""
                    MSG_TIM = ""
                    ' A counting failure overwrites CodError and MsgError only when RES_TIM is
                    ' non-empty, and it never stops the run.
                    If oPGTimbres.ContabilizarUnTimbreUtilizado(JG, JP, RES_TIM, MSG_TIM) = False Then
                        If RES_TIM > "" Then
                            CodError = RES_TIM
                            MsgError = MSG_TIM
                        End If
                    End If

                    rbRegistro = Nothing
                    ' Advances the local receipt counter for this store and till; a "NOK" result
                    ' or an empty reader only shows a message, whatever TipoDeProceso says.
                    rbRegistro = oMantAlmacenes.IncrementaConsecutivoComplementoDePago(BDD, SRV, Almacen, Caja)

                    If rbRegistro.HasRows Then
                        rbRegistro.Read()
                        If rbRegistro.Item("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al incrementar el consecutivo de facturas local. Notifique a su administrador de sistema.", MsgBoxStyle.Critical, "ERROR AL OBTENER INFORMACION")
                        End If
                    Else
                        MsgBox("Ocurrio un error al incrementar el consecutivo de facturas. Notifique a su administrador de sistema.", MsgBoxStyle.Critical, "ERROR AL OBTENER INFORMACION")
                    End If
                End If
                '
            Else
                If TipoDeProceso Then
                    MsgBox(CodError & " " & MsgError)
                End If
                ' On a stamping failure, the database records for this sale and payment are rolled
                ' back for type "P"; a "NOK" answer is reported but does not change the outcome.
                If TipoDeComprobante = "P" Then
                    Dim rbRegistro As OleDb.OleDbDataReader
                    rbRegistro = Nothing
                    rbRegistro = oRollBackFact40PPD.RollBackFactura40PPD(BaseDeDatos, Servidor, IdVentaE, IdAbonoE)
                    If rbRegistro.HasRows Then
                        rbRegistro.Read()
                        If rbRegistro.Item("Resultado") = "NOK" Then
                            MsgBox("Ah ocurrido un error al dar el RollBack de Factura 4.0 PPD. Notifique a su administrador de sistema.", MsgBoxStyle.Critical, "ERROR EN ROLLBACK FACTURA 4.0 PPD")
                        End If
                    End If
                ElseIf TipoDeComprobante = "I" Then
                End If
                ' Removes the working files from RAU, so a retry starts from an empty working set.
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
                Wait.Hide()
                Wait.Dispose()
                Return False
            End If
            '
            '****************************************************************************************************************************
        Else
            ' Reached when assembly failed; CodError and MsgError are left as the assembly method
            ' set them.
            Wait.Hide()
            Wait.Dispose()
            Return False
        End If
        '
        GeneraFacturaXML(oComprobante, oInformacionGlobal,
                                        oRelacionados, oRelacionado,
                                        oEmisor, oReceptor,
                                        oConcepto, oConACT, oComplemento, oAddenda, oPagos, oPagTotales, oPago, oPagDocRel, oPagDocRelRet, oPagDocRelTra, oPagImpRet, oPagImpTra, XPago, iDecimales, IndiceACT, True)
        '*
        Wait.GXML = True
        ' The third write just above, with Timbrar True, adds the TimbreFiscalDigital inside the
        ' complement; the QR, the filing move and the database record all depend on that file.
        If Not File.Exists(Path.Combine(RAU, "factura" + oComprobante.Folio + ".xml")) Then
            CodError = "ERR:FACTURA.XML"
            MsgError = "No existe el archivo de factura XML sellado correspondiente. PROCESO CANCELADO"
            If TipoDeProceso Then
                MsgBox(CodError & " " & MsgError)
            End If
            BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
            Wait.Hide()
            Wait.Dispose()
            Return False
        End If
        '
        Dim QR40 As New clsGeneraCodigoQR40
        ' The QR encodes emitter and receiver RFC, the total, the UUID and the seal; its file name
        ' includes the folio.
        QR40.GenerarQR(RAU, "CodigoQR" & oComprobante.Folio & ".jpg", oEmisor.Rfc, oReceptor.Rfc, oComprobante.Total, oComplemento.UUID, oComprobante.Sello, CodError, MsgError)
        ' GenerarQR reports through CodError and MsgError, but only the file's presence decides
        ' whether the run goes on.
        If Not File.Exists(Path.Combine(RAU, "CodigoQR" & oComprobante.Folio & ".jpg")) Then
            CodError = "ERR:CODIGOQR.JPG"
            MsgError = "No se genero el codigo bidimensional QR correspondiente. PROCESO CANCELADO"
            If TipoDeProceso Then
                MsgBox(CodError & " " & MsgError)
            End If
            BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
            Wait.Hide()
            Wait.Dispose()
            Return False
        End If
        '
        Dim ImgQR As System.Drawing.Image

        ' Image.FromFile keeps the file locked until the image is disposed, so a same-size copy
        ' from CargarImagen goes into pbQR and the loaded image is disposed right after.
        ImgQR = System.Drawing.Image.FromFile(Path.Combine(RAU, "CodigoQR" & oComprobante.Folio & ".jpg"))
        Try
            pbQR = New PictureBox
            pbQR.Image = CargarImagen(ImgQR, ImgQR.Width, ImgQR.Height)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ImgQR.Dispose()

        ' cadena original

        oComplemento.CadenaOriginal = "||"
        ' Builds the stamp's original string as "||Version|UUID|FechaTimbrado|RfcProvCertif|",
        ' then "Leyenda|" only when it is non-blank, then "SelloCFD|NoCertificadoSAT||". With an
        ' empty Leyenda the result is "||", six pipe-separated fields and a closing "||". Leyenda
        ' is never Nothing here, because both the demo branch and GenerarTimbrado set it.
        oComplemento.CadenaOriginal += oComplemento.Version & "|"
        oComplemento.CadenaOriginal += oComplemento.UUID & "|"
        oComplemento.CadenaOriginal += oComplemento.FechaTimbrado & "|"
        oComplemento.CadenaOriginal += oComplemento.RfcProvCertif & "|"
        If oComplemento.Leyenda.Trim > "" Then
            oComplemento.CadenaOriginal += oComplemento.Leyenda & "|"
        End If
        oComplemento.CadenaOriginal += oComplemento.SelloCFD & "|"
        oComplemento.CadenaOriginal += oComplemento.NoCertificadoSAT & "||"
        '

        '*** guardar archivos XML y log
        '*
        '** mover archivo XML
        '*
        Try
            ' Files the XML as <Rfc>_factura_<first ten characters of Fecha without
            ' dashes>_<Serie><Folio>.xml; for a Fecha starting YYYY-MM-DD with Serie "P" and Folio
            ' "15", the name ends in _YYYYMMDD_P15.xml.
            File.Move(Path.Combine(RAU, "factura" & oComprobante.Folio & ".xml"), Path.Combine(RAF_XML, oEmisor.Rfc.Trim & "_factura_" & Replace(Mid(oComprobante.Fecha.Trim, 1, 10), "-", "") & "_" & oComprobante.Serie.Trim & oComprobante.Folio.Trim & ".xml"))
            ' Both moves share one Try: if the XML move throws, for example because the
            ' destination already exists, the log move is skipped and the run stops with
            ' factura<Folio>.xml kept in RAU; a failed log move alone lets the run carry on.
            File.Move(Path.Combine(RAU, "logShellErr_CO" & oComprobante.Folio & ".txt"), Path.Combine(RAF_LOG, "logShellErr_CO" & oEmisor.Rfc.Trim & "_factura_" & Replace(Mid(oComprobante.Fecha.Trim, 1, 10), "-", "") & "_" & oComprobante.Serie.Trim & oComprobante.Folio.Trim & ".txt"))
        Catch exFactXML As Exception
            If File.Exists(Path.Combine(RAU, "factura" & oComprobante.Folio & ".xml")) Then
                CodError = "ERR:FACTURA.XML"
                MsgError = "No se pudo mover el archivo de factura XML timbrado. " & exFactXML.Message & " PROCESO CANCELADO"
                If TipoDeProceso Then
                    MsgBox(CodError & " " & MsgError)
                End If
                Wait.Hide()
                Wait.Dispose()
                Return False
            End If
        End Try
        ' Clears the remaining working files in RAU.
        BorrarArchivosGenerados(RAU, NombreKey, NombreCer, oComprobante.Folio, oComprobante.Serie)
        '
        ' iniciar grabacion a la BD
        '
        AllOK = True

        Wait.GrabandoInformacion = True
        ' Creates the receipt record and returns IdFacturaE; every later save writes under that
        ' id. Each following save runs only while AllOK is True, and a reader with no rows leaves
        ' AllOK unchanged. AllOK controls only the further saves and never changes the value
        ' returned.
        rsFTC = oMantCFDI40PPD.GrabarDatosComprobante40PPD(BDD, SRV, IdVentaE, IdAbonoE, oComprobante.TipoDeComprobante)
        If rsFTC.HasRows Then
            rsFTC.Read()
            If rsFTC.Item("Resultado") = "OK" Then
                IdFacturaE = rsFTC.Item("IdFacturaE")
                rsFTC.Close()
                '
                rsFTC = oMantCFDI40PPD.RegrabarDatosComprobante40PPD(BDD, SRV, IdFacturaE, IdAbonoE, oComprobante.Version, oComprobante.Serie, oComprobante.Folio, oComprobante.Fecha, oComprobante.Sello, oComprobante.NoCertificado, oComprobante.Certificado, oComprobante.SubTotal, oComprobante.Moneda, oComprobante.Total, oComprobante.ImporteEnLEtra, oComprobante.TipoDeComprobante, oComprobante.Exportacion, oComprobante.LugarExpedicion, oComprobante.Confirmacion)
                If rsFTC.HasRows Then
                    rsFTC.Read()
                    If Not rsFTC.Item("Resultado") = "OK" Then
                        AllOK = False
                    Else
                        rsFTC.Close()
                    End If
                End If

                If AllOK Then

                    rsFTC = oMantCFDI40PPD.RegrabarDatosEmisor40PPD(BDD, SRV, IdFacturaE, IdAbonoE, oEmisor.Numero, oEmisor.Rfc, oEmisor.Nombre, oEmisor.RegimenFiscal)
                    If rsFTC.HasRows Then
                        rsFTC.Read()
                        If Not rsFTC.Item("Resultado") = "OK" Then
                            AllOK = False
                        Else
                            rsFTC.Close()
                        End If
                    End If
                End If

                If AllOK Then
                    rsFTC = oMantCFDI40PPD.RegrabarDatosReceptor40PPD(BDD, SRV, IdFacturaE, IdAbonoE, oReceptor.Numero, oReceptor.Rfc, oReceptor.Nombre, oReceptor.ResidenciaFiscal, oReceptor.NumRegIdTrib, oReceptor.UsoCFDI)
                    If rsFTC.HasRows Then
                        rsFTC.Read()
                        If Not rsFTC.Item("Resultado") = "OK" Then
                            AllOK = False
                        Else
                            rsFTC.Close()
                        End If
                    End If
                End If
                '
                If AllOK Then
                    '
                    Dim iDescuento As Object = Nothing
                    ' These discount, income and IEPS values start as Nothing or zero and are
                    ' passed unchanged to every concept save.
                    Dim dIngresosExentos As Decimal = Nothing
                    Dim dIngresosGravados As Decimal = Nothing
                    Dim iTI_IEPSG As Object = Nothing
                    Dim dTR_BaseIEPSG As Object = Nothing
                    Dim dTR_ImporteIEPSG As Object = Nothing
                    Dim iTR_TasaIEPSG As Object = Nothing
                    ' UBound gives the last index, so the loop is inclusive: three concepts give
                    ' iNumProductos 2 and indices 0, 1 and 2.
                    Dim iNumProductos As Integer = UBound(oConcepto.Cantidad, 1)
                    iNumConcepto = 0
                    Do While iNumConcepto <= iNumProductos
                        '
                        '** ingresar concepto generico
                        '
                        rsFTC = oMantCFDI40PPD.GrabarDatosConcepto40PPD(BDD, SRV, IdFacturaE, oConcepto.Secuencia(iNumConcepto), oConcepto.ClaveProdServ(iNumConcepto), oConcepto.NoIdentificacion(iNumConcepto), oConcepto.Cantidad(iNumConcepto), oConcepto.ClaveUnidad(iNumConcepto), oConcepto.Unidad(iNumConcepto), oConcepto.Descripcion(iNumConcepto), oConcepto.ValorUnitario(iNumConcepto), oConcepto.Importe(iNumConcepto), oConcepto.Descuento(iNumConcepto), iDescuento, dIngresosExentos, dIngresosGravados, oConcepto.ObjetoImp(iNumConcepto), iTI_IEPSG, dTR_BaseIEPSG, dTR_ImporteIEPSG, iTR_TasaIEPSG)
                        If rsFTC.HasRows Then
                            rsFTC.Read()
                            If rsFTC.Item("Resultado") = "OK" Then
                                '
                            Else
                                AllOK = False
                            End If
                        End If
                        rsFTC.Close()
                        '
                        iNumConcepto += 1
                    Loop
                    '**** G R A B A R   C O M P L E M E N T O     P A G O     2 . 0
                    '*
                    If AllOK Then
                        ' Stores the Pagos totals once for the whole receipt, before any single
                        ' payment.
                        rsFTC = oMantCFDI40PPD.GrabarDatosComplementoPagoTotales40PPD(BDD, SRV, IdFacturaE, IdAbonoE, oPagos.Version, oPagTotales.TotalRetencionesIVA, oPagTotales.TotalRetencionesISR, oPagTotales.TotalRetencionesIEPS, oPagTotales.TotalTrasladosBaseIVA16, oPagTotales.TotalTrasladosImpuestoIVA16, oPagTotales.TotalTrasladosBaseIVA8, oPagTotales.TotalTrasladosImpuestoIVA8, oPagTotales.TotalTrasladosBaseIVA0, oPagTotales.TotalTrasladosImpuestoIVA0, oPagTotales.TotalTrasladosBaseIVAExento, oPagTotales.MontoTotalPagos)
                        If rsFTC.HasRows Then
                            rsFTC.Read()
                            If rsFTC.Item("Resultado") = "OK" Then
                                '*
                            Else
                                AllOK = False
                            End If
                        End If
                        rsFTC.Close()
                    End If
                    '
                    If AllOK Then
                        Dim numPago As Integer = 0
                        ' One row per payment; the IdPagoE each save returns becomes the parent of
                        ' that payment's related documents and taxes.
                        numPago = UBound(oPago.FechaPago, 1)
                        For XPago = 0 To numPago
                            '*
                            rsFTC = oMantCFDI40PPD.GrabarDatosComplementoPago40PPD(BDD, SRV, IdFacturaE, IdAbonoE, oPago.FechaPago(XPago), oPago.FormaDePagoP(XPago), oPago.MonedaP(XPago), oPago.TipoCambioP(XPago), oPago.Monto(XPago), oPago.NumOperacion(XPago), oPago.RfcEmisorCtaOrd(XPago), oPago.NomBancoOrdExt(XPago), oPago.CtaOrdenante(XPago), oPago.RfcEmisorCtaBen(XPago), oPago.CtaBeneficiario(XPago), oPago.TipoCadPago(XPago), oPago.CertPago(XPago), oPago.CadPago(XPago), oPago.SelloPago(XPago))
                            If rsFTC.HasRows Then
                                rsFTC.Read()
                                If rsFTC.Item("Resultado") = "OK" Then
                                    '*
                                    IdPagoE = rsFTC.Item("IdPagoE")
                                    rsFTC.Close()
                                    Dim numDocRel As Integer = 0
                                    Dim iNumDocs As Integer = 0
                                    numDocRel = UBound(oPagDocRel.IdDocumento, 1)
                                    ' Every DoctoRelacionado entry is stored under the current
                                    ' payment's IdPagoE.
                                    For iNumDocs = 0 To numDocRel

                                        rsFTC = oMantCFDI40PPD.GrabarDatosDoctoRelacionado40PPD(BDD, SRV, IdFacturaE, IdAbonoE, IdPagoE, oPagDocRel.IdDocumento(iNumDocs), oPagDocRel.Serie(iNumDocs), oPagDocRel.Folio(iNumDocs), oPagDocRel.MonedaDR(iNumDocs), oPagDocRel.EquivalenciaDR(iNumDocs), oPagDocRel.NumParcialidad(iNumDocs), oPagDocRel.ImpSaldAnt(iNumDocs), oPagDocRel.ImpPagado(iNumDocs), oPagDocRel.ImpSaldoInsoluto(iNumDocs), oPagDocRel.ObjetoImpDR(iNumDocs))
                                        If rsFTC.HasRows Then
                                            rsFTC.Read()
                                            If Not rsFTC.Item("Resultado") = "OK" Then
                                                AllOK = False
                                            End If
                                        End If
                                        rsFTC.Close()

                                        ' Related-document retentions are saved with type "R" and
                                        ' transfers with "T", both through
                                        ' GrabarDatosImpuestosDRRT40PPD; entries whose BaseDR is
                                        ' Nothing are skipped.
                                        If Not IsNothing(oPagDocRelRet.BaseDR) Then
                                            Dim numRet As Integer = 0
                                            numRet = UBound(oPagDocRelRet.BaseDR, 1)
                                            Dim iNumRet As Integer = 0
                                            For iNumRet = 0 To numRet
                                                If Not IsNothing(oPagDocRelRet.BaseDR(iNumRet)) Then
                                                    If oPagDocRelRet.Secuencia(iNumRet) = oPagDocRel.Secuencia(iNumDocs) Then
                                                        rsFTC = oMantCFDI40PPD.GrabarDatosImpuestosDRRT40PPD(BDD, SRV, IdFacturaE, IdAbonoE, IdPagoE, oPagDocRelRet.BaseDR(iNumRet), "R", oPagDocRelRet.ImpuestoDR(iNumRet), oPagDocRelRet.TipoFactorDR(iNumRet), oPagDocRelRet.TasaOCuotaDR(iNumRet), oPagDocRelRet.ImporteDR(iNumRet), oPagDocRelRet.ClaveImpuestoDR(iNumRet), oPagDocRelRet.PorcentajeDR(iNumRet))
                                                        rsFTC.Close()
                                                    End If
                                                End If
                                            Next
                                        End If

                                        If Not IsNothing(oPagDocRelTra.BaseDR) Then
                                            Dim numTra As Integer = 0
                                            numTra = UBound(oPagDocRelTra.BaseDR, 1)
                                            Dim iNumTra As Integer = 0
                                            For iNumTra = 0 To numTra
                                                If Not IsNothing(oPagDocRelTra.BaseDR(iNumTra)) Then
                                                    If oPagDocRelTra.Secuencia(iNumTra) = oPagDocRel.Secuencia(iNumDocs) Then

                                                        rsFTC = oMantCFDI40PPD.GrabarDatosImpuestosDRRT40PPD(BDD, SRV, IdFacturaE, IdAbonoE, IdPagoE, oPagDocRelTra.BaseDR(iNumTra), "T", oPagDocRelTra.ImpuestoDR(iNumTra), oPagDocRelTra.TipoFactorDR(iNumTra), oPagDocRelTra.TasaOCuotaDR(iNumTra), oPagDocRelTra.ImporteDR(iNumTra), oPagDocRelTra.ClaveImpuestoDR(iNumTra), oPagDocRelTra.PorcentajeDR(iNumTra))
                                                        rsFTC.Close()
                                                    End If
                                                End If
                                            Next
                                        End If
                                    Next

                                    ' Payment-level taxes are matched to this payment by comparing
                                    ' SecuenciaP with oPago.Secuencia(XPago), so each one lands
                                    ' under its own IdPagoE.
                                    If Not IsNothing(oPagImpRet.ImpuestoP) Then
                                        Dim numRetPP As Integer = 0
                                        numRetPP = UBound(oPagImpRet.ImpuestoP, 1)
                                        Dim iNumRetPP As Integer = 0
                                        For iNumRetPP = 0 To numRetPP
                                            If Not IsNothing(oPagImpRet.ImpuestoP(iNumRetPP)) Then
                                                If oPagImpRet.SecuenciaP(iNumRetPP) = oPago.Secuencia(XPago) Then
                                                    rsFTC = oMantCFDI40PPD.GrabarDatosImpuestosRPRT40PPD(BDD, SRV, IdFacturaE, IdAbonoE, IdPagoE, "R", oPagImpRet.ImpuestoP(iNumRetPP), oPagImpRet.ImporteP(iNumRetPP), oPagImpRet.ClaveImpuestoP(iNumRetPP), oPagImpRet.PorcentajeP(iNumRetPP))
                                                    rsFTC.Close()
                                                End If
                                            End If
                                        Next
                                    End If
                                    If Not IsNothing(oPagImpTra.BaseP) Then
                                        Dim numTraPP As Integer = 0
                                        numTraPP = UBound(oPagImpTra.BaseP, 1)
                                        Dim iNumTraPP As Integer = 0
                                        For iNumTraPP = 0 To numTraPP
                                            If Not IsNothing(oPagImpTra.BaseP(iNumTraPP)) Then
                                                If oPagImpTra.SecuenciaP(iNumTraPP) = oPago.Secuencia(XPago) Then
                                                    rsFTC = oMantCFDI40PPD.GrabarDatosImpuestosTPRT40PPD(BDD, SRV, IdFacturaE, IdAbonoE, IdPagoE, oPagImpTra.BaseP(iNumTraPP), "T", oPagImpTra.ImpuestoP(iNumTraPP), oPagImpTra.TipoFactorP(iNumTraPP), oPagImpTra.TasaOCuotaP(iNumTraPP), oPagImpTra.ImporteP(iNumTraPP), oPagImpTra.ClaveImpuestoP(iNumTraPP), oPagImpTra.PorcentajeP(iNumTraPP))
                                                    rsFTC.Close()
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                            rsFTC.Close()
                            '*

                        Next

                        '
                    End If
                    '
                    If AllOK Then
                        ' Stores the stamp, the QR as bitmap bytes (DBNull when pbQR has no usable
                        ' image) and the stamp's original string.
                        rsFTC = oMantCFDI40PPD.RegrabarDatosComplementoTFD40PPD(BDD, SRV, IdFacturaE, IdAbonoE, oComplemento.Version, oComplemento.UUID, oComplemento.FechaTimbrado, oComplemento.RfcProvCertif, oComplemento.Leyenda, oComplemento.SelloCFD, oComplemento.NoCertificadoSAT, oComplemento.SelloSAT, Image2Bytes(pbQR), oComplemento.CadenaOriginal)
                    End If

                End If
            End If
        End If


        Wait.GInformacion = True
        Wait.Refresh()
        '*
        NombreXML = oEmisor.Rfc.Trim & "_factura_" & Replace(Mid(oComprobante.Fecha.Trim, 1, 10), "-", "") & "_" & oComprobante.Serie.Trim & oComprobante.Folio.Trim & ".xml"
        ' Rebuilt with the same pattern as the move above, so the name returned matches the filed
        ' file.
        ArchivoXML = RAF_XML & oEmisor.Rfc.Trim & "_factura_" & Replace(Mid(oComprobante.Fecha.Trim, 1, 10), "-", "") & "_" & oComprobante.Serie.Trim & oComprobante.Folio.Trim & ".xml"
        ' Cleared before the report call, which receives them as its last arguments.
        NombrePDF = ""
        ArchivoPDF = ""
        Wait.GenerandoImpresion = True
        '*
        oRptFact40PPD.GenerarReporteDeFactura40PPD(SRV, BDD, IdFacturaE, IdAbonoE, "", NombrePDF, ArchivoPDF)


        Wait.Hide()
        Wait.Dispose()
        ' On this path lsTimbrado is True.
        Return lsTimbrado
    End Function


    ''' <summary>
    ''' Signs the UTF-8 bytes of the original string with RSA over SHA-256 and returns the signature
    ''' in Base64. UTF8Encoding(True) only affects GetPreamble, so no byte-order mark enters the
    ''' signed bytes. Any exception, including key XML that FromXmlString rejects, returns "" and
    ''' sets ERR:GENSELLO; the exception text is dropped.
    ''' </summary>
    Private Function GetSello(ByVal XMLKey As String, ByVal CadenaOriginal As String, ByRef CodError As String, ByRef MsgError As String) As String
        Dim RSACrypt As New System.Security.Cryptography.RSACryptoServiceProvider
        Dim EncodeCadena As New System.Text.UTF8Encoding(True)
        Dim ByteCadena() As Byte
        Dim Sello() As Byte
        Dim ObjSHA As New System.Security.Cryptography.SHA256CryptoServiceProvider()
        Try
            RSACrypt.FromXmlString(XMLKey)
            ByteCadena = EncodeCadena.GetBytes(CadenaOriginal)
            Sello = RSACrypt.SignData(ByteCadena, ObjSHA)
            Return Convert.ToBase64String(Sello)
        Catch ex As Exception
            CodError = "ERR:GENSELLO"
            MsgError = "Fallo en el proceso de generacion del sello"
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns Object so that DBNull can go straight to a database parameter: DBNull when PB is
    ''' Nothing or the copy fails, otherwise the image copied into a Bitmap and saved as BMP bytes.
    ''' </summary>
    Private Function Image2Bytes(ByVal PB As System.Windows.Forms.PictureBox) As Object
        Dim ms As New System.IO.MemoryStream
        If IsNothing(PB) = False Then
            Try
                Dim b As New Bitmap(PB.Image)
                b.Save(ms, ImageFormat.Bmp)
                Image2Bytes = ms.ToArray
                b.Dispose()
                ms.Close()
            Catch ex As Exception
                Image2Bytes = System.DBNull.Value
            End Try
        Else
            Image2Bytes = System.DBNull.Value
        End If
    End Function

    ''' <summary>
    ''' Fits the image within Ancho by Alto while keeping its aspect ratio, using the smaller of the
    ''' two ratios; an image already smaller in both dimensions keeps scale 1. Example: 300x200 into
    ''' 150x150 gives ratios 0.5 and 0.75, so scale is 0.5 and the result is 150x100. Called with
    ''' the image's own size, both ratios are 1 and the result is a same-size copy. An
    ''' OutOfMemoryException, which GDI+ raises for unusable images, returns Nothing.
    ''' </summary>
    Private Function CargarImagen(ByVal Imagen As System.Drawing.Image, ByVal Ancho As Integer, ByVal Alto As Integer) As System.Drawing.Image
        Try
            Dim sc As Double = Ancho / Imagen.Width
            Dim sl As Double = Alto / Imagen.Height
            Dim scale As Double = 0
            '
            If sl >= sc Then
                scale = sc
            Else
                scale = sl
            End If

            If Imagen.Width < Ancho And Imagen.Height < Alto Then
                scale = 1
            End If
            Return Imagen.GetThumbnailImage(CInt(Imagen.Width * scale), CInt(Imagen.Height * scale), CallBack, IntPtr.Zero)
        Catch ex As System.OutOfMemoryException
            Debug.Print(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Checks the configured paths and key material in a fixed order and stops at the first gap, so
    ''' CodErr holds a single code: 1 RAU, 2 RAF_XML, 7 RAF_LOG, 3 key bytes, 4 certificate bytes, 5
    ''' key name, 6 certificate name. CodErr is left untouched when everything is present.
    ''' </summary>
    Private Function ValidaArchivosBaseSAT(ByRef CodErr As Integer) As Boolean
        Dim bR As Boolean = True

        ' utilerias
        If RAU.Trim.Length = 0 Then
            CodErr = 1
            bR = False
        End If

        ' XML
        If bR Then
            If RAF_XML.Trim.Length = 0 Then
                CodErr = 2
                bR = False
            End If
        End If

        If bR Then
            If RAF_LOG.Trim.Length = 0 Then
                CodErr = 7
                bR = False
            End If
        End If

        If bR Then
            If IsDBNull(binarioKey) Then
                CodErr = 3
                bR = False
            Else
                If IsNothing(binarioKey) Then
                    CodErr = 3
                    bR = False
                End If
            End If
        End If

        If bR Then
            If IsDBNull(binarioCer) Then
                CodErr = 4
                bR = False
            Else
                If IsNothing(binarioCer) Then
                    CodErr = 4
                    bR = False
                End If
            End If
        End If

        If bR Then
            If NombreKey.Trim.Length = 0 Then
                CodErr = 5
                bR = False
            End If
        End If

        If bR Then
            If NombreCer.Trim.Length = 0 Then
                CodErr = 6
                bR = False
            End If
        End If

        Return bR
    End Function
    '*
    Private Sub GeneraFacturaXML(ByVal Comprobante As mdlCFDI4_0.Comprobante4_0, ByVal InformacionGlobal As mdlCFDI4_0.Comprobante4_0.InformacionGlobal4_0,
                             ByVal Relacionados As mdlCFDI4_0.Comprobante4_0.Relacionados4_0, ByVal Relacionado As mdlCFDI4_0.Comprobante4_0.Relacionados4_0.Relacionado4_0,
                             ByVal Emisor As mdlCFDI4_0.Comprobante4_0.Emisor4_0, ByVal Receptor As mdlCFDI4_0.Comprobante4_0.Receptor4_0,
                             ByVal Concepto As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0, ByVal ConACT As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.ACuentaTerceros4_0, ByVal Complemento As mdlCFDI4_0.TimbreFiscalDigital4_0, ByVal Addenda As mdlCFDI4_0.Comprobante4_0.Addenda4_0,
                             ByVal ComplementoPagos As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos, ByVal ComplementoTotales As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Totales, ByVal ComplementoPago As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago, ByVal ComplementoDocumentoRelacionado As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado, ByVal ComplementoRetencionDR As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado.ImpuestosDR.RetencionesDR.RetencionDR, ByVal ComplementoTrasladoDR As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado.ImpuestosDR.TrasladosDR.TrasladoDR, ByVal ComplementoRetencionP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.RetencionesP.RetencionP, ByVal ComplementoTrasladoP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.TrasladosP.TrasladoP,
                             ByVal Folio As Long, ByVal Decimales As Integer, ByVal IndiceACT As Integer,
                             ByVal Timbrar As Boolean)
        ' Always writes to RAU & "factura" & Folio & ".xml" and replaces its earlier content,
        ' which is how one file serves all three writes in GenerarCFDI40PPD.
        Dim oComprobanteXML As New XmlTextWriter(RAU & "factura" & Comprobante.Folio & ".xml", System.Text.Encoding.UTF8)
        Dim XComprobante As Integer
        Dim XConcepto As Integer = 0
        ' Amount format with Decimales fixed digits: Decimales 2 gives "##########0.00", so 1234.5
        ' is written as "1234.50". The six-digit format is used for exchange rates and
        ' equivalences.
        Dim dFormatShow As String = "##########0." & New String("0"c, Decimales)
        Dim dFormatShow6 As String = "##########0.000000"
        Dim dFormatShow3 As String = "##########0.000"
        ' No indentation or line breaks are written, so the text the XSLT reads and the service
        ' receives holds only what the elements and attributes contain.
        oComprobanteXML.Formatting = Formatting.None
        oComprobanteXML.WriteStartDocument(False)
        oComprobanteXML.WriteStartElement("cfdi:Comprobante")
        oComprobanteXML.WriteAttributeString("Version", Comprobante.Version.Trim)
        oComprobanteXML.WriteAttributeString("Serie", Comprobante.Serie.Trim)
        oComprobanteXML.WriteAttributeString("Folio", Comprobante.Folio.Trim)
        oComprobanteXML.WriteAttributeString("Fecha", Comprobante.Fecha.Trim)
        oComprobanteXML.WriteAttributeString("Sello", Comprobante.Sello.Trim)
        oComprobanteXML.WriteAttributeString("NoCertificado", Comprobante.NoCertificado.Trim)
        oComprobanteXML.WriteAttributeString("Certificado", Comprobante.Certificado.Trim)
        ' SubTotal, Total, ValorUnitario and Importe use format "0", a whole number: 12.6 becomes
        ' "13".
        oComprobanteXML.WriteAttributeString("SubTotal", Format(Comprobante.SubTotal, "0"))
        oComprobanteXML.WriteAttributeString("Moneda", Comprobante.Moneda)
        oComprobanteXML.WriteAttributeString("Total", Format(Comprobante.Total, "0"))
        oComprobanteXML.WriteAttributeString("TipoDeComprobante", Comprobante.TipoDeComprobante)
        ' Exportacion is always written as "01", whatever Comprobante.Exportacion holds.
        oComprobanteXML.WriteAttributeString("Exportacion", "01")
        oComprobanteXML.WriteAttributeString("LugarExpedicion", Comprobante.LugarExpedicion)
        ' A Nothing string compares equal to "" in VB, so Confirmacion is left out both when it is
        ' empty and when it is Nothing.
        If Comprobante.Confirmacion > "" Then
            oComprobanteXML.WriteAttributeString("Confirmacion", Comprobante.Confirmacion)
        End If

        '* espacios de nombres cfdi 4.0, pagos 2.0 y esquema
        oComprobanteXML.WriteAttributeString("xmlns:cfdi", "http://www.sat.gob.mx/cfd/4")
        ' Prefixes appear only inside the element names, so these xmlns attributes on the root are
        ' what bind cfdi, pago20 and xsi.
        oComprobanteXML.WriteAttributeString("xmlns:pago20", "http://www.sat.gob.mx/Pagos20")
        oComprobanteXML.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
        oComprobanteXML.WriteAttributeString("xsi:schemaLocation", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd http://www.sat.gob.mx/Pagos20 http://www.sat.gob.mx/sitio_internet/cfd/Pagos/Pagos20.xsd")

        ' CfdiRelacionados is written only when the UUID array exists, and every UUID in it shares
        ' the one TipoRelacion.
        If IsNothing(Relacionado.UUID) = False Then
            oComprobanteXML.WriteStartElement("cfdi:CfdiRelacionados")
            oComprobanteXML.WriteAttributeString("TipoRelacion", Relacionados.TipoDeRelacion)
            Dim iNumRelacionados As Integer = 0
            iNumRelacionados = UBound(Relacionado.UUID, 1)
            Dim nRelacionado As Integer = 0
            For nRelacionado = 0 To iNumRelacionados
                oComprobanteXML.WriteStartElement("cfdi:CfdiRelacionado")
                oComprobanteXML.WriteAttributeString("UUID", Relacionado.UUID(nRelacionado).Trim)
                oComprobanteXML.WriteEndElement()
            Next
            oComprobanteXML.WriteEndElement()
        End If

        oComprobanteXML.WriteStartElement("cfdi:Emisor")
        oComprobanteXML.WriteAttributeString("Rfc", Emisor.Rfc)
        ' Nombre is optional and left out when empty or Nothing; the receiver below follows the
        ' same rule.
        If Emisor.Nombre > "" Then
            oComprobanteXML.WriteAttributeString("Nombre", Emisor.Nombre)
        End If
        oComprobanteXML.WriteAttributeString("RegimenFiscal", Emisor.RegimenFiscal)
        '
        oComprobanteXML.WriteEndElement()
        oComprobanteXML.WriteStartElement("cfdi:Receptor")
        oComprobanteXML.WriteAttributeString("Rfc", Receptor.Rfc)
        If Receptor.Nombre > "" Then
            oComprobanteXML.WriteAttributeString("Nombre", Receptor.Nombre)
        End If
        oComprobanteXML.WriteAttributeString("DomicilioFiscalReceptor", Receptor.DomicilioFiscalReceptor)
        ' ResidenciaFiscal and NumRegIdTrib are written as a pair, and only for a residence other
        ' than "MEX".
        If Receptor.ResidenciaFiscal > "" Then
            If Not Receptor.ResidenciaFiscal = "MEX" Then
                oComprobanteXML.WriteAttributeString("ResidenciaFiscal", Receptor.ResidenciaFiscal)
                oComprobanteXML.WriteAttributeString("NumRegIdTrib", Receptor.NumRegIdTrib)
            End If
        End If

        oComprobanteXML.WriteAttributeString("RegimenFiscalReceptor", Receptor.RegimenFiscalReceptor)
        oComprobanteXML.WriteAttributeString("UsoCFDI", Receptor.UsoCFDI)
        oComprobanteXML.WriteEndElement()
        oComprobanteXML.WriteStartElement("cfdi:Conceptos")
        Dim oProductos As Integer = 0
        ' The concept count comes from the Cantidad array, and all concept arrays are indexed in
        ' step with it; Cantidad itself is written without a format.
        oProductos = UBound(Concepto.Cantidad, 1)
        XConcepto = 0
        Do While XConcepto <= oProductos
            oComprobanteXML.WriteStartElement("cfdi:Concepto")
            oComprobanteXML.WriteAttributeString("ClaveProdServ", Concepto.ClaveProdServ(XConcepto))
            oComprobanteXML.WriteAttributeString("Cantidad", Concepto.Cantidad(XConcepto))
            oComprobanteXML.WriteAttributeString("ClaveUnidad", Concepto.ClaveUnidad(XConcepto))
            oComprobanteXML.WriteAttributeString("Descripcion", Concepto.Descripcion(XConcepto).Trim)
            oComprobanteXML.WriteAttributeString("ValorUnitario", Format(Concepto.ValorUnitario(XConcepto), "0"))
            oComprobanteXML.WriteAttributeString("Importe", Format(Concepto.Importe(XConcepto), "0"))
            oComprobanteXML.WriteAttributeString("ObjetoImp", Concepto.ObjetoImp(XConcepto))
            '*************************************************************************************************************************
            If IndiceACT > 0 Then
                ' With IndiceACT above 0, the same ACuentaTerceros entry is written under every
                ' concept; index 0 is never used.
                oComprobanteXML.WriteStartElement("cfdi:ACuentaTerceros")
                oComprobanteXML.WriteAttributeString("RfcACuentaTerceros", ConACT.RfcACuentaTerceros(IndiceACT))
                oComprobanteXML.WriteAttributeString("NombreACuentaTerceros", ConACT.NombreACuentaTerceros(IndiceACT))
                oComprobanteXML.WriteAttributeString("RegimenFiscalACuentaTerceros", ConACT.RegimenFiscalACuentaTerceros(IndiceACT))
                oComprobanteXML.WriteAttributeString("DomicilioFiscalACuentaTerceros", ConACT.DomicilioFiscalACuentaTerceros(IndiceACT))
                oComprobanteXML.WriteEndElement()
            End If
            '*************************************************************************************************************************
            oComprobanteXML.WriteEndElement()
            XConcepto += 1
        Loop
        oComprobanteXML.WriteEndElement()

        oComprobanteXML.WriteStartElement("cfdi:Complemento")

        oComprobanteXML.WriteStartElement("pago20:Pagos")
        oComprobanteXML.WriteAttributeString("Version", ComplementoPagos.Version)

        oComprobanteXML.WriteStartElement("pago20:Totales")
        ' Each total appears only when it is greater than zero, while MontoTotalPagos is always
        ' written. The IVA 0 base and amount are written together, keyed on the base, so a zero
        ' IVA amount still appears when its base is positive.
        If ComplementoTotales.TotalRetencionesIVA > 0 Then
            oComprobanteXML.WriteAttributeString("TotalRetencionesIVA", Format(ComplementoTotales.TotalRetencionesIVA, dFormatShow))
        End If
        If ComplementoTotales.TotalRetencionesISR > 0 Then
            oComprobanteXML.WriteAttributeString("TotalRetencionesISR", Format(ComplementoTotales.TotalRetencionesISR, dFormatShow))
        End If
        If ComplementoTotales.TotalRetencionesIEPS > 0 Then
            oComprobanteXML.WriteAttributeString("TotalRetencionesIEPS", Format(ComplementoTotales.TotalRetencionesIEPS, dFormatShow))
        End If
        If ComplementoTotales.TotalTrasladosBaseIVA16 > 0 Then
            oComprobanteXML.WriteAttributeString("TotalTrasladosBaseIVA16", Format(ComplementoTotales.TotalTrasladosBaseIVA16, dFormatShow))
        End If
        If ComplementoTotales.TotalTrasladosImpuestoIVA16 > 0 Then
            oComprobanteXML.WriteAttributeString("TotalTrasladosImpuestoIVA16", Format(ComplementoTotales.TotalTrasladosImpuestoIVA16, dFormatShow))
        End If
        If ComplementoTotales.TotalTrasladosBaseIVA8 > 0 Then
            oComprobanteXML.WriteAttributeString("TotalTrasladosBaseIVA8", Format(ComplementoTotales.TotalTrasladosBaseIVA8, dFormatShow))
        End If
        If ComplementoTotales.TotalTrasladosImpuestoIVA8 > 0 Then
            oComprobanteXML.WriteAttributeString("TotalTrasladosImpuestoIVA8", Format(ComplementoTotales.TotalTrasladosImpuestoIVA8, dFormatShow))
        End If
        If ComplementoTotales.TotalTrasladosBaseIVA0 > 0 Then
            oComprobanteXML.WriteAttributeString("TotalTrasladosBaseIVA0", Format(ComplementoTotales.TotalTrasladosBaseIVA0, dFormatShow))
            oComprobanteXML.WriteAttributeString("TotalTrasladosImpuestoIVA0", Format(ComplementoTotales.TotalTrasladosImpuestoIVA0, dFormatShow))
        End If
        If ComplementoTotales.TotalTrasladosBaseIVAExento > 0 Then
            oComprobanteXML.WriteAttributeString("TotalTrasladosBaseIVAExento", Format(ComplementoTotales.TotalTrasladosBaseIVAExento, dFormatShow))
        End If
        oComprobanteXML.WriteAttributeString("MontoTotalPagos", Format(ComplementoTotales.MontoTotalPagos, dFormatShow))
        oComprobanteXML.WriteEndElement()

        Dim numProd As Integer = 0

        XComprobante = 0
        ' Payments are counted from FechaPago, and every payment array is indexed in step with it.
        numProd = UBound(ComplementoPago.FechaPago, 1)
        Dim iNumProd As Integer = 0
        For iNumProd = 0 To numProd
            ' XComprobante takes this payment's Secuencia and decides which related documents are
            ' written under it.
            XComprobante = ComplementoPago.Secuencia((iNumProd))

            oComprobanteXML.WriteStartElement("pago20:Pago")
            oComprobanteXML.WriteAttributeString("FechaPago", ComplementoPago.FechaPago(iNumProd).Trim)
            oComprobanteXML.WriteAttributeString("FormaDePagoP", ComplementoPago.FormaDePagoP(iNumProd).Trim)
            oComprobanteXML.WriteAttributeString("MonedaP", ComplementoPago.MonedaP(iNumProd).Trim)
            ' Exchange rate: six decimals for any currency other than MXN, and "1" for MXN.
            If Not ComplementoPago.MonedaP(iNumProd).Trim = "MXN" Then
                oComprobanteXML.WriteAttributeString("TipoCambioP", Format(ComplementoPago.TipoCambioP(iNumProd), dFormatShow6))
            Else
                oComprobanteXML.WriteAttributeString("TipoCambioP", 1)
            End If

            oComprobanteXML.WriteAttributeString("Monto", Format(ComplementoPago.Monto(iNumProd), dFormatShow))
            oComprobanteXML.WriteAttributeString("NumOperacion", ComplementoPago.NumOperacion(iNumProd).Trim)
            ' opcional
            Try
                ' Each optional attribute sits in its own Try with an empty Catch and is skipped
                ' when the value is DBNull or Nothing.
                If IsDBNull(ComplementoPago.RfcEmisorCtaOrd(iNumProd)) Or IsNothing(ComplementoPago.RfcEmisorCtaOrd(iNumProd)) Then
                Else
                    oComprobanteXML.WriteAttributeString("RfcEmisorCtaOrd", ComplementoPago.RfcEmisorCtaOrd(iNumProd).Trim)
                End If
            Catch ex As Exception
            End Try
            ' opcional
            Try
                If IsDBNull(ComplementoPago.NomBancoOrdExt(iNumProd)) Or IsNothing(ComplementoPago.NomBancoOrdExt(iNumProd)) Then
                Else
                    oComprobanteXML.WriteAttributeString("NomBancoOrdExt", ComplementoPago.NomBancoOrdExt(iNumProd).Trim)
                End If
            Catch ex As Exception
            End Try
            ' opcional
            Try
                If IsDBNull(ComplementoPago.CtaOrdenante(iNumProd)) Or IsNothing(ComplementoPago.CtaOrdenante(iNumProd)) Then
                Else
                    oComprobanteXML.WriteAttributeString("CtaOrdenante", ComplementoPago.CtaOrdenante(iNumProd).Trim)
                End If
            Catch ex As Exception
            End Try
            ' opcional
            Try
                If IsDBNull(ComplementoPago.RfcEmisorCtaBen(iNumProd)) Or IsNothing(ComplementoPago.RfcEmisorCtaBen(iNumProd)) Then
                Else
                    oComprobanteXML.WriteAttributeString("RfcEmisorCtaBen", ComplementoPago.RfcEmisorCtaBen(iNumProd).Trim)
                End If
            Catch ex As Exception
            End Try
            ' opcional
            Try
                If IsDBNull(ComplementoPago.CtaBeneficiario(iNumProd)) Or IsNothing(ComplementoPago.CtaBeneficiario(iNumProd)) Then
                Else
                    oComprobanteXML.WriteAttributeString("CtaBeneficiario", ComplementoPago.CtaBeneficiario(iNumProd).Trim)
                End If
            Catch ex As Exception
            End Try
            ' opcional
            Try
                ' TipoCadPago, CertPago, CadPago and SelloPago are written as a group, only when
                ' TipoCadPago is set.
                If IsDBNull(ComplementoPago.TipoCadPago(iNumProd)) Or IsNothing(ComplementoPago.TipoCadPago(iNumProd)) Then
                Else
                    oComprobanteXML.WriteAttributeString("TipoCadPago", ComplementoPago.TipoCadPago(iNumProd).Trim)
                    oComprobanteXML.WriteAttributeString("CertPago", ComplementoPago.CertPago(iNumProd).Trim)
                    oComprobanteXML.WriteAttributeString("CadPago", ComplementoPago.CadPago(iNumProd).Trim)
                    oComprobanteXML.WriteAttributeString("SelloPago", ComplementoPago.SelloPago(iNumProd).Trim)
                End If
            Catch ex As Exception
            End Try

            '*
            '*****************************************************************************************************
            '* D O C U M E N T O   R E L A C I O N A D O   *
            '*****************************************************************************************************
            Dim numDR As Integer = 0
            Dim Y As Integer = 0
            Dim numRDR As Integer = 0
            Dim nRDR As Integer = 0
            Dim numTDR As Integer = 0
            Dim nTDR As Integer = 0
            ' All related documents are scanned for each payment, and the Secuencia test below
            ' picks the ones written.
            numDR = UBound(ComplementoDocumentoRelacionado.IdDocumento, 1)
            For Y = 0 To numDR
                ' Only documents whose Secuencia equals the payment's are written under it.
                If ComplementoDocumentoRelacionado.Secuencia(Y) = XComprobante Then
                    oComprobanteXML.WriteStartElement("pago20:DoctoRelacionado")
                    oComprobanteXML.WriteAttributeString("IdDocumento", ComplementoDocumentoRelacionado.IdDocumento(Y).Trim)
                    oComprobanteXML.WriteAttributeString("Serie", ComplementoDocumentoRelacionado.Serie(Y).Trim)
                    oComprobanteXML.WriteAttributeString("Folio", ComplementoDocumentoRelacionado.Folio(Y).Trim)
                    oComprobanteXML.WriteAttributeString("MonedaDR", ComplementoDocumentoRelacionado.MonedaDR(Y).Trim)
                    ' EquivalenciaDR is 1 when both currencies match; otherwise the stored value
                    ' is written with six decimals. For example, MonedaP USD against MonedaDR MXN
                    ' with a stored 17.5 gives "17.500000".
                    If ComplementoPago.MonedaP(iNumProd).Trim = ComplementoDocumentoRelacionado.MonedaDR(Y).Trim Then
                        oComprobanteXML.WriteAttributeString("EquivalenciaDR", 1)
                    Else
                        If ComplementoDocumentoRelacionado.MonedaDR(Y).Trim = "MXN" Then
                            If ComplementoPago.MonedaP(iNumProd).Trim = "MXN" Then
                                oComprobanteXML.WriteAttributeString("EquivalenciaDR", 1)
                            Else
                                oComprobanteXML.WriteAttributeString("EquivalenciaDR", Format(ComplementoDocumentoRelacionado.EquivalenciaDR(Y), dFormatShow6))
                            End If
                        Else
                            If ComplementoPago.MonedaP(iNumProd).Trim = "MXN" Then
                                oComprobanteXML.WriteAttributeString("EquivalenciaDR", Format(ComplementoDocumentoRelacionado.EquivalenciaDR(Y), dFormatShow6))
                            Else
                                oComprobanteXML.WriteAttributeString("EquivalenciaDR", Format(ComplementoDocumentoRelacionado.EquivalenciaDR(Y), dFormatShow6))
                            End If
                        End If
                    End If
                    oComprobanteXML.WriteAttributeString("NumParcialidad", ComplementoDocumentoRelacionado.NumParcialidad(Y))
                    oComprobanteXML.WriteAttributeString("ImpSaldoAnt", Format(ComplementoDocumentoRelacionado.ImpSaldAnt(Y), dFormatShow))
                    oComprobanteXML.WriteAttributeString("ImpPagado", Format(ComplementoDocumentoRelacionado.ImpPagado(Y), dFormatShow))
                    oComprobanteXML.WriteAttributeString("ImpSaldoInsoluto", Format(ComplementoDocumentoRelacionado.ImpSaldoInsoluto(Y), dFormatShow))
                    oComprobanteXML.WriteAttributeString("ObjetoImpDR", ComplementoDocumentoRelacionado.ObjetoImpDR(Y).ToString.Trim)
                    ' Tax detail is written only for ObjetoImpDR "02", and every entry of the
                    ' retention and transfer arrays is written under each such document. Retention
                    ' values are written as plain text, while the transfer base and amount use the
                    ' amount format.
                    If ComplementoDocumentoRelacionado.ObjetoImpDR(Y).ToString.Trim = "02" Then
                        oComprobanteXML.WriteStartElement("pago20:ImpuestosDR")
                        If Not IsNothing(ComplementoRetencionDR.BaseDR) Then
                            oComprobanteXML.WriteStartElement("pago20:RetencionesDR")
                            numRDR = UBound(ComplementoRetencionDR.BaseDR, 1)
                            nRDR = 0
                            For nRDR = 0 To numRDR
                                oComprobanteXML.WriteStartElement("pago20:RetencionDR")
                                oComprobanteXML.WriteAttributeString("BaseDR", ComplementoRetencionDR.BaseDR(nRDR).ToString.Trim)
                                oComprobanteXML.WriteAttributeString("ImpuestoDR", ComplementoRetencionDR.ImpuestoDR(nRDR).ToString.Trim)
                                oComprobanteXML.WriteAttributeString("TipoFactorDR", ComplementoRetencionDR.TipoFactorDR(nRDR).ToString.Trim)
                                oComprobanteXML.WriteAttributeString("TasaOCuotaDR", ComplementoRetencionDR.TasaOCuotaDR(nRDR).ToString.Trim)
                                oComprobanteXML.WriteAttributeString("ImporteDR", ComplementoRetencionDR.ImporteDR(nRDR).ToString.Trim)
                                oComprobanteXML.WriteEndElement()
                            Next
                            oComprobanteXML.WriteEndElement()
                        End If

                        If Not IsNothing(ComplementoTrasladoDR.BaseDR) Then
                            oComprobanteXML.WriteStartElement("pago20:TrasladosDR")
                            numTDR = UBound(ComplementoTrasladoDR.BaseDR, 1)
                            nTDR = 0
                            For nTDR = 0 To numTDR
                                oComprobanteXML.WriteStartElement("pago20:TrasladoDR")
                                oComprobanteXML.WriteAttributeString("BaseDR", Format(ComplementoTrasladoDR.BaseDR(nTDR), dFormatShow))
                                oComprobanteXML.WriteAttributeString("ImpuestoDR", ComplementoTrasladoDR.ImpuestoDR(nTDR).ToString.Trim)
                                oComprobanteXML.WriteAttributeString("TipoFactorDR", ComplementoTrasladoDR.TipoFactorDR(nTDR).ToString.Trim)
                                oComprobanteXML.WriteAttributeString("TasaOCuotaDR", ComplementoTrasladoDR.TasaOCuotaDR(nTDR).ToString.Trim)
                                oComprobanteXML.WriteAttributeString("ImporteDR", Format(ComplementoTrasladoDR.ImporteDR(nTDR), dFormatShow))
                                oComprobanteXML.WriteEndElement()
                            Next
                            oComprobanteXML.WriteEndElement()
                        End If
                        oComprobanteXML.WriteEndElement()
                    End If
                    oComprobanteXML.WriteEndElement()
                End If
            Next

            '** impuestos a nivel pago
            '*
            If IsNothing(ComplementoRetencionP.ClaveImpuestoP) And IsNothing(ComplementoTrasladoP.ClaveImpuestoP) Then
            Else
                ' ImpuestosP appears only when at least one ClaveImpuestoP array exists, and the
                ' same entries are written under every Pago; TasaOCuotaP is written without a
                ' format.
                oComprobanteXML.WriteStartElement("pago20:ImpuestosP")
                If Not IsNothing(ComplementoRetencionP.ClaveImpuestoP) Then
                    oComprobanteXML.WriteStartElement("pago20:RetencionesP")
                    numRDR = UBound(ComplementoRetencionP.ClaveImpuestoP, 1)
                    nRDR = 0
                    For nRDR = 0 To numRDR
                        oComprobanteXML.WriteStartElement("pago20:RetencionP")
                        oComprobanteXML.WriteAttributeString("ImpuestoP", ComplementoRetencionP.ImpuestoP(nRDR).ToString.Trim)
                        oComprobanteXML.WriteAttributeString("ImporteP", Format(ComplementoRetencionP.ImporteP(nRDR), dFormatShow))
                        oComprobanteXML.WriteEndElement()
                    Next
                    oComprobanteXML.WriteEndElement()
                End If

                If Not IsNothing(ComplementoTrasladoP.ClaveImpuestoP) Then
                    oComprobanteXML.WriteStartElement("pago20:TrasladosP")
                    numRDR = UBound(ComplementoTrasladoP.ClaveImpuestoP, 1)
                    nRDR = 0
                    For nRDR = 0 To numRDR
                        oComprobanteXML.WriteStartElement("pago20:TrasladoP")
                        oComprobanteXML.WriteAttributeString("BaseP", Format(ComplementoTrasladoP.BaseP(nRDR), dFormatShow))
                        oComprobanteXML.WriteAttributeString("ImpuestoP", ComplementoTrasladoP.ImpuestoP(nRDR).ToString.Trim)
                        oComprobanteXML.WriteAttributeString("TipoFactorP", ComplementoTrasladoP.TipoFactorP(nRDR).ToString.Trim)
                        oComprobanteXML.WriteAttributeString("TasaOCuotaP", ComplementoTrasladoP.TasaOCuotaP(nRDR))
                        oComprobanteXML.WriteAttributeString("ImporteP", Format(ComplementoTrasladoP.ImporteP(nRDR), dFormatShow))
                        oComprobanteXML.WriteEndElement()
                    Next
                    oComprobanteXML.WriteEndElement()
                End If
                oComprobanteXML.WriteEndElement()
            End If
            oComprobanteXML.WriteEndElement()

        Next

        ' Closes Pagos; the stamp, when requested, follows as its sibling inside Complemento.
        oComprobanteXML.WriteEndElement()

        If Timbrar Then
            ' Declares its own tfd namespace and reuses the xsi prefix bound on the root.
            oComprobanteXML.WriteStartElement("tfd:TimbreFiscalDigital")
            oComprobanteXML.WriteAttributeString("xmlns:tfd", "http://www.sat.gob.mx/TimbreFiscalDigital")
            oComprobanteXML.WriteAttributeString("Version", Complemento.Version)
            oComprobanteXML.WriteAttributeString("UUID", Complemento.UUID)
            oComprobanteXML.WriteAttributeString("FechaTimbrado", Complemento.FechaTimbrado)
            oComprobanteXML.WriteAttributeString("RfcProvCertif", Complemento.RfcProvCertif)
            oComprobanteXML.WriteAttributeString("SelloCFD", Complemento.SelloCFD)
            oComprobanteXML.WriteAttributeString("NoCertificadoSAT", Complemento.NoCertificadoSAT)
            oComprobanteXML.WriteAttributeString("SelloSAT", Complemento.SelloSAT)
            oComprobanteXML.WriteAttributeString("xsi:schemaLocation", "http://www.sat.gob.mx/TimbreFiscalDigital http://www.sat.gob.mx/sitio_internet/cfd/TimbreFiscalDigital/TimbreFiscalDigitalv11.xsd")
            oComprobanteXML.WriteEndElement()
        End If
        ' complemento
        oComprobanteXML.WriteEndElement()
        oComprobanteXML.WriteEndElement()
        ' Flush and Close release the file so the XSLT, the web-service read and File.Move can
        ' open it.
        oComprobanteXML.Flush()
        oComprobanteXML.Close()
    End Sub


    ''' <summary>
    ''' Clears every stamp field first, so a rejected or partial reply leaves empty strings and
    ''' never earlier values. When esValido is True, the first child's OuterXml is split on
    ''' whitespace and each Name="value" token has its quotes stripped. Otherwise the codigo and
    ''' mensaje of every Error node are joined, shown in a message box and returned with
    ''' ERR:TIMBRADO.
    ''' </summary>
    Private Sub GenerarTimbrado(ByRef Respuesta As XmlNode, ByRef Complemento As mdlCFDI4_0.TimbreFiscalDigital4_0,
                                ByRef CodError As String, ByRef MsgError As String)

        Complemento.Version = ""
        Complemento.UUID = ""
        Complemento.FechaTimbrado = ""
        Complemento.RfcProvCertif = ""
        Complemento.Leyenda = ""
        Complemento.SelloCFD = ""
        Complemento.NoCertificadoSAT = ""
        Complemento.SelloSAT = ""
        '
        If Boolean.Parse(Respuesta.Attributes.Item("esValido").Value) Then
            '
            Dim value() As Object = Respuesta.FirstChild.OuterXml.Split()
            Dim max As Integer = UBound(value, 1)
            For i As Integer = 0 To max
                ' Mid starts after the name, the equals sign and the opening quote, and the length
                ' drops the closing quote: for the 10-character token UUID="abc", start 7 and
                ' length 10-7 give "abc".
                If Mid(value(i).ToString.Trim, 1, 8) = "Version=" Then
                    Complemento.Version = Mid(value(i).ToString.Trim, 10, Len(value(i).ToString.Trim) - 10)
                End If
                If Mid(value(i).ToString.Trim, 1, 5) = "UUID=" Then
                    Complemento.UUID = Mid(value(i).ToString.Trim, 7, Len(value(i).ToString.Trim) - 7)
                End If
                If Mid(value(i).ToString.Trim, 1, 14) = "FechaTimbrado=" Then
                    Complemento.FechaTimbrado = Mid(value(i).ToString.Trim, 16, Len(value(i).ToString.Trim) - 16)
                End If
                If Mid(value(i).ToString.Trim, 1, 14) = "RfcProvCertif=" Then
                    Complemento.RfcProvCertif = Mid(value(i).ToString.Trim, 16, Len(value(i).ToString.Trim) - 16)
                End If
                If Mid(value(i).ToString.Trim, 1, 8) = "Leyenda=" Then
                    Complemento.Leyenda = Mid(value(i).ToString.Trim, 10, Len(value(i).ToString.Trim) - 10)
                End If
                If Mid(value(i).ToString.Trim, 1, 9) = "SelloCFD=" Then
                    Complemento.SelloCFD = Mid(value(i).ToString.Trim, 11, Len(value(i).ToString.Trim) - 11)
                End If
                If Mid(value(i).ToString.Trim, 1, 17) = "NoCertificadoSAT=" Then
                    Complemento.NoCertificadoSAT = Mid(value(i).ToString.Trim, 19, Len(value(i).ToString.Trim) - 19)
                End If
                If Mid(value(i).ToString.Trim, 1, 9) = "SelloSAT=" Then
                    Complemento.SelloSAT = Mid(value(i).ToString.Trim, 11, Len(value(i).ToString.Trim) - 11)
                End If
            Next
            '
        Else
            '
            Dim eResp As New StringBuilder
            eResp.Append(vbCrLf)
            For Each nodo As XmlNode In Respuesta.SelectNodes("//Error")
                eResp.Append(nodo.Attributes.Item("codigo").Value + " - " + nodo.Attributes.Item("mensaje").Value + vbCrLf)
            Next
            ' Shown whatever TipoDeProceso the caller passed, because this method does not receive
            ' it.
            MsgBox(eResp.ToString)
            MsgError = eResp.ToString.Trim
            CodError = "ERR:TIMBRADO"
        End If
    End Sub

End Class
