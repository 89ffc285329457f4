Imports System.Xml
Imports System.IO
Imports velraTec.mdlCFDI4_0

Partial Public Class ucCompraIndividual
    Inherits UserControl

    ''' <summary>
    ''' Reads a CFDI 4.0 XML file with a forward-only XmlTextReader and copies the header,
    ''' related-document, issuer, receiver and global tax-total attributes straight into the ByRef
    ''' structures. Line items and their transferred taxes go into column-per-concept Object
    ''' matrices instead. Element names are matched exactly, prefix included, while attribute names
    ''' are matched without regard to case. After reading, the matrices lose their trailing empty
    ''' column and are copied into the parallel arrays of Concepto, ConImpT and ConImpR, and the
    ''' subtotal and tax totals are summed from the line items. Those sums fill the form's text
    ''' boxes, also multiplied by TipoCambio, before CalcularTotalCompra runs.
    ''' </summary>
    Private Function ProcesarXML40xManual(ByVal Archivo As String,
                                ByRef Comprobante As Comprobante4_0,
                                ByRef Relacionados As Comprobante4_0.Relacionados4_0,
                                ByRef Relacionado As Comprobante4_0.Relacionados4_0.Relacionado4_0,
                                ByRef Emisor As Comprobante4_0.Emisor4_0,
                                ByRef Receptor As Comprobante4_0.Receptor4_0,
                                ByRef Concepto As Comprobante4_0.Conceptos4_0.Concepto4_0,
                                ByRef ConImpT As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0,
                                ByRef ConImpR As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0,
                                ByRef ConIA As Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0,
                                ByRef ConCP As Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0,
                                ByRef ConCC As Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0,
                                ByRef ConPT As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0,
                                ByRef ConPTIA As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0,
                                ByRef Impuestos As Comprobante4_0.Impuestos4_0,
                                ByRef ImpR As Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0,
                                ByRef ImpT As Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0,
                                ByRef Complemento As TimbreFiscalDigital4_0,
                                ByRef Addenda As Comprobante4_0.Addenda4_0) As Boolean

        Dim ArregloImporteConcepto(10, 0) As Object 'sirve para mostrar el importe de los conceptos, el 0-Clv,1-NoId,2-Can,3-ClvU,4-Uni,5-Desc,6-Val,7-Imp,8-Des,9-OIm
        ' Rows follow the copy loop below: 0-Base, 1-Impuesto, 2-TipoFactor, 3-TasaOCuota,
        ' 4-Importe, 5-Secuencia; each transferred tax of a concept takes a column of its own,
        ' found by its Secuencia, and a concept without one leaves an empty column.
        Dim ArregloImpuestos(5, 0) As Object
        ' Same row layout as ArregloImpuestos, read into ConImpR and summed into TotImpResi after
        ' parsing.
        Dim ArregloImpuestosR(5, 0) As Object

        ' One slot only; the stamp UUID is read back from index 0 into Complemento.UUID.
        Dim ArregloUUID(0) As Object
        Dim OK As Boolean = True

        ' Starts at 1, so concept sequence numbers are 1-based: the first cfdi:Concepto gets 1,
        ' the second 2.
        Dim Conta As Integer = 1
        Dim ImporteIVA As Decimal = 0
        Dim TotImpResi As Decimal = 0
        Dim ImporteSubt As Decimal = 0

        ' A missing file shows a message and sets OK to False, but the method still runs to the
        ' end, so the copy loops see empty matrices and the text boxes are filled from them.
        If Not File.Exists(Archivo.Trim) Then
            MsgBox("El archivo [" & Archivo.Trim & "] No existe o ha sido removido.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            OK = False
        End If

        If OK Then
            Dim xmll As XmlTextReader = Nothing
            xmll = New XmlTextReader(Archivo.Trim)

            Dim IndexArray() As Integer = Nothing
            Dim PadresArray() As XmlNode = Nothing
            Dim HijosArray() As XmlNode = Nothing
            Dim Hijo As XmlNode = Nothing
            Dim Primero As Boolean = True
            Dim NombreNodo As String = ""
            Try
                ' Attributes are read while the reader sits on each start element; text and other
                ' node types are passed over.
                While xmll.Read
                    Select Case xmll.NodeType
                        Case XmlNodeType.Element
                            If IsNothing(IndexArray) Then
                                ReDim IndexArray(0)
                                ReDim PadresArray(0)
                                ReDim HijosArray(0)
                            Else
                                ReDim Preserve IndexArray(UBound(IndexArray) + 1)
                                ReDim Preserve PadresArray(UBound(PadresArray) + 1)
                                ReDim Preserve HijosArray(UBound(HijosArray) + 1)
                            End If
                            IndexArray(UBound(IndexArray)) = xmll.Depth
                            ' Kept because MoveToNextAttribute moves the reader onto each
                            ' attribute, after which xmll.Name is the attribute's name, not the
                            ' element's; every branch below and the Secuencia step after the
                            ' attribute loop depend on this saved name.
                            NombreNodo = xmll.Name
                            PadresArray(UBound(PadresArray)) = Hijo
                            If Primero Then
                                Primero = False
                            Else
                                For I As Integer = UBound(IndexArray) To 0 Step -1
                                    If IndexArray(I) < xmll.Depth Then
                                        HijosArray(UBound(HijosArray)) = PadresArray(I)
                                        Exit For
                                    End If
                                Next
                            End If

                            ' Raised on entering cfdi:Conceptos and lowered at its end tag, so
                            ' only cfdi:Traslado elements nested inside the line items have their
                            ' attributes captured.
                            If UCase(xmll.Name) = UCase("cfdi:Conceptos") Then ProcesarImpuestos = True

                            If xmll.HasAttributes Then
                                While xmll.MoveToNextAttribute
                                    ' Element names are compared exactly, prefix included, so an
                                    ' element written with another namespace prefix or other
                                    ' casing matches no branch and its attributes are dropped.
                                    If NombreNodo = "cfdi:Comprobante" Then
                                        ' UCase on both sides makes attribute matching
                                        ' case-insensitive, so "subtotal" and "SubTotal" land in
                                        ' the same field.
                                        If UCase(xmll.Name) = UCase("Version") Then
                                            Comprobante.Version = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("Serie") Then
                                            Comprobante.Serie = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("Folio") Then
                                            Comprobante.Folio = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("Fecha") Then
                                            Comprobante.Fecha = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("Sello") Then
                                            Comprobante.Sello = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("FormaPago") Then
                                            Comprobante.FormaDePago = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("NoCertificado") Then
                                            Comprobante.NoCertificado = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("Certificado") Then
                                            Comprobante.Certificado = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("CondicionesDePago") Then
                                            Comprobante.CondicionesDePago = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("SubTotal") Then
                                            ' Amounts are turned into numbers here with CDbl; a
                                            ' value it cannot convert throws and ends parsing
                                            ' through the Catch below.
                                            Comprobante.SubTotal = CDbl(xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("Descuento") Then
                                            Comprobante.Descuento = CDbl(xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("Moneda") Then
                                            Comprobante.Moneda = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("TipoCambio") Then
                                            Comprobante.TipoCambio = CDbl(xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("Total") Then
                                            Comprobante.Total = CDbl(xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("ImporteEnLetra") Then
                                            Comprobante.ImporteEnLEtra = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("TipoDeComprobante") Then
                                            Comprobante.TipoDeComprobante = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("MetodoPago") Then
                                            Comprobante.MetodoPago = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("LugarExpedicion") Then
                                            Comprobante.LugarExpedicion = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("Confirmacion") Then
                                            Comprobante.Confirmacion = xmll.Value
                                        End If
                                    ElseIf NombreNodo = "cfdi:Relacionados" Then
                                        If UCase(xmll.Name) = UCase("TipoDeRelacion") Then
                                            Relacionados.TipoDeRelacion = xmll.Value
                                        End If
                                    ElseIf NombreNodo = "cfdi:Relacionado" Then
                                        If UCase(xmll.Name) = UCase("UUID") Then
                                            ' Only slot 0 is written, so with several
                                            ' cfdi:Relacionado elements each overwrites the
                                            ' previous one and the last UUID read is what remains.
                                            Relacionado.UUID(0) = xmll.Value
                                        End If

                                        'Datos del emisor
                                    ElseIf NombreNodo = "cfdi:Emisor" Then
                                        If UCase(xmll.Name) = UCase("Rfc") Then
                                            ' Both Emisor and Receptor carry an Rfc attribute;
                                            ' which structure receives it is decided only by the
                                            ' saved element name.
                                            Emisor.Rfc = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("Nombre") Then
                                            Emisor.Nombre = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("RegimenFiscal") Then
                                            Emisor.RegimenFiscal = xmll.Value
                                        End If
                                        'Datos del Receptor
                                    ElseIf NombreNodo = "cfdi:Receptor" Then
                                        If UCase(xmll.Name) = UCase("Rfc") Then
                                            Receptor.Rfc = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("Nombre") Then
                                            Receptor.Nombre = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("ResidenciaFiscal") Then
                                            Receptor.ResidenciaFiscal = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("NumRegIdTrib") Then
                                            Receptor.NumRegIdTrib = xmll.Value
                                        ElseIf UCase(xmll.Name) = UCase("UsoCFDI") Then
                                            Receptor.UsoCFDI = xmll.Value
                                        End If
                                    ElseIf NombreNodo = "cfdi:Concepto" Then
                                        If UCase(xmll.Name) = UCase("ClaveProdServ") Then
                                            ' Line-item values are stored by attribute name and
                                            ' read back below by row number, following the row map
                                            ' on ArregloImporteConcepto; a concept lacking an
                                            ' attribute leaves that row empty in its column.
                                            AgregarValorAlArray(ArregloImporteConcepto, "ClaveProdServ", xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("NoIdentificacion") Then
                                            AgregarValorAlArray(ArregloImporteConcepto, "NoIdentificacion", xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("Cantidad") Then
                                            AgregarValorAlArray(ArregloImporteConcepto, "Cantidad", xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("ClaveUnidad") Then
                                            AgregarValorAlArray(ArregloImporteConcepto, "ClaveUnidad", xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("Unidad") Then
                                            AgregarValorAlArray(ArregloImporteConcepto, "Unidad", xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("Descripcion") Then
                                            AgregarValorAlArray(ArregloImporteConcepto, "Descripcion", xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("ValorUnitario") Then
                                            AgregarValorAlArray(ArregloImporteConcepto, "ValorUnitario", xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("Importe") Then
                                            AgregarValorAlArray(ArregloImporteConcepto, "Importe", xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("Descuento") Then
                                            AgregarValorAlArray(ArregloImporteConcepto, "Descuento", xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("ObjetoImp") Then
                                            AgregarValorAlArray(ArregloImporteConcepto, "ObjetoImp", xmll.Value)
                                        End If

                                    ElseIf NombreNodo = "cfdi:Impuestos" Then
                                        ' These are the file's own declared totals; the totals
                                        ' shown on screen are instead summed from the captured
                                        ' per-concept transferred taxes.
                                        If UCase(xmll.Name) = UCase("totalImpuestosRetenidos") Then
                                            Impuestos.TotalImpuestosRetenidos = CDbl(xmll.Value)
                                        ElseIf UCase(xmll.Name) = UCase("totalImpuestosTrasladados") Then
                                            Impuestos.TotalImpuestosTrasladados = CDbl(xmll.Value)
                                        End If
                                    ElseIf NombreNodo = "cfdi:Traslado" Then
                                        ' The summary cfdi:Traslado elements under the top-level
                                        ' cfdi:Impuestos come after </cfdi:Conceptos>, when the
                                        ' flag is already False, so their amounts are not added a
                                        ' second time to the per-concept ones.
                                        If ProcesarImpuestos Then
                                            If UCase(xmll.Name) = UCase("Base") Then
                                                AgregarTrasladoAlArray(ArregloImpuestos, "Base", xmll.Value)
                                            ElseIf UCase(xmll.Name) = UCase("Impuesto") Then
                                                AgregarTrasladoAlArray(ArregloImpuestos, "Impuesto", xmll.Value)
                                            ElseIf UCase(xmll.Name) = UCase("TipoFactor") Then
                                                AgregarTrasladoAlArray(ArregloImpuestos, "TipoFactor", xmll.Value)
                                            ElseIf UCase(xmll.Name) = UCase("TasaOCuota") Then
                                                AgregarTrasladoAlArray(ArregloImpuestos, "TasaOCuota", xmll.Value)
                                            ElseIf UCase(xmll.Name) = UCase("Importe") Then
                                                AgregarTrasladoAlArray(ArregloImpuestos, "Importe", xmll.Value)
                                            End If
                                        End If
                                    ElseIf NombreNodo = "cfdi:Retencion" Then
                                        If ProcesarImpuestos Then
                                            If UCase(xmll.Name) = UCase("Base") Then
                                                AgregarTrasladoAlArray(ArregloImpuestosR, "Base", xmll.Value)
                                            ElseIf UCase(xmll.Name) = UCase("Impuesto") Then
                                                AgregarTrasladoAlArray(ArregloImpuestosR, "Impuesto", xmll.Value)
                                            ElseIf UCase(xmll.Name) = UCase("TipoFactor") Then
                                                AgregarTrasladoAlArray(ArregloImpuestosR, "TipoFactor", xmll.Value)
                                            ElseIf UCase(xmll.Name) = UCase("TasaOCuota") Then
                                                AgregarTrasladoAlArray(ArregloImpuestosR, "TasaOCuota", xmll.Value)
                                            ElseIf UCase(xmll.Name) = UCase("Importe") Then
                                                AgregarTrasladoAlArray(ArregloImpuestosR, "Importe", xmll.Value)
                                            End If
                                        End If
                                    ElseIf NombreNodo = "pago10:DoctoRelacionado" Then
                                    ElseIf NombreNodo = "tfd:TimbreFiscalDigital" Then
                                        ' Unlike the other attribute tests this comparison is
                                        ' case-sensitive, so only an attribute named exactly
                                        ' "UUID" is taken.
                                        If xmll.Name = "UUID" Then AgregarUUIDAlArray(ArregloUUID, "UUID", xmll.Value)
                                    End If
                                End While
                            End If
                            ' Runs once per element, after all its attributes, so each concept
                            ' receives exactly one sequence number, stored in row 10 of the
                            ' current column.
                            If NombreNodo = "cfdi:Concepto" Then
                                AgregarValorAlArray(ArregloImporteConcepto, "Secuencia", Conta)
                                Conta += 1
                            ElseIf NombreNodo = "cfdi:Traslado" Then
                                ' Links a transferred tax to the concept that encloses it: the
                                ' start tag of that concept has already stored its sequence in row
                                ' 10 of the last column, so a tax inside the second concept
                                ' receives Secuencia 2.
                                AgregarTrasladoAlArray(ArregloImpuestos, "Secuencia", ArregloImporteConcepto(10, UBound(ArregloImporteConcepto, 2)))
                                ' A new column then waits for the concept's next tax.
                                If ProcesarImpuestos Then ReDim Preserve ArregloImpuestos(5, UBound(ArregloImpuestos, 2) + 1)
                            ElseIf NombreNodo = "cfdi:Retencion" AndAlso ProcesarImpuestos Then
                                AgregarTrasladoAlArray(ArregloImpuestosR, "Secuencia", ArregloImporteConcepto(10, UBound(ArregloImporteConcepto, 2)))
                                ReDim Preserve ArregloImpuestosR(5, UBound(ArregloImpuestosR, 2) + 1)
                            End If

                        Case XmlNodeType.EndElement
                            If xmll.Name = "cfdi:Concepto" Then
                                ' All three matrices grow together: the tax matrices keep at least
                                ' a column per concept, an empty one for a concept without taxes.
                                ReDim Preserve ArregloImporteConcepto(10, UBound(ArregloImporteConcepto, 2) + 1)
                                ReDim Preserve ArregloImpuestos(5, UBound(ArregloImpuestos, 2) + 1)
                                ReDim Preserve ArregloImpuestosR(5, UBound(ArregloImpuestosR, 2) + 1)
                            ElseIf xmll.Name = "cfdi:Conceptos" Then
                                ProcesarImpuestos = False
                            End If

                        Case XmlNodeType.Text
                    End Select
                End While
            Catch ex As Exception
                MsgBox("Error al leer el archivo [" & Archivo.Trim & "]: " & ex.Message, MsgBoxStyle.Critical, "ERROR AL LEER XML")
                OK = False
            End Try

            ' Sits after the Try block, so the file handle is released whether or not parsing
            ' failed.
            xmll.Dispose()
            If Not OK Then Return OK
        End If

        ' Each closed concept left a new empty column, so N concepts give columns 0..N; trimming
        ' one column gives exactly 0..N-1, e.g. two concepts yield columns 0 and 1. With no
        ' concepts the upper bound becomes -1 and the copy loops do not run.
        ReDim Preserve ArregloImporteConcepto(10, UBound(ArregloImporteConcepto, 2) - 1)
        ReDim Preserve ArregloImpuestos(5, UBound(ArregloImpuestos, 2) - 1)
        ReDim Preserve ArregloImpuestosR(5, UBound(ArregloImpuestosR, 2) - 1)

        ' Each pass grows every Concepto array to index I, so all of them end with one element per
        ' concept.
        For I As Integer = 0 To UBound(ArregloImporteConcepto, 2)
            ReDim Preserve Concepto.Secuencia(I)
            ReDim Preserve Concepto.ClaveProdServ(I)
            ReDim Preserve Concepto.NoIdentificacion(I)
            ReDim Preserve Concepto.Cantidad(I)
            ReDim Preserve Concepto.ClaveUnidad(I)
            ReDim Preserve Concepto.Unidad(I)
            ReDim Preserve Concepto.Descripcion(I)
            ReDim Preserve Concepto.ValorUnitario(I)
            ReDim Preserve Concepto.Importe(I)
            ReDim Preserve Concepto.Descuento(I)
            ReDim Preserve Concepto.ObjetoImp(I)

            Concepto.Secuencia(I) = ArregloImporteConcepto(10, I)
            Concepto.ClaveProdServ(I) = ArregloImporteConcepto(0, I)
            Concepto.NoIdentificacion(I) = ArregloImporteConcepto(1, I)
            Concepto.Cantidad(I) = ArregloImporteConcepto(2, I)
            Concepto.ClaveUnidad(I) = ArregloImporteConcepto(3, I)
            Concepto.Unidad(I) = ArregloImporteConcepto(4, I)
            Concepto.Descripcion(I) = ArregloImporteConcepto(5, I)
            Concepto.ValorUnitario(I) = ArregloImporteConcepto(6, I)
            Concepto.Importe(I) = ArregloImporteConcepto(7, I)
            Concepto.Descuento(I) = ArregloImporteConcepto(8, I)
            Concepto.ObjetoImp(I) = ArregloImporteConcepto(9, I)
            ' The subtotal is the sum of the line-item Importe values, not the SubTotal attribute;
            ' the values are text and are converted during the addition, e.g. 100.00 and 50.50
            ' give 150.50.
            ImporteSubt += ArregloImporteConcepto(7, I)
        Next

        For I As Integer = 0 To UBound(ArregloImpuestos, 2)
            ReDim Preserve ConImpT.Secuencia(I)
            ReDim Preserve ConImpT.Base(I)
            ReDim Preserve ConImpT.Impuesto(I)
            ReDim Preserve ConImpT.TipoFactor(I)
            ReDim Preserve ConImpT.TasaOCuota(I)
            ReDim Preserve ConImpT.Importe(I)

            ConImpT.Secuencia(I) = ArregloImpuestos(5, I)
            ConImpT.Base(I) = ArregloImpuestos(0, I)
            ConImpT.Impuesto(I) = ArregloImpuestos(1, I)
            ConImpT.TipoFactor(I) = ArregloImpuestos(2, I)
            ConImpT.TasaOCuota(I) = ArregloImpuestos(3, I)
            ConImpT.Importe(I) = ArregloImpuestos(4, I)
            ' Sums every captured transferred-tax Importe into ImporteIVA, whatever its Impuesto
            ' code, e.g. 16.00 and 8.08 give 24.08.
            ImporteIVA += ArregloImpuestos(4, I)
        Next

        For I As Integer = 0 To UBound(ArregloImpuestosR, 2)
            ReDim Preserve ConImpR.Secuencia(I)
            ReDim Preserve ConImpR.Base(I)
            ReDim Preserve ConImpR.Impuesto(I)
            ReDim Preserve ConImpR.TipoFactor(I)
            ReDim Preserve ConImpR.TasaOCuota(I)
            ReDim Preserve ConImpR.Importe(I)

            ConImpR.Secuencia(I) = ArregloImpuestosR(5, I)
            ConImpR.Base(I) = ArregloImpuestosR(0, I)
            ConImpR.Impuesto(I) = ArregloImpuestosR(1, I)
            ConImpR.TipoFactor(I) = ArregloImpuestosR(2, I)
            ConImpR.TasaOCuota(I) = ArregloImpuestosR(3, I)
            ConImpR.Importe(I) = ArregloImpuestosR(4, I)
            TotImpResi += ArregloImpuestosR(4, I)
        Next

        ' Only the first collected stamp UUID is kept.
        Complemento.UUID = ArregloUUID(0)

        tbSFactura.Text = Comprobante.Serie.Trim
        tbNFactura.Text = Comprobante.Folio.Trim
        ' The format gives thousands separators, two decimals and at least one integer digit:
        ' 1234.5 shows as "1,234.50" and 0.5 as "0.50".
        tbTotalImpRet.Text = Format(TotImpResi, "###,###,###,##0.00")
        tbTotalImpTra.Text = Format(ImporteIVA, "###,###,###,##0.00")
        tbSubTotal.Text = Format(ImporteSubt, "###,###,###,##0.00")

        ' Converted to local currency with the TipoCambio read from the Comprobante attribute; a
        ' subtotal of 1,000.00 at 17.5 shows 17,500.00. A file without TipoCambio (read as 0)
        ' converts 1:1.
        Dim TipoCambioMN As Double = IIf(Comprobante.TipoCambio > 0, Comprobante.TipoCambio, 1)
        tbTotalImpRetMN.Text = Format((TotImpResi) * TipoCambioMN, "###,###,###,##0.00")
        tbTotalImpTraMN.Text = Format((ImporteIVA) * TipoCambioMN, "###,###,###,##0.00")
        tbSubTotalMN.Text = Format((ImporteSubt) * TipoCambioMN, "###,###,###,##0.00")

        ' Called only after all text boxes hold the amounts from this file.
        Call CalcularTotalCompra()
        ' Lets the form process pending messages, such as repainting the updated boxes, before the
        ' result is returned.
        Application.DoEvents()
        Return OK
    End Function

End Class
