Imports Xunit

''' <summary>
''' The payment complement (CFDI of type P) that 059's clsFactura40PPD.GenerarCFDI40PPD issues when an
''' instalment of a credit sale is paid (callers: 009's ucCXCDiaria, 097's ucAbonosYProductos), and its
''' printout 017. Outside its demonstration mode it meets 011's stamp-package check, which refuses
''' here; the work behind the check is tested by calling it in that mode.
''' </summary>
Public Class Prueba059ComplementoDePago

    ''' <summary>
    ''' A credit sale of 116 (100 and its 16% VAT) invoiced as F7; its first instalment of 58 paid in
    ''' cash. The complement relates the invoice with its balances, carries the VAT of the part paid,
    ''' is sealed over its original chain, kept as XML, written with its payment, related document and
    ''' taxes, and 017 makes its printout, whose Procesar, with no mail settings in the store, says
    ''' so, and with them mails its PDF to the customer over STARTTLS.
    ''' </summary>
    <Fact>
    Public Sub EnModoDeDemostracionLaParcialidadPagadaLlevaSuComplementoDePago()
        Using contestador As New ContestadorDeMensajes
            Dim Carpeta = Prueba044CancelarFacturas.Emisor()
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cadenaoriginal_4_0.xslt"), Carpeta & "utilerias/cadenaoriginal_4_0.xslt", True)
            For Each Archivo In IO.Directory.GetFiles(Carpeta, "*P15.*", IO.SearchOption.AllDirectories)
                IO.File.Delete(Archivo)
            Next
            PruebaVentas.Consulta("UPDATE AVI002ALM SET Nombre = 'MATRIZ', LetraDeCDP = 'P', ConsecutivoDeCDP = 14, MonedaNacional = 'MXN' WHERE Almacen = 1")
            Dim Cliente = Prueba044CancelarFacturas.Receptor("FERRETERA DEL CENTRO")
            PruebaVentas.Consulta("UPDATE AVI023CLI SET `e-mail1` = 'pagos@ferretera.mx', `Enviar factura por correo` = 1, `Enviar XML por correo` = 0 WHERE Cliente = @v", Cliente)
            PruebaVentas.Consulta("DELETE FROM Generales")
            Dim IdVentaE = PruebaVentas.Venta(3, {"P1", 2D, 30D, "P2", 1D, 40D}, {})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v, NumeroDeFactura = 7 WHERE IdVentaE = " & IdVentaE, Cliente)
            PruebaVentas.Consulta("INSERT INTO VentasDImpuestos (IdVentaE, IdVentaD, Impuesto, TipoFactor, TasaOCuota, Importe) " &
                                  "SELECT IdVentaE, IdVentaD, '002', 'Tasa', 0.16, Importe * 0.16 FROM VentasD WHERE IdVentaE = @v", IdVentaE)
            Const UUIDFactura = "5FB2822E-396D-4725-8521-CDC4BDD20CCF"
            PruebaVentas.Consulta("INSERT INTO Comprobante40 (IdVentaE, IdAbonoE, Serie, Folio, Total, Moneda, UUID, TipoDeComprobante) " &
                                  "VALUES (@v, 0, 'F', 7, 116, 'MXN', '" & UUIDFactura & "', 'I')", IdVentaE)
            PruebaVentas.Consulta("INSERT INTO Pagos (IdVentaE, IdAbonoE, Almacen, Caja, FechaPago, MetodoDePago, FormaDePagoP, MonedaP, TipoCambioP, Monto, MontoMN, Pagado, PagadoMN) " &
                                  "VALUES (@v, 1, 1, 3, NOW(), 'PUE', '01', 'MXN', 1, 58, 58, 58, 58)", IdVentaE)

            Dim IdFacturaE As Integer = 0, Codigo As String = "", Mensaje As String = ""
            Dim NombrePDF As String = "", ArchivoPDF As String = "", NombreXML As String = "", ArchivoXML As String = ""
            Dim Generada = New clsFactura.clsFactura40PPD().GenerarCFDI40PPD("SERVIDOR\INSTANCIA,1433", PruebaVentas.Base, IdVentaE, 1, "P", True,
                                                                            NombrePDF, ArchivoPDF, NombreXML, ArchivoXML, IdFacturaE, 0, False, Codigo, Mensaje)
            Assert.True(Generada, Codigo & " " & Mensaje)
            Dim Fecha = CDate(PruebaVentas.Consulta("SELECT Fecha FROM Comprobante40 WHERE IdFacturaE = @v", IdFacturaE)(0))
            Assert.Equal("EKU9003173C9_factura_" & Fecha.ToString("yyyyMMdd") & "_P15.xml", NombreXML)

            ' The stamped XML: a voucher of type P to the customer (use CP01), one payment of 58 in cash
            ' relating invoice F7 (instalment 1: 116 before, 58 paid, 58 left) with the VAT of the part paid.
            Dim Xml As New Xml.XmlDocument
            Xml.Load(ArchivoXML)
            Dim ns As New Xml.XmlNamespaceManager(Xml.NameTable)
            ns.AddNamespace("cfdi", "http://www.sat.gob.mx/cfd/4")
            ns.AddNamespace("pago20", "http://www.sat.gob.mx/Pagos20")
            ns.AddNamespace("tfd", "http://www.sat.gob.mx/TimbreFiscalDigital")
            Dim c = Xml.DocumentElement
            Assert.Equal({"P", "P", "15", "XXX"}, {"TipoDeComprobante", "Serie", "Folio", "Moneda"}.Select(Function(a) c.GetAttribute(a)).ToArray())
            Assert.Equal({"XIA190128J61", "CP01"}, {"Rfc", "UsoCFDI"}.Select(Function(a) c.SelectSingleNode("cfdi:Receptor/@" & a, ns).Value).ToArray())
            Dim Pago = CType(c.SelectSingleNode("cfdi:Complemento/pago20:Pagos/pago20:Pago", ns), Xml.XmlElement)
            Assert.Equal({"01", "MXN", "58.0000"}, {"FormaDePagoP", "MonedaP", "Monto"}.Select(Function(a) Pago.GetAttribute(a)).ToArray())
            Dim Documento = CType(Pago.SelectSingleNode("pago20:DoctoRelacionado", ns), Xml.XmlElement)
            Assert.Equal({UUIDFactura, "F", "7", "1", "116.0000", "58.0000", "58.0000"},
                         {"IdDocumento", "Serie", "Folio", "NumParcialidad", "ImpSaldoAnt", "ImpPagado", "ImpSaldoInsoluto"}.Select(Function(a) Documento.GetAttribute(a)).ToArray())
            Dim TrasladoP = CType(Pago.SelectSingleNode("pago20:ImpuestosP/pago20:TrasladosP/pago20:TrasladoP", ns), Xml.XmlElement)
            Assert.Equal({"50.0000", "002", "Tasa", "0.160000", "8.0000"},
                         {"BaseP", "ImpuestoP", "TipoFactorP", "TasaOCuotaP", "ImporteP"}.Select(Function(a) TrasladoP.GetAttribute(a)).ToArray())
            Dim Totales = CType(c.SelectSingleNode("cfdi:Complemento/pago20:Pagos/pago20:Totales", ns), Xml.XmlElement)
            Assert.Equal({"50.0000", "8.0000", "58.0000"},
                         {"TotalTrasladosBaseIVA16", "TotalTrasladosImpuestoIVA16", "MontoTotalPagos"}.Select(Function(a) Totales.GetAttribute(a)).ToArray())
            ' The seal is the branch's key over the original chain of the voucher and its complement.
            Using Rsa As New Security.Cryptography.RSACryptoServiceProvider
                Rsa.FromXmlString(New G3SOpenSSLKey.G3SOpenSSL().DecodePEMKey(Prueba044CancelarFacturas.LlavePEM))
                Dim Hoja As New Xml.Xsl.XslCompiledTransform
                Hoja.Load(Carpeta & "utilerias/cadenaoriginal_4_0.xslt")
                Dim Salida As New IO.StringWriter
                Hoja.Transform(Xml, Nothing, Salida)
                Assert.Contains("|" & UUIDFactura & "|F|7|MXN|", Salida.ToString())
                Assert.True(Rsa.VerifyData(Text.Encoding.UTF8.GetBytes(Salida.ToString()), "SHA256", Convert.FromBase64String(c.GetAttribute("Sello"))))
            End Using
            Dim UUID = c.SelectSingleNode("cfdi:Complemento/tfd:TimbreFiscalDigital/@UUID", ns).Value

            ' The rows: the complement as the instalment's CFDI with its stamp, its payment, the related
            ' invoice and the payment's VAT.
            Assert.Equal({CObj(IdVentaE), 1, "P", "P", 15, UUID},
                         PruebaVentas.Consulta("SELECT IdVentaE, IdAbonoE, TipoDeComprobante, Serie, Folio, UUID FROM Comprobante40 WHERE IdFacturaE = @v", IdFacturaE))
            Assert.Equal({CObj("01"), 58D, UUIDFactura, 116D, 58D},
                         PruebaVentas.Consulta("SELECT p.FormaDePagoP, CAST(p.Monto AS DECIMAL(18,2)), d.IdDocumento, CAST(d.ImpSaldoAnt AS DECIMAL(18,2)), " &
                                               "CAST(d.ImpSaldoInsoluto AS DECIMAL(18,2)) FROM ComplementoPago40 p JOIN ComplementoPago40DR d ON d.IdPagoE = p.IdPagoE WHERE p.IdFacturaE = @v", IdFacturaE))
            Assert.Equal({CObj("Tasa"), 8D}, PruebaVentas.Consulta("SELECT TipoFactor, CAST(Importe AS DECIMAL(18,2)) FROM ComplementoPago40Impuestos WHERE IdFacturaE = @v AND Nivel = 'P'", IdFacturaE))

            ' 017's printout: the PDF named as the XML, the complement and its payment handed to the viewer.
            Assert.Equal(IO.Path.ChangeExtension(NombreXML, ".pdf"), NombrePDF)
            Dim Impreso = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmRptFactura40PPD" AndAlso f.Visible)
            Assert.Contains(PruebaReportes.Mostrado(Impreso, "Factura"), Function(r) r.Contains("|EKU9003173C9|MATRIZ|" & Cliente & "|XIA190128J61|"))
            Assert.Contains(PruebaReportes.Mostrado(Impreso, "rptPagosYDocRel: PagYDocRel"), Function(r) r.EndsWith("|01|MXN|1|58|01|" & UUIDFactura & "|F|7|MXN|1|1|116|58|58|01"))
            ' With no mail settings in the store, Procesar says so and only prints.
            CType(Prueba046Catalogos.Caja(Impreso, "btnProcesar"), Button).PerformClick()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("La informacion de servidor SMTP esta incompleta"))
            Impreso.Close()

            ' With them, the printout made again mails its PDF to the customer (the server takes
            ' mail only over STARTTLS).
            Using Smtp As New Prueba067EnvioDeFactura.ServidorSMTP("pagos@matriz.mx", "secreto")
                Call New telreNia.clsRptFact40PPD().GenerarReporteDeFactura40PPD("SERVIDOR\INSTANCIA,1433", PruebaVentas.Base, IdFacturaE, 1, "", NombrePDF, ArchivoPDF)
                Impreso = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "frmRptFactura40PPD" AndAlso f.Visible)
                CType(Prueba046Catalogos.Caja(Impreso, "btnProcesar"), Button).PerformClick()
                Application.DoEvents()
                Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Correo enviado!"))
                Assert.Equal({NombrePDF}, Assert.Single(Smtp.Recibidos()).Attachments.OfType(Of MimeKit.MimePart).Select(Function(a) a.FileName).ToArray())
                Impreso.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' An instalment of a credit sale that was never invoiced has no document to relate: the
    ''' complement is refused with its message and nothing is written.
    ''' </summary>
    <Fact>
    Public Sub SinFacturaDeLaVentaLaParcialidadNoLlevaComplemento()
        Using contestador As New ContestadorDeMensajes
            Prueba044CancelarFacturas.Emisor()
            Dim Cliente = Prueba044CancelarFacturas.Receptor("FERRETERA SIN FACTURA")
            Dim IdVentaE = PruebaVentas.Venta(3, {"P1", 1D, 80D, "P2", 1D, 20D}, {})
            PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v, NumeroDeFactura = NULL WHERE IdVentaE = " & IdVentaE, Cliente)
            PruebaVentas.Consulta("INSERT INTO Pagos (IdVentaE, IdAbonoE, Almacen, Caja, FechaPago, MetodoDePago, FormaDePagoP, MonedaP, TipoCambioP, Monto, MontoMN, Pagado, PagadoMN) " &
                                  "VALUES (@v, 1, 1, 3, NOW(), 'PUE', '01', 'MXN', 1, 50, 50, 50, 50)", IdVentaE)
            Dim IdFacturaE As Integer = 0, Codigo As String = "", Mensaje As String = ""
            Assert.False(New clsFactura.clsFactura40PPD().GenerarCFDI40PPD("SERVIDOR\INSTANCIA,1433", PruebaVentas.Base, IdVentaE, 1, "P", True,
                                                                          "", "", "", "", IdFacturaE, 0, False, Codigo, Mensaje))
            Assert.Equal("ERR:FACTURA.OK", Codigo)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("No se ha generado la factura BASE"))
            Assert.Equal(0L, CLng(PruebaVentas.Consulta("SELECT COUNT(*) FROM Comprobante40 WHERE IdVentaE = @v", IdVentaE)(0)))
        End Using
    End Sub
End Class
