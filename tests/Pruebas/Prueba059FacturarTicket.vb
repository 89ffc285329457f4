Imports Xunit

''' <summary>
''' Facturas > Facturar ticket (046's ucFacturarVenta in frmFacturarTicket) and the invoice it
''' issues through 059's clsFactura40.GenerarCFDI40. The screen passes the program's
''' test-invoicing setting (gFacturacionDePrueba, off as shipped), so it meets 011's stamp-package
''' check, a purchase check that refuses here; the work behind the check is tested by calling
''' GenerarCFDI40 in its own demonstration mode.
''' </summary>
Public Class Prueba059FacturarTicket

    ''' <summary>
    ''' A ticket of two products to a customer with its tax data is found by its number, its lines
    ''' and the customer's RFC, regime and CFDI use are shown, and the sale's total (its lines' amounts
    ''' hold their VAT, as the till writes them); Facturar stops at the stamp-package check with its
    ''' message, and no invoice is written.
    ''' </summary>
    <Fact>
    Public Sub UnTicketSeMuestraYSuFacturaSeDetieneEnLaRevisionDelPaqueteDeTimbres()
        Using contestador As New ContestadorDeMensajes
            Dim Cliente = Prueba044CancelarFacturas.Receptor("TORNILLOS DEL NORTE")
            Dim IdVentaE = PruebaVentas.Venta(3, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 250D})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v WHERE IdVentaE = " & IdVentaE, Cliente)
            PruebaVentas.Consulta("INSERT INTO VentasDImpuestos (IdVentaE, IdVentaD, Impuesto, TipoFactor, TasaOCuota, Importe) " &
                                  "SELECT IdVentaE, IdVentaD, '002', 'Tasa', 0.16, Importe - Importe / 1.16 FROM VentasD WHERE IdVentaE = @v", IdVentaE)
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "FacFacturarTicket")
            Prueba046Catalogos.Caja(f, "tbVenta").Text = CStr(IdVentaE)
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim productos = CType(Prueba046Catalogos.Caja(f, "dgvProductos"), DataGridView)
            Assert.Equal({"P1", "P2"}, productos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
            Assert.Equal({"TORNILLOS DEL NORTE", "XIA190128J61", "601", "G03"},
                         {"tbNombre", "tbRFC", "tbRegimenFiscal", "tbUsoCFDI"}.Select(Function(n) Prueba046Catalogos.Caja(f, n).Text).ToArray())
            Assert.Equal("250.00", Prueba046Catalogos.Caja(f, "tbTotal").Text)

            CType(Prueba046Catalogos.Caja(f, "btnFacturar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("ERR.PAQUETE") AndAlso m.Contains("Error al obtener las credenciales para facturacion"))
            Assert.Equal(0L, CLng(PruebaVentas.Consulta("SELECT COUNT(*) FROM Comprobante40 WHERE IdVentaE = @v", IdVentaE)(0)))
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>A sale number that does not exist is refused and nothing can be invoiced.</summary>
    <Fact>
    Public Sub UnaVentaQueNoExisteNoSeOfrece()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "FacFacturarTicket")
            Prueba046Catalogos.Caja(f, "tbVenta").Text = "999999"
            CType(Prueba046Catalogos.Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("La venta 999999 no existe"))
            Assert.False(CType(Prueba046Catalogos.Caja(f, "btnFacturar"), Button).Enabled)
            mdi.Dispose()
        End Using
    End Sub
    ''' <summary>
    ''' GenerarCFDI40 in its own demonstration mode (its VersionDeDemostracion parameter) on a paid
    ''' ticket of two products to a customer: the CFDI is built from the sale, its original chain
    ''' (059's stylesheet) sealed with the branch's key, the stamped XML kept in the branch's XML
    ''' folder and the invoice written with its lines; the printout is shown. The sale substitutes an
    ''' earlier invoice (relation 04, recorded as the till records the relation chosen with its print
    ''' choice): the CFDI and the invoice's rows carry it, and the printout shows it.
    ''' </summary>
    <Fact>
    Public Sub EnModoDeDemostracionLaVentaSeFacturaSellaYGuarda()
        Using contestador As New ContestadorDeMensajes
            Dim Carpeta = Prueba044CancelarFacturas.Emisor()
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cadenaoriginal_4_0.xslt"), Carpeta & "utilerias/cadenaoriginal_4_0.xslt", True)
            For Each Archivo In IO.Directory.GetFiles(Carpeta, "*F41.xml", IO.SearchOption.AllDirectories)
                IO.File.Delete(Archivo)
            Next
            PruebaVentas.Consulta("UPDATE AVI002ALM SET Nombre = 'MATRIZ', LetraDeFacturas = 'F', ConsecutivoDeFacturas = 40, MonedaNacional = 'MXN' WHERE Almacen = 1")
            Dim Cliente = Prueba044CancelarFacturas.Receptor("TORNILLOS DEL NORTE")
            Dim IdVentaE = PruebaVentas.Venta(3, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 250D})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v WHERE IdVentaE = " & IdVentaE, Cliente)
            PruebaVentas.Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, ClaveProdServ, ClaveUnidad) VALUES (0, 'P1', '31161500', 'H87')")
            PruebaVentas.Consulta("UPDATE VentasD SET IdCompraD = (SELECT MAX(IdCompraD) FROM AVI014COMD) WHERE Producto = 'P1' AND IdVentaE = @v", IdVentaE)
            Const UUIDSustituido = "0E0D9C5B-1A2B-4C3D-8E9F-A0B1C2D3E4F5"
            Call New clsALVIVIO.clsMantOpCaja().UUIDsRelacionados(PruebaVentas.Base, "SERVIDOR\INSTANCIA,1433", IdVentaE, 0, "04", 7, UUIDSustituido).Close()

            Dim IdFacturaE As Integer = 0, Codigo As String = "", Mensaje As String = "", Serie As String = "", Folio As String = ""
            Dim NombrePDF As String = "", ArchivoPDF As String = "", NombreXML As String = "", ArchivoXML As String = ""
            Dim Generada = New clsFactura.clsFactura40().GenerarCFDI40("SERVIDOR\INSTANCIA,1433", PruebaVentas.Base, IdVentaE, "I", True, "",
                                                                      IdFacturaE, NombrePDF, ArchivoPDF, NombreXML, ArchivoXML, "", "", "", "",
                                                                      False, False, False, Codigo, Mensaje, Serie, Folio)
            Assert.True(Generada, Codigo & " " & Mensaje)
            Assert.Equal({"F", "41"}, {Serie, Folio})
            ' The XML kept in the branch's folder and the printout's PDF carry the CFDI's date in their names.
            Dim Fecha = CDate(PruebaVentas.Consulta("SELECT Fecha FROM Comprobante40 WHERE IdFacturaE = @v", IdFacturaE)(0))
            Assert.Equal("EKU9003173C9_factura_" & Fecha.ToString("yyyyMMdd") & "_F41.xml", NombreXML)
            Assert.Equal(IO.Path.ChangeExtension(NombreXML, ".pdf"), NombrePDF)

            ' The stamped XML: issuer, receiver, both lines with their SAT keys, the totals, the
            ' seal over the chain and the stamp.
            Dim Xml As New Xml.XmlDocument
            Xml.Load(ArchivoXML)
            Dim ns As New Xml.XmlNamespaceManager(Xml.NameTable)
            ns.AddNamespace("cfdi", "http://www.sat.gob.mx/cfd/4")
            ns.AddNamespace("tfd", "http://www.sat.gob.mx/TimbreFiscalDigital")
            Dim c = Xml.DocumentElement
            Assert.Equal({"250.0000", "250.0000", "F", "41", "01"}, {"SubTotal", "Total", "Serie", "Folio", "FormaPago"}.Select(Function(a) c.GetAttribute(a)).ToArray())
            Assert.Equal("EKU9003173C9", c.SelectSingleNode("cfdi:Emisor/@Rfc", ns).Value)
            Assert.Equal({"XIA190128J61", "601", "G03"}, {"Rfc", "RegimenFiscalReceptor", "UsoCFDI"}.Select(Function(a) c.SelectSingleNode("cfdi:Receptor/@" & a, ns).Value).ToArray())
            Dim Conceptos = c.SelectNodes("cfdi:Conceptos/cfdi:Concepto", ns).Cast(Of Xml.XmlElement).ToList()
            Assert.Equal({"P1|31161500|2.000000|100.0000", "P2||1.000000|150.0000"},
                         Conceptos.Select(Function(n) String.Join("|", {"NoIdentificacion", "ClaveProdServ", "Cantidad", "Importe"}.Select(Function(a) n.GetAttribute(a)))).ToArray())
            ' Lines without taxes carry no (empty) Impuestos element, which the CFDI schema refuses.
            Assert.Empty(c.SelectNodes("cfdi:Conceptos/cfdi:Concepto/cfdi:Impuestos", ns))
            Assert.Equal({"04", UUIDSustituido}, {c.SelectSingleNode("cfdi:CfdiRelacionados/@TipoRelacion", ns).Value, c.SelectSingleNode("cfdi:CfdiRelacionados/cfdi:CfdiRelacionado/@UUID", ns).Value})
            Dim Cadena = "||4.0|F|41|" & c.GetAttribute("Fecha") & "|01|30001000000500003416|250.0000|MXN|250.0000|I|01|PUE|44100|04|" & UUIDSustituido & "|EKU9003173C9|MATRIZ|601|XIA190128J61|"
            Using Rsa As New Security.Cryptography.RSACryptoServiceProvider
                Rsa.FromXmlString(New G3SOpenSSLKey.G3SOpenSSL().DecodePEMKey(Prueba044CancelarFacturas.LlavePEM))
                Dim Firma = Convert.FromBase64String(c.GetAttribute("Sello"))
                Dim Hoja As New Xml.Xsl.XslCompiledTransform
                Hoja.Load(Carpeta & "utilerias/cadenaoriginal_4_0.xslt")
                Dim Salida As New IO.StringWriter
                Hoja.Transform(Xml, Nothing, Salida)
                Dim Texto = Salida.ToString()
                Assert.StartsWith(Cadena, Texto)
                Assert.True(Rsa.VerifyData(Text.Encoding.UTF8.GetBytes(Texto), "SHA256", Firma))
            End Using
            Assert.Equal("SINVALOR-7FF6-43EC-A705-3EE2DE7A3048", c.SelectSingleNode("cfdi:Complemento/tfd:TimbreFiscalDigital/@UUID", ns).Value)

            ' The invoice rows: header with its receiver and stamp, one concept per line.
            Assert.Equal({CObj(IdVentaE), "F", 41, 250D, "XIA190128J61", "SINVALOR-7FF6-43EC-A705-3EE2DE7A3048"},
                         PruebaVentas.Consulta("SELECT IdVentaE, Serie, Folio, CAST(Total AS DECIMAL(18,2)), Receptor_rfc, UUID FROM Comprobante40 WHERE IdFacturaE = @v", IdFacturaE))
            Assert.Equal(2L, CLng(PruebaVentas.Consulta("SELECT COUNT(*) FROM Comprobante40D WHERE IdFacturaE = @v", IdFacturaE)(0)))
            Assert.Equal({CObj("04"), UUIDSustituido}, PruebaVentas.Consulta("SELECT TipoDeRelacion, UUID FROM Comprobante40UUIDRelacionados WHERE IdFacturaE = @v", IdFacturaE))
            ' The printout (067) hands the viewer the invoice with its issuer and receiver.
            Dim Impreso = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmRptFactura40G" AndAlso f.Visible)
            Dim Factura = PruebaReportes.Mostrado(Impreso, "Factura")
            Assert.Single(Factura)
            Assert.Contains("|EKU9003173C9|MATRIZ|" & Cliente & "|XIA190128J61|TORNILLOS DEL NORTE|4.0|F|41|", Factura(0))
            Assert.Equal({IdFacturaE & "|04|" & UUIDSustituido}, PruebaReportes.Mostrado(Impreso, "rptUUIDRelacionados: Relacionados"))
            Impreso.Close()
        End Using
    End Sub

    ''' <summary>A customer with no RFC on record cannot be invoiced: nothing is written.</summary>
    <Fact>
    Public Sub SinRFCDelClienteLaVentaNoSeFactura()
        Using contestador As New ContestadorDeMensajes
            Prueba044CancelarFacturas.Emisor()
            Dim Cliente = Prueba044CancelarFacturas.Receptor("CLIENTE SIN RFC")
            PruebaVentas.Consulta("UPDATE AVI023CLI SET RFC = NULL WHERE Cliente = @v", Cliente)
            Dim IdVentaE = PruebaVentas.Venta(3, {"P1", 1D, 80D, "P2", 1D, 20D}, {"01", 100D})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v WHERE IdVentaE = " & IdVentaE, Cliente)
            Dim IdFacturaE As Integer = 0, Codigo As String = "", Mensaje As String = ""
            Dim Generada = New clsFactura.clsFactura40().GenerarCFDI40("SERVIDOR\INSTANCIA,1433", PruebaVentas.Base, IdVentaE, "I", True, "",
                                                                      IdFacturaE, "", "", "", "", "", "", "", "",
                                                                      False, False, False, Codigo, Mensaje)
            Assert.False(Generada)
            Assert.Equal("ERR.CLI.RFC", Codigo)
            Assert.Equal(0L, CLng(PruebaVentas.Consulta("SELECT COUNT(*) FROM Comprobante40 WHERE IdVentaE = @v", IdVentaE)(0)))
        End Using
    End Sub

    ''' <summary>
    ''' A ticket whose lines carry VAT: each concept is an object of tax with its transfer (SAT key,
    ''' rate, amount), the voucher sums them, and the taxes are written with the invoice's lines.
    ''' </summary>
    <Fact>
    Public Sub LosImpuestosDeCadaRenglonVanEnSuConceptoYEnElTotal()
        Using contestador As New ContestadorDeMensajes
            Dim Carpeta = Prueba044CancelarFacturas.Emisor()
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cadenaoriginal_4_0.xslt"), Carpeta & "utilerias/cadenaoriginal_4_0.xslt", True)
            PruebaVentas.Consulta("UPDATE AVI002ALM SET Nombre = 'MATRIZ', LetraDeFacturas = 'T', ConsecutivoDeFacturas = 7, MonedaNacional = 'MXN' WHERE Almacen = 1")
            For Each Archivo In IO.Directory.GetFiles(Carpeta, "*T8.xml", IO.SearchOption.AllDirectories)
                IO.File.Delete(Archivo)
            Next
            Dim Cliente = Prueba044CancelarFacturas.Receptor("TORNILLOS DEL SUR")
            Dim IdVentaE = PruebaVentas.Venta(3, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 290D})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v WHERE IdVentaE = " & IdVentaE, Cliente)
            PruebaVentas.Consulta("INSERT INTO VentasDImpuestos (IdVentaE, IdVentaD, Impuesto, TipoFactor, TasaOCuota, Importe) " &
                                  "SELECT IdVentaE, IdVentaD, '002', 'Tasa', 0.16, Importe * 0.16 FROM VentasD WHERE IdVentaE = @v", IdVentaE)
            Dim IdFacturaE As Integer = 0, Codigo As String = "", Mensaje As String = "", ArchivoXML As String = ""
            Assert.True(New clsFactura.clsFactura40().GenerarCFDI40("SERVIDOR\INSTANCIA,1433", PruebaVentas.Base, IdVentaE, "I", True, "",
                                                                  IdFacturaE, "", "", "", ArchivoXML, "", "", "", "",
                                                                  False, False, False, Codigo, Mensaje), Codigo & " " & Mensaje)
            Dim Xml As New Xml.XmlDocument
            Xml.Load(ArchivoXML)
            Dim ns As New Xml.XmlNamespaceManager(Xml.NameTable)
            ns.AddNamespace("cfdi", "http://www.sat.gob.mx/cfd/4")
            Assert.Equal({"02|100.0000|002|0.160000|16.0000", "02|150.0000|002|0.160000|24.0000"},
                         Xml.SelectNodes("//cfdi:Concepto", ns).Cast(Of Xml.XmlElement).Select(
                             Function(n) n.GetAttribute("ObjetoImp") & "|" & String.Join("|", {"Base", "Impuesto", "TasaOCuota", "Importe"}.Select(
                                 Function(a) CType(n.SelectSingleNode("cfdi:Impuestos/cfdi:Traslados/cfdi:Traslado", ns), Xml.XmlElement).GetAttribute(a)))).ToArray())
            Dim Resumen = CType(Xml.SelectSingleNode("/cfdi:Comprobante/cfdi:Impuestos", ns), Xml.XmlElement)
            Assert.Equal("40.0000", Resumen.GetAttribute("TotalImpuestosTrasladados"))
            Assert.Equal("002", CType(Resumen.SelectSingleNode("cfdi:Traslados/cfdi:Traslado", ns), Xml.XmlElement).GetAttribute("Impuesto"))
            Assert.Equal(40D, CDec(PruebaVentas.Consulta("SELECT SUM(Importe) FROM Comprobante40DImpuestos WHERE IdFacturaE = @v AND TipoDeImpuesto = 'T'", IdFacturaE)(0)))
            Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmRptFactura40G" AndAlso f.Visible).Close()
        End Using
    End Sub
End Class
