#Region "Imports"

Imports System.Xml
Imports System.Xml.Xsl
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Data
Imports System.Drawing.Printing
Imports clsProcGenerales
Imports System.Drawing.Text
Imports System.Math
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports System.Windows.Forms
#End Region

Public Class clsFactura40
#Region "Declaraciones"
    '-----------------------------------------------------------------------------
    Dim RAU As String = ""
    ''' <summary>
    ''' RAU is the working folder where the XML, chain text, key, certificate and QR files are
    ''' created. RAF_PDF, RAF_XML and RAF_LOG are the destination folders. All four are read
    ''' from row 0 of the Almacen table in GenerarCFDI40. GeneraFacturaXML builds its path as
    ''' RAU &amp; "factura…", while the existence checks use Path.Combine(RAU, …). RAU therefore
    ''' needs a trailing separator for both to name the same file. The same holds for RAF_XML,
    ''' because CFXML concatenates the folder and the file name directly.
    ''' </summary>
    Dim RAF_PDF As String = ""
    Dim RAF_XML As String = ""
    Dim RAF_LOG As String = ""
    ''' <summary>
    ''' Filled once per call by DSDatosParaFacturar40. The code reads the DatosVenta, Venta and
    ''' Almacen tables, always from row 0. ArmarYRegistrarLaFactura40 receives the same object.
    ''' </summary>
    Dim dsInformacion As DataSet
    Dim rsEmisor As SqlClient.SqlDataReader = Nothing
    Dim rsExpedido As SqlClient.SqlDataReader = Nothing
    Dim rsReceptor As SqlClient.SqlDataReader = Nothing
    ''' <summary>
    ''' Taken from row 0 of DatosVenta when the value is numeric. Otherwise each falls back to
    ''' 1, so a blank or non-numeric cell never leaves 0 here.
    ''' </summary>
    Dim Almacen As Integer = 0
    Dim Caja As Integer = 0
    Dim FoliosRestantes As Integer = 0
    Dim UltimoFolio As Integer = 0
    Dim NotificarCuandoQueden As Integer = 0
    Dim NombreDelReporte As String = ""
    ''' <summary>
    ''' Raw key and certificate bytes from the ArchivoKey and ArchivoCer columns. They are
    ''' written to RAU under NombreKey and NombreCer just before signing. The files exist only
    ''' between that write and the BorrarArchivosGenerados call that ends every later path.
    ''' </summary>
    Dim binarioKey As Byte()
    Dim binarioCer As Byte()
    Dim NombreKey As String = ""
    Dim NombreCer As String = ""
    Dim noCertificado As String = ""
    ''' <summary>
    ''' One stream field is reused for both the key write and the certificate write. Each write
    ''' opens it with FileMode.Create and closes it before the file's existence is checked.
    ''' </summary>
    Dim wFile As System.IO.FileStream
    Dim objStreamWriter As StreamWriter
    Dim objStreamReader As StreamReader
    ''' <summary>
    ''' Helper objects shared by every call. oFacturar loads the sale data and oMantAlmacenes
    ''' advances the invoice counter. oImporteEnLetra spells the total in words, and oPGTimbres
    ''' reads the stamp package and counts a used stamp. oMantCFDI40 persists the invoice parts
    ''' and oRptFact40 produces the PDF.
    ''' </summary>
    Dim oFacturar As New clsAVI7N.clsFacturacion
    Dim oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Dim oImporteEnLetra As New clsImporteALetra.clsImporteALetra
    Dim oPGTimbres As New clsProcGenerales.clsTimbres
    Dim oMantCFDI40 As New teldeLin.clsMantCFDI40
    Dim oRptFact40 As New aviRptFact40G.clsRptFact40
    ''' <summary>
    ''' GetThumbnailImage requires an abort delegate. CargarImagen passes this one, and it
    ''' points at MycallBack.
    ''' </summary>
    Dim CallBack As New Image.GetThumbnailImageAbort(AddressOf MycallBack)
#End Region
#Region "Metodos publicos"
    ''' <summary>
    ''' Abort callback for Image.GetThumbnailImage. Returning False means thumbnail creation is
    ''' never cancelled.
    ''' </summary>
    Public Function MycallBack() As Boolean
        Return False
    End Function

    Public Function GenerarCFDI40(ByVal SRV As String, ByVal BDD As String, ByVal IdVentaE As Integer,
                                ByVal TipoDeComprobante As String, ByVal VersionDeDemostracion As Boolean, ByVal IncluirAddenda As String,
                                ByRef IdFacturaE As Integer, ByRef NombrePDF As String, ByRef ArchivoPDF As String, ByRef NombreXML As String, ByRef ArchivoXML As String,
                                ByRef NombreCPDF As String, ByRef ArchivoCPDF As String, ByRef NombreCXML As String, ByRef ArchivoCXML As String,
                                ByVal PCECFDI As Boolean, ByVal PCGCFDISP As Boolean,
                                Optional ByVal TipoDeProceso As Boolean = False, Optional ByRef CodError As String = "", Optional ByRef MsgError As String = "",
                                Optional ByRef xSerie As String = "", Optional ByRef xFolio As String = "") As Boolean
        '-------------------------------------------------------------
        Dim rsInformacion As OleDbDataReader = Nothing
        ' Reader reused by every save step. Each stored procedure answers with a row whose
        ' Resultado column is compared with "OK".
        Dim rsFE As OleDbDataReader = Nothing
        '---------------------------------
        Dim Comprobante As New Comprobante4_0
        Dim InformacionGlobal As New Comprobante4_0.InformacionGlobal4_0
        Dim Relacionados As New Comprobante4_0.Relacionados4_0
        Dim Relacionado As New Comprobante4_0.Relacionados4_0.Relacionado4_0
        Dim Emisor As New Comprobante4_0.Emisor4_0
        Dim Receptor As New Comprobante4_0.Receptor4_0
        Dim Concepto As New Comprobante4_0.Conceptos4_0.Concepto4_0
        Dim ConImpT As New Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0
        Dim ConImpR As New Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
        Dim ConACT As New Comprobante4_0.Conceptos4_0.Concepto4_0.ACuentaTerceros4_0
        Dim ConIA As New Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0
        Dim ConCP As New Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0
        Dim ConCC As New Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0
        Dim ConPT As New Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0
        Dim ConPTIA As New Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0
        Dim Impuestos As New Comprobante4_0.Impuestos4_0
        Dim ImpR As New Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
        Dim ImpT As New Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0
        ' Holds the fiscal stamp. It is filled either with fixed values in demonstration mode
        ' or by GenerarTimbrado from the web-service reply, and is written into the XML only
        ' on the third GeneraFacturaXML pass.
        Dim Complemento As New TimbreFiscalDigital4_0
        Dim Addenda As New Comprobante4_0.Addenda4_0
        '-----------------------------------------------------
        Dim Folio As Long = 0
        ' Stays True in demonstration mode. Otherwise it takes the result of the package
        ' lookup, and a False result ends the method, so later checks of this flag see True.
        Dim GenerarFacturaElectronica As Boolean = True
        ' TDecimales comes from the package lookup and is handed to every validation and
        ' creation helper. Decimales is passed through ArmarYRegistrarLaFactura40 to
        ' GeneraFacturaXML, where it sets the decimal places of the amount format.
        Dim TDecimales As Integer = 0
        Dim Fila As Integer = 0
        Dim Decimales As Integer = 0
        '-----------------------------------------------------
        Dim IdClientePQT As Integer = 0
        Dim IdPaquete As Integer = 0
        Dim FolGratis As Integer = 0
        Dim FolOriginales As Integer = 0
        Dim FechaVence As String = ""
        Dim FechaCompra As String = ""
        '----------------------------------------------------
        Dim FechaVigencia As DateTime = Nothing
        Dim sFechaVigencia As String = Nothing
        ' The current time is captured once, so both validity checks use the same instant.
        ' SAhora uses the yyyy-MM-dd pattern so it compares as text against sFechaVigencia.
        Dim Ahora As DateTime = Now
        Dim SAhora As String = Format(Ahora, "yyyy-MM-dd")
        '----------------------------------------------------
        '01062023
        Dim FechaDesde As String = ""
        Dim FechaHasta As String = ""
        '----------------------------------------------------
        Dim pbCode As PictureBox = Nothing
        ' Save gate: once any save step answers something other than OK, the later grouped
        ' steps are skipped.
        Dim bandera As Boolean = True
        '-------------------------------------------------------------------------
        Servidor = SRV
        BaseDeDatos = BDD
        ' Progress window shown for the whole run. Each stage sets one of its flags and calls
        ' Refresh. Most exit paths hide and dispose it before returning.
        Dim frmAvance As New frmAvance
        frmAvance.Show()
        frmAvance.Refresh()
        frmAvance.TimbresDisponibles = True
        '-------------------------------------------------------------------------
        If VersionDeDemostracion Then
            FechaDesde = "test"
            FechaHasta = "TEST"
        Else
            ' Fills the package variables ByRef. A False result ends the call with ERR.PAQUETE
            ' before any sale data is read.
            GenerarFacturaElectronica = oPGTimbres.InformacionDePaqueteClienteParaGenerarFacturas(IdClientePQT,
                                                                                            IdPaquete,
                                                                                            FechaDesde,
                                                                                            FechaHasta,
                                                                                            FolGratis,
                                                                                            FolOriginales,
                                                                                            FechaVence,
                                                                                            FechaCompra,
                                                                                            TDecimales)
            If GenerarFacturaElectronica = False Then
                frmAvance.Hide()
                frmAvance.Dispose()
                CodError = "ERR.PAQUETE"
                MsgError = "Error al obtener las credenciales para facturacion. Notifique a su administrador de sistemas. Error: [" & GenerarFacturaElectronica.ToString.Trim & "]"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                Return False
            End If
            '20231023
            If FechaCompra.Trim > "" Then
                Dim y As Integer = 0
                Dim m As String = ""
                Dim d As String = ""
                ' A non-numeric year becomes 0, giving year 1 below. A non-numeric month or
                ' day becomes an empty string.
                y = IIf(IsNumeric(Mid(FechaCompra, 1, 4)) = True, Mid(FechaCompra, 1, 4), 0)
                m = IIf(IsNumeric(Mid(FechaCompra, 6, 2)) = True, Mid(FechaCompra, 6, 2), "")
                d = IIf(IsNumeric(Mid(FechaCompra, 9, 2)) = True, Mid(FechaCompra, 9, 2), "")
                ' y + 1 is integer addition before the string concatenation. FechaVigencia =
                ' sFechaVigencia is an implicit String-to-Date conversion, which throws if the
                ' month or day came out empty; nothing in this method catches it.
                sFechaVigencia = y + 1 & "-" & m & "-" & d
                FechaVigencia = sFechaVigencia

                ' The text comparison orders correctly only because both sides are zero-padded
                ' yyyy-MM-dd. Reaching the expiry date itself counts as expired, since equal
                ' strings are not less.
                If SAhora < sFechaVigencia Then
                Else
                    frmAvance.Hide()
                    frmAvance.Dispose()
                    CodError = "ERR.VIGENCIA"
                    MsgError = "Error la fecha de vigencia de sus timbres llego a su fin, es necesario adquirir un nuevo paquete de timbres. Notifique a su administrador de sistemas."

                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                    Return False
                End If
                ' Within the last ten days before expiry a WARNING code is set but the run
                ' continues. The check after stamping accepts CodError = "WARNING" as success.
                If Ahora < FechaVigencia.AddDays(-10) Then
                Else
                    CodError = "WARNING"
                    MsgError = "La fecha de vigencia de sus timbres esta por llegar a su limite. Notifique a su administrador de sistemas."
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                End If
            End If
            ' FolGratis is the remaining stamp count. Zero or less stops the run, and that
            ' message box is shown regardless of TipoDeProceso.
            frmAvance.Disponibles = FolGratis
            frmAvance.TDisponibles = True
            frmAvance.Refresh()
            If FolGratis > 0 Then
            Else
                frmAvance.Hide()
                frmAvance.Dispose()
                MsgBox("No cuenta con timbres disponibles. NO PUEDE FACTURAR. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!", vbOKOnly)
                CodError = "ERR.TIMBRES"
                MsgError = "No cuenta con timbres disponibles. NO PUEDE FACTURAR. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!"
                Return False
            End If
            ' When FolGratis is not greater than FolOriginales, a reminder shows the remaining
            ' count and issuing continues.
            If FolGratis > FolOriginales Then
            Else
                If VersionDeDemostracion Then
                Else
                    MsgBox("Actualmente quedan " & CStr(FolGratis) & " timbres. SOLICITE UN NUEVO PAQUETE DE FOLIOS..!!!", vbOKOnly)
                End If
            End If
        End If
        '*************************************************************************************************************************************************
        '1. RECOPILAR INFORMACION PARA GENERAR EL COMPROBANTE
        frmAvance.RecopilandoInformacion = True
        ' Loads everything needed for the invoice into dsInformacion. It runs in both modes,
        ' after the package checks.
        dsInformacion = oFacturar.DSDatosParaFacturar40(BaseDeDatos, Servidor, IdVentaE)
        frmAvance.RInformacion = True
        frmAvance.Refresh()
        '*************************************************************************************************************************************************
        If dsInformacion.Tables.Contains("DatosVenta") Then
            If dsInformacion.Tables("DatosVenta").Rows.Count > 0 Then
                If IsNumeric(dsInformacion.Tables("DatosVenta").Rows(0).Item("Almacen")) = True Then
                    Almacen = dsInformacion.Tables("DatosVenta").Rows(0).Item("Almacen")
                Else
                    Almacen = 1
                End If
                If IsNumeric(dsInformacion.Tables("DatosVenta").Rows(0).Item("Caja")) = True Then
                    Caja = dsInformacion.Tables("DatosVenta").Rows(0).Item("Caja")
                Else
                    Caja = 1
                End If
            End If
        End If
        ' ValidaInformacionDeAlmacen must pass before the Almacen row is read on the next
        ' lines, since those reads assume row 0 exists.
        If ValidaInformacionDeAlmacen(dsInformacion, CodError, MsgError, TDecimales) = False Then
            If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
            frmAvance.Hide()
            frmAvance.Dispose()
            Return False
        End If
        ' Working and destination folders come from the store configuration row. Trim is
        ' applied to each, so a DBNull cell becomes an empty path rather than an error.
        RAU = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta de utilerias").ToString.Trim
        RAF_PDF = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas PDF").ToString.Trim
        RAF_XML = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivo de facturas XML").ToString.Trim
        RAF_LOG = dsInformacion.Tables("Almacen").Rows(0).Item("Ruta archivos log").ToString.Trim
        ' The binary columns are assigned straight into Byte() fields, so a DBNull value here
        ' throws an invalid cast.
        binarioKey = dsInformacion.Tables("Almacen").Rows(0).Item("ArchivoKey")
        binarioCer = dsInformacion.Tables("Almacen").Rows(0).Item("ArchivoCer")
        NombreKey = dsInformacion.Tables("Almacen").Rows(0).Item("NombreKey").ToString.Trim
        NombreCer = dsInformacion.Tables("Almacen").Rows(0).Item("NombreCer").ToString.Trim
        noCertificado = dsInformacion.Tables("Almacen").Rows(0).Item("NoCertificado").ToString.Trim
        If ValidaInformacionDeCliente(dsInformacion, CodError, MsgError, TDecimales) = False Then
            If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
            frmAvance.Hide()
            frmAvance.Dispose()
            Return False
        End If
        '************************************************************************************************************
        If ValidaArchivosCadenaOriginal(RAU, CodError, MsgError, TDecimales) = False Then
            If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
            frmAvance.Hide()
            frmAvance.Dispose()
            Return False
        End If
        ' The sale must exist, must not already carry an invoice number and must have a
        ' numeric, non-zero customer. The already-invoiced message reads number, series and
        ' date from the Venta table, not from DatosVenta.
        If dsInformacion.Tables("DatosVenta").Rows.Count > 0 Then
            ' Or evaluates both sides. Both only test the cell, so either a DBNull or a
            ' Nothing value counts as not yet invoiced.
            If IsDBNull(dsInformacion.Tables("DatosVenta").Rows(0).Item("Numero de Factura")) Or IsNothing(dsInformacion.Tables("DatosVenta").Rows(0).Item("Numero de Factura")) Then
            Else
                CodError = "ERR:FACTURA.OK"
                MsgError = "La venta ya ha sido facturada con el numero FOLIO:[" & dsInformacion.Tables("Venta").Rows(0).Item("Numero de factura") & "]. SERIE:[" & dsInformacion.Tables("Venta").Rows(0).Item("Letra de factura") & "]. FECHA[" & dsInformacion.Tables("Venta").Rows(0).Item("Fecha de factura") & "]. PROCESO CANCELADO"
                ' This error is always shown in a message box, regardless of TipoDeProceso.
                MsgBox(CodError & " " & MsgError, vbOKOnly)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
            If IsNumeric(dsInformacion.Tables("DatosVenta").Rows(0).Item("Cliente")) Then
                If dsInformacion.Tables("DatosVenta").Rows(0).Item("Cliente") = 0 Then
                    CodError = "ERR.CLIENTE"
                    MsgError = "La venta seleccionada no tiene asignado un cliente. LA VENTA NO PUEDE SER FACTURADA"
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                    frmAvance.Hide()
                    frmAvance.Dispose()
                    Return False
                End If
            Else
                CodError = "ERR.CLIENTE"
                MsgError = "La venta seleccionada no tiene asignado un cliente. LA VENTA NO PUEDE SER FACTURADA"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
        Else
            CodError = "ERR.VENTA"
            MsgError = "La venta seleccionada no existe. LA VENTA NO PUEDE SER FACTURADA"
            If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
            frmAvance.Hide()
            frmAvance.Dispose()
            Return False
        End If

        '************************************************************************************************************
        If CrearCarpetasDeFacturacion(RAU, RAF_PDF, RAF_XML, RAF_LOG, CodError, MsgError, TDecimales) = False Then
            If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
            frmAvance.Hide()
            frmAvance.Dispose()
            Return False
        End If
        '*************************************************************************************************************************************************
        If GenerarFacturaElectronica Then
            '2.- ARMAR Y REGISTRAR LA FACTURA ELECTRONICA PARA GENERAR EL TXT DE LA CADENA ORIGINAL Y QUE SE OBTENGA EL SELLO
            frmAvance.ArmandoFactura = True
            frmAvance.Refresh()
            '*********************************************************************************************************************************************
            If ArmarYRegistrarLaFactura40(BaseDeDatos, Servidor, IdVentaE, TipoDeComprobante, dsInformacion,
                                        Decimales, Comprobante, InformacionGlobal, Relacionados, Relacionado,
                                        Emisor, Receptor, Concepto, ConImpT, ConImpR, ConACT, ConIA, ConCP,
                                        ConCC, ConPT, ConPTIA, Impuestos, ImpR, ImpT, Complemento, Addenda,
                                        PCECFDI, PCGCFDISP,
                                        CodError, MsgError, TDecimales) Then
                ' Trim on Serie and Folio assumes the builder set both; a Nothing value would
                ' throw here.
                xSerie = Comprobante.Serie.Trim()
                xFolio = Comprobante.Folio.Trim()
                frmAvance.AFactura = True
                frmAvance.Refresh()
                '*********************************************************************************************************************************************
            Else
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
        End If
        If GenerarFacturaElectronica Then
            frmAvance.GenerandoXML = True
            frmAvance.Refresh()
            '************************************************************************************************************************************************
            GeneraFacturaXML(Comprobante, InformacionGlobal, Relacionados, Relacionado, Emisor, Receptor, Concepto, ConImpT, ConImpR,
                             ConACT, ConIA, ConCP, ConCC, ConPT, ConPTIA,
                             Impuestos, ImpR, ImpT, Complemento, Addenda,
                             PCECFDI, PCGCFDISP, Folio, Decimales, False)
            '************************************************************************************************************************************************
            Comprobante.ImporteEnLEtra = oImporteEnLetra.ImporteALetra(Comprobante.Total, Comprobante.Moneda)
            '*********************************************************************************************************************************************
            If File.Exists(Path.Combine(RAU, "factura" & Comprobante.Folio & ".xml")) = False Then
                CodError = "FACTURA.XML"
                MsgError = "No existe el archivo de factura XML correspondiente. PROCESO CANCELADO"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
            'realizar la cadena original
            '20221020
            Dim xslts As New XsltSettings(False, False)
            Dim rsv As New XmlUrlResolver
            Dim oXslt As New XslCompiledTransform
            Try
                oXslt.Load(Path.Combine(RAU.Trim, "cadenaoriginal_4_0.xslt"), xslts, rsv)
            Catch ex1 As Exception
                Try
                    oXslt.Load(Path.Combine(RAU.Trim, "cadenaoriginalG3S_4_0.xslt"), xslts, rsv)
                Catch ex2 As Exception
                    CodError = "ERR:CADORIG.TXT"
                    MsgError = "No se cargó el archivo de cadena original.txt correspondiente. " & ex1.Message & " PROCESO CANCELADO"
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                    frmAvance.Hide()
                    frmAvance.Dispose()
                    Return False
                End Try
            End Try
            ' The chain is written as factura{Folio}.txt next to the XML, and that file is
            ' what gets signed.
            Try
                oXslt.Transform(Path.Combine(RAU.Trim, "factura" & Comprobante.Folio & ".xml"), Path.Combine(RAU.Trim, "factura" & Comprobante.Folio & ".txt"))
            Catch ex As Exception
                CodError = "ERR:CADORIG.TXT"
                MsgError = "No se transformó el archivo XML a TXT correspondiente. " & ex.Message & " PROCESO CANCELADO"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End Try
            If File.Exists(Path.Combine(RAU, "factura" & Comprobante.Folio & ".txt")) = False Then
                CodError = "ERR:FACTURA.TXT"
                MsgError = "No se genero el archivo de factura .txt correspondiente. PROCESO CANCELADO"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
            'generar el .pem
            If File.Exists(Path.Combine(RAU.Trim, NombreKey.Trim)) Then
                File.Delete(Path.Combine(New String() {RAU.Trim & NombreKey.Trim}))
            End If
            Try
                wFile = New FileStream(Path.Combine(RAU.Trim, NombreKey.Trim), FileMode.Create)
                ' Convert.ToInt32(binarioKey.Length) writes the whole array; an empty array
                ' produces an empty file that still passes the existence check.
                wFile.Write(binarioKey, 0, Convert.ToInt32(binarioKey.Length))
                wFile.Close()
                If File.Exists(Path.Combine(RAU.Trim, NombreKey.Trim)) = False Then
                    CodError = "ERR:PEM"
                    MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                    frmAvance.Hide()
                    frmAvance.Dispose()
                    Return False
                End If
            Catch exPEM As Exception
                CodError = "ERR:PEM"
                MsgError = "No se genero el archivo (.pem). PROCESO CANCELADO"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End Try
            'generar el sello digital
            Dim GENP As String = Nothing
            Dim CADORIG As String = Nothing
            Dim SELLO As String = Nothing
            ' The key file and the chain file are both read back through
            ' QuitarSaltosAUnArchivo. Its text result for the key is what DecodePEMKey parses,
            ' and its text result for the chain is what is hashed.
            GENP = QuitarSaltosAUnArchivo(Path.Combine(RAU, NombreKey.Trim))
            CADORIG = QuitarSaltosAUnArchivo(Path.Combine(RAU, "factura" & Comprobante.Folio & ".txt"))
            Dim g3sfirma As New G3SOpenSSLKey.G3SOpenSSL

            ' The decoded key is a string that GetSello loads with
            ' RSACryptoServiceProvider.FromXmlString, so DecodePEMKey must return the RSA XML
            ' key form.
            Dim glaveDePEM = g3sfirma.DecodePEMKey(GENP)

            ' GetSello returns "" and sets ERR:GENSELLO when the key does not load or signing
            ' fails. The next test uses that empty string as the failure signal.
            SELLO = GetSello(glaveDePEM, CADORIG, CodError, MsgError)

            If SELLO.Trim = "" Then
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
            'generar el .cer
            If File.Exists(Path.Combine(RAU, NombreCer.Trim)) Then
                File.Delete(Path.Combine(RAU, NombreCer.Trim))
            End If
            Try
                wFile = New FileStream(Path.Combine(RAU.Trim, NombreCer.Trim), FileMode.Create)
                wFile.Write(binarioCer, 0, Convert.ToInt32(binarioCer.Length - 1))
                wFile.Close()
                If File.Exists(Path.Combine(New String() {RAU.Trim() & NombreCer.Trim()})) = False Then
                    CodError = "ERR:CER.TXT"
                    MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                    frmAvance.Hide()
                    frmAvance.Dispose()
                    Return False
                End If
            Catch cerExp As Exception
                CodError = "ERR:CER.TXT"
                MsgError = "No se genero el archivo del certificado(.txt). PROCESO CANCELADO"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End Try
            frmAvance.SellandoFactura = True
            frmAvance.Refresh()
            ' The seal and certificate are set only now, after the chain was produced from the
            ' first pass. The second pass then overwrites factura{Folio}.xml with the sealed
            ' document, which is the file sent for stamping.
            Comprobante.Sello = SELLO
            ' The certificate text placed in the XML is whatever QuitarSaltosAUnArchivo
            ' returns for the .cer file written above.
            Comprobante.Certificado = QuitarSaltosAUnArchivo(Path.Combine(RAU, NombreCer.Trim))
            GeneraFacturaXML(Comprobante, InformacionGlobal, Relacionados, Relacionado, Emisor, Receptor, Concepto, ConImpT, ConImpR,
                             ConACT, ConIA, ConCP, ConCC, ConPT, ConPTIA,
                             Impuestos, ImpR, ImpT, Complemento, Addenda,
                             PCECFDI, PCGCFDISP, Folio, Decimales, False)
            frmAvance.SFactura = True
            frmAvance.Refresh()
            '************************************************************************************************************************************************
            '**********************************************************************************************************************************************
            frmAvance.TimbrandoFactura = True
            frmAvance.Refresh()
            ' Demonstration mode fills the stamp with fixed values so the later steps run
            ' without calling the service. NoCertificadoSAT takes the certificate file name,
            ' and CodError is left untouched.
            If VersionDeDemostracion Then
                Complemento.Version = "2.1"
                Complemento.UUID = "SINVALOR-7FF6-43EC-A705-3EE2DE7A3048"
                Complemento.FechaTimbrado = "2018-01-01T12:22:22"
                Complemento.SelloCFD = "===SELLOCFD===ciQ4QSyjhrKNp8kFhOcEt/yoWBR8L+jjSJ4QYqTv/FYVoA/xOO8N04do71xVeYtt99QD0WLJs946bcADNRgI4aqOabVlGha21fwrsbbOuYaUyWOb3OOsM3KD6a4QZkPFDueaBuJyNM+WzcCBodw5+1rImw3j057TJAnamQC5ifo="
                Complemento.Leyenda = ""
                Complemento.RfcProvCertif = "XXXX010101XXX"
                Complemento.NoCertificadoSAT = NombreCer.Trim
                Complemento.SelloSAT = "===SELLO_SAT===ZmD0r+fTwiYiW7HfmrIPK5J4mVNwvEKWXrhfyg8yDxuCEvM7+kRpN0zgdyaC4m6EsOPRQLyOYJtVRpCae3FMGhbq3OmbrFCR9XZ4TvprIQm8WBoobBUCRNrclT5bX/K1KcWZv8GsGFzyQw6ZHRAdci7wHEaYSES/G3qI="
                frmAvance.TFactura = True
                frmAvance.Refresh()
            Else
                '*********************************************************************************************************************************************
                Dim TimbradoPDFResponse As XmlNode = Nothing
                ' Sends the sealed XML text and the package period to the stamping service.
                ' A network or service exception ends the run with ERR:TIMBRADO after the
                ' working files are removed. GenerarTimbrado parses the returned node into
                ' Complemento, or sets ERR:TIMBRADO.
                Dim Timbrado As New TimbradoFEProduccion.wsTimbrado
                Try
                    TimbradoPDFResponse = Timbrado.obtenerTimbrado(QuitarSaltosAUnArchivo(Path.Combine(RAU, "factura" & Comprobante.Folio & ".xml")), FechaDesde, FechaHasta)
                Catch exTim As Exception
                    CodError = "ERR:TIMBRADO"
                    MsgError = exTim.Message
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                    BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                    frmAvance.Hide()
                    frmAvance.Dispose()
                    Return False
                End Try
                GenerarTimbrado(TimbradoPDFResponse, Complemento, CodError, MsgError)
                frmAvance.TFactura = True
                frmAvance.Refresh()
                '**********************************************************************************************************************************************
            End If
            '**********************************************************************************************************************************************
            If CodError.Trim = "" Or CodError = "WARNING" Then
                If VersionDeDemostracion = False Then
                    Dim CError As String = ""
                    Dim MError As String = ""
                    ' A failed count only replaces CodError/MsgError when the helper returned
                    ' a code. Either way the run continues, because the invoice is already
                    ' stamped.
                    If oPGTimbres.ContabilizarUnTimbreUtilizado(IdClientePQT, IdPaquete, CError, MError) = False Then
                        If CError > "" Then
                            CodError = CError
                            MsgError = MError
                        End If
                    End If
                    rsInformacion = Nothing
                    rsInformacion = oMantAlmacenes.IncrementaConsecutivoFacturas(BaseDeDatos, Servidor, IdVentaE)
                    If rsInformacion.HasRows Then
                        rsInformacion.Read()
                        ' Only an explicit NOK result raises the counter message. Any other
                        ' value, and a reply without rows, never stops the run.
                        If rsInformacion("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al incrementar el consecutivo de facturas local. Notifique a su administrador de sistema.", MsgBoxStyle.Critical, "ERROR AL OBTENER INFORMACION")
                        End If
                    Else
                        MsgBox("Ocurrio un error al incrementar el consecutivo de facturas. Notifique a su administrador de sistema.", MsgBoxStyle.Critical, "ERROR AL OBTENER INFORMACION")
                    End If
                    rsInformacion.Close()
                End If
            Else
                ' A stamping error shows the service codes when TipoDeProceso is set. It
                ' removes the working files and returns False before anything is saved or
                ' counted.
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
            '**********************************************************************************************************************************************
            GeneraFacturaXML(Comprobante, InformacionGlobal, Relacionados, Relacionado, Emisor, Receptor, Concepto, ConImpT, ConImpR,
                             ConACT, ConIA, ConCP, ConCC, ConPT, ConPTIA, Impuestos, ImpR, ImpT, Complemento, Addenda,
                             PCECFDI, PCGCFDISP, Folio, Decimales, True)
            frmAvance.GXML = True
            If File.Exists(Path.Combine(RAU, "factura" & Comprobante.Folio & ".xml")) = False Then
                CodError = "ERR:FACTURA.XML"
                MsgError = "No existe el archivo de factura XML sellado correspondiente. PROCESO CANCELADO"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
            '5.1 GENERAR CODIGO BIDIMENCIONAL QR 
            Dim oCodigoQR As New clsGeneraCodigoQR40
            oCodigoQR.GenerarQR(RAU, "CodigoQR" & Comprobante.Folio & ".jpg", Emisor.Rfc, Receptor.Rfc, Comprobante.Total, Complemento.UUID, Comprobante.Sello, CodError, MsgError)
            If File.Exists(Path.Combine(RAU, "CodigoQR" & Comprobante.Folio & ".jpg")) = False Then
                CodError = "ERR:CODIGOQR.JPG"
                MsgError = "No se genero el codigo bidimensional QR correspondiente. PROCESO CANCELADO"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
            ' Image.FromFile keeps the jpg locked until disposed. CargarImagen is called with
            ' the image's own width and height, so the ratio is 1 and it returns a full-size
            ' copy. After IMG.Dispose, pbCode holds an image that does not depend on the file.
            Dim IMG As Image = Image.FromFile(Path.Combine(RAU, "CodigoQR" & Comprobante.Folio & ".jpg"))
            Try
                pbCode = New PictureBox
                pbCode.Image = CargarImagen(IMG, IMG.Width, IMG.Height)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            IMG.Dispose()
            '1. OBTENER CADENA ORIGINAL DEL TIMBRE FISCAL DIGITAL
            Complemento.CadenaOriginal = "||"
            Complemento.CadenaOriginal &= Complemento.Version & "|"
            Complemento.CadenaOriginal &= Complemento.UUID & "|"
            Complemento.CadenaOriginal &= Complemento.FechaTimbrado & "|"
            Complemento.CadenaOriginal &= Complemento.RfcProvCertif & "|"
            If IsNothing(Complemento.Leyenda) = False Then
                '20231023
                If Complemento.Leyenda.ToString.Trim > "" Then
                    Complemento.CadenaOriginal &= Complemento.Leyenda & "|"
                End If
            End If
            Complemento.CadenaOriginal &= Complemento.SelloCFD & "|"
            Complemento.CadenaOriginal &= Complemento.NoCertificadoSAT & "||"
            '*********************************************************************************************************************************************
            '2. MOVER LA FACTURA FISICA A LA CARPETA DE FACTURA
            '3. MOVER EL LOGSHELLERR A LA CARPETA DE LOG.
            Try
                ' The final XML becomes Rfc_factura_yyyyMMdd_SerieFolio.xml in RAF_XML, using
                ' the first ten characters of Fecha with dashes removed. Issuer AAA, date
                ' YYYY-MM-DD, series A and folio 15 give AAA_factura_YYYYMMDD_A15.xml. Both
                ' moves share one Try: if the first throws, for instance because the target
                ' already exists, the log move is skipped and the run stops with an error.
                File.Move(Path.Combine(RAU, "factura" & Comprobante.Folio & ".xml"), Path.Combine(RAF_XML, Emisor.Rfc.Trim & "_factura_" & Replace(Mid(Comprobante.Fecha.Trim, 1, 10), "-", "") & "_" & Comprobante.Serie.Trim & Comprobante.Folio.Trim & ".xml"))
                File.Move(Path.Combine(RAU, "logShellErr_CO" & Comprobante.Folio & ".txt"), Path.Combine(RAF_LOG, "logShellErr_CO" & Emisor.Rfc.Trim & "_factura_" & Replace(Mid(Comprobante.Fecha.Trim, 1, 10), "-", "") & "_" & Comprobante.Serie.Trim & Comprobante.Folio.Trim & ".txt"))
            Catch ex As Exception
                'ocurre que el log no se creo y da error
                If File.Exists(Path.Combine(RAU, "factura" & Comprobante.Folio & ".xml")) Then
                    CodError = "ERR:FACTURA.XML"
                    MsgError = "No se movio el archivo de factura XML. " & ex.Message & " PROCESO CANCELADO"
                    If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                    If File.Exists(Path.Combine(RAU, NombreKey.Trim)) Then File.Delete(Path.Combine(RAU, NombreKey.Trim))
                    frmAvance.Hide()
                    frmAvance.Dispose()
                    Return False
                End If
            End Try
            '4.- BORRAR ARCHIVOS PARA GENERAR LA FACTURA
            BorrarArchivosGenerados(RAU, NombreKey, NombreCer, Comprobante.Folio, Comprobante.Serie)
            '*************************************************************************************************************************************************
            bandera = False
            frmAvance.GrabandoInformacion = True
            ' Saving starts with a call that creates the invoice row and returns IdFacturaE.
            ' Every later save is keyed by that id. If this first result is not OK, none of
            ' the later saves run and IdFacturaE keeps the value the caller passed in.
            rsFE = oMantCFDI40.GrabarDatosComprobante40(BaseDeDatos,
                                                    Servidor,
                                                    IdVentaE,
                                                    Comprobante.TipoDeComprobante)
            If rsFE.HasRows Then
                rsFE.Read()
                If rsFE("Resultado") = "OK" Then
                    IdFacturaE = rsFE("IdFacturaE")
                    bandera = True
                    rsFE.Close()
                    'seguir inserando con lo que necesita FacturasE para garbar datos del cliente
                    rsFE = oMantCFDI40.RegrabarDatosComprobante40(BaseDeDatos,
                                                                 Servidor,
                                                                 IdFacturaE,
                                                                 Comprobante.Version,
                                                                 Comprobante.Serie,
                                                                 Comprobante.Folio,
                                                                 Comprobante.Fecha,
                                                                 Comprobante.Sello,
                                                                 Comprobante.FormaDePago,
                                                                 Comprobante.NoCertificado,
                                                                 Comprobante.Certificado,
                                                                 Comprobante.CondicionesDePago,
                                                                 Comprobante.SubTotal,
                                                                 Comprobante.Descuento,
                                                                 Comprobante.TipoCambio,
                                                                 Comprobante.Moneda,
                                                                 Comprobante.Total,
                                                                 Comprobante.ImporteEnLEtra,
                                                                 Comprobante.TipoDeComprobante,
                                                                 Comprobante.Exportacion,
                                                                 Comprobante.MetodoPago,
                                                                 Comprobante.LugarExpedicion,
                                                                 Comprobante.Confirmacion,
                                                                 Impuestos.TotalImpuestosRetenidos,
                                                                 Impuestos.TotalImpuestosTrasladados)
                    ' A reply without rows leaves bandera True. Only a returned row whose
                    ' Resultado is not OK stops the following groups.
                    If rsFE.HasRows Then
                        rsFE.Read()
                        If Not rsFE("Resultado") = "OK" Then
                            bandera = False
                        Else
                            rsFE.Close()
                        End If
                    End If
                    If bandera Then
                        ' Global information is saved whenever Periodicidad is set.
                        ' GeneraFacturaXML writes it into the XML only when the receiver RFC
                        ' and name also match its fixed values.
                        If IsNothing(InformacionGlobal.Periodicidad) = False Then
                            rsFE = oMantCFDI40.GrabarInformacionGlobal40(BaseDeDatos,
                                                                         Servidor,
                                                                         IdFacturaE,
                                                                         InformacionGlobal.Periodicidad,
                                                                         InformacionGlobal.Meses,
                                                                         InformacionGlobal.Año)
                            If rsFE.HasRows Then
                                rsFE.Read()
                                If Not rsFE("Resultado") = "OK" Then
                                    bandera = False
                                Else
                                    'seguir inserando con lo que necesita FacturasE para garbar datos del cliente
                                    rsFE.Close()
                                End If
                            End If
                        End If
                    End If
                    If bandera Then
                        ' One row per related UUID is saved, all with the same TipoDeRelacion.
                        ' Nothing entries in the array are skipped.
                        If IsNothing(Relacionado.UUID) = False Then
                            For Fila = 0 To UBound(Relacionado.UUID)
                                If IsNothing(Relacionado.UUID(Fila)) = False Then
                                    rsFE = oMantCFDI40.GrabarUUIDRelacionados40(BaseDeDatos,
                                                                                Servidor,
                                                                                IdFacturaE,
                                                                                Relacionados.TipoDeRelacion,
                                                                                Relacionado.UUID(Fila))
                                    If rsFE.HasRows Then
                                        rsFE.Read()
                                        If Not rsFE("Resultado") = "OK" Then
                                            bandera = False
                                            rsFE.Close()
                                        Else
                                            'seguir inserando con lo que necesita FacturasE para garbar datos del cliente
                                            rsFE.Close()
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                    If bandera Then
                        rsFE = oMantCFDI40.RegrabarDatosEmisor40(BaseDeDatos,
                                                              Servidor,
                                                              IdFacturaE,
                                                              Emisor.Numero,
                                                              Emisor.Rfc,
                                                              Emisor.Nombre,
                                                              Emisor.RegimenFiscal,
                                                              Emisor.FacAtrAdquiriente)
                        If rsFE.HasRows Then
                            rsFE.Read()
                            If Not rsFE("Resultado") = "OK" Then
                                bandera = False
                            Else
                                'seguir inserando con lo que necesita FacturasE para garbar datos del cliente
                                rsFE.Close()
                            End If
                        End If
                    End If
                    If bandera Then
                        rsFE = oMantCFDI40.RegrabarDatosReceptor40(BaseDeDatos,
                                                              Servidor,
                                                              IdFacturaE,
                                                              Receptor.Numero,
                                                              Receptor.Rfc,
                                                              Receptor.Nombre,
                                                              Receptor.DomicilioFiscalReceptor,
                                                              Receptor.ResidenciaFiscal,
                                                              Receptor.NumRegIdTrib,
                                                              Receptor.RegimenFiscalReceptor,
                                                              Receptor.UsoCFDI)
                        If rsFE.HasRows Then
                            rsFE.Read()
                            If Not rsFE("Resultado") = "OK" Then
                                bandera = False
                            Else
                                'seguir inserando con lo que necesita FacturasE para garbar datos del cliente
                                rsFE.Close()
                            End If
                        End If
                    End If
                    ' Concepts are saved one per index of the parallel Concepto arrays. After
                    ' a concept is saved OK, its Secuencia becomes ConceptoId. Taxes,
                    ' third-party data, customs numbers, property accounts and parts are then
                    ' saved by matching their own Secuencia to it. The results of those child
                    ' saves are not read; only the concept's own result can clear bandera.
                    If bandera Then
                        For Fila = 0 To UBound(Concepto.Cantidad)
                            Dim ConceptoId As Object = Nothing
                            rsFE = oMantCFDI40.GrabarDatosConcepto40(BaseDeDatos,
                                                                Servidor,
                                                                IdFacturaE,
                                                                Concepto.Secuencia(Fila),
                                                                Concepto.ClaveProdServ(Fila),
                                                                Concepto.NoIdentificacion(Fila),
                                                                Concepto.Cantidad(Fila),
                                                                Concepto.ClaveUnidad(Fila),
                                                                Concepto.Unidad(Fila),
                                                                Concepto.Descripcion(Fila),
                                                                Concepto.ValorUnitario(Fila),
                                                                Concepto.Importe(Fila),
                                                                Concepto.Descuento(Fila),
                                                                Concepto.ObjetoImp(Fila))
                            If rsFE.HasRows Then
                                rsFE.Read()
                                If rsFE("Resultado") = "OK" Then
                                    ConceptoId = Concepto.Secuencia(Fila)
                                    rsFE.Close()
                                    ' Withholdings are stored with type "R" and transfers
                                    ' below with type "T", through the same procedure. Rows
                                    ' with a Nothing Impuesto are skipped.
                                    If IsNothing(ConImpR.Importe) = False Then
                                        Dim TI As Integer = 0
                                        TI = UBound(ConImpR.Importe)
                                        For filaTR = 0 To TI
                                            If IsNothing(ConImpR.Impuesto(filaTR)) = False Then
                                                If ConImpR.Secuencia(filaTR) = Concepto.Secuencia(Fila) Then
                                                    rsFE = oMantCFDI40.GrabarDatosImpuestosRT40(BaseDeDatos,
                                                                                          Servidor,
                                                                                          IdFacturaE,
                                                                                          ConceptoId,
                                                                                          ConImpR.Base(filaTR),
                                                                                          "R",
                                                                                          ConImpR.Impuesto(filaTR),
                                                                                          ConImpR.TipoFactor(filaTR),
                                                                                          ConImpR.TasaOCuota(filaTR),
                                                                                          ConImpR.Importe(filaTR),
                                                                                          ConImpR.ClaveImpuesto(filaTR),
                                                                                          ConImpR.Porcentaje(filaTR))
                                                    rsFE.Close()
                                                End If
                                            End If
                                        Next
                                    End If
                                    If IsNothing(ConImpT.Importe) = False Then
                                        Dim IR As Integer = 0
                                        IR = UBound(ConImpT.Importe)
                                        For filaRet = 0 To IR
                                            If IsNothing(ConImpT.Impuesto(filaRet)) = False Then
                                                If ConImpT.Secuencia(filaRet) = Concepto.Secuencia(Fila) Then
                                                    rsFE = oMantCFDI40.GrabarDatosImpuestosRT40(BaseDeDatos,
                                                                                          Servidor,
                                                                                          IdFacturaE,
                                                                                          ConceptoId,
                                                                                          ConImpT.Base(filaRet),
                                                                                          "T",
                                                                                          ConImpT.Impuesto(filaRet),
                                                                                          ConImpT.TipoFactor(filaRet),
                                                                                          ConImpT.TasaOCuota(filaRet),
                                                                                          ConImpT.Importe(filaRet),
                                                                                          ConImpT.ClaveImpuesto(filaRet),
                                                                                          ConImpT.Porcentaje(filaRet))
                                                    rsFE.Close()
                                                End If
                                            End If
                                        Next
                                    End If
                                    rsFE.Close()
                                    If IsNothing(ConACT.RfcACuentaTerceros) = False Then
                                        Dim IC As Integer = 0
                                        IC = UBound(ConACT.RfcACuentaTerceros)
                                        For filaRet = 0 To IC
                                            If ConACT.Secuencia(filaRet) = Concepto.Secuencia(Fila) Then
                                                rsFE = oMantCFDI40.GrabarDatosACuentaTerceros40(BaseDeDatos,
                                                                                       Servidor,
                                                                                       IdFacturaE,
                                                                                       ConceptoId,
                                                                                       ConACT.RfcACuentaTerceros(filaRet),
                                                                                       ConACT.NombreACuentaTerceros(filaRet),
                                                                                       ConACT.RegimenFiscalACuentaTerceros(filaRet),
                                                                                       ConACT.DomicilioFiscalACuentaTerceros(filaRet))
                                                rsFE.Close()
                                            End If
                                        Next
                                    End If
                                    rsFE.Close()
                                    If IsNothing(ConIA.NumeroPedimento) = False Then
                                        Dim IC As Integer = 0
                                        IC = UBound(ConIA.NumeroPedimento)
                                        For filaRet = 0 To IC
                                            If ConIA.Secuencia(filaRet) = Concepto.Secuencia(Fila) Then
                                                rsFE = oMantCFDI40.GrabarDatosInformacionAduanera40(BaseDeDatos,
                                                                                       Servidor,
                                                                                       IdFacturaE,
                                                                                       ConceptoId,
                                                                                       ConIA.NumeroPedimento(filaRet))
                                                rsFE.Close()
                                            End If
                                        Next
                                    End If
                                    rsFE.Close()
                                    If IsNothing(ConCP.Numero) = False Then
                                        Dim IC As Integer = 0
                                        IC = UBound(ConCP.Numero)
                                        For filaRet = 0 To IC
                                            If ConCP.Secuencia(filaRet) = Concepto.Secuencia(Fila) Then
                                                rsFE = oMantCFDI40.GrabarDatosCuentaPredial40(BaseDeDatos,
                                                                                       Servidor,
                                                                                       IdFacturaE,
                                                                                       ConceptoId,
                                                                                       ConCP.Numero(filaRet))
                                                rsFE.Close()
                                            End If
                                        Next
                                    End If
                                    rsFE.Close()
                                    If IsNothing(ConPT.Cantidad) = False Then
                                        Dim PI As Integer = UBound(ConPT.Cantidad)
                                        For CP = 0 To PI
                                            If IsNothing(ConPT.ClaveProdServ(CP)) = False Then
                                                If ConPT.Secuencia(CP) = Concepto.Secuencia(Fila) Then
                                                    rsFE = oMantCFDI40.GrabarDatosParte40(BaseDeDatos,
                                                                                           Servidor,
                                                                                           IdFacturaE,
                                                                                           ConceptoId,
                                                                                           ConPT.ClaveProdServ(CP),
                                                                                           ConPT.NoIdentificacion(CP),
                                                                                           ConPT.Cantidad(CP),
                                                                                           ConPT.Unidad(CP),
                                                                                           ConPT.Descripcion(CP),
                                                                                           ConPT.ValorUnitario(CP),
                                                                                           ConPT.Importe(CP))
                                                    If rsFE.HasRows Then
                                                        rsFE.Read()
                                                        If rsFE("Resultado") = "OK" Then
                                                            rsFE.Close()
                                                            If IsNothing(ConPTIA.NumeroPedimento) = False Then
                                                                Dim MI As Integer = 0
                                                                MI = UBound(ConPTIA.NumeroPedimento)
                                                                For nP = 0 To MI
                                                                    If ConPTIA.Secuencia(nP) = Concepto.Secuencia(Fila) Then
                                                                        rsFE = oMantCFDI40.GrabarDatosIAPorParte40(BaseDeDatos,
                                                                                               Servidor,
                                                                                               IdFacturaE,
                                                                                               ConceptoId,
                                                                                               ConPTIA.NumeroPedimento(nP))
                                                                        rsFE.Close()
                                                                    End If
                                                                Next
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End If
                                Else
                                    ' A concept whose save is not OK clears bandera, which
                                    ' skips the stamp save below. The loop still continues
                                    ' with the remaining concepts.
                                    bandera = False
                                    rsFE.Close()
                                End If
                            End If
                        Next
                    End If
                    ' The stamp record stores the TFD fields, the QR as BMP bytes (or DBNull
                    ' when no image is available) and the stamp chain built above. Its result
                    ' is read but does not change anything.
                    If bandera Then
                        '20231023
                        rsFE = oMantCFDI40.RegrabarDatosComplementoTFD40(BaseDeDatos, Servidor, IdFacturaE,
                                                              Complemento.Version, Complemento.UUID, Complemento.FechaTimbrado,
                                                              Complemento.RfcProvCertif, Complemento.Leyenda,
                                                              Complemento.SelloCFD, Complemento.NoCertificadoSAT, Complemento.SelloSAT,
                                                              Image2Bytes(pbCode), Complemento.CadenaOriginal)
                        If rsFE.HasRows Then
                            rsFE.Read()
                            If rsFE("Resultado") = "OK" Then
                                'seguir inserando con lo que necesita FacturasE para garbar datos del cliente
                            End If
                        End If
                        rsFE.Close()
                    End If
                    '*********************************************************************************************************************************************
                End If
            End If
            If Not rsFE.IsClosed Then rsFE.Close()
            ' The PDF report and the True result run only when the save block ended with
            ' bandera set.
            If bandera = False Then
                CodError = "ERR:GRABAR"
                MsgError = "No se grabo la informacion de la factura. PROCESO CANCELADO"
                If TipoDeProceso Then MsgBox(CodError & " " & MsgError, vbOKOnly)
                frmAvance.Hide()
                frmAvance.Dispose()
                Return False
            End If
            frmAvance.GInformacion = True
            '*********************************************************************************************************************************************
            '7. GENERAR REPORTE PDF CON LA INFORMACION OBTENIDA POR INTEGRACION ANTERIOR
            frmAvance.Refresh()
            ' CXML is the bare file name returned as NombreXML. CFXML concatenates RAF_XML and
            ' that name with no separator added, and is returned as ArchivoXML.
            Dim CXML As String = Emisor.Rfc.Trim & "_factura_" & Replace(Mid(Comprobante.Fecha.Trim, 1, 10), "-", "") & "_" & Comprobante.Serie.Trim & Comprobante.Folio.Trim & ".xml"
            Dim CFXML As String = RAF_XML & Emisor.Rfc.Trim & "_factura_" & Replace(Mid(Comprobante.Fecha.Trim, 1, 10), "-", "") & "_" & Comprobante.Serie.Trim & Comprobante.Folio.Trim & ".xml"
            Dim NombreDelPDF As String = ""
            Dim AchivoPDF As String = ""
            frmAvance.GenerandoImpresion = True
            ' The PDF is generated from the saved data for IdFacturaE. Its name and full path
            ' come back through the two ByRef strings, which are then copied to the caller's
            ' outputs.
            oRptFact40.GenerarReporteDeFactura40(Servidor, BaseDeDatos, IdFacturaE, "", IncluirAddenda, NombreDelPDF, AchivoPDF)
            NombreXML = CXML
            ArchivoXML = CFXML
            NombrePDF = NombreDelPDF
            ArchivoPDF = AchivoPDF
            'ocultar() de formualrio
            frmAvance.Hide()
            frmAvance.Dispose()
            Return True
        Else
            '*********************************************************************************************************************************************
            '9. GRABAR LA FACTURA EN EL SISTEMA
            '*********************************************************************************************************************************************
            'ESTO SE HIZO EN VENTAS
            '*********************************************************************************************************************************************
            'ocultar() de formualrio
            frmAvance.Hide()
            frmAvance.Dispose()
            Return False
        End If
    End Function

#End Region

#Region "Metodos privados"

    ''' <summary>
    ''' Signs the chain with RSA over SHA-256. The key is loaded from its XML string form, the
    ''' chain is encoded as UTF-8 and the signature is returned in Base64. GetBytes does not add
    ''' the byte-order mark, even though the encoding was created with it enabled, so only the
    ''' chain characters are hashed. Any exception returns "" with ERR:GENSELLO; success leaves
    ''' CodError untouched.
    ''' </summary>
    Private Function GetSello(XMLKey As String, CadenaOriginal As String, ByRef CodError As String, ByRef MsgError As String) As String

        Dim rsapriva As New RSACryptoServiceProvider
        Dim utf As New System.Text.UTF8Encoding(True)
        Dim square256 As New SHA256CryptoServiceProvider
        Dim bytsCadenerOriginal As Byte()
        Dim bytsSello As Byte()
        Try
            '*************************
            rsapriva.FromXmlString(XMLKey)
            bytsCadenerOriginal = utf.GetBytes(CadenaOriginal)
            ' Passing a SHA256CryptoServiceProvider selects SHA-256.
            ' RSACryptoServiceProvider.SignData applies PKCS#1 v1.5 padding.
            bytsSello = rsapriva.SignData(bytsCadenerOriginal, square256)
            GetSello = Convert.ToBase64String(bytsSello)
        Catch ex As Exception
            CodError = "ERR:GENSELLO"
            MsgError = "Fallo en el proceso de generacion del sello"
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns either a byte array holding the image in BMP form or DBNull.Value, so the result
    ''' can go straight into a stored-procedure parameter. A Nothing PictureBox gives DBNull. A
    ''' Nothing image makes the Bitmap constructor throw, which is caught and also gives DBNull.
    ''' </summary>
    Private Function Image2Bytes(ByVal PB As PictureBox)
        Dim stream As New MemoryStream()
        If IsNothing(PB) = False Then
            Try
                Dim b As New Bitmap(PB.Image)
                b.Save(stream, ImageFormat.Bmp)
                Image2Bytes = stream.ToArray
                b.Dispose()
                stream.Close()
            Catch ex As Exception
                Return DBNull.Value
            End Try
        Else
            Image2Bytes = DBNull.Value
        End If
    End Function

    ''' <summary>
    ''' Scales an image to fit inside Ancho×Alto, keeping its proportions, using the smaller of
    ''' the two ratios. A 200×100 image into 100×100 gives ratios 0.5 and 1, so 0.5 is used and
    ''' the result is 100×50. An image already smaller than both limits keeps ratio 1 and is
    ''' never enlarged. Running out of memory returns Nothing.
    ''' </summary>
    Private Function CargarImagen(Imagen As Image, Ancho As Integer, Alto As Integer) As Image
        Try
            'Variables locales
            Dim RatioWidth As Double
            Dim RatioHeight As Double
            Dim Ratio As Double = 0
            'Calculamos las proporciones
            RatioWidth = Ancho / Imagen.Width
            RatioHeight = Alto / Imagen.Height
            'Menor proporción con mayor tamaño
            If RatioHeight >= RatioWidth Then
                Ratio = RatioWidth
            Else
                Ratio = RatioHeight
            End If
            'Si es menos grande que el tamaño original, no necesita el reescalado
            If Imagen.Width < Ancho And Imagen.Height < Alto Then
                Ratio = 1
            End If
            'Creamos la miniatura
            Return Imagen.GetThumbnailImage(Imagen.Width * Ratio, Imagen.Height * Ratio, CallBack, IntPtr.Zero)
        Catch ex As OutOfMemoryException
            'No tiene memoria para procesar la imagen
            Debug.Print(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes the whole CFDI 4.0 document for the current values to RAU &amp; "factura" &amp;
    ''' Folio &amp; ".xml", overwriting any earlier pass. The file is closed before returning,
    ''' so the stylesheet, the file reader and the stamping call can open it right after.
    ''' Timbrar decides whether the stamp complement is included. The function always returns
    ''' True; writer errors surface as exceptions.
    ''' </summary>
    Private Function GeneraFacturaXML(ByRef Comprobante As Comprobante4_0,
                                      ByVal InformacionGlobal As Comprobante4_0.InformacionGlobal4_0,
                                      ByVal Relacionados As Comprobante4_0.Relacionados4_0,
                                      ByVal Relacionado As Comprobante4_0.Relacionados4_0.Relacionado4_0,
                                      ByVal Emisor As Comprobante4_0.Emisor4_0,
                                      ByVal Receptor As Comprobante4_0.Receptor4_0,
                                      ByVal Concepto As Comprobante4_0.Conceptos4_0.Concepto4_0,
                                      ByVal ConImpT As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0,
                                      ByVal ConImpR As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0,
                                      ByVal ConACT As Comprobante4_0.Conceptos4_0.Concepto4_0.ACuentaTerceros4_0,
                                      ByVal ConIA As Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0,
                                      ByVal ConCP As Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0,
                                      ByVal ConCC As Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0,
                                      ByVal ConPT As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0,
                                      ByVal ConPTIA As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0,
                                      ByVal Impuestos As Comprobante4_0.Impuestos4_0,
                                      ByVal ImpR As Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0,
                                      ByVal ImpT As Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0,
                                      ByVal Complemento As TimbreFiscalDigital4_0,
                                      ByVal Addenda As Comprobante4_0.Addenda4_0,
                                      ByVal PCECFDI As Boolean, ByVal PCGCFDISP As Boolean,
                                      ByVal Folio As Long, ByVal Decimales As Integer, ByVal Timbrar As Boolean) As Boolean
        Dim regresa As Boolean = True
        Dim DDTR As New XmlTextWriter(RAU & "factura" & Comprobante.Folio & ".xml", System.Text.Encoding.UTF8)
        Dim Fila As Integer = 0
        ' Amount pattern with Decimales fixed places; with Decimales = 2 it is ##########0.00,
        ' so 1234.5 is written as 1234.50. Quantities always use six places, so 3 becomes
        ' 3.000000.
        Dim mdFormato As String = "##########0." & New String("0", Decimales)
        Dim mdFormatoCantidad As String = "##########0.000000"
        Dim mdFormatoTC As String = "##########0.000000"
        '*********************************************************************************
        DDTR.Formatting = Xml.Formatting.None
        DDTR.WriteStartDocument(False)

        DDTR.WriteStartElement("cfdi:Comprobante")
        DDTR.WriteAttributeString("Version", Comprobante.Version.Trim)
        ' In VB a Nothing string compares as empty, so Serie and Folio are omitted when
        ' Nothing or "".
        If Comprobante.Serie > "" Then DDTR.WriteAttributeString("Serie", Comprobante.Serie.Trim)
        If Comprobante.Folio > "" Then DDTR.WriteAttributeString("Folio", Comprobante.Folio.Trim)
        DDTR.WriteAttributeString("Fecha", Comprobante.Fecha.Trim)
        DDTR.WriteAttributeString("Sello", Comprobante.Sello.Trim)
        ' FormaPago is left out for types P and T, and CondicionesDePago for P, T and N.
        ' MetodoPago is likewise left out for P and T.
        If Comprobante.TipoDeComprobante = "P" Or Comprobante.TipoDeComprobante = "T" Then
        Else
            DDTR.WriteAttributeString("FormaPago", Comprobante.FormaDePago.Trim)
        End If
        DDTR.WriteAttributeString("NoCertificado", Comprobante.NoCertificado.Trim)
        DDTR.WriteAttributeString("Certificado", Comprobante.Certificado.Trim)
        If Comprobante.TipoDeComprobante = "P" Or Comprobante.TipoDeComprobante = "T" Or Comprobante.TipoDeComprobante = "N" Then
        Else
            If Comprobante.CondicionesDePago > "" Then DDTR.WriteAttributeString("CondicionesDePago", Comprobante.CondicionesDePago)
        End If

        DDTR.WriteAttributeString("SubTotal", Format(Comprobante.SubTotal, mdFormato))
        ' Descuento is written only when it is above zero. TipoCambio is written only when it
        ' is positive and the currency is neither MXN nor XXX; it uses mdFormatoTC, not the
        ' amount pattern.
        If Comprobante.Descuento > 0 Then DDTR.WriteAttributeString("Descuento", Format(Comprobante.Descuento, mdFormato))
        DDTR.WriteAttributeString("Moneda", Comprobante.Moneda)
        If Comprobante.TipoCambio > 0 Then
            If Comprobante.Moneda.Trim = "MXN" Or Comprobante.Moneda.Trim = "XXX" Then
            Else
                DDTR.WriteAttributeString("TipoCambio", Format(Comprobante.TipoCambio, mdFormatoTC))
            End If
        End If
        DDTR.WriteAttributeString("Total", Format(Comprobante.Total, mdFormato))
        DDTR.WriteAttributeString("TipoDeComprobante", Comprobante.TipoDeComprobante)
        DDTR.WriteAttributeString("Exportacion", Comprobante.Exportacion.Trim)
        If Comprobante.TipoDeComprobante = "P" Or Comprobante.TipoDeComprobante = "T" Then
        Else
            DDTR.WriteAttributeString("MetodoPago", Comprobante.MetodoPago)
        End If
        DDTR.WriteAttributeString("LugarExpedicion", Comprobante.LugarExpedicion)
        If Comprobante.Confirmacion > "" Then DDTR.WriteAttributeString("Confirmacion", Comprobante.Confirmacion)
        DDTR.WriteAttributeString("xmlns:cfdi", "http://www.sat.gob.mx/cfd/4")
        DDTR.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
        DDTR.WriteAttributeString("xsi:schemaLocation", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd")

        '******************************************************************************************************
        If IsNothing(InformacionGlobal.Periodicidad) = False Then
            If Receptor.Rfc = "XAXX010101000" And Receptor.Nombre = "PUBLICO EN GENERAL" Then
                DDTR.WriteStartElement("cfdi:InformacionGlobal")
                DDTR.WriteAttributeString("Periodicidad", InformacionGlobal.Periodicidad)
                DDTR.WriteAttributeString("Meses", InformacionGlobal.Meses)
                DDTR.WriteAttributeString("Año", InformacionGlobal.Año)
                DDTR.WriteEndElement()
            End If
        End If
        '******************************************************************************************************
        If IsNothing(Relacionado.UUID) = False Then
            DDTR.WriteStartElement("cfdi:CfdiRelacionados")
            DDTR.WriteAttributeString("TipoRelacion", Relacionados.TipoDeRelacion)
            For Fila = 0 To UBound(Relacionado.UUID)
                DDTR.WriteStartElement("cfdi:CfdiRelacionado")
                DDTR.WriteAttributeString("UUID", Relacionado.UUID(Fila).Trim)
                DDTR.WriteEndElement()
            Next
            DDTR.WriteEndElement()

        End If
        '******************************************************************************************************
        DDTR.WriteStartElement("cfdi:Emisor")
        DDTR.WriteAttributeString("Rfc", Emisor.Rfc)
        If Emisor.Nombre > "" Then DDTR.WriteAttributeString("Nombre", Emisor.Nombre)
        DDTR.WriteAttributeString("RegimenFiscal", Emisor.RegimenFiscal)
        ' FacAtrAdquiriente is written only when one of the two flags passed in by the caller
        ' is set.
        If PCECFDI Or PCGCFDISP Then
            DDTR.WriteAttributeString("FacAtrAdquiriente", Emisor.FacAtrAdquiriente)
        End If
        DDTR.WriteEndElement()

        DDTR.WriteStartElement("cfdi:Receptor")
        DDTR.WriteAttributeString("Rfc", Receptor.Rfc)
        DDTR.WriteAttributeString("Nombre", Receptor.Nombre)
        ' For either of the two fixed receiver RFC values, the issuing postal code
        ' LugarExpedicion is written as the receiver's fiscal address instead of the stored
        ' one.
        If Receptor.Rfc = "XAXX010101000" Or Receptor.Rfc = "XEXX010101000" Then
            DDTR.WriteAttributeString("DomicilioFiscalReceptor", Comprobante.LugarExpedicion)
        Else
            DDTR.WriteAttributeString("DomicilioFiscalReceptor", Receptor.DomicilioFiscalReceptor)
        End If
        ' ResidenciaFiscal, and NumRegIdTrib when present, are written only for receivers
        ' whose residence is not MEX.
        If Receptor.ResidenciaFiscal <> "MEX" Then
            DDTR.WriteAttributeString("ResidenciaFiscal", Receptor.ResidenciaFiscal)
        End If
        If Receptor.ResidenciaFiscal <> "MEX" Then
            If Receptor.NumRegIdTrib > "" Then
                DDTR.WriteAttributeString("NumRegIdTrib", Receptor.NumRegIdTrib)
            End If
        End If
        DDTR.WriteAttributeString("RegimenFiscalReceptor", Receptor.RegimenFiscalReceptor)
        DDTR.WriteAttributeString("UsoCFDI", Receptor.UsoCFDI)
        DDTR.WriteEndElement()
        DDTR.WriteStartElement("cfdi:Conceptos")
        ' The Concepto arrays are parallel and indexed together, with Cantidad setting the
        ' count. Every child list is linked to a concept through equal Secuencia values.
        Dim IDC As Integer = UBound(Concepto.Cantidad)
        For Fila = 0 To IDC
            DDTR.WriteStartElement("cfdi:Concepto")
            DDTR.WriteAttributeString("ClaveProdServ", Concepto.ClaveProdServ(Fila))
            If Concepto.NoIdentificacion(Fila) > "" Then
                DDTR.WriteAttributeString("NoIdentificacion", Concepto.NoIdentificacion(Fila).Trim)
            End If
            DDTR.WriteAttributeString("Cantidad", Format(Concepto.Cantidad(Fila), mdFormatoCantidad))
            DDTR.WriteAttributeString("ClaveUnidad", Concepto.ClaveUnidad(Fila))
            If Concepto.Unidad(Fila) > "" Then
                DDTR.WriteAttributeString("Unidad", Concepto.Unidad(Fila).Trim)
            End If
            DDTR.WriteAttributeString("Descripcion", Concepto.Descripcion(Fila).Trim)
            DDTR.WriteAttributeString("ValorUnitario", Format(Concepto.ValorUnitario(Fila), mdFormato))
            DDTR.WriteAttributeString("Importe", Format(Concepto.Importe(Fila), mdFormato))
            If Concepto.Descuento(Fila) > 0 Then DDTR.WriteAttributeString("Descuento", Format(Concepto.Descuento(Fila), mdFormato))
            DDTR.WriteAttributeString("ObjetoImp", Concepto.ObjetoImp(Fila).ToString.Trim)
            '******************************************************************************************************
            'bandera de impuestos
            ' A concept has transfers or withholdings when a row of its Secuencia has a positive
            ' Base; cfdi:Impuestos, cfdi:Traslados and cfdi:Retenciones are written only then.
            Dim lTraslados As Boolean = False
            For filaET = 0 To UBound(ConImpT.Base)
                If ConImpT.Secuencia(filaET) = Concepto.Secuencia(Fila) AndAlso ConImpT.Base(filaET) > 0 Then lTraslados = True
            Next
            Dim lRetenciones As Boolean = False
            For filaET = 0 To UBound(ConImpR.Base)
                If ConImpR.Secuencia(filaET) = Concepto.Secuencia(Fila) AndAlso ConImpR.Base(filaET) > 0 Then lRetenciones = True
            Next
            Dim lConImpuestos As Boolean = lTraslados Or lRetenciones
            If lConImpuestos Then DDTR.WriteStartElement("cfdi:Impuestos")
            If UBound(ConImpT.Base) < 0 Then
                If lConImpuestos And Concepto.ObjetoImp(Fila).ToString.Trim = "01" Then
                    DDTR.WriteAttributeString("ObjetoImp", Concepto.ObjetoImp(Fila).ToString.Trim)
                End If
            Else
                If lTraslados Then
                    DDTR.WriteStartElement("cfdi:Traslados")
                    If IsNothing(ConImpT.Base) = False Then
                        For filaET = 0 To UBound(ConImpT.Base)
                            ' A transfer is written only for rows with this concept's
                            ' Secuencia and a positive Base. TasaOCuota and Importe are added
                            ' only for factors Tasa or Cuota; any other factor gets just Base,
                            ' Impuesto and TipoFactor.
                            If ConImpT.Secuencia(filaET) = Concepto.Secuencia(Fila) Then
                                If ConImpT.Base(filaET) > 0 Then
                                    DDTR.WriteStartElement("cfdi:Traslado")
                                    DDTR.WriteAttributeString("Base", Format(ConImpT.Base(filaET), mdFormato))
                                    DDTR.WriteAttributeString("Impuesto", ConImpT.ClaveImpuesto(filaET).Trim)
                                    DDTR.WriteAttributeString("TipoFactor", ConImpT.TipoFactor(filaET).Trim)
                                    If ConImpT.TipoFactor(filaET).Trim = "Tasa" Or ConImpT.TipoFactor(filaET).Trim = "Cuota" Then
                                        DDTR.WriteAttributeString("TasaOCuota", ConImpT.TasaOCuota(filaET))
                                        DDTR.WriteAttributeString("Importe", Format(ConImpT.Importe(filaET), mdFormato))
                                    End If
                                    DDTR.WriteEndElement()
                                End If
                            End If
                        Next
                    End If
                    DDTR.WriteEndElement()
                End If
            End If
            If UBound(ConImpR.Base) < 0 Then
            Else
                If lRetenciones Then
                    DDTR.WriteStartElement("cfdi:Retenciones")
                    If IsNothing(ConImpR.Base) = False Then
                        For filaET = 0 To UBound(ConImpR.Base)
                            If ConImpR.Secuencia(filaET) = Concepto.Secuencia(Fila) Then
                                If ConImpR.Base(filaET) > 0 Then
                                    DDTR.WriteStartElement("cfdi:Retencion")
                                    DDTR.WriteAttributeString("Base", Format(ConImpR.Base(filaET), mdFormato))
                                    DDTR.WriteAttributeString("Impuesto", ConImpR.ClaveImpuesto(filaET))
                                    DDTR.WriteAttributeString("TipoFactor", ConImpR.TipoFactor(filaET).Trim)
                                    DDTR.WriteAttributeString("TasaOCuota", ConImpR.TasaOCuota(filaET))
                                    DDTR.WriteAttributeString("Importe", Format(ConImpR.Importe(filaET), mdFormato))
                                    DDTR.WriteEndElement()
                                End If
                            End If
                        Next
                    End If
                    DDTR.WriteEndElement()
                End If
            End If
            If lConImpuestos Then DDTR.WriteEndElement()

            ' Third-party data is written only for rows of this concept with a non-blank RFC.
            If IsNothing(ConACT.RfcACuentaTerceros) = False Then
                Dim lDatos As Boolean = False
                For filaET = 0 To UBound(ConACT.RfcACuentaTerceros)
                    If ConACT.Secuencia(filaET) = Concepto.Secuencia(Fila) Then
                        If ConACT.RfcACuentaTerceros(filaET) > "" Then
                            lDatos = True
                        End If
                    End If
                Next
                If lDatos Then
                    If IsNothing(ConACT.RfcACuentaTerceros) = False Then
                        For filaET = 0 To UBound(ConACT.Secuencia)
                            If ConACT.Secuencia(filaET) = Concepto.Secuencia(Fila) Then
                                If ConACT.RfcACuentaTerceros(filaET).Trim > "" Then
                                    DDTR.WriteStartElement("cfdi:ACuentaTerceros")
                                    DDTR.WriteAttributeString("RfcACuentaTerceros", ConACT.RfcACuentaTerceros(filaET).Trim)
                                    DDTR.WriteAttributeString("NombreACuentaTerceros", ConACT.NombreACuentaTerceros(filaET).Trim)
                                    DDTR.WriteAttributeString("RegimenFiscalACuentaTerceros", ConACT.RegimenFiscalACuentaTerceros(filaET).Trim)
                                    DDTR.WriteAttributeString("DomicilioFiscalACuentaTerceros", ConACT.DomicilioFiscalACuentaTerceros(filaET).Trim)
                                    DDTR.WriteEndElement()
                                End If
                            End If
                        Next
                    End If
                End If
            End If

            If IsNothing(ConIA.Secuencia) = False Then
                For filaET = 0 To UBound(ConIA.Secuencia)
                    If ConIA.Secuencia(filaET) = Concepto.Secuencia(Fila) Then
                        DDTR.WriteStartElement("cfdi:InformacionAduanera")
                        DDTR.WriteAttributeString("NumeroPedimento", ConIA.NumeroPedimento(filaET))
                        DDTR.WriteEndElement()
                    End If

                Next
            End If
            If IsNothing(ConCP.Secuencia) = False Then
                For filaET = 0 To UBound(ConCP.Secuencia)
                    If ConCP.Secuencia(filaET) = Concepto.Secuencia(Fila) Then
                        DDTR.WriteStartElement("cfdi:CuentaPredial")
                        DDTR.WriteAttributeString("Numero", ConCP.Numero(filaET))
                        DDTR.WriteEndElement()
                    End If
                Next
            End If
            If IsNothing(ConCC.Secuencia) = False Then
                DDTR.WriteStartElement("cfdi:ComplementoConcepto")
                For filaET = 0 To UBound(ConCC.Secuencia)
                    DDTR.WriteAttributeString("ComplementoConcepto", ConCC.ComplementoConcepto(filaET))
                Next
                DDTR.WriteEndElement()
            End If
            If IsNothing(ConPT.Secuencia) = False Then
                For filaET = 0 To UBound(ConPT.Secuencia)
                    If ConPT.Secuencia(filaET) = Concepto.Secuencia(Fila) Then
                    DDTR.WriteStartElement("cfdi:Parte")
                    DDTR.WriteAttributeString("ClaveProdServ", ConPT.ClaveProdServ(filaET))
                    DDTR.WriteAttributeString("NoIdentificacion", ConPT.NoIdentificacion(filaET))
                    DDTR.WriteAttributeString("Cantidad", Format(ConPT.Cantidad(filaET), mdFormatoCantidad))
                    DDTR.WriteAttributeString("Unidad", ConPT.Unidad(filaET))
                    DDTR.WriteAttributeString("Descripcion", ConPT.Descripcion(filaET))
                    DDTR.WriteAttributeString("ValorUnitario", Format(ConPT.ValorUnitario(filaET), mdFormato))
                    DDTR.WriteAttributeString("Importe", Format(ConPT.Importe(filaET), mdFormato))
                    If IsNothing(ConPTIA.Secuencia) = False Then
                        For filaND = 0 To UBound(ConPTIA.Secuencia)
                            If ConPTIA.Secuencia(filaND) = Concepto.Secuencia(Fila) Then
                                DDTR.WriteStartElement("cfdi:InformacionAduanera")
                                DDTR.WriteAttributeString("NumeroPedimento", ConPTIA.NumeroPedimento(filaND))
                                DDTR.WriteEndElement()
                            End If
                        Next
                    End If
                    DDTR.WriteEndElement()
                    End If
                Next
            End If
            '******************************************************************************************************
            DDTR.WriteEndElement() 'cierre Concepto
        Next
        DDTR.WriteEndElement() 'cierre Conceptos
        '******************************************************************************************************
        DDTR.WriteStartElement("cfdi:Impuestos")
        ' Whether the totals and the summary lists are written depends on element 0 of
        ' ImpR.Impuesto and ImpT.Impuesto being set, so both arrays must hold at least one
        ' element. Importe uses the amount pattern; Base and TasaOCuota are written as their
        ' default text.
        If IsNothing(ImpR.Impuesto(0)) = False Then
            DDTR.WriteAttributeString("TotalImpuestosRetenidos", Format(Impuestos.TotalImpuestosRetenidos, mdFormato))
        End If
        If IsNothing(ImpT.Impuesto(0)) = False Then
            DDTR.WriteAttributeString("TotalImpuestosTrasladados", Format(Impuestos.TotalImpuestosTrasladados, mdFormato))
        End If
        If IsNothing(ImpR.Impuesto(0)) = False Then
            DDTR.WriteStartElement("cfdi:Retenciones")
            For Fila = 0 To UBound(ImpR.Importe)
                DDTR.WriteStartElement("cfdi:Retencion")
                DDTR.WriteAttributeString("Impuesto", ImpR.Impuesto(Fila).Trim)
                DDTR.WriteAttributeString("Importe", Format(ImpR.Importe(Fila), mdFormato))
                DDTR.WriteEndElement()
            Next
            DDTR.WriteEndElement()
        End If
        If IsNothing(ImpT.Impuesto(0)) = False Then
            DDTR.WriteStartElement("cfdi:Traslados")
            For Fila = 0 To UBound(ImpT.Importe)
                DDTR.WriteStartElement("cfdi:Traslado")
                DDTR.WriteAttributeString("Base", ImpT.Base(Fila))
                DDTR.WriteAttributeString("Impuesto", ImpT.Impuesto(Fila).Trim)
                DDTR.WriteAttributeString("TipoFactor", ImpT.TipoFactor(Fila).Trim)
                DDTR.WriteAttributeString("TasaOCuota", ImpT.TasaOCuota(Fila))
                DDTR.WriteAttributeString("Importe", Format(ImpT.Importe(Fila), mdFormato))
                DDTR.WriteEndElement()
            Next
            DDTR.WriteEndElement()
        End If
        DDTR.WriteEndElement()
        '******************************************************************************************************
        If Timbrar Then
            DDTR.WriteStartElement("cfdi:Complemento")
            DDTR.WriteStartElement("tfd:TimbreFiscalDigital")
            DDTR.WriteAttributeString("xmlns:tfd", "http://www.sat.gob.mx/TimbreFiscalDigital")
            DDTR.WriteAttributeString("xmlns:tdCFDI", "http://www.sat.gob.mx/sitio_internet/cfd/tipoDatos/tdCFDI")
            DDTR.WriteAttributeString("Version", Complemento.Version)
            DDTR.WriteAttributeString("UUID", Complemento.UUID)
            DDTR.WriteAttributeString("FechaTimbrado", Complemento.FechaTimbrado)
            DDTR.WriteAttributeString("RfcProvCertif", Complemento.RfcProvCertif)
            DDTR.WriteAttributeString("SelloCFD", Complemento.SelloCFD)
            DDTR.WriteAttributeString("NoCertificadoSAT", Complemento.NoCertificadoSAT)
            DDTR.WriteAttributeString("SelloSAT", Complemento.SelloSAT)
            DDTR.WriteAttributeString("xsi:schemaLocation", "http://www.sat.gob.mx/sitio_internet/cfd/tipoDatos/tdCFDI/tdCFDI.xsd")
            DDTR.WriteEndElement()
            DDTR.WriteEndElement()
        End If
        DDTR.WriteEndElement()
        '*****************************************************************************
        DDTR.Flush()
        DDTR.Close()
        Return regresa
    End Function

    ''' <summary>
    ''' Fills Complemento from the stamping service reply. All fields are cleared first, so a
    ''' field missing from the reply ends up "". The esValido attribute decides between parsing
    ''' the stamp and collecting error codes; if the attribute is missing, Boolean.Parse or the
    ''' Value read throws. CodError is set only on the error branch.
    ''' </summary>
    Private Sub GenerarTimbrado(ByRef Respuesta As XmlNode, ByRef Complemento As TimbreFiscalDigital4_0,
                                      ByRef CodError As String, ByRef MsgError As String)
        Dim vRespuestas() As Object = Nothing
        Dim p As Integer = 0
        Complemento.Version = ""
        Complemento.UUID = ""
        Complemento.FechaTimbrado = ""
        Complemento.RfcProvCertif = ""
        Complemento.Leyenda = ""
        Complemento.SelloCFD = ""
        Complemento.NoCertificadoSAT = ""
        Complemento.SelloSAT = ""
        If Boolean.Parse(Respuesta.Attributes.GetNamedItem("esValido").Value) = True Then
            ' Split() with no arguments breaks the first child's markup on whitespace. Each
            ' token is then expected to look like Name="value", so a value that contains
            ' spaces keeps only its first word.
            vRespuestas = Respuesta.FirstChild.OuterXml.Split()
            For p = 0 To UBound(vRespuestas)
                If Mid(vRespuestas(p).ToString.Trim, 1, 8) = "Version=" Then
                    Complemento.Version = Mid(vRespuestas(p).ToString.Trim, 10, Len(vRespuestas(p).ToString.Trim) - 10)
                End If
                ' For each name, the value starts after the prefix plus the opening quote, and
                ' the final character is dropped. For example, UUID="ABC" has length 10, so
                ' Mid(token, 7, 3) gives ABC. The other names use the same arithmetic with
                ' their own prefix lengths.
                If Mid(vRespuestas(p).ToString.Trim, 1, 5) = "UUID=" Then
                    Complemento.UUID = Mid(vRespuestas(p).ToString.Trim, 7, Len(vRespuestas(p).ToString.Trim) - 7)
                End If
                If Mid(vRespuestas(p).ToString.Trim, 1, 14) = "FechaTimbrado=" Then
                    Complemento.FechaTimbrado = Mid(vRespuestas(p).ToString.Trim, 16, Len(vRespuestas(p).ToString.Trim) - 16)
                End If
                If Mid(vRespuestas(p).ToString.Trim, 1, 14) = "RfcProvCertif=" Then
                    Complemento.RfcProvCertif = Mid(vRespuestas(p).ToString.Trim, 16, Len(vRespuestas(p).ToString.Trim) - 16)
                End If
                If Mid(vRespuestas(p).ToString.Trim, 1, 8) = "Leyenda=" Then
                    Complemento.Leyenda = Mid(vRespuestas(p).ToString.Trim, 10, Len(vRespuestas(p).ToString.Trim) - 10)
                End If
                If Mid(vRespuestas(p).ToString.Trim, 1, 9) = "SelloCFD=" Then
                    Complemento.SelloCFD = Mid(vRespuestas(p).ToString.Trim, 11, Len(vRespuestas(p).ToString.Trim) - 11)
                End If
                If Mid(vRespuestas(p).ToString.Trim, 1, 17) = "NoCertificadoSAT=" Then
                    Complemento.NoCertificadoSAT = Mid(vRespuestas(p).ToString.Trim, 19, Len(vRespuestas(p).ToString.Trim) - 19)
                End If
                If Mid(vRespuestas(p).ToString.Trim, 1, 9) = "SelloSAT=" Then
                    Complemento.SelloSAT = Mid(vRespuestas(p).ToString.Trim, 11, Len(vRespuestas(p).ToString.Trim) - 11)
                End If
            Next
        Else
            ' The error branch joins every Error node's codigo and mensaje, one per line; Trim
            ' removes the surrounding line breaks.
            Dim SBERR As New StringBuilder
            SBERR.Append(vbCrLf)
            For Each errores As XmlNode In Respuesta.SelectNodes("//Error")
                SBERR.Append(errores.Attributes.GetNamedItem("codigo").Value + " - " + errores.Attributes.GetNamedItem("mensaje").Value + vbCrLf)
            Next
            MsgError = SBERR.ToString.Trim()
            CodError = "ERR:TIMBRADO"
        End If
    End Sub


#End Region

End Class
