Imports clsFactura.mdlCFDI4_0

''' <summary>
''' Holds the steps that fill the CFDI 4.0 structures the caller passes in by reference; every
''' member except the entry function is private to this module.
''' </summary>
Module mdlArmarYRegistrarLaFactura40
    ''' <summary>
    ''' Entry point that fills every part of the invoice in a fixed order. The header step runs
    ''' first because ObtenerFormaDePago, called inside it, sets Decimales, and every later step
    ''' formats amounts with it. Concepts must be loaded before taxes, because the tax step groups
    ''' the per-concept tax arrays. The totals step runs after both and overwrites the header
    ''' amounts. Returns False with CodError, MsgError and CodErr set when the Almacen table is
    ''' empty; otherwise returns the header result or, when addendas are enabled, the addenda
    ''' result.
    ''' </summary>
    Function ArmarYRegistrarLaFactura40(ByVal BDD As String, ByVal SRV As String, _
                                        ByVal IdVenta As Integer, ByVal TipoDeComprobante As String, _
                                        ByVal dsInformacion As DataSet, ByRef Decimales As Integer, _
                                        ByRef Comprobante As Comprobante4_0, _
                                        ByRef InformacionGlobal As Comprobante4_0.InformacionGlobal4_0, _
                                        ByRef Relacionados As Comprobante4_0.Relacionados4_0, _
                                        ByRef Relacionado As Comprobante4_0.Relacionados4_0.Relacionado4_0, _
                                        ByRef Emisor As Comprobante4_0.Emisor4_0, _
                                        ByRef Receptor As Comprobante4_0.Receptor4_0, _
                                        ByRef Concepto As Comprobante4_0.Conceptos4_0.Concepto4_0, _
                                        ByRef ConImpT As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0, _
                                        ByRef ConImpR As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0, _
                                        ByRef ConACT As Comprobante4_0.Conceptos4_0.Concepto4_0.ACuentaTerceros4_0, _
                                        ByRef ConIA As Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0, _
                                        ByRef ConCP As Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0, _
                                        ByRef ConCC As Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0, _
                                        ByRef ConPT As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0, _
                                        ByRef ConPTIA As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0, _
                                        ByRef Impuestos As Comprobante4_0.Impuestos4_0, _
                                        ByRef ImpR As Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0, _
                                        ByRef ImpT As Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0, _
                                        ByRef Complemento As TimbreFiscalDigital4_0, _
                                        ByRef Addenda As Comprobante4_0.Addenda4_0, _
                                        ByRef PCECFDI As Boolean, ByRef PCGCFDISP As Boolean, _
                                        ByRef CodError As String, ByRef MsgError As String, ByRef CodErr As Integer) As Boolean
        ' Starts as True and changes only through the results of the header step and the addenda
        ' step, or through the empty-Almacen branch.
        Dim Registrada As Boolean = True

        ' The whole invoice depends on the warehouse row: it supplies the certificate number, the
        ' postal code for LugarExpedicion, the issuer data and the addenda flag.
        If dsInformacion.Tables("Almacen").Rows.Count > 0 Then
            ' The remaining steps run only when this returns True.
            Registrada = CargaInformacionDelComprobante(BDD, SRV, dsInformacion, Comprobante, TipoDeComprobante, Decimales, CodError, MsgError, CodErr)
            If Registrada Then
                CargaInformacionGlobal(dsInformacion, InformacionGlobal)
                CargaInformacionDeRelaciones(dsInformacion, Relacionados, Relacionado)
                ' Row 0 of Almacen is passed as the issuing warehouse number; every Almacen lookup
                ' in this module reads only the first row.
                CargaInformaciondelEmisor(dsInformacion, PCECFDI, PCGCFDISP, dsInformacion.Tables("Almacen").Rows(0)("Almacen"), Emisor)
                CargaInformacionDelReceptor(dsInformacion, Receptor)
                ' Resets and refills the concept arrays and the per-concept tax arrays (ConImpT,
                ' ConImpR) that the next two calls read.
                CargaInformacionDeConceptos(BDD, SRV, dsInformacion, Concepto, ConImpT, ConImpR, ConACT, ConIA, ConCP, ConCC, ConPT, ConPTIA, Decimales)
                ' Groups the per-concept taxes that were just loaded into document-level entries,
                ' so it must follow the concept step.
                CargaInformacionDeImpuestos(BDD, SRV, ConImpT, ConImpR, Impuestos, ImpR, ImpT, Decimales)
                ' Recomputes SubTotal, Descuento and Total from the concept and tax arrays,
                ' replacing the header values from DatosVenta.
                ModificaInformacionDelComprobante(Comprobante, Concepto, Impuestos, ConImpT, ConImpR, Decimales)
                CargaInformacionDeComplemento(Complemento)

                ' The column value is used directly as the condition, so it must be convertible to
                ' Boolean.
                If dsInformacion.Tables("Almacen").Rows(0)("SATCapturarAddendas") Then
                    ' The addenda result replaces Registrada, so a failure here marks the whole
                    ' invoice as not registered.
                    Registrada = CargaInformacionDeAdenda(CodError, MsgError, CodErr)
                End If
            End If
        Else
            ' These three outputs are what the caller reads to report why the function returned
            ' False.
            CodError = "ERR.ALMACEN"
            MsgError = "No se ha podido obtener la informacion del Almacen. Notifique a su administrador de sistema."
            CodErr = 1
            Registrada = False
        End If

        Return Registrada
    End Function
    ''' <summary>
    ''' Gets the next folio and series first, and fills the header fields only when that lookup
    ''' succeeds. Payment form, currency, exchange rate and decimal places come from
    ''' ObtenerFormaDePago. SubTotal, Descuento and Total are provisional values from DatosVenta
    ''' that ModificaInformacionDelComprobante later replaces.
    ''' </summary>
    Private Function CargaInformacionDelComprobante(ByVal BDD As String, ByVal SRV As String, _
                                                    ByVal dsInformacion As DataSet, _
                                                    ByRef Comprobante As Comprobante4_0, _
                                                    ByVal TipoDeComprobante As String, _
                                                    ByRef Decimales As Integer, _
                                                    ByRef CodError As String, ByRef MsgError As String, ByRef CodErr As Integer) As Boolean
        Dim Registrada As Boolean = True
        Dim Moneda = "MXN"
        Dim TipoDeCambio As Decimal = 1

        Dim intConsecutivo As Integer = 0
        Dim strSerie As String = ""
        ' Format mask with Decimales fixed digits; for example, Decimales = 2 gives
        ' "##########0.00", so 1234.5 becomes "1234.50".
        Dim strFormato As String = "##########0." & New String("0", Decimales)
        ' The folio is requested with the warehouse from DatosVenta row 0; a failed lookup leaves
        ' the header fields unset and the error outputs filled.
        If ObtenerFolioYSerie(BDD, SRV, dsInformacion.Tables("DatosVenta").Rows(0)("Almacen"), dsInformacion.Tables("DatosVenta").Rows(0)("Caja"), intConsecutivo, strSerie, CodError, MsgError, CodErr) Then
            Comprobante.Version = v40_Version
            Comprobante.Serie = strSerie
            Comprobante.Folio = intConsecutivo
            ' Stamped from the local clock with no time-zone offset, in the "yyyy-MM-ddTHH:mm:ss"
            ' layout.
            Comprobante.Fecha = Format(Now(), "yyyy-MM-ddTHH:mm:ss")
            ' Sello and Certificado are left empty; nothing in this module fills them.
            Comprobante.Sello = ""
            ' Besides returning the payment form, this call overwrites Moneda, TipoDeCambio and
            ' Decimales through ByRef, so it must run before the mask is rebuilt and before the
            ' currency checks below.
            Comprobante.FormaDePago = ObtenerFormaDePago(dsInformacion, Moneda, TipoDeCambio, Decimales)
            ' Rebuilt because ObtenerFormaDePago may have changed Decimales, for example to 4 for
            ' a single-payment (PUE) sale.
            strFormato = "##########0." & New String("0", Decimales)
            Comprobante.NoCertificado = dsInformacion.Tables("Almacen").Rows(0)("NoCertificado").ToString.Trim
            Comprobante.Certificado = ""
            ' Payment conditions are copied only for income ("I") and expense ("E") receipts;
            ' every other type gets an empty string.
            If TipoDeComprobante = "I" Or TipoDeComprobante = "E" Then
                Comprobante.CondicionesDePago = dsInformacion.Tables("DatosVenta").Rows(0)("Condiciones de pago").ToString.Trim()
            Else
                Comprobante.CondicionesDePago = ""
            End If

            ' Chooses the MN (national currency) columns or the original-currency columns. Moneda
            ' here may come from the largest payment row, not from DatosVenta.
            If Moneda = "MXN" Then
                ' Subtracts transferred taxes from the sale amount and adds back retained ones;
                ' for example, 1160 − 160 + 0 gives "1000.00".
                Comprobante.SubTotal = Format(dsInformacion.Tables("DatosVenta").Rows(0)("ImporteVentaMN") - dsInformacion.Tables("DatosVenta").Rows(0)("ImpuestosTrasladadosMN") + dsInformacion.Tables("DatosVenta").Rows(0)("ImpuestosRetenidosMN"), strFormato)
                Comprobante.Descuento = Format(dsInformacion.Tables("DatosVenta").Rows(0)("ImporteDescuentoMN"), strFormato)
            Else
                Comprobante.SubTotal = Format(dsInformacion.Tables("DatosVenta").Rows(0)("ImporteVenta") - dsInformacion.Tables("DatosVenta").Rows(0)("ImpuestosTrasladados") + dsInformacion.Tables("DatosVenta").Rows(0)("ImpuestosRetenidos"), strFormato)
                Comprobante.Descuento = Format(dsInformacion.Tables("DatosVenta").Rows(0)("ImporteDescuento"), strFormato)
            End If
            Comprobante.Moneda = IIf(IsDBNull(Moneda), "", Moneda)
            ' A zero exchange rate would be invalid, so it is written as 1.
            Comprobante.TipoCambio = IIf(TipoDeCambio = 0, 1, TipoDeCambio)
            ' Payment ("P") and transfer ("T") receipts carry a zero total.
            If TipoDeComprobante = "P" Or TipoDeComprobante = "T" Then
                Comprobante.Total = 0
            Else
                If Moneda = "MXN" Then
                    Comprobante.Total = Format(dsInformacion.Tables("DatosVenta").Rows(0)("ImporteVentaMN"), strFormato)
                Else
                    Comprobante.Total = Format(dsInformacion.Tables("DatosVenta").Rows(0)("ImporteVenta"), strFormato)
                End If
            End If
            Comprobante.TipoDeComprobante = TipoDeComprobante
            Comprobante.Exportacion = dsInformacion.Tables("DatosVenta").Rows(0)("Exportacion").ToString.Trim
            Comprobante.MetodoPago = dsInformacion.Tables("DatosVenta").Rows(0)("MetodoDePago").ToString.Trim
            ' The place of issue is the warehouse's postal code.
            Comprobante.LugarExpedicion = dsInformacion.Tables("Almacen").Rows(0)("Codigo Postal").ToString.Trim
            Comprobante.Confirmacion = ""
        Else
            Registrada = False
        End If
        Return Registrada
    End Function
    ''' <summary>
    ''' Reads the next invoice number and series for a warehouse from the first row returned by
    ''' ConsecutivoFacturaNivelAlmacen. A row whose Resultado is "OK" supplies Llave as the folio.
    ''' Any other row sets CodErr to 1, and an empty result sets CodErr to 2; both cases return
    ''' False with CodError "ERR.OBT.CON".
    ''' </summary>
    Private Function ObtenerFolioYSerie(ByVal BDD As String, ByVal SRV As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByRef Folio As Integer, ByRef Serie As String, _
                                        ByRef CodError As String, ByRef MsgError As String, ByRef CodErr As Integer) As Boolean
        Dim FolioSerieOK As Boolean = True
        Dim objAlmacen As New clsAVI7N.clsMantAlmacenes
        Dim drConsecutivo As System.Data.OleDb.OleDbDataReader = Nothing

        drConsecutivo = objAlmacen.ConsecutivoFacturaNivelAlmacen(BDD, SRV, Almacen)
        If drConsecutivo.HasRows Then
            drConsecutivo.Read()
            ' The lookup reports success through the Resultado column rather than by throwing.
            If drConsecutivo("Resultado") = "OK" Then
                Folio = drConsecutivo("Llave")
                ' A blank or whitespace-only series is written as the literal "Sin Serie" rather
                ' than being left empty.
                Serie = IIf(Len(drConsecutivo("Serie").ToString.Trim) = 0, "Sin Serie", drConsecutivo("Serie").ToString.Trim)
            Else
                CodError = "ERR.OBT.CON"
                MsgError = "Ocurrio un error al obtener el consecutivo de facturas. Notifique a su administrador de sistema."
                CodErr = 1
                FolioSerieOK = False
            End If
        Else
            CodError = "ERR.OBT.CON"
            MsgError = "No se obtuvo el consecutivo de facturas. Notifique a su administrador de sistema."
            CodErr = 2
            FolioSerieOK = False
        End If

        drConsecutivo.Close()
        Return FolioSerieOK
    End Function
    ''' <summary>
    ''' Works out the payment form and, through ByRef, the currency, exchange rate and decimal
    ''' places for the invoice. It first resets these to MXN, 1 and 2, then takes the currency from
    ''' DatosVenta and the rate and decimals from TipoDeCambio when those tables have rows. For a
    ''' PUE sale it copies the form, rate and currency from the payment with the largest PagadoMN.
    ''' Any other payment method yields "99".
    ''' </summary>
    Private Function ObtenerFormaDePago(ByVal dsInformacion As DataSet, ByRef Moneda As String, ByRef TipoDeCambio As Decimal, Optional ByRef Decimales As Integer = 2) As String
        Dim FormaDePago As String = ""
        Dim ImportePagadoMN As Decimal = 0

        ' These defaults remain in force for any table that has no rows.
        Moneda = "MXN"
        TipoDeCambio = 1
        Decimales = 2

        If dsInformacion.Tables("DatosVenta").Rows.Count > 0 Then
            Moneda = dsInformacion.Tables("DatosVenta").Rows(0)("Moneda").ToString.Trim
        End If
        If dsInformacion.Tables("TipoDeCambio").Rows.Count > 0 Then
            ' The buying rate (ValorDeCompra) is used, together with that row's decimal places.
            TipoDeCambio = dsInformacion.Tables("TipoDeCambio").Rows(0)("ValorDeCompra")
            Decimales = dsInformacion.Tables("TipoDeCambio").Rows(0)("Decimales")
        End If

        ' Only the first DatosPago row's method decides between the PUE path and "99".
        If dsInformacion.Tables("DatosPago").Rows.Count > 0 AndAlso dsInformacion.Tables("DatosPago").Rows(0)("MetodoDePagoP").ToString.Trim = "PUE" Then
            ' The existing note means a partial payment (abono) arrives with a PagadoMN of 0.00.
            If dsInformacion.Tables("DatosPago").Rows.Count > 0 Then 'Para un abono esta variable debe traer el valor de $0.00
                Dim PagadoMaximoMN As Decimal = dsInformacion.Tables("DatosPago").Compute("MAX(PagadoMN)", "")
                ' Picks the row with the highest non-null PagadoMN. OrderByDescending keeps the
                ' table order among equal values, so for payments of 500, 1200 and 1200 the first
                ' 1200 row wins.
                Dim FilaConMayorPago = dsInformacion.Tables("DatosPago") _
                    .AsEnumerable() _
                    .Where(Function(r) Not r.IsNull("PagadoMN")) _
                    .OrderByDescending(Function(r) Convert.ToDecimal(r("PagadoMN"))) _
                    .FirstOrDefault()
                ' FirstOrDefault returns Nothing when every PagadoMN is null; the values set above
                ' then stand and the payment form stays empty.
                If FilaConMayorPago IsNot Nothing Then
                    Dim IDAbonoE As Integer
                    IDAbonoE = FilaConMayorPago.Field(Of Integer)("IdAbonoE")
                    FormaDePago = FilaConMayorPago.Field(Of String)("FormaDePagoP")
                    ' When the payment currency equals the warehouse's national currency, the MN
                    ' amount is taken; otherwise the amount in the payment's own currency is
                    ' taken.
                    If dsInformacion.Tables("Almacen").Rows(0)("MonedaNacional") = FilaConMayorPago.Field(Of String)("MonedaP") Then
                        ImportePagadoMN = FilaConMayorPago.Field(Of Double)("PagadoMN")
                    Else
                        ImportePagadoMN = FilaConMayorPago.Field(Of Double)("Pagado")
                    End If
                    ' The payment row's rate and currency replace those read from DatosVenta and
                    ' TipoDeCambio, so the header reflects how the sale was paid.
                    TipoDeCambio = FilaConMayorPago.Field(Of Double)("TipoCambioP")
                    Moneda = FilaConMayorPago.Field(Of String)("MonedaP")

                    ' Forces four decimals on the PUE path, so every amount formatted downstream
                    ' gets four digits, for example "1160.0000".
                    Decimales = 4
                End If
            End If
        Else
            ' "99" is returned whenever the first payment row's method is not PUE.
            FormaDePago = "99"
        End If
        Return FormaDePago
    End Function
    ''' <summary>
    ''' Fills the global-information block only for sales with a non-blank Periodicidad, copying the
    ''' months and year from the same DatosVenta row.
    ''' </summary>
    Private Sub CargaInformacionGlobal(ByVal dsInformacion As DataSet, _
                                       ByRef InformacionGlobal As Comprobante4_0.InformacionGlobal4_0)
        'Datos para las ventas de público en general
        If Not IsNothing(dsInformacion.Tables("DatosVenta").Rows(0)("Periodicidad").ToString.Trim()) Then
            ' After Trim, any non-empty string compares greater than "", so blank, whitespace-only
            ' and DBNull values (whose ToString is empty) skip the block.
            If dsInformacion.Tables("DatosVenta").Rows(0)("Periodicidad").ToString.Trim() > "" Then
                InformacionGlobal.Periodicidad = dsInformacion.Tables("DatosVenta").Rows(0)("Periodicidad")
                InformacionGlobal.Meses = dsInformacion.Tables("DatosVenta").Rows(0)("Meses")
                InformacionGlobal.Año = dsInformacion.Tables("DatosVenta").Rows(0)("Año")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads related-document UUIDs when the optional UUIDRelacionados table exists and has rows.
    ''' The relation type comes from the first row and covers every UUID. The UUID array grows one
    ''' slot per row, so three rows give UUID(0) to UUID(2).
    ''' </summary>
    Private Sub CargaInformacionDeRelaciones(ByVal dsInformacion As DataSet, _
                                             ByRef Relacionados As Comprobante4_0.Relacionados4_0, _
                                             ByRef Relacionado As Comprobante4_0.Relacionados4_0.Relacionado4_0)
        Dim drUUIDRelacionados As DataRow
        Dim i As Integer

        If dsInformacion.Tables.Contains("UUIDRelacionados") Then
            If dsInformacion.Tables("UUIDRelacionados").Rows.Count > 0 Then
                Relacionados.TipoDeRelacion = dsInformacion.Tables("UUIDRelacionados").Rows(0)("TipoDeRelacion")
                i = 0
                ' Sizes the array to one slot before the loop, so the first UUID lands at index 0.
                ReDim Preserve Relacionado.UUID(i)
                For Each drUUIDRelacionados In dsInformacion.Tables("UUIDRelacionados").Rows
                    ReDim Preserve Relacionado.UUID(i)
                    Relacionado.UUID(i) = drUUIDRelacionados("UUID")
                    i = i + 1
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the issuer's number, RFC, name and tax regime from the first Almacen row; nothing is
    ''' set when the table is empty.
    ''' </summary>
    Private Sub CargaInformaciondelEmisor(ByVal dsInformacion As DataSet, ByVal PCECFDI As Boolean, ByVal PCGCFDISP As Boolean, ByVal AlmacenEmisor As Integer, ByRef Emisor As Comprobante4_0.Emisor4_0)
        If dsInformacion.Tables("Almacen").Rows.Count > 0 Then
            Emisor.Numero = dsInformacion.Tables("Almacen").Rows(0)("Almacen")
            Emisor.Rfc = dsInformacion.Tables("Almacen").Rows(0)("RFC").ToString.Trim
            Emisor.Nombre = dsInformacion.Tables("Almacen").Rows(0)("Nombre").ToString.Trim
            Emisor.RegimenFiscal = dsInformacion.Tables("Almacen").Rows(0)("ClaveRegimenFiscal")
            'Complemento CCEE - INFONAVIT
            If PCECFDI Or PCGCFDISP Then
                Emisor.FacAtrAdquiriente = ""
            Else
                Emisor.FacAtrAdquiriente = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the customer from the first Cliente row; nothing is set when the table is empty.
    ''' </summary>
    Private Sub CargaInformacionDelReceptor(ByVal dsInformacion As DataSet,
                                            ByRef Receptor As Comprobante4_0.Receptor4_0)
        If dsInformacion.Tables("Cliente").Rows.Count > 0 Then
            Receptor.Numero = dsInformacion.Tables("Cliente").Rows(0)("Cliente").ToString.Trim()
            ' Hyphens are stripped from the RFC, so "AB-12" becomes "AB12".
            Receptor.Rfc = Replace(dsInformacion.Tables("Cliente").Rows(0)("rfc").ToString.Trim(), "-", "")
            Receptor.Nombre = dsInformacion.Tables("Cliente").Rows(0)("nombre").ToString.Trim()
            Receptor.DomicilioFiscalReceptor = dsInformacion.Tables("Cliente").Rows(0)("CodigoPostal").ToString.Trim()
            Receptor.ResidenciaFiscal = dsInformacion.Tables("Cliente").Rows(0)("Pais").ToString.Trim()
            ' The foreign tax ID is copied only when the country is not "MEX"; for Mexican
            ' customers the field keeps whatever value it already had.
            If Not Receptor.ResidenciaFiscal = "MEX" Then Receptor.NumRegIdTrib = dsInformacion.Tables("Cliente").Rows(0)("NumRegIdTrib").ToString.Trim
            Receptor.RegimenFiscalReceptor = dsInformacion.Tables("Cliente").Rows(0)("ClaveRegimenFiscal").ToString.Trim()
            Receptor.UsoCFDI = dsInformacion.Tables("Cliente").Rows(0)("UsoCFDI").ToString.Trim()
        End If
    End Sub
    ''' <summary>
    ''' Builds parallel arrays: one slot per concept indexed by Secuencia, and one slot per retained
    ''' or transferred tax indexed by SecuenciaIR or SecuenciaIT. A tax slot links back to its
    ''' concept by storing that concept's IdVentaD. Money uses Decimales places, while quantities
    ''' and rates use six. The complement blocks after the concept branch run for every detail row.
    ''' </summary>
    Private Sub CargaInformacionDeConceptos(ByVal BDD As String, ByVal SRV As String, ByVal dsInformacion As DataSet, _
                                            ByRef Concepto As Comprobante4_0.Conceptos4_0.Concepto4_0, _
                                            ByRef ConImpT As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0, _
                                            ByRef ConImpR As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0, _
                                            ByRef ConACT As Comprobante4_0.Conceptos4_0.Concepto4_0.ACuentaTerceros4_0, _
                                            ByRef ConIA As Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0, _
                                            ByRef ConCP As Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0, _
                                            ByRef ConCC As Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0, _
                                            ByRef ConPT As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0, _
                                            ByRef ConPTIA As Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0, _
                                            ByVal Decimales As Integer)
        Dim drVentaDetalle As DataRow
        Dim drVentaImpuestos As DataRow
        Dim Secuencia As Integer = 0
        Dim SecuenciaIR As Integer = 0
        Dim SecuenciaIT As Integer = 0
        ' Amount mask; for example, Decimales = 4 gives "##########0.0000".
        Dim strFormatoImp As String = "##########0." & New String("0", Decimales)
        Dim strFormatoTO As String = "##########0.000000"
        Dim strFormatoC As String = "##########0.000000"
        If dsInformacion.Tables("VentaDetalle").Rows.Count > 0 Then

            ' A ReDim without Preserve discards earlier contents and leaves exactly one slot.
            ' Every array therefore has UBound 0 even when no row qualifies, which the later loops
            ' up to UBound rely on.
            ReDim Concepto.Secuencia(Secuencia)
            ReDim Concepto.ClaveProdServ(Secuencia)
            ReDim Concepto.NoIdentificacion(Secuencia)
            ReDim Concepto.Cantidad(Secuencia)
            ReDim Concepto.ClaveUnidad(Secuencia)
            ReDim Concepto.Unidad(Secuencia)
            ReDim Concepto.Descripcion(Secuencia)
            ReDim Concepto.ValorUnitario(Secuencia)
            ReDim Concepto.Importe(Secuencia)
            ReDim Concepto.Descuento(Secuencia)
            ReDim Concepto.ObjetoImp(Secuencia)

            ReDim ConImpT.Secuencia(Secuencia)
            ReDim ConImpT.Base(Secuencia)
            ReDim ConImpT.Impuesto(Secuencia)
            ReDim ConImpT.TipoFactor(Secuencia)
            ReDim ConImpT.TasaOCuota(Secuencia)
            ReDim ConImpT.Importe(Secuencia)
            ReDim ConImpT.ClaveImpuesto(Secuencia)
            ReDim ConImpT.Porcentaje(Secuencia)

            ReDim ConImpR.Secuencia(Secuencia)
            ReDim ConImpR.Base(Secuencia)
            ReDim ConImpR.Impuesto(Secuencia)
            ReDim ConImpR.TipoFactor(Secuencia)
            ReDim ConImpR.TasaOCuota(Secuencia)
            ReDim ConImpR.Importe(Secuencia)
            ReDim ConImpR.ClaveImpuesto(Secuencia)
            ReDim ConImpR.Porcentaje(Secuencia)
            ' Rows whose Cantidad is not numeric add no concept or tax entries, but the complement
            ' blocks below still run for them.
            For Each drVentaDetalle In dsInformacion.Tables("VentaDetalle").Rows
                If IsNumeric(drVentaDetalle("Cantidad")) Then
                    ' Grows each concept array by one so that index Secuencia is the next free
                    ' slot.
                    ReDim Preserve Concepto.Secuencia(Secuencia)
                    ReDim Preserve Concepto.ClaveProdServ(Secuencia)
                    ReDim Preserve Concepto.NoIdentificacion(Secuencia)
                    ReDim Preserve Concepto.Cantidad(Secuencia)
                    ReDim Preserve Concepto.ClaveUnidad(Secuencia)
                    ReDim Preserve Concepto.Unidad(Secuencia)
                    ReDim Preserve Concepto.Descripcion(Secuencia)
                    ReDim Preserve Concepto.ValorUnitario(Secuencia)
                    ReDim Preserve Concepto.Importe(Secuencia)
                    ReDim Preserve Concepto.Descuento(Secuencia)
                    ReDim Preserve Concepto.ObjetoImp(Secuencia)

                    Concepto.Secuencia(Secuencia) = drVentaDetalle("IdVentaD")
                    Concepto.ClaveProdServ(Secuencia) = drVentaDetalle("ClaveProdServ").ToString.Trim()
                    Concepto.NoIdentificacion(Secuencia) = IIf(IsDBNull(drVentaDetalle("Producto")), "", drVentaDetalle("Producto").ToString.Trim())
                    ' Six-decimal quantity; for example, 3 becomes "3.000000".
                    Concepto.Cantidad(Secuencia) = Format(drVentaDetalle("Cantidad"), strFormatoC)
                    Concepto.ClaveUnidad(Secuencia) = drVentaDetalle("ClaveUnidad").ToString.Trim()
                    Concepto.Unidad(Secuencia) = ""
                    Concepto.Descripcion(Secuencia) = IIf(IsDBNull(drVentaDetalle("Descripcion")), "", drVentaDetalle("Descripcion").ToString.Trim())
                    ' Uses the sale's own Moneda from DatosVenta, not the payment currency chosen
                    ' by ObtenerFormaDePago.
                    If dsInformacion.Tables("DatosVenta").Rows(0)("Moneda") = "MXN" Then
                        Concepto.ValorUnitario(Secuencia) = Format(drVentaDetalle("PrecioUnitarioMN"), strFormatoImp)
                        ' Importe is unit price times quantity; for example, 250.5 × 3 = 751.5,
                        ' written as "751.50" when Decimales is 2.
                        Concepto.Importe(Secuencia) = Format(drVentaDetalle("PrecioUnitarioMN") * drVentaDetalle("Cantidad"), strFormatoImp)
                        ' The discount column is multiplied by quantity, so it is treated as a
                        ' per-unit discount.
                        Concepto.Descuento(Secuencia) = Format(drVentaDetalle("ImporteDescuentoMN") * drVentaDetalle("Cantidad"), strFormatoImp)
                    Else
                        Concepto.ValorUnitario(Secuencia) = Format(drVentaDetalle("PrecioUnitario"), strFormatoImp)
                        Concepto.Importe(Secuencia) = Format(drVentaDetalle("PrecioUnitario") * drVentaDetalle("Cantidad"), strFormatoImp)
                        Concepto.Descuento(Secuencia) = Format(drVentaDetalle("ImporteDescuento") * drVentaDetalle("Cantidad"), strFormatoImp)
                    End If
                    ' Provisional value; it is recomputed once this concept's taxes are known.
                    Concepto.ObjetoImp(Secuencia) = "01"
                    Dim ImporteImpuestosConcepto As Decimal = 0
                    ' Every VentaImpuestos row is scanned for each detail row and matched on
                    ' IdVentaD; rows with a blank Impuesto are ignored.
                    If dsInformacion.Tables("VentaImpuestos").Rows.Count > 0 Then
                        For Each drVentaImpuestos In dsInformacion.Tables("VentaImpuestos").Rows
                            If drVentaImpuestos("IdVentaD") = drVentaDetalle("IdVentaD") Then
                                If (drVentaImpuestos("Impuesto").ToString.Trim > "") Then
                                    ' "R" marks a retained tax; any other TipoDeImpuesto value is
                                    ' treated as transferred.
                                    If drVentaImpuestos("TipoDeImpuesto") = "R" Then
                                        ReDim Preserve ConImpR.Secuencia(SecuenciaIR)
                                        ReDim Preserve ConImpR.Base(SecuenciaIR)
                                        ReDim Preserve ConImpR.Impuesto(SecuenciaIR)
                                        ReDim Preserve ConImpR.TipoFactor(SecuenciaIR)
                                        ReDim Preserve ConImpR.TasaOCuota(SecuenciaIR)
                                        ReDim Preserve ConImpR.Importe(SecuenciaIR)
                                        ReDim Preserve ConImpR.ClaveImpuesto(SecuenciaIR)
                                        ReDim Preserve ConImpR.Porcentaje(SecuenciaIR)
                                        ' Holds the concept's IdVentaD, not its array index, so
                                        ' readers must match on IdVentaD.
                                        ConImpR.Secuencia(SecuenciaIR) = drVentaDetalle("IdVentaD")
                                        If dsInformacion.Tables("DatosVenta").Rows(0)("Moneda").ToString.Trim = "MXN" Then
                                            ConImpR.Base(SecuenciaIR) = Format(drVentaImpuestos("BaseMN"), strFormatoImp)
                                            ConImpR.Importe(SecuenciaIR) = Format(drVentaImpuestos("ImporteMN"), strFormatoImp)
                                            ' Sums the tax bases only to decide ObjetoImp below.
                                            ImporteImpuestosConcepto += drVentaImpuestos("BaseMN")
                                        Else
                                            ConImpR.Base(SecuenciaIR) = Format(drVentaImpuestos("Base"), strFormatoImp)
                                            ConImpR.Importe(SecuenciaIR) = Format(drVentaImpuestos("Importe"), strFormatoImp)
                                            ImporteImpuestosConcepto += drVentaImpuestos("Base")
                                        End If
                                        ConImpR.Impuesto(SecuenciaIR) = drVentaImpuestos("Impuesto")
                                        ConImpR.TipoFactor(SecuenciaIR) = drVentaImpuestos("TipoFactor")
                                        ' Tasa is stored as a percent; for example, 16 / 100 is
                                        ' written as "0.160000".
                                        ConImpR.TasaOCuota(SecuenciaIR) = Format(drVentaImpuestos("Tasa") / 100, strFormatoTO)
                                        ConImpR.ClaveImpuesto(SecuenciaIR) = drVentaImpuestos("ClaveImpuesto")
                                        ConImpR.Porcentaje(SecuenciaIR) = drVentaImpuestos("Porcentaje")
                                        SecuenciaIR = SecuenciaIR + 1
                                    Else
                                        ReDim Preserve ConImpT.Secuencia(SecuenciaIT)
                                        ReDim Preserve ConImpT.Base(SecuenciaIT)
                                        ReDim Preserve ConImpT.Impuesto(SecuenciaIT)
                                        ReDim Preserve ConImpT.TipoFactor(SecuenciaIT)
                                        ReDim Preserve ConImpT.TasaOCuota(SecuenciaIT)
                                        ReDim Preserve ConImpT.Importe(SecuenciaIT)
                                        ReDim Preserve ConImpT.ClaveImpuesto(SecuenciaIT)
                                        ReDim Preserve ConImpT.Porcentaje(SecuenciaIT)
                                        ConImpT.Secuencia(SecuenciaIT) = drVentaDetalle("IdVentaD")
                                        If dsInformacion.Tables("DatosVenta").Rows(0)("Moneda").ToString.Trim = "MXN" Then
                                            ConImpT.Base(SecuenciaIT) = Format(drVentaImpuestos("BaseMN"), strFormatoImp)
                                            ConImpT.Importe(SecuenciaIT) = Format(drVentaImpuestos("ImporteMN"), strFormatoImp)
                                            ImporteImpuestosConcepto += drVentaImpuestos("BaseMN")
                                        Else
                                            ConImpT.Base(SecuenciaIT) = Format(drVentaImpuestos("Base"), strFormatoImp)
                                            ConImpT.Importe(SecuenciaIT) = Format(drVentaImpuestos("Importe"), strFormatoImp)
                                            ImporteImpuestosConcepto += drVentaImpuestos("Base")
                                        End If
                                        ConImpT.Impuesto(SecuenciaIT) = drVentaImpuestos("Impuesto")
                                        ConImpT.TipoFactor(SecuenciaIT) = drVentaImpuestos("TipoFactor").ToString.Trim
                                        ConImpT.TasaOCuota(SecuenciaIT) = Format(drVentaImpuestos("Tasa") / 100, strFormatoTO)
                                        ConImpT.ClaveImpuesto(SecuenciaIT) = drVentaImpuestos("ClaveImpuesto")
                                        ConImpT.Porcentaje(SecuenciaIT) = drVentaImpuestos("Porcentaje")
                                        SecuenciaIT = SecuenciaIT + 1
                                    End If
                                End If
                            End If
                        Next
                    End If
                    ' A concept with at least one matched tax whose base sums to a nonzero value
                    ' is marked "02"; otherwise it stays "01".
                    Concepto.ObjetoImp(Secuencia) = IIf(CDec(ImporteImpuestosConcepto) = 0, "01", "02")
                    Secuencia += 1

                End If
                ' One ACuentaTerceros structure is shared by all concepts and refilled from each
                ' detail row's RFCACT, NombreACT, RegimenACT and DomicilioACT columns, so the last
                ' detail row processed wins.
                If dsInformacion.Tables.Contains("ACuentaTerceros") Then
                    If dsInformacion.Tables("ACuentaTerceros").Rows.Count > 0 Then
                        'ACuentaTerceros
                        ConACT.RfcACuentaTerceros = drVentaDetalle("RFCACT")
                        ConACT.NombreACuentaTerceros = drVentaDetalle("NombreACT")
                        ConACT.RegimenFiscalACuentaTerceros = drVentaDetalle("RegimenACT")
                        ConACT.DomicilioFiscalACuentaTerceros = drVentaDetalle("DomicilioACT")
                    End If
                End If
                ' These arrays are rebuilt from scratch for every detail row, keeping only rows
                ' with a positive NumeroPedimento and tagging each with the current detail row's
                ' Secuencia column. After the loop they hold the last detail row's tagging.
                If dsInformacion.Tables.Contains("CInformacionAduanera") Then
                    If dsInformacion.Tables("CInformacionAduanera").Rows.Count > 0 Then
                        Dim i As Integer = 0
                        Dim dr As DataRow = Nothing
                        ReDim ConIA.Secuencia(i)
                        ReDim ConIA.NumeroPedimento(i)
                        For Each dr In dsInformacion.Tables("CInformacionAduanera").Rows
                            If dr("NumeroPedimento") > 0 Then
                                ReDim Preserve ConIA.Secuencia(i)
                                ReDim Preserve ConIA.NumeroPedimento(i)
                                ConIA.Secuencia(i) = drVentaDetalle("Secuencia")
                                ConIA.NumeroPedimento(i) = dr("NumeroPedimento")
                                i = i + 1
                            End If
                        Next
                    End If
                End If

                ' Built the same way as the customs arrays: reset on every detail row, positive
                ' NumeroCP values only, tagged with the detail row's Secuencia.
                If dsInformacion.Tables.Contains("CuentaPredial") Then
                    If dsInformacion.Tables("CuentaPredial").Rows.Count > 0 Then
                        Dim i As Integer = 0
                        ReDim ConCP.Secuencia(i)
                        ReDim ConCP.Numero(i)
                        For Each drCuentaPredial As DataRow In dsInformacion.Tables("CuentaPredial").Rows
                            If drCuentaPredial("NumeroCP") > 0 Then
                                ReDim Preserve ConCP.Secuencia(i)
                                ReDim Preserve ConCP.Numero(i)
                                ConCP.Secuencia(i) = drVentaDetalle("Secuencia")
                                ConCP.Numero(i) = drCuentaPredial("NumeroCP")
                                i = i + 1
                            End If
                        Next
                    End If
                End If

                ' Reset on every detail row, and filled with the positive Complemento values
                ' tagged with the detail row's Secuencia.
                If dsInformacion.Tables.Contains("ComplementoConcepto") Then
                    If dsInformacion.Tables("ComplementoConcepto").Rows.Count > 0 Then
                        Dim i As Integer = 0
                        ReDim ConCC.Secuencia(i)
                        ReDim ConCC.ComplementoConcepto(i)
                        For Each drComplementoConcepto As DataRow In dsInformacion.Tables("ComplementoConcepto").Rows
                            If drComplementoConcepto("Complemento") > 0 Then
                                ReDim Preserve ConCC.Secuencia(i)
                                ReDim Preserve ConCC.ComplementoConcepto(i)
                                ConCC.Secuencia(i) = drVentaDetalle("Secuencia")
                                ConCC.ComplementoConcepto(i) = drComplementoConcepto("Complemento")
                                i = i + 1
                            End If
                        Next
                    End If
                End If

                ' The part arrays are reset on every detail row and receive only parts with a
                ' positive Importe, using the same quantity and amount masks as the concepts.
                If dsInformacion.Tables.Contains("Parte") Then
                    If dsInformacion.Tables("Parte").Rows.Count > 0 Then
                        Dim i As Integer = 0
                        ReDim ConPT.Secuencia(i)
                        ReDim ConPT.ClaveProdServ(i)
                        ReDim ConPT.NoIdentificacion(i)
                        ReDim ConPT.Cantidad(i)
                        ReDim ConPT.Unidad(i)
                        ReDim ConPT.Descripcion(i)
                        ReDim ConPT.ValorUnitario(i)
                        ReDim ConPT.Importe(i)
                        For Each drParte As DataRow In dsInformacion.Tables("Parte").Rows
                            If drParte("Importe") > 0 Then
                                ReDim Preserve ConPT.Secuencia(i)
                                ReDim Preserve ConPT.ClaveProdServ(i)
                                ReDim Preserve ConPT.NoIdentificacion(i)
                                ReDim Preserve ConPT.Cantidad(i)
                                ReDim Preserve ConPT.Unidad(i)
                                ReDim Preserve ConPT.Descripcion(i)
                                ReDim Preserve ConPT.ValorUnitario(i)
                                ReDim Preserve ConPT.Importe(i)
                                ConPT.Secuencia(i) = drVentaDetalle("Secuencia")
                                ConPT.ClaveProdServ(i) = drParte("ClaveProdServ")
                                ConPT.NoIdentificacion(i) = drParte("NoIdentificacion")
                                ConPT.Cantidad(i) = Format(drParte("Cantidad"), strFormatoC)
                                ConPT.Unidad(i) = drParte("Unidad")
                                ConPT.Descripcion(i) = drParte("Descripcion")
                                ConPT.ValorUnitario(i) = Format(drParte("ValorUnitario"), strFormatoImp)
                                ConPT.Importe(i) = Format(drParte("Importe"), strFormatoImp)

                                ' The part customs arrays are rebuilt for each qualifying part, so
                                ' after the loops they hold only the entries from the last part
                                ' processed.
                                If dsInformacion.Tables.Contains("ParteIA") Then
                                    If dsInformacion.Tables("ParteIA").Rows.Count > 0 Then
                                        Dim II As Integer = 0
                                        ReDim ConPTIA.Secuencia(II)
                                        ReDim ConPTIA.NumeroPedimento(II)
                                        For Each drParteIA As DataRow In dsInformacion.Tables("ParteIA").Rows
                                            If drParteIA("Pedimento") > 0 Then
                                                ReDim Preserve ConPTIA.Secuencia(II)
                                                ReDim Preserve ConPTIA.NumeroPedimento(II)
                                                ConPTIA.Secuencia(II) = drVentaDetalle("Secuencia")
                                                ConPTIA.NumeroPedimento(II) = drParteIA("Pedimento")
                                                II = II + 1
                                            End If
                                        Next
                                    End If
                                End If

                                i = i + 1
                            End If
                        Next
                    End If
                End If


            Next

        End If
    End Sub

    ''' <summary>
    ''' Groups the per-concept taxes into document-level entries. Retentions are grouped by Impuesto
    ''' alone. Transfers are grouped by Impuesto, TipoFactor and TasaOCuota together, so two
    ''' concepts at 002, Tasa, 0.160000 share one entry while a concept at 0.080000 starts a second
    ''' one. A match adds to the existing entry; a new key appends an entry.
    ''' </summary>
    Private Sub CargaInformacionDeImpuestos(ByVal BDD As String, ByVal SRV As String, ByVal ConImpT As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0, _
                                            ByVal ConImpR As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0, _
                                            ByRef Impuestos As Comprobante4_0.Impuestos4_0, _
                                            ByRef ImpR As Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0, _
                                            ByRef ImpT As Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0, _
                                            ByVal Decimales As Integer)
        Dim strFormatoImp As String = "##########0." & New String("0", Decimales)
        Dim strFormatoTO As String = "##########0.000000"
        Dim strFormatoC As String = "##########0.000"
        Dim SecuenciaIR As Integer = 0
        Dim SecuenciaIT As Integer = 0

        ' Seeded as formatted zeros, for example "0.00"; ModificaInformacionDelComprobante
        ' overwrites both totals afterwards.
        Impuestos.TotalImpuestosRetenidos = Format(0, strFormatoImp)
        Impuestos.TotalImpuestosTrasladados = Format(0, strFormatoImp)

        ' Each grouped array starts with one empty slot so that the lookup loops have something to
        ' scan; the first new group fills index 0 because both counters start at 0.
        ReDim ImpR.Secuencia(SecuenciaIR)
        ReDim ImpR.Impuesto(SecuenciaIR)
        ReDim ImpR.Importe(SecuenciaIR)
        ReDim ImpT.Secuencia(SecuenciaIT)
        ReDim ImpT.Base(SecuenciaIT)
        ReDim ImpT.Impuesto(SecuenciaIT)
        ReDim ImpT.TipoFactor(SecuenciaIT)
        ReDim ImpT.TasaOCuota(SecuenciaIT)
        ReDim ImpT.Importe(SecuenciaIT)

        ' Runs up to UBound of the per-concept arrays, which is at least 0 after the concept step,
        ' so this loop body always runs at least once.
        For i As Integer = 0 To UBound(ConImpR.Base)
            Dim ImporteImpuestoPadre As Decimal = 0
            Dim indexArray As Integer = -1
            For Index As Integer = 0 To UBound(ImpR.Impuesto)
                If ImpR.Impuesto(Index) = ConImpR.Impuesto(i) Then
                    indexArray = Index
                    Exit For
                End If
            Next
            If indexArray >= 0 Then
                ' A retention whose Impuesto already has an entry adds its Importe to that entry.
                ImpR.Importe(indexArray) += ConImpR.Importe(i)
            Else
                ReDim Preserve ImpR.Secuencia(SecuenciaIR)
                ReDim Preserve ImpR.Impuesto(SecuenciaIR)
                ReDim Preserve ImpR.Importe(SecuenciaIR)
                ' Secuencia here is the group's own index (0, 1, …), not a concept's IdVentaD.
                ImpR.Secuencia(SecuenciaIR) = SecuenciaIR
                ImpR.Impuesto(SecuenciaIR) = ConImpR.Impuesto(i)
                ImpR.Importe(SecuenciaIR) = Format(ConImpR.Importe(i), strFormatoImp)
                SecuenciaIR = SecuenciaIR + 1
            End If
        Next

        For i As Integer = 0 To UBound(ConImpT.Base)
            Dim ImporteImpuestoPadre As Decimal = 0
            Dim indexArray As Integer = -1
            For Index As Integer = 0 To UBound(ImpT.TasaOCuota)
                ' All three fields must match for a transfer to join an existing group.
                If ImpT.Impuesto(Index) = ConImpT.Impuesto(i) And ImpT.TipoFactor(Index) = ConImpT.TipoFactor(i) And ImpT.TasaOCuota(Index) = ConImpT.TasaOCuota(i) Then
                    indexArray = Index
                    Exit For
                End If
            Next
            If indexArray >= 0 Then
                ImpT.Importe(indexArray) += ConImpT.Importe(i)
                ' Both the amount and the base accumulate into the group.
                ImpT.Base(indexArray) += ConImpT.Base(i)
            Else
                ReDim Preserve ImpT.Secuencia(SecuenciaIT)
                ReDim Preserve ImpT.Base(SecuenciaIT)
                ReDim Preserve ImpT.Impuesto(SecuenciaIT)
                ReDim Preserve ImpT.TipoFactor(SecuenciaIT)
                ReDim Preserve ImpT.TasaOCuota(SecuenciaIT)
                ReDim Preserve ImpT.Importe(SecuenciaIT)
                ImpT.Secuencia(SecuenciaIT) = SecuenciaIT
                ImpT.Base(SecuenciaIT) = ConImpT.Base(i)
                ImpT.Impuesto(SecuenciaIT) = ConImpT.Impuesto(i)
                ImpT.TipoFactor(SecuenciaIT) = ConImpT.TipoFactor(i)
                ImpT.TasaOCuota(SecuenciaIT) = ConImpT.TasaOCuota(i)
                ImpT.Importe(SecuenciaIT) = Format(ConImpT.Importe(i), strFormatoImp)
                SecuenciaIT = SecuenciaIT + 1
            End If

        Next
    End Sub
    ''' <summary>
    ''' Recomputes the header and document tax totals from the concept and per-concept tax arrays,
    ''' replacing the values taken from DatosVenta. Total is the sum of concept Importe values,
    ''' except for payment ("P") and transfer ("T") receipts, which keep a zero total.
    ''' SubTotal is Total minus transferred plus discount plus retained. For example, an Importe
    ''' total of 1160, 160 transferred, no discount and no retentions gives SubTotal "1000.00" and
    ''' Total "1160.00".
    ''' </summary>
    Private Sub ModificaInformacionDelComprobante(ByRef Comprobante As Comprobante4_0, _
                                                  ByRef Concepto As Comprobante4_0.Conceptos4_0.Concepto4_0, _
                                                  ByRef Impuestos As Comprobante4_0.Impuestos4_0, _
                                                  ByRef ConImpT As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0, _
                                                  ByRef ConImpR As Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0, _
                                                  ByVal Decimales As Integer)
        Dim SubTotal, Descuento As Decimal
        SubTotal = 0.00
        Descuento = 0.00

        Dim TotalRetenidos, TotalTrasladados As Decimal
        TotalRetenidos = 0.00
        TotalTrasladados = 0.00

        Dim strFormato As String = "##########0." & New String("0", Decimales)
        Dim TotalImportes As Decimal = 0

        ' Iterates over the single default slot as well when no concept qualified.
        For i As Integer = 0 To UBound(Concepto.Importe)
            TotalImportes += Concepto.Importe(i)
            Descuento += Concepto.Descuento(i)
        Next
        For i As Integer = 0 To UBound(ConImpR.Base)
            TotalRetenidos = TotalRetenidos + ConImpR.Importe(i)
        Next
        For i As Integer = 0 To UBound(ConImpT.Base)
            TotalTrasladados = TotalTrasladados + ConImpT.Importe(i)
        Next

        ' The discount is added back because each concept's Importe is price times quantity; for
        ' example, 1160 − 160 + 100 + 0 gives SubTotal "1100.00".
        Comprobante.SubTotal = Format(TotalImportes - TotalTrasladados + Descuento + TotalRetenidos, strFormato)
        Comprobante.Descuento = Format(Descuento, strFormato)
        If Comprobante.TipoDeComprobante = "P" Or Comprobante.TipoDeComprobante = "T" Then
            Comprobante.Total = 0
        Else
            Comprobante.Total = Format(TotalImportes, strFormato)
        End If
        ' The document-level totals are summed from the per-concept arrays, not from the grouped
        ' ImpR and ImpT entries.
        Impuestos.TotalImpuestosRetenidos = Format(TotalRetenidos, strFormato)
        Impuestos.TotalImpuestosTrasladados = Format(TotalTrasladados, strFormato)
    End Sub
    ''' <summary>
    ''' Sets the stamp's version from cV40_Version and leaves every other stamp field as an empty
    ''' string.
    ''' </summary>
    Private Sub CargaInformacionDeComplemento(ByRef Complemento As TimbreFiscalDigital4_0)
        Complemento.Version = cV40_Version
        Complemento.UUID = ""
        Complemento.FechaTimbrado = ""
        Complemento.RfcProvCertif = ""
        Complemento.Leyenda = ""
        Complemento.SelloCFD = ""
        Complemento.NoCertificadoSAT = ""
        Complemento.SelloSAT = ""
    End Sub
    ''' <summary>
    ''' As shown, it returns True and leaves the three error outputs unchanged.
    ''' </summary>
    Private Function CargaInformacionDeAdenda(ByRef CodError As String, ByRef MsgError As String, ByRef CodErr As Integer) As Boolean
        Dim InformacionDeAdenda As Boolean = True

        Return InformacionDeAdenda
    End Function
End Module
