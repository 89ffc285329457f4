' Loads a CFDI 4.0 invoice into the purchase screen in a single forward pass of an XmlTextReader,
' matching each element's attributes by name. Header, issuer, receiver and tax-total attributes go
' straight into the ByRef structures. Concept lines, their transferred and withheld taxes, and the
' stamp UUID are first gathered in object matrices through AgregarValorAlArray,
' AgregarTrasladoAlArray and AgregarUUIDAlArray. The class-level ProcesarImpuestos flag is set and
' cleared around cfdi:Conceptos and decides which tax nodes are gathered; each tax is tied to its
' concept through a shared Secuencia number. After the pass, the matrices are trimmed and copied
' into the Concepto, ConImpT and ConImpR arrays, the totals are formatted into the amount boxes,
' and CalcularTotalCompra runs last.
Partial Public Class ucCompra

    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Reads a CFDI 4.0 file one attribute at a time, fills the ByRef structures and the screen's
    ''' amount boxes. It returns False only when the file does not exist; a parse error still
    ''' returns True with whatever was read.
    ''' </summary>
    Private Function ProcesarXML40xManual(ByVal Archivo As String, ByRef Comprobante As mdlCFDI4_0.Comprobante4_0, ByRef Relacionados As Comprobante4_0.Relacionados4_0, ByRef Relacionado As Comprobante4_0.Relacionados4_0.Relacionado4_0, ByRef Emisor As Comprobante4_0.Emisor4_0, ByRef Receptor As Comprobante4_0.Receptor4_0, ByRef Concepto As Comprobante4_0.Conceptos4_0.Concepto4_0, ByRef ConImpT As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0, ByRef ConImpR As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0, ByRef ConIA As Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0, ByRef ConCP As Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0, ByRef ConCC As Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0, ByRef ConPT As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0, ByRef ConPTIA As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0, ByRef Impuestos As Comprobante4_0.Impuestos4_0, ByRef ImpR As Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0, ByRef ImpT As Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0, ByRef Complemento As TimbreFiscalDigital4_0, ByRef Addenda As Comprobante4_0.Addenda4_0) As Boolean

        ' One column per concept, and there is always one spare trailing column. It is added at
        ' each closing cfdi:Concepto and removed after reading.
        Dim mConceptos(gp_Descuento - 1, 0) As Object
        ' Rows 0 to 5 hold Base, Impuesto, TipoFactor, TasaOCuota, Importe and Secuencia, as read
        ' back below. Each tax of a concept takes a column of its own, found by its Secuencia.
        Dim mImpTra(5, 0) As Object
        ' Same six-row layout as mImpTra, filled only from cfdi:Retencion nodes read while
        ' ProcesarImpuestos is set.
        Dim mImpRet(5, 0) As Object

        ' Only slot 0 is read back, so just one stamp UUID ends up in Complemento.
        Dim mUUID(0) As Object


        ' Serves both as the gate for reading the file and as the function's return value, so only
        ' the existence check below can make it False.
        Dim Continuar As Boolean = True
        ' Starts at 1, so concepts are numbered 1, 2, 3 in file order.
        Dim ConSec As Integer = 1

        ' Withheld-tax total, summed from row 4 of mImpRet after the read and shown in
        ' tbTotalImpRet and its local-currency twin.
        Dim TotImpRet As Decimal = 0
        ' Transferred-tax total, summed from row 4 of mImpTra after the read.
        Dim TotImpTra As Decimal = 0
        ' Sum of the concepts' Importe values, shown as the subtotal.
        Dim TotSubDo As Decimal = 0



        ' The path is trimmed before both the check and the reader, so leading or trailing spaces
        ' in Archivo do not cause a false miss.
        If Not System.IO.File.Exists(Archivo.Trim) Then
            MsgBox("El archivo [" & Archivo.Trim & "] No existe o ha sido removido.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            ' Reading is skipped, but the trimming, copying and screen updates after the If block
            ' still run.
            Continuar = False
        End If

        If Continuar Then
            Dim XmlI As System.Xml.XmlTextReader = Nothing
            ' The reader opens the file itself and holds it until the Dispose call after the Try.
            XmlI = New System.Xml.XmlTextReader(Archivo.Trim)
            Dim nodelevel() As Integer = Nothing
            Dim nodeparent() As System.Xml.XmlNode = Nothing
            Dim xmlnodes() As System.Xml.XmlNode = Nothing
            Dim xmlnode As System.Xml.XmlNode = Nothing
            Dim xmlfirst As Boolean = True
            Dim NodoNombre As String = ""
            ' Any exception ends the read. Values gathered up to that point are still turned into
            ' results below.
            Try
                ' Read advances one node at a time, so each element is handled once, in document
                ' order, with no going back.
                While XmlI.Read
                    ' Only Element and EndElement nodes drive the work; the Text branch does
                    ' nothing.
                    Select Case XmlI.NodeType
                        Case Xml.XmlNodeType.Element
                            ' nodelevel, nodeparent and xmlnodes are parallel arrays with one
                            ' entry per element, in document order.
                            If IsNothing(nodelevel) Then
                                ReDim nodelevel(0)
                                ReDim nodeparent(0)
                                ReDim xmlnodes(0)
                            Else
                                ReDim Preserve nodelevel(UBound(nodelevel) + 1)
                                ReDim Preserve nodeparent(UBound(nodeparent) + 1)
                                ReDim Preserve xmlnodes(UBound(xmlnodes) + 1)
                            End If
                            ' XmlReader.Depth counts the root element as 0, so the
                            ' cfdi:Comprobante entry gets level 0.
                            nodelevel(UBound(nodelevel)) = XmlI.Depth
                            ' The element name is saved here because MoveToNextAttribute below
                            ' repositions the reader, and from then on XmlI.Name returns attribute
                            ' names.
                            NodoNombre = XmlI.Name
                            ' xmlnode is never given a value in this method, so the parent stored
                            ' here is Nothing.
                            nodeparent(UBound(nodeparent)) = xmlnode
                            If xmlfirst Then
                                xmlfirst = False
                            Else
                                'buscando
                                For i As Integer = UBound(nodelevel) To 0 Step -1
                                    If nodelevel(i) < XmlI.Depth Then
                                        xmlnodes(UBound(xmlnodes)) = nodeparent(i)
                                        Exit For
                                    End If
                                Next
                            End If
                            ' Opens the window in which Traslado nodes are collected. It closes at
                            ' the end of cfdi:Conceptos, so the invoice-level cfdi:Impuestos that
                            ' follows Conceptos adds nothing to mImpTra.
                            If UCase(XmlI.Name) = UCase("cfdi:Conceptos") Then
                                ' The flag lives outside this method, so it keeps its value
                                ' between calls until the closing cfdi:Conceptos clears it.
                                ProcesarImpuestos = True
                            End If
                            If XmlI.HasAttributes Then
                                ' Each call moves to the next attribute of the current element and
                                ' returns False after the last one; the next Read then continues
                                ' from the element's first child or sibling.
                                Do While XmlI.MoveToNextAttribute
                                    ' Element names are matched case-sensitively and with the
                                    ' cfdi: prefix. Attribute names are matched
                                    ' case-insensitively.
                                    If NodoNombre = "cfdi:Comprobante" Then
                                        ' String attributes are copied as read. SubTotal,
                                        ' Descuento, TipoCambio and Total go through CDbl, which
                                        ' follows the current culture's number format. A value
                                        ' CDbl cannot convert throws, and the Try ends the whole
                                        ' read at that point.
                                        If UCase(XmlI.Name) = UCase("Version") Then
                                            Comprobante.Version = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("Serie") Then
                                            Comprobante.Serie = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("Folio") Then
                                            Comprobante.Folio = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("Fecha") Then
                                            Comprobante.Fecha = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("Sello") Then
                                            Comprobante.Sello = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("FormaPago") Then
                                            Comprobante.FormaDePago = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("NoCertificado") Then
                                            Comprobante.NoCertificado = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("Certificado") Then
                                            Comprobante.Certificado = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("CondicionesDePago") Then
                                            Comprobante.CondicionesDePago = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("SubTotal") Then
                                            Comprobante.SubTotal = CDbl(XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("Descuento") Then
                                            Comprobante.Descuento = CDbl(XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("Moneda") Then
                                            Comprobante.Moneda = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("TipoCambio") Then
                                            Comprobante.TipoCambio = CDbl(XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("Total") Then
                                            Comprobante.Total = CDbl(XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("ImporteEnLetra") Then
                                            Comprobante.ImporteEnLEtra = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("TipoDeComprobante") Then
                                            Comprobante.TipoDeComprobante = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("MetodoPago") Then
                                            Comprobante.MetodoPago = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("LugarExpedicion") Then
                                            Comprobante.LugarExpedicion = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("Confirmacion") Then
                                            Comprobante.Confirmacion = XmlI.Value
                                        End If
                                    ElseIf NodoNombre = "cfdi:Relacionados" Then
                                        ' Only the relation type is kept from cfdi:Relacionados.
                                        If UCase(XmlI.Name) = UCase("TipoDeRelacion") Then
                                            Relacionados.TipoDeRelacion = XmlI.Value
                                        End If

                                    ElseIf NodoNombre = "cfdi:Relacionado" Then
                                        If UCase(XmlI.Name) = UCase("UUID") Then
                                            ' Every cfdi:Relacionado writes to slot 0, so with
                                            ' several related documents only the last UUID
                                            ' remains. Relacionado.UUID must already have an
                                            ' element 0 when the method is called.
                                            Relacionado.UUID(0) = XmlI.Value
                                        End If

                                    ElseIf NodoNombre = "cfdi:Emisor" Then
                                        ' Issuer data. Attributes not listed here are ignored.
                                        If UCase(XmlI.Name) = UCase("Rfc") Then
                                            Emisor.Rfc = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("Nombre") Then
                                            Emisor.Nombre = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("RegimenFiscal") Then
                                            Emisor.RegimenFiscal = XmlI.Value
                                        End If

                                    ElseIf NodoNombre = "cfdi:Receptor" Then
                                        ' Receiver data. Attributes not listed here are ignored.
                                        If UCase(XmlI.Name) = UCase("Rfc") Then
                                            Receptor.Rfc = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("Nombre") Then
                                            Receptor.Nombre = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("ResidenciaFiscal") Then
                                            Receptor.ResidenciaFiscal = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("NumRegIdTrib") Then
                                            Receptor.NumRegIdTrib = XmlI.Value
                                        ElseIf UCase(XmlI.Name) = UCase("UsoCFDI") Then
                                            Receptor.UsoCFDI = XmlI.Value
                                        End If

                                    ElseIf NodoNombre = "cfdi:Concepto" Then
                                        If UCase(XmlI.Name) = UCase("ClaveProdServ") Then
                                            ' Concept attributes are passed by name, not by row.
                                            ' An attribute absent from the file leaves its cell as
                                            ' Nothing, which reads back as 0 or empty text.
                                            AgregarValorAlArray(mConceptos, "ClaveProdServ", XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("NoIdentificacion") Then
                                            AgregarValorAlArray(mConceptos, "NoIdentificacion", XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("Cantidad") Then
                                            AgregarValorAlArray(mConceptos, "Cantidad", XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("ClaveUnidad") Then
                                            AgregarValorAlArray(mConceptos, "ClaveUnidad", XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("Unidad") Then
                                            AgregarValorAlArray(mConceptos, "Unidad", XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("Descripcion") Then
                                            AgregarValorAlArray(mConceptos, "Descripcion", XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("ValorUnitario") Then
                                            AgregarValorAlArray(mConceptos, "ValorUnitario", XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("Importe") Then
                                            AgregarValorAlArray(mConceptos, "Importe", XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("Descuento") Then
                                            AgregarValorAlArray(mConceptos, "Descuento", XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("ObjetoImp") Then
                                            AgregarValorAlArray(mConceptos, "ObjetoImp", XmlI.Value)
                                        End If

                                    ElseIf NodoNombre = "cfdi:Impuestos" Then
                                        ' Because of the case-insensitive match, these lower-case
                                        ' names also catch TotalImpuestosRetenidos and
                                        ' TotalImpuestosTrasladados.
                                        If UCase(XmlI.Name) = UCase("totalImpuestosRetenidos") Then
                                            ' Every cfdi:Impuestos element that reaches this
                                            ' branch writes these totals, so a later element with
                                            ' these attributes overwrites an earlier one.
                                            Impuestos.TotalImpuestosRetenidos = CDbl(XmlI.Value)
                                        ElseIf UCase(XmlI.Name) = UCase("totalImpuestosTrasladados") Then
                                            Impuestos.TotalImpuestosTrasladados = CDbl(XmlI.Value)
                                        End If
                                    ElseIf NodoNombre = "cfdi:Traslado" Then
                                        ' Outside the Conceptos window this whole block is
                                        ' skipped, so invoice-level Traslado attributes are read
                                        ' and discarded.
                                        If ProcesarImpuestos Then
                                            If UCase(XmlI.Name) = UCase("Base") Then
                                                ' As with concepts, each tax attribute is passed by
                                                ' name; rows 0 to 4 receive Base, Impuesto,
                                                ' TipoFactor, TasaOCuota and Importe.
                                                AgregarTrasladoAlArray(mImpTra, "Base", XmlI.Value)
                                            ElseIf UCase(XmlI.Name) = UCase("Impuesto") Then
                                                AgregarTrasladoAlArray(mImpTra, "Impuesto", XmlI.Value)
                                            ElseIf UCase(XmlI.Name) = UCase("TipoFactor") Then
                                                AgregarTrasladoAlArray(mImpTra, "TipoFactor", XmlI.Value)
                                            ElseIf UCase(XmlI.Name) = UCase("TasaOCuota") Then
                                                AgregarTrasladoAlArray(mImpTra, "TasaOCuota", XmlI.Value)
                                            ElseIf UCase(XmlI.Name) = UCase("Importe") Then
                                                AgregarTrasladoAlArray(mImpTra, "Importe", XmlI.Value)
                                            End If
                                        End If
                                    ElseIf NodoNombre = "cfdi:Retencion" Then
                                        ' Withheld taxes use the same window, so invoice-level
                                        ' Retencion nodes are ignored.
                                        If ProcesarImpuestos Then
                                            If UCase(XmlI.Name) = UCase("Base") Then
                                                ' Retention attributes go into mImpRet through the
                                                ' same helper as the transferred taxes, with the
                                                ' same row names.
                                                AgregarTrasladoAlArray(mImpRet, "Base", XmlI.Value)
                                            ElseIf UCase(XmlI.Name) = UCase("Impuesto") Then
                                                AgregarTrasladoAlArray(mImpRet, "Impuesto", XmlI.Value)
                                            ElseIf UCase(XmlI.Name) = UCase("TipoFactor") Then
                                                AgregarTrasladoAlArray(mImpRet, "TipoFactor", XmlI.Value)
                                            ElseIf UCase(XmlI.Name) = UCase("TasaOCuota") Then
                                                AgregarTrasladoAlArray(mImpRet, "TasaOCuota", XmlI.Value)
                                            ElseIf UCase(XmlI.Name) = UCase("Importe") Then
                                                AgregarTrasladoAlArray(mImpRet, "Importe", XmlI.Value)
                                            End If
                                        End If
                                    ElseIf NodoNombre = "pago10:DoctoRelacionado" Then


                                    ElseIf NodoNombre = "tfd:TimbreFiscalDigital" Then
                                        ' Unlike the other attributes, UUID is matched
                                        ' case-sensitively.
                                        If XmlI.Name = "UUID" Then
                                            ' Any number of stamp elements may pass through here,
                                            ' but only slot 0 of mUUID is used afterwards.
                                            AgregarUUIDAlArray(mUUID, "UUID", XmlI.Value)
                                        End If

                                    End If

                                Loop
                            End If
                            ' Runs after all of the concept's attributes, so Secuencia goes into
                            ' the same column as its other values.
                            If NodoNombre = "cfdi:Concepto" Then
                                ' ConSec is passed as an Integer rather than text, and CInt reads
                                ' it back into Concepto.Secuencia.
                                AgregarValorAlArray(mConceptos, "Secuencia", ConSec)
                                ' Example: after three concepts ConSec is 4, and the concepts hold
                                ' Secuencia 1, 2 and 3.
                                ConSec += 1
                            ElseIf NodoNombre = "cfdi:Traslado" Then
                                ' Links this tax to the concept that encloses it by copying that
                                ' concept's Secuencia from the concept's last column. For example,
                                ' a Traslado inside the second concept gets Secuencia 2. A new
                                ' column then waits for the concept's next tax.
                                AgregarTrasladoAlArray(mImpTra, "Secuencia", mConceptos(gp_PrecioMN, UBound(mConceptos, 2)))
                                ' Outside the window no column is added. An invoice-level Traslado
                                ' therefore writes only its Secuencia into the current spare
                                ' column, which the trim after the read removes.
                                If ProcesarImpuestos Then ReDim Preserve mImpTra(5, UBound(mImpTra, 2) + 1)
                            ElseIf NodoNombre = "cfdi:Retencion" AndAlso ProcesarImpuestos Then
                                ' Unlike the Traslado branch, this whole step is gated by the
                                ' flag, so an invoice-level Retencion writes nothing.
                                AgregarTrasladoAlArray(mImpRet, "Secuencia", mConceptos(gp_PrecioMN, UBound(mConceptos, 2)))
                                ReDim Preserve mImpRet(5, UBound(mImpRet, 2) + 1)
                            End If
                        Case Xml.XmlNodeType.EndElement
                            ' End-element names are compared case-sensitively and with the cfdi:
                            ' prefix, the same way as start elements.
                            If XmlI.Name = "cfdi:Concepto" Then
                                ' Grows all three arrays together: the tax arrays keep at least a
                                ' column per concept, an empty one for a concept without taxes.
                                ReDim Preserve mConceptos(gp_Descuento - 1, UBound(mConceptos, 2) + 1)
                                ' The tax matrices grow here even for a concept with taxes. Any
                                ' column that never received values reads back as Secuencia 0,
                                ' Base 0 and empty text, and adds 0 to the totals.
                                ReDim Preserve mImpTra(5, UBound(mImpTra, 2) + 1)
                                ReDim Preserve mImpRet(5, UBound(mImpRet, 2) + 1)
                            ElseIf XmlI.Name = "cfdi:Conceptos" Then
                                ' From here on, Traslado and Retencion nodes are no longer
                                ' collected.
                                ProcesarImpuestos = False
                            End If

                        ' Text content is not used, because every value read comes from an
                        ' attribute.
                        Case Xml.XmlNodeType.Text


                    End Select
                End While
            Catch ex As Exception
            End Try
            ' Releases the file handle whether or not the read finished.
            XmlI.Dispose()
        End If
        ' Drops the spare column left by the last closing cfdi:Concepto. For example, 3 concepts
        ' give columns 0 to 3, trimmed to 0 to 2.
        ReDim Preserve mConceptos(gp_Descuento - 1, UBound(mConceptos, 2) - 1)
        ' The tax matrices also end with a spare column, and it is removed the same way.
        ReDim Preserve mImpTra(5, UBound(mImpTra, 2) - 1)
        ' Trims the trailing spare column of the withheld-tax matrix.
        ReDim Preserve mImpRet(5, UBound(mImpRet, 2) - 1)
        ' Resizing at each index leaves every Concepto array with exactly one slot per concept,
        ' whatever size the caller passed in. Slots beyond the last concept are discarded.
        For i As Integer = 0 To UBound(mConceptos, 2)
            ReDim Preserve Concepto.Secuencia(i)
            ReDim Preserve Concepto.ClaveProdServ(i)
            ReDim Preserve Concepto.NoIdentificacion(i)
            ReDim Preserve Concepto.Cantidad(i)
            ReDim Preserve Concepto.ClaveUnidad(i)
            ReDim Preserve Concepto.Unidad(i)
            ReDim Preserve Concepto.Descripcion(i)
            ReDim Preserve Concepto.ValorUnitario(i)
            ReDim Preserve Concepto.Importe(i)
            ReDim Preserve Concepto.Descuento(i)
            ReDim Preserve Concepto.ObjetoImp(i)

            ' Row mapping: 0 ClaveProdServ, 1 NoIdentificacion, 2 Cantidad, 3 ClaveUnidad, 4
            ' Unidad, 5 Descripcion, 6 ValorUnitario, 7 Importe, 8 Descuento, 9 ObjetoImp.
            ' Secuencia sits in row gp_PrecioMN.
            Concepto.Secuencia(i) = CInt(mConceptos(gp_PrecioMN, i))
            Concepto.ClaveProdServ(i) = CStr(mConceptos(0, i))
            Concepto.NoIdentificacion(i) = CStr(mConceptos(1, i))
            ' Numeric attributes are still strings here. CDbl converts them using the current
            ' culture, and a missing one, such as an absent Descuento, becomes 0.
            Concepto.Cantidad(i) = CDbl(mConceptos(2, i))
            Concepto.ClaveUnidad(i) = CStr(mConceptos(3, i))
            Concepto.Unidad(i) = CStr(mConceptos(4, i))
            Concepto.Descripcion(i) = CStr(mConceptos(5, i))
            Concepto.ValorUnitario(i) = CDbl(mConceptos(6, i))
            Concepto.Importe(i) = CDbl(mConceptos(7, i))
            Concepto.Descuento(i) = CDbl(mConceptos(8, i))
            Concepto.ObjetoImp(i) = CStr(mConceptos(9, i))

            ' The subtotal shown is the sum of line Importe values, before any discount. It is not
            ' the file's SubTotal attribute.
            TotSubDo += mConceptos(7, i)
        Next

        ' Each mImpTra column becomes one ConImpT entry. Its Secuencia (row 5) matches
        ' Concepto.Secuencia, which links the tax to its line.
        For i As Integer = 0 To UBound(mImpTra, 2)
            ReDim Preserve ConImpT.Secuencia(i)
            ReDim Preserve ConImpT.Base(i)
            ReDim Preserve ConImpT.Impuesto(i)
            ReDim Preserve ConImpT.TipoFactor(i)
            ReDim Preserve ConImpT.TasaOCuota(i)
            ReDim Preserve ConImpT.Importe(i)
            ' Row 5 holds the concept number copied when the Traslado element was read.
            ConImpT.Secuencia(i) = CInt(mImpTra(5, i))
            ConImpT.Base(i) = CDbl(mImpTra(0, i))
            ConImpT.Impuesto(i) = CStr(mImpTra(1, i))
            ConImpT.TipoFactor(i) = CStr(mImpTra(2, i))
            ConImpT.TasaOCuota(i) = CStr(mImpTra(3, i))
            ConImpT.Importe(i) = CDbl(mImpTra(4, i))
            ' Sums only the per-concept transferred tax amounts collected inside Conceptos.
            TotImpTra += mImpTra(4, i)
        Next

        ' Withheld taxes are copied exactly like the transferred ones, one entry per remaining
        ' mImpRet column.
        For i As Integer = 0 To UBound(mImpRet, 2)
            ReDim Preserve ConImpR.Secuencia(i)
            ReDim Preserve ConImpR.Base(i)
            ReDim Preserve ConImpR.Impuesto(i)
            ReDim Preserve ConImpR.TipoFactor(i)
            ReDim Preserve ConImpR.TasaOCuota(i)
            ReDim Preserve ConImpR.Importe(i)

            ' This links the withheld tax to its concept the same way: through the Secuencia
            ' copied when the Retencion element was read.
            ConImpR.Secuencia(i) = CInt(mImpRet(5, i))
            ConImpR.Base(i) = CDbl(mImpRet(0, i))
            ConImpR.Impuesto(i) = CStr(mImpRet(1, i))
            ConImpR.TipoFactor(i) = CStr(mImpRet(2, i))
            ConImpR.TasaOCuota(i) = CStr(mImpRet(3, i))
            ConImpR.Importe(i) = CDbl(mImpRet(4, i))
            ' Example: two retentions of 100.00 and 66.67 give a TotImpRet of 166.67.
            TotImpRet += mImpRet(4, i)
        Next


        ' Takes the first UUID found in tfd:TimbreFiscalDigital.
        Complemento.UUID = CStr(mUUID(0))

        ' Series and folio are shown trimmed in the invoice series and number boxes.
        tbSFactura.Text = Comprobante.Serie.Trim
        tbNFactura.Text = Comprobante.Folio.Trim

        ' Example: 1234567.891 is shown as "1,234,567.89".
        tbTotalImpRet.Text = Format(TotImpRet, "###,###,###,##0.00")
        ' Uses the same format as the withheld total, two decimals with thousands separators.
        tbTotalImpTra.Text = Format(TotImpTra, "###,###,###,##0.00")
        ' Shows the sum of line Importe values gathered above.
        tbSubTotal.Text = Format(TotSubDo, "###,###,###,##0.00")
        ' Local-currency amounts are the invoice amounts times TipoCambio. For example, 1,000.00
        ' at 17.50 gives 17,500.00. A file without TipoCambio (read as 0) converts 1:1.
        Dim TipoCambioMN As Double = IIf(Comprobante.TipoCambio > 0, Comprobante.TipoCambio, 1)
        ' Each local-currency box is its invoice-currency amount multiplied by the same factor, so
        ' the two columns on screen stay proportional.
        tbTotalImpRetMN.Text = Format(TotImpRet * TipoCambioMN, "###,###,###,##0.00")
        tbTotalImpTraMN.Text = Format(TotImpTra * TipoCambioMN, "###,###,###,##0.00")
        tbSubTotalMN.Text = Format(TotSubDo * TipoCambioMN, "###,###,###,##0.00")
        ' Called only after every amount box above has been set.
        CalcularTotalCompra()

        ' Lets the form repaint the new values before control returns.
        System.Windows.Forms.Application.DoEvents()
        ' True whenever the file existed, even if the read stopped early because of an exception.
        Return Continuar

    End Function



End Class
