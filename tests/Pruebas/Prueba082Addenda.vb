' Runs the retailer addenda capture the way the till feeds it, and checks what the capture writes
' to the Addendas database and to the invoice XML. Captura writes a bare invoice XML and resets
' the addenda catalogues to one row each. It then builds the till's line and tax arrays and calls
' CapturarInformacion, while a timer fills and accepts the window that opens. Escribir picks the
' single catalogue entry in each combo and types the supplier code; an empty code drives the
' refusal test.
Imports Xunit

''' <summary>
''' The retailer's addenda that the till captures after invoicing a customer who requires it (056
''' ucCaja, addenda "2"): 082's clsAddendaRenmeno as the till fills it (the invoice's XML name,
''' serie and folio, the till's lines and line taxes, the totals) shows ucMiveRa; the typed data is
''' registered in the Addendas database and put into the invoice's XML.
''' </summary>
Public Class Prueba082Addenda

    ''' <summary>
    ''' Returns the addenda object so the tests can read CodigoDeFin after the capture window has
    ''' closed.
    ''' </summary>
    Private Shared Function Captura(Folio As String, Llenar As Action(Of Control)) As MiveRa.clsAddendaRenmeno
        Dim Carpeta = Prueba044CancelarFacturas.Emisor()
        IO.Directory.CreateDirectory(Carpeta & "xml")
        IO.File.WriteAllText(Carpeta & "xml/addenda_F" & Folio & ".xml",
                             "<?xml version=""1.0"" encoding=""utf-8""?><cfdi:Comprobante xmlns:cfdi=""http://www.sat.gob.mx/cfd/4"" Serie=""F"" Folio=""" & Folio & """ />")
        ' Each catalogue is left with exactly one row, so SelectedIndex 0 in Escribir picks MXN,
        ' supplier type 1, CD01 and its plant; the plant's SociedadSAP 2000 matches the centre's.
        For Each Orden In {"DELETE FROM Addendas.RENMENOTiposDeMoneda", "DELETE FROM Addendas.RENMENOTiposDeProveedor",
                         "DELETE FROM Addendas.RENMENOCentrosDeDistribucion", "DELETE FROM Addendas.RENMENOPlantas",
                         "INSERT INTO Addendas.RENMENOTiposDeMoneda VALUES ('MXN', 'PESO MEXICANO', 1)",
                         "INSERT INTO Addendas.RENMENOTiposDeProveedor VALUES ('1', 'NACIONAL', 'Orden de compra del pedido', '', 'Número de tienda', '')",
                         "INSERT INTO Addendas.RENMENOCentrosDeDistribucion VALUES ('CD01', 'CEDIS MONTERREY', '2000')",
                         "INSERT INTO Addendas.RENMENOPlantas (SociedadSAP, Localidad, NombrePlanta, Direccion) VALUES ('2000', 'MONTERREY', 'PLANTA NORTE', 'AV. INDUSTRIAL 100')"}
            PruebaVentas.Consulta(Orden)
        Next

        ' The till's grid (056 gc_ layout) with two products, and its line taxes (line, field, tax).
        Dim Articulos(24, 1) As Object
        For Each l In {New Object() {0, 1, "P1", "TORNILLO", 2D, "PIEZA", 58D, 50D, 100D, 116D, 16D},
                       New Object() {1, 2, "P2", "TUERCA", 1D, "PIEZA", 174D, 150D, 150D, 174D, 24D}}
            Dim r = CInt(l(0))
            Articulos(0, r) = l(1) : Articulos(1, r) = l(2) : Articulos(3, r) = l(3) : Articulos(4, r) = l(4) : Articulos(5, r) = l(5)
            Articulos(7, r) = l(6) : Articulos(10, r) = l(7) : Articulos(11, r) = l(8) : Articulos(12, r) = l(9) : Articulos(16, r) = 0D : Articulos(17, r) = l(10)
        Next
        ' An upper bound of -1 gives an empty third dimension, so there are no retentions; the
        ' transfers hold one IVA per line, and 16 + 24 gives the 40.00 checked later.
        Dim DetImpRet(500, 5, -1) As Object
        Dim DetImpTra(500, 5, 0) As Object
        For r = 0 To 1
            DetImpTra(r, 0, 0) = "IVA" : DetImpTra(r, 2, 0) = Articulos(17, r) : DetImpTra(r, 5, 0) = 0.16D
        Next

        ' CapturarInformacion blocks while its window is shown, so a timer polls for the form
        ' holding ucMiveRa; stopping it first makes the fill run once.
        Dim Reloj As New Timer With {.Interval = 200}
        AddHandler Reloj.Tick,
            Sub()
                Dim Forma = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Controls.OfType(Of MiveRa.ucMiveRa).Any())
                If Forma Is Nothing Then Return
                Reloj.Stop()
                Llenar(Forma)
                CType(Prueba046Catalogos.Caja(Forma, "btnAceptar"), Button).PerformClick()
                ' Aceptar leaves the window open when the capture is refused; closing it without
                ' saving is what yields CANCELADO.
                If Forma.Visible Then Forma.Close()
            End Sub
        Reloj.Start()

        Dim Addenda As New MiveRa.clsAddendaRenmeno
        With Addenda
            ' NombreXML must match the file written above, which is the file the addenda is put
            ' into.
            .NombreXML = "addenda_F" & Folio & ".xml" : .Almacen = 1 : .Servidor = "SERVIDOR\INSTANCIA,1433" : .BaseDeDatos = PruebaVentas.Base
            .Serie = "F" : .Folio = Folio : .TipoDeDocumento = "FACTURA"
            .Detalle = Articulos : .DetImpRet = DetImpRet : .DetImpTra = DetImpTra
            ' SubTotal is 100 + 150 = 250, and Total adds the 40 of VAT.
            .SubTotal = 250D : .Total = 290D
            .CapturarInformacion()
        End With
        Return Addenda
    End Function

    Private Shared Sub Escribir(Forma As Control, Codigo As String)
        For Each Combo In {"cmbMoneda", "cmbTiposDeProveedor", "cmbCentrosDeDistribucion", "cmbLocalidades", "cmbPlantas"}
            CType(Prueba046Catalogos.Caja(Forma, Combo), ComboBox).SelectedIndex = 0
        Next
        Prueba046Catalogos.Caja(Forma, "tbCodigo").Text = Codigo
        Prueba046Catalogos.Caja(Forma, "tbOrdenDeCompra").Text = "OC-7788"
        Prueba046Catalogos.Caja(Forma, "tbReferencia1").Text = "TIENDA 15"
        Prueba046Catalogos.Caja(Forma, "tbReferencia2").Text = "ANDEN 3"
    End Sub

    ''' <summary>
    ''' The typed currency, supplier number, purchase order, references and delivery plant, with
    ''' the invoice's two lines and its VAT, are registered and put into the invoice's XML as its
    ''' addenda; the capture answers OK.
    ''' </summary>
    <Fact>
    Public Sub LaAddendaCapturadaSeRegistraYSeAgregaAlXMLDeLaFactura()
        Using contestador As New ContestadorDeMensajes
            Dim Direccion As String = ""
            Dim Addenda = Captura("41", Sub(f)
                                            Escribir(f, "123456")
                                            ' Read after the combos are set, since the address
                                            ' comes from the chosen plant.
                                            Direccion = Prueba046Catalogos.Caja(f, "tbDireccion").Text
                                        End Sub)
            Assert.Equal("OK", Addenda.CodigoDeFin)
            Assert.Equal("AV. INDUSTRIAL 100", Direccion)
            Assert.Equal({"FACTURA", "OC-7788", "TIENDA 15", "ANDEN 3", "MXN", "123456", "CD01", "250.00", "290.00"},
                         PruebaVentas.Consulta("SELECT TipoDocumento, OrdenCompra, Referencia1, Referencia2, TipoMoneda, Codigo, PlantaEntrega, SubTotal, Total " &
                                               "FROM Addendas.RENMENOAddendas WHERE Serie = 'F' AND Factura = 41").Select(Function(v) CStr(v)).ToArray())
            Assert.Equal("P1 2.0000 100.00|P2 1.0000 150.00",
                         CStr(PruebaVentas.Consulta("SELECT GROUP_CONCAT(CONCAT_WS(' ', CodigoArticulo, Cantidad, ImporteSinIVA) ORDER BY NoLineaArticulo SEPARATOR '|') " &
                                                    "FROM Addendas.RENMENOAddendasDetalle WHERE Serie = 'F' AND Factura = 41")(0)))
            Assert.Equal("T IVA 0.160000 40.00",
                         CStr(PruebaVentas.Consulta("SELECT GROUP_CONCAT(CONCAT_WS(' ', RetTra, Tipo, Tasa, Importe)) FROM Addendas.RENMENOAddendasImpuestos WHERE Serie = 'F' AND Factura = 41")(0)))

            Dim Xml = XDocument.Load(Prueba044CancelarFacturas.Emisor() & "xml/addenda_F41.xml")
            ' The Addenda element is in the cfdi namespace under the root, and Factura below it
            ' has no namespace; the folio attribute joins serie and folio as "F 41".
            Dim Factura = Xml.Root.Element(XName.Get("Addenda", "http://www.sat.gob.mx/cfd/4")).Element("Factura")
            Assert.Equal({"FACTURA", "F 41", "OC-7788", "TIENDA 15"}, {"tipoDocumento", "folio", "ordenCompra", "referencia1"}.Select(Function(a) Factura.Attribute(a).Value).ToArray())
            Assert.Equal("123456", Factura.Element("Proveedor").Attribute("codigo").Value)
            Assert.Equal("CD01", Factura.Element("Entrega").Attribute("plantaEntrega").Value)
            Assert.Equal({"P1", "P2"}, Factura.Element("Detalles").Elements("Detalle").Select(Function(d) d.Attribute("codigoArticulo").Value).ToArray())
            Assert.Equal("40.00", Factura.Element("Traslados").Element("Traslado").Attribute("importe").Value)
            Assert.Equal("290.00", Factura.Element("Total").Attribute("importe").Value)
            Assert.StartsWith("DOSCIENTOS NOVENTA PESOS", Factura.Element("Moneda").Attribute("importeConLetra").Value)
        End Using
    End Sub

    ''' <summary>
    ''' Without the supplier's number the capture is refused with its message, nothing is
    ''' registered, and the window left without saving answers CANCELADO.
    ''' </summary>
    <Fact>
    Public Sub SinNumeroDeProveedorNoSeRegistraYQuedaCancelada()
        Using contestador As New ContestadorDeMensajes
            ' Removing any earlier row makes the count of 0 below prove that this run registered
            ' nothing.
            PruebaVentas.Consulta("DELETE FROM Addendas.RENMENOAddendas WHERE Serie = 'F' AND Factura = 42")
            Dim Addenda = Captura("42", Sub(f) Escribir(f, ""))
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Debe especificar su número de código de proveedor"))
            Assert.Equal("CANCELADO", Addenda.CodigoDeFin)
            Assert.Equal(0L, CLng(PruebaVentas.Consulta("SELECT COUNT(*) FROM Addendas.RENMENOAddendas WHERE Serie = 'F' AND Factura = 42")(0)))
            Assert.DoesNotContain("Addenda", IO.File.ReadAllText(Prueba044CancelarFacturas.Emisor() & "xml/addenda_F42.xml"))
        End Using
    End Sub
End Class
