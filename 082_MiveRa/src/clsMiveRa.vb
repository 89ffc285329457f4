' ArmarAddenda turns the captured values into Renmeno section objects, formatting amounts through
' Texto and grouping line taxes through SumarImpuestos; GenerarMiveRa takes those same objects and
' writes them into the invoice XML. Seccion and Renglones build the elements by reflection, so
' each public field name becomes an attribute name. Array sections give one element per index. The
' new Addenda replaces any earlier one in the voucher.
Imports System.Globalization
Imports System.Xml.Linq
Imports clsRenmeno.Renmeno

''' <summary>
''' Puts the captured Renmeno addenda into the invoice's XML: the file NombreXML in the warehouse's
''' folder of invoice XMLs (the one 059 writes it to, "Ruta archivo de facturas XML"), under the
''' voucher's cfdi:Addenda, which stays outside the stamped seal. Returns the addenda's XML; when the
''' invoice's file is not there, nothing is written and Codigo and Mensaje say so.
''' </summary>
Public Class clsMiveRa
    ''' <summary>
    ''' Codigo and Mensaje are set only when the file is missing; errors loading or saving the XML
    ''' reach the caller.
    ''' </summary>
    Public Function GenerarMiveRa(ByVal Servidor As String, ByVal BaseDeDatos As String, ByVal Almacen As Integer, ByVal NombreXML As String, ByVal Serie As String, ByVal Folio As String,
                                  Factura As Factura, Moneda As Factura.Moneda, Proveedor As Factura.Proveedor, Entrega As Factura.Entrega, Detalle As Factura.Detalles.Detalle,
                                  Descuentos As Factura.Descuentos, Subtotal As Factura.Subtotal, Traslado As Factura.Traslados.Traslado, Retencion As Factura.Retenciones.Retencion,
                                  Total As Factura.Total, ByRef Codigo As String, ByRef Mensaje As String) As String
        Dim RutaXML As String = ""
        Dim oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
        Dim Datos As OleDb.OleDbDataReader = oMantAlmacenes.ConsultaDatosAlmacen(BaseDeDatos, Servidor, Almacen)
        If Datos.Read() Then RutaXML = Datos("Ruta archivo de facturas XML").ToString.Trim
        Datos.Close()

        ' Each Add appends, so the order of these calls is the order of the elements in the
        ' addenda.
        Dim eFactura As XElement = Seccion("Factura", Factura)
        eFactura.Add(Seccion("Moneda", Moneda), Seccion("Proveedor", Proveedor), Seccion("Entrega", Entrega),
                     New XElement("Detalles", Renglones("Detalle", Detalle)))
        ' ArmarAddenda always creates Descuentos, leaving tipo Nothing when no discount type was
        ' given, so this check decides whether the element appears.
        If Descuentos IsNot Nothing AndAlso Descuentos.tipo IsNot Nothing Then eFactura.Add(Seccion("Descuentos", Descuentos))
        eFactura.Add(Seccion("Subtotal", Subtotal))
        ' Nothing means SumarImpuestos found no taxes; the wrapper is then left out rather than
        ' written empty.
        If Traslado IsNot Nothing Then eFactura.Add(New XElement("Traslados", Renglones("Traslado", Traslado)))
        If Retencion IsNot Nothing Then eFactura.Add(New XElement("Retenciones", Renglones("Retencion", Retencion)))
        eFactura.Add(Seccion("Total", Total))

        ' The name is appended with &, so the stored folder must end in a separator.
        Dim ArchivoXML As String = RutaXML & NombreXML
        If Not IO.File.Exists(ArchivoXML) Then
            Codigo = "ERR.ADD.XML"
            Mensaje = "No se encontró el XML de la factura " & Serie & Folio & ": " & ArchivoXML
            ' The addenda text is returned here too; only the write is skipped.
            Return eFactura.ToString()
        End If
        Dim Comprobante As XDocument = XDocument.Load(ArchivoXML)
        ' The namespace is read from the loaded root, so Addenda joins that root's namespace.
        Dim cfdi As XNamespace = Comprobante.Root.Name.Namespace
        ' Removing any earlier Addenda makes generating twice replace it instead of adding a
        ' second one.
        Comprobante.Root.Elements(cfdi + "Addenda").Remove()
        Comprobante.Root.Add(New XElement(cfdi + "Addenda", eFactura))
        Comprobante.Save(ArchivoXML)
        Return eFactura.ToString()
    End Function

    ''' <summary>An element whose attributes are the section's fields that hold a value.</summary>
    Private Function Seccion(ByVal Nombre As String, ByVal Datos As Object) As XElement
        ' Only Nothing fields are dropped; empty strings, such as Entrega's address fields, still
        ' become empty attributes.
        Return New XElement(Nombre, From f In Datos.GetType().GetFields() Where f.GetValue(Datos) IsNot Nothing
                                    Select New XAttribute(f.Name, f.GetValue(Datos)))
    End Function

    ''' <summary>One element per line of a section whose fields are parallel arrays.</summary>
    Private Function Renglones(ByVal Nombre As String, ByVal Datos As Object) As IEnumerable(Of XElement)
        Dim Campos = Datos.GetType().GetFields()
        ' The count comes from the first field's array, so every field must hold at least that
        ' many items: tipo {"IVA"}, tasa {"0.1600"}, importe {"16.00"} give one element with those
        ' three attributes.
        Return From i In Enumerable.Range(0, CType(Campos(0).GetValue(Datos), String()).Length)
               Select New XElement(Nombre, From f In Campos Select New XAttribute(f.Name, CType(f.GetValue(Datos), String())(i)))
    End Function
End Class

Public Module mdlMiveRa
    Private Function Texto(ByVal Valor As Object, Optional ByVal Formato As String = "0.00") As String
        ' Nothing, DBNull and blank count as 0; the invariant culture keeps a point as separator:
        ' 1234.5 gives "1234.50", and with "0.####" 2.50 gives "2.5".
        Return CDec(If(IsNothing(Valor) OrElse IsDBNull(Valor) OrElse Valor.ToString.Trim = "", 0, Valor)).ToString(Formato, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Fills the addenda's sections from the capture: the invoice's data, the currency, the
    ''' supplier's code, the delivery plant, one line per article of Detalle (laid out as ucMiveRa's
    ''' grid, column by row), a discount only when its type is given, the line taxes (DetImpRet,
    ''' DetImpTra: per line, rows description, -, amount, amount MN, key, rate by tax) summed per tax
    ''' and rate, and the totals. Returns the number of lines.
    ''' </summary>
    Public Function ArmarAddenda(ByVal TipoDocumento As String, ByVal Fecha As Date, ByVal SerieYFolio As String, ByVal OrdenCompra As String, ByVal Referencia1 As String,
                                 ByVal Referencia2 As String, ByVal TipoMoneda As String, ByVal TipoCambio As Decimal, ByVal CodigoProveedor As String, ByVal pDetalle(,) As Object,
                                 ByVal PlantaEntrega As String, ByVal TipoDescuento As String, ByVal DescripcionDescuento As String, ByVal ImporteDescuento As Decimal,
                                 ByVal ImporteSubTotal As Decimal, ByVal DetImpRet()(,) As Object, ByVal DetImpTra()(,) As Object, ByVal ImporteTotal As Decimal,
                                 ByRef MonedaDeLaFactura As Factura.Moneda, ByRef Factura As Factura, ByRef Moneda As Factura.Moneda, ByRef Proveedor As Factura.Proveedor,
                                 ByRef Entrega As Factura.Entrega, ByRef Detalle As Factura.Detalles.Detalle, ByRef Descuentos As Factura.Descuentos,
                                 ByRef Subtotal As Factura.Subtotal, ByRef Traslado As Factura.Traslados.Traslado, ByRef Retencion As Factura.Retenciones.Retencion,
                                 ByRef Total As Factura.Total) As Integer
        ' The string arguments are trimmed directly, so none may be Nothing.
        Factura = New Factura With {.version = "1.0", .tipoDocumento = TipoDocumento, .folio = SerieYFolio.Trim, .fecha = Fecha.ToString("yyyy-MM-dd"),
                                    .ordenCompra = OrdenCompra.Trim, .referencia1 = Referencia1.Trim, .referencia2 = Referencia2.Trim}
        Moneda = New Factura.Moneda With {.tipoMoneda = TipoMoneda, .tipoCambio = Texto(TipoCambio, "0.0000"),
                                          .importeConLetra = New clsImporteALetra.clsImporteALetra().ImporteALetra(ImporteTotal, TipoMoneda)}
        ' Moneda is a class, so MonedaDeLaFactura and Moneda point at the same object.
        MonedaDeLaFactura = Moneda
        Proveedor = New Factura.Proveedor With {.codigo = CodigoProveedor.Trim}
        Entrega = New Factura.Entrega With {.plantaEntrega = PlantaEntrega, .calle = "", .noExterior = "", .noInterior = "", .codigoPostal = ""}

        ' pDetalle is indexed (column, row): bounds 0 to 2 in the second dimension give 3 lines.
        ' Column 0 is never read; line numbers come from r.
        Dim Lineas As Integer = UBound(pDetalle, 2) + 1
        Detalle = New Factura.Detalles.Detalle
        With Detalle
            ' Equal lengths matter because Renglones takes the element count from noLineaArticulo.
            ReDim .noLineaArticulo(Lineas - 1), .codigoArticulo(Lineas - 1), .descripcion(Lineas - 1), .unidad(Lineas - 1), .cantidad(Lineas - 1),
                  .precioSinIVA(Lineas - 1), .precioConIVA(Lineas - 1), .importeSinIVA(Lineas - 1), .importeConIVA(Lineas - 1)
            For r = 0 To Lineas - 1
                .noLineaArticulo(r) = CStr(r + 1)
                .codigoArticulo(r) = Convert.ToString(pDetalle(1, r)).Trim
                .descripcion(r) = Convert.ToString(pDetalle(2, r)).Trim
                .unidad(r) = Convert.ToString(pDetalle(3, r)).Trim
                .cantidad(r) = Texto(pDetalle(4, r), "0.####")
                .precioSinIVA(r) = Texto(pDetalle(5, r))
                .precioConIVA(r) = Texto(pDetalle(6, r))
                .importeSinIVA(r) = Texto(pDetalle(7, r))
                .importeConIVA(r) = Texto(pDetalle(8, r))
            Next
        End With

        Descuentos = New Factura.Descuentos
        ' Without a type the empty Descuentos stays, every field Nothing.
        If TipoDescuento.Trim > "" Then
            Descuentos = New Factura.Descuentos With {.tipo = TipoDescuento, .descripcion = DescripcionDescuento, .importe = Texto(ImporteDescuento)}
        End If
        Subtotal = New Factura.Subtotal With {.importe = Texto(ImporteSubTotal)}
        Total = New Factura.Total With {.importe = Texto(ImporteTotal)}

        ' Both calls share these variables, but SumarImpuestos assigns new arrays each time, so
        ' Traslado keeps its own.
        Dim Tipos As String() = Nothing, Tasas As String() = Nothing, Importes As String() = Nothing
        Traslado = Nothing
        If SumarImpuestos(DetImpTra, Tipos, Tasas, Importes) Then Traslado = New Factura.Traslados.Traslado With {.tipo = Tipos, .tasa = Tasas, .importe = Importes}
        Retencion = Nothing
        If SumarImpuestos(DetImpRet, Tipos, Tasas, Importes) Then Retencion = New Factura.Retenciones.Retencion With {.tipo = Tipos, .tasa = Tasas, .importe = Importes}

        Return Lineas
    End Function

    Private Function SumarImpuestos(ByVal DetImp()(,) As Object, ByRef Tipos As String(), ByRef Tasas As String(), ByRef Importes As String()) As Boolean
        Dim Suma As New Dictionary(Of String, Decimal)
        If DetImp IsNot Nothing Then
            For Each Renglon In DetImp
                ' Missing tax blocks and taxes with a blank type are skipped, not summed as zero.
                If Renglon Is Nothing Then Continue For
                For k = 0 To UBound(Renglon, 2)
                    If IsNothing(Renglon(0, k)) OrElse CStr(Renglon(0, k)).Trim = "" Then Continue For
                    ' Rate is rounded to four decimals in the key: IVA at 0.16 with 16 on one line
                    ' and 8 on another gives IVA|0.1600 and 24, written "24.00".
                    Dim Llave As String = CStr(Renglon(0, k)).Trim & "|" & Texto(Renglon(5, k), "0.0000")
                    Suma(Llave) = If(Suma.ContainsKey(Llave), Suma(Llave), 0D) + CDec(Renglon(2, k))
                Next
            Next
        End If
        ' Dictionary Keys and Values enumerate in matching order, so the three arrays stay
        ' parallel.
        Tipos = Suma.Keys.Select(Function(l) l.Split("|"c)(0)).ToArray()
        Tasas = Suma.Keys.Select(Function(l) l.Split("|"c)(1)).ToArray()
        Importes = Suma.Values.Select(Function(v) Texto(v)).ToArray()
        ' With no taxes, even a Nothing DetImp, the arrays come back empty and the section stays
        ' Nothing.
        Return Suma.Count > 0
    End Function
End Module
