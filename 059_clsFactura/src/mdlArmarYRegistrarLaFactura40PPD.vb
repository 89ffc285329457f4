Imports clsAVI7N
Imports clsImporteALetra.clsLetras
Imports clsProcGenerales.clsProcGenerales
Imports telreNia.clsRptFactura40PPD
Imports aviRptCancelacion40.clsRptCancelacion40
Imports System.Drawing.Printing
Imports clsImporteALetra
Imports talvoRio.clsRptNDC40

Imports System.Runtime.InteropServices

Imports telreNia

Module mdlArmarYRegistrarLaFactura40PPD

	''' <summary>
	''' Four fixed decimals with at least one integer digit, so an exchange rate of 17.5 is written
	''' as "17.5000".
	''' </summary>
	Const MascaraTipoCambio As String = "###########0.0000"
	''' <summary>
	''' Same four-decimal pattern as the exchange-rate mask; e.g. 0.16 formats as "0.1600".
	''' </summary>
	Const MascaraTasaOCuota As String = "###########0.0000"
	Const MascaraFechaAMD As String = "yyyy-MM-dd"
	Const MascaraFechaDMA As String = "dd-MM-yyyy"
	Const MascaraHoraHMS As String = "HH:mm:ss"
	''' <summary>
	''' Module-level and mutable: three methods rebuild it from Decimales before formatting amounts,
	''' so its value depends on which of them ran last; with Decimales = 2 it becomes
	''' "##########0.00".
	''' </summary>
	Dim MascaraSegunMoneda As String = "###########0.0000"

	''' <summary>
	''' Fills the ByRef structures step by step from dsInformacion and returns False only when the
	''' header step fails or the addenda step reports failure; on failure CodError, MsgError and
	''' CodErr carry the reason.
	''' </summary>
	Public Function ArmarYRegistrarLaFactura40PPD(BDD As String, SRV As String, IdVentaE As Integer, IdAbonoE As Integer, TipoDeComprobante As String, TipoDeProceso As Boolean, dsInformacion As DataSet,
												  ByRef Decimales As Integer,
												  ByRef Comprobante As mdlCFDI4_0.Comprobante4_0, ByRef Relacionados As mdlCFDI4_0.Comprobante4_0.Relacionados4_0, ByRef Relacionado As mdlCFDI4_0.Comprobante4_0.Relacionados4_0.Relacionado4_0,
												  ByRef Emisor As mdlCFDI4_0.Comprobante4_0.Emisor4_0, ByRef Receptor As mdlCFDI4_0.Comprobante4_0.Receptor4_0,
												  ByRef Concepto As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0,
												  ByRef ConImpT As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0,
												  ByRef ConImpR As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0,
												  ByRef ConACT As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.ACuentaTerceros4_0,
												  ByRef ConIA As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0,
												  ByRef ConCP As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0,
												  ByRef ConCC As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0,
												  ByRef ConPT As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0,
												  ByRef ConPTIA As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0,
												  ByRef Impuestos As mdlCFDI4_0.Comprobante4_0.Impuestos4_0,
												  ByRef ImpR As mdlCFDI4_0.Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0,
												  ByRef ImpT As mdlCFDI4_0.Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0,
												  ByRef Complemento As mdlCFDI4_0.TimbreFiscalDigital4_0,
												  ByRef Addenda As mdlCFDI4_0.Comprobante4_0.Addenda4_0,
												  ByRef ComplementoPagos As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos,
												  ByRef ComplementoTotales As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Totales,
												  ByRef ComplementoPago As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago,
												  ByRef ComplementoDocumentoRelacionado As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado,
												  ByRef ComplementoRetencionDR As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado.ImpuestosDR.RetencionesDR.RetencionDR,
												  ByRef ComplementoTrasladoDR As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado.ImpuestosDR.TrasladosDR.TrasladoDR,
												  ByRef ComplementoRetencionP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.RetencionesP.RetencionP,
												  ByRef ComplementoTrasladoP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.TrasladosP.TrasladoP,
												  ByRef CodError As String, ByRef MsgError As String, ByRef CodErr As Integer) As Boolean

		' Starts True so that a receipt without addendas succeeds as soon as the header step
		' succeeds.
		Dim RegresoInfoComprobante As Boolean = True

		Dim TotalKMs As Integer = 0
		Dim TotalKMsImpresos As Integer = 0
		Dim Resultado = Nothing

		Dim SubTotal As Decimal = 0

		Dim Leyenda As String = ""

		' The header runs first because it obtains the folio and series from the store's
		' numbering; if that fails, none of the other sections below are filled.
		RegresoInfoComprobante = CargaInformacionDelComprobante(BDD, SRV, dsInformacion, Comprobante, TipoDeComprobante, Decimales, CodError, MsgError, CodErr)


		If RegresoInfoComprobante = True Then

			' Issuer data comes from the first row of the "Almacen" table.
			CargaInformaciondelEmisor(dsInformacion, IdVentaE, Emisor)

			CargaInformacionDelReceptor(dsInformacion, Receptor)

			' The concept is a single fixed line with zero amounts; the payment amounts travel in
			' the payment complement instead.
			CargaInformacionDeConceptos(BDD, SRV, dsInformacion, Concepto, Decimales)

			' Besides filling the payment and related document, this call rewrites Decimales
			' (through ObtenerFormaDePago), and the next two calls receive that new value, so this
			' order must be kept.
			CargaInformacionDeComplementoRecepcionDePagos(dsInformacion, ComplementoPagos, ComplementoPago, ComplementoDocumentoRelacionado, ComplementoRetencionDR, ComplementoTrasladoDR, ComplementoRetencionP, ComplementoTrasladoP, Decimales)

			' Builds the payment-level tax arrays from table "PAGIRT", using the digit count fixed
			' by the previous step.
			CargaInformacionDeImpuestos(dsInformacion, ComplementoRetencionP, ComplementoTrasladoP, Decimales)

			' Runs after the payment is filled because it reads ComplementoPago.Monto to compute
			' MontoTotalPagos.
			ModificaLaInformacionDeComplementoTotales(dsInformacion, ComplementoTotales, ComplementoPago, ComplementoRetencionP, ComplementoTrasladoP, Decimales)

			' The stamp section is only initialised here, with every field blank except its
			' version.
			CargaInformacionDeComplemento(Complemento)

			' The flag is read from the first "Almacen" row and converted implicitly to Boolean,
			' so the column must hold a value convertible to Boolean.
			If dsInformacion.Tables("Almacen").Rows(0).Item("SatCapturarAddendas") Then
				' CargaInformacionDeAdenda always returns True, so this branch cannot turn a
				' successful result into a failure.
				RegresoInfoComprobante = CargaInformacionDeAdenda(CodError, MsgError, CodErr)
			End If


		End If

		Return RegresoInfoComprobante
	End Function

	''' <summary>
	''' Fills the receipt header; all values are set only when a folio and series were obtained,
	''' otherwise the error outputs are set and False is returned.
	''' </summary>
	Private Function CargaInformacionDelComprobante(BDD As String, SRV As String, dsInformacion As DataSet, ByRef Comprobante As mdlCFDI4_0.Comprobante4_0, TipoDeComprobante As String,
													ByRef Decimales As Integer,
													ByRef CodError As String, ByRef MsgError As String, ByRef CodErr As Integer) As Boolean

		Dim Retorno As Boolean = True


		Dim TipoDeCambio As Decimal = 1
		Dim Moneda = "MXN"

		Dim Folio As Integer = 0
		Dim Serie As String = ""

		' Store and cash register come from the first "DatosVenta" row and are converted
		' implicitly to Integer, so that table needs at least one row.
		If ObtenerFolioYSerie(BDD, SRV, dsInformacion.Tables("DatosVenta").Rows(0).Item("Almacen"), dsInformacion.Tables("DatosVenta").Rows(0).Item("Caja"), Folio, Serie, CodError, MsgError, CodErr) = True Then

			Comprobante.Version = mdlCFDI4_0.v40_Version


			Comprobante.Serie = Serie
			Comprobante.Folio = Folio
			' Produces the date, a literal "T" and the time to the second, with no time-zone part.
			Comprobante.Fecha = Format(Now(), MascaraFechaAMD) & "T" & Format(Now, MascaraHoraHMS)

			' Seal and certificate content are left blank here; only the certificate number is
			' taken from the store row.
			Comprobante.Sello = ""
			Comprobante.NoCertificado = dsInformacion.Tables("Almacen").Rows(0).Item("NoCertificado").ToString.Trim
			Comprobante.Certificado = ""

			' Header amounts stay at zero and the currency is fixed, because the amount and
			' currency of the payment are carried by ComplementoPago.
			Comprobante.SubTotal = 0
			Comprobante.Moneda = "XXX"
			Comprobante.Total = 0
			Comprobante.TipoDeComprobante = TipoDeComprobante

			Comprobante.Exportacion = "01"
			' Place of issue is the store's postal code, trimmed.
			Comprobante.LugarExpedicion = ObtenerLugarDeExpedicion(dsInformacion)

			Comprobante.Confirmacion = ""


		Else
			' CodErr 1 here marks the folio and series failure as a whole, whichever of the two
			' failure paths of ObtenerFolioYSerie produced it.
			CodError = "ERR.FOLIOSERIE"
			MsgError = "No se ha podido obtener la numeracion del folio y serie para la factura. Notifique a su administrador de sistema."
			CodErr = 1

			Retorno = False
		End If

		Return Retorno
	End Function

	''' <summary>
	''' Always returns True and sets none of its error outputs.
	''' </summary>
	Private Function CargaInformacionDeAdenda(ByRef CodError As String, ByRef MsgError As String, ByRef CodErr As Integer) As Boolean

		Dim Retorno As Boolean = True

		Return Retorno

	End Function

	''' <summary>
	''' Reads one row from the reader returned by the store maintenance class; Folio and Serie are
	''' set only when that row's "Resultado" column equals "OK".
	''' </summary>
	Private Function ObtenerFolioYSerie(ByVal BDD As String, ByVal SRV As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByRef Folio As Integer, ByRef Serie As String,
										ByRef CodError As String, ByRef MsgError As String, ByRef CodErr As Integer) As Boolean

		Dim Retorno As Boolean = True

		Dim objMantAlmacenes As New clsMantAlmacenes

		Dim Resultado As Data.OleDb.OleDbDataReader = Nothing

		Resultado = objMantAlmacenes.ConsecutivoComplementoDePagoNivelAlmacen(BDD, SRV, Almacen, Caja)

		' An empty reader is told apart from a non-OK row: the first gives CodErr 2, the second
		' CodErr 1, both with code "ERR.OBT.CON".
		If Resultado.HasRows Then
			' Only the first row is read; any further rows are ignored.
			Resultado.Read()

			If Resultado.Item("Resultado") = "OK" Then
				Folio = Resultado.Item("Llave")
				' A blank series is replaced with the text "Sin Serie"; otherwise it is trimmed,
				' so " A " becomes "A".
				Serie = IIf(Len(Resultado.Item("Serie").ToString.Trim) = 0, "Sin Serie", Resultado.Item("Serie").ToString.Trim)
			Else
				CodError = "ERR.OBT.CON"
				MsgError = "Ocurrio un error al obtener el consecutivo de facturas. Notifique a su administrador de sistema."
				CodErr = 1

				Retorno = False
			End If
		Else
			CodError = "ERR.OBT.CON"
			MsgError = "No se obtuvo el consecutivo de facturas. Notifique a su administrador de sistema."
			CodErr = 2

			Retorno = False
		End If

		Resultado.Close()

		Return Retorno
	End Function

	''' <summary>
	''' Returns the payment form and, through its ByRef parameters, the currency, exchange rate and
	''' digit count that the payment complement will use; the three are reset to "MXN", 1 and 2 on
	''' every call before being overridden from the data.
	''' </summary>
	Private Function ObtenerFormaDePago(dsInformacion As DataSet, ByRef Moneda As String, ByRef TipoDeCambio As Decimal,
										ByRef Pagado As Object, Optional ByRef Decimales As Integer = 2) As String
		Dim Retorno As String = ""
		Dim Importe As String = ""
		Dim FormaDePago As String = ""

		Moneda = "MXN"
		TipoDeCambio = 1
		Decimales = 2

		' Currency is taken from the first "PAGO" row when one exists.
		If dsInformacion.Tables("PAGO").Rows.Count > 0 Then
			Moneda = dsInformacion.Tables("PAGO").Rows(0).Item("MonedaP").ToString.Trim
		End If

		If dsInformacion.Tables("TipoDeCambio").Rows.Count > 0 Then

			' Priority is purchase value, then sale value, then average; when no flag is set the
			' rate stays 1. Boolean.Parse needs the text "True" or "False" (any case), and other
			' text throws FormatException.
			If Boolean.Parse(dsInformacion.Tables("TipoDeCambio").Rows(0).Item("UsarVC")) = True Then
				TipoDeCambio = dsInformacion.Tables("TipoDeCambio").Rows(0).Item("ValorDeCompra")
			ElseIf Boolean.Parse(dsInformacion.Tables("TipoDeCambio").Rows(0).Item("UsarVV")) = True Then
				TipoDeCambio = dsInformacion.Tables("TipoDeCambio").Rows(0).Item("ValorDeVenta")
			ElseIf Boolean.Parse(dsInformacion.Tables("TipoDeCambio").Rows(0).Item("UsarVP")) = True Then
				TipoDeCambio = dsInformacion.Tables("TipoDeCambio").Rows(0).Item("ValorPromedio")
			End If

			' This digit count later sets the number of decimals in MascaraSegunMoneda.
			Decimales = dsInformacion.Tables("TipoDeCambio").Rows(0).Item("Decimales")

		End If

		' Reads Rows(0) directly, so the "PAGO" table must hold at least one row before this line.
		If dsInformacion.Tables("PAGO").Rows(0).Item("MetodoDePagoP").ToString.Trim = "PUE" Then

			If dsInformacion.Tables("PAGO").Rows.Count > 0 Then

				Dim MaxPagoMN As Decimal = dsInformacion.Tables("PAGO").Compute("MAX(PagadoMN)", "")

				' Picks the row with the largest PagadoMN, ignoring nulls; OrderByDescending is
				' stable, so with values 100, 250, 250 the first 250 row (index 1) wins.
				Dim Pago As DataRow = dsInformacion.Tables("PAGO").AsEnumerable().Where(Function(r) Not r.IsNull("PagadoMN")).OrderByDescending(Function(r) Convert.ToDecimal(r("PagadoMN"))).FirstOrDefault()

				If Pago IsNot Nothing Then
					' Field(Of T) requires the column's data type to match T exactly (Int32,
					' String, Double), and a null in a value-type column throws.
					Dim IdAbonoE As Integer = Pago.Field(Of Integer)("IdAbonoE")
					FormaDePago = Pago.Field(Of String)("FormaDePagoP")
					Pagado = Pago.Field(Of Double)("Pagado")
					TipoDeCambio = Pago.Field(Of Double)("TipoCambioP")
					Moneda = Pago.Field(Of String)("MonedaP")
					' A selected payment row forces four decimals, replacing the digit count from
					' the exchange-rate table.
					Decimales = 4
				End If

			End If

		Else
			' Every other payment method returns "99" and keeps the currency and rate taken above.
			FormaDePago = "99"
		End If

		Return FormaDePago
	End Function

	''' <summary>
	''' Reads the store's "Codigo Postal" column (with a space in its name) from the first "Almacen"
	''' row; both branches give the trimmed text, so an empty code yields "".
	''' </summary>
	Private Function ObtenerLugarDeExpedicion(dsInformacion As DataSet) As String
		Dim Retorno As String = ""

		Retorno = IIf(Len(dsInformacion.Tables("Almacen").Rows(0).Item("Codigo Postal").ToString.Trim) = 0, "", dsInformacion.Tables("Almacen").Rows(0).Item("Codigo Postal").ToString.Trim)

		Return Retorno
	End Function

	''' <summary>
	''' Sums ImporteDR for retention ("R") and transfer ("T") rows of "PAGIRT0" and sets each flag
	''' only when its sum is positive; the result is "01" when both flags are False and "02"
	''' otherwise.
	''' </summary>
	Private Function ObtenerObjetoDeImpuesto(dsInformacion As DataSet, ByRef Retenciones As Boolean, ByRef Traslados As Boolean) As String
		Dim Retorno As String = ""

		Dim TotalRetenciones As Decimal = 0
		Dim TotalTraslados As Decimal = 0

		' When the table is absent or empty both sums stay 0, so both flags are False and "01" is
		' returned.
		If dsInformacion.Tables.Contains("PAGIRT0") Then

			If dsInformacion.Tables("PAGIRT0").Rows.Count > 0 Then

				For i = 0 To dsInformacion.Tables("PAGIRT0").Rows.Count - 1

					If dsInformacion.Tables("PAGIRT0").Rows(i).Item("TipoDeImpuesto") = "R" Then
						TotalRetenciones += dsInformacion.Tables("PAGIRT0").Rows(i).Item("ImporteDR")
					End If

					If dsInformacion.Tables("PAGIRT0").Rows(i).Item("TipoDeImpuesto") = "T" Then
						TotalTraslados += dsInformacion.Tables("PAGIRT0").Rows(i).Item("ImporteDR")
					End If

				Next

			End If

		End If

		Retenciones = IIf(TotalRetenciones > 0, True, False)
		' Example: retentions summing to 0 and transfers summing to 12.50 give Retenciones False,
		' Traslados True and "02"; a negative sum counts the same as none.
		Traslados = IIf(TotalTraslados > 0, True, False)

		Retorno = IIf(Retenciones = False And Traslados = False, "01", "02")

		Return Retorno

	End Function

	''' <summary>
	''' Builds exactly one concept at index 0 with fixed codes and zero amounts, whatever the
	''' dataset holds.
	''' </summary>
	Private Sub CargaInformacionDeConceptos(BDD As String, SRV As String, dsInformacion As DataSet, ByRef Concepto As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0,
											Decimales As Integer)
		Dim Numero As Integer = 0
		' ReDim with upper bound 0 allocates one-element arrays and discards any earlier contents.
		ReDim Concepto.Secuencia(Numero)
		ReDim Concepto.ClaveProdServ(Numero)
		ReDim Concepto.NoIdentificacion(Numero)
		ReDim Concepto.Cantidad(Numero)
		ReDim Concepto.ClaveUnidad(Numero)
		ReDim Concepto.Unidad(Numero)
		ReDim Concepto.Descripcion(Numero)
		ReDim Concepto.ValorUnitario(Numero)
		ReDim Concepto.Importe(Numero)
		ReDim Concepto.Descuento(Numero)
		ReDim Concepto.ObjetoImp(Numero)

		Concepto.Secuencia(Numero) = 1
		Concepto.ClaveProdServ(Numero) = "84111506"
		Concepto.NoIdentificacion(Numero) = ""
		Concepto.Cantidad(Numero) = 1
		Concepto.ClaveUnidad(Numero) = "ACT"
		Concepto.Unidad(Numero) = ""
		Concepto.Descripcion(Numero) = "Pago"
		Concepto.ValorUnitario(Numero) = 0
		Concepto.Importe(Numero) = 0
		Concepto.Descuento(Numero) = 0
		Concepto.ObjetoImp(Numero) = "01"

	End Sub

	''' <summary>
	''' Only the version is set; every other stamp field is reset to an empty string on each call.
	''' </summary>
	Private Sub CargaInformacionDeComplemento(ByRef Complemento As mdlCFDI4_0.TimbreFiscalDigital4_0)
		Complemento.Version = mdlCFDI4_0.cV40_Version

		Complemento.UUID = ""
		Complemento.FechaTimbrado = ""
		Complemento.RfcProvCertif = ""
		Complemento.Leyenda = ""
		Complemento.SelloCFD = ""
		Complemento.NoCertificadoSAT = ""
		Complemento.SelloSAT = ""
	End Sub

	''' <summary>
	''' Fills the single payment (index 0), its single related document and that document's
	''' retentions and transfers, reading the first rows of "PAGO", "DocumentosPago", "PAGDR0" and
	''' "PAGDR" and all rows of "PAGIRT0".
	''' </summary>
	Private Sub CargaInformacionDeComplementoRecepcionDePagos(ByRef dsInformacion As DataSet,
															  ByRef ComplementoPagos As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos,
															  ByRef ComplementoPago As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago,
															  ByRef ComplementoDocumentoRelacionado As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado,
															  ByRef ComplementoRetencionDR As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado.ImpuestosDR.RetencionesDR.RetencionDR,
															  ByRef ComplementoTrasladoDR As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.DoctoRelacionado.ImpuestosDR.TrasladosDR.TrasladoDR,
															  ByRef ComplementoRetencionP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.RetencionesP.RetencionP,
															  ByRef ComplementoTrasladoP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.TrasladosP.TrasladoP,
															  ByRef Decimales As Integer)

		' Placeholders only: ObtenerFormaDePago overwrites both before they are used.
		Dim TipoDeCambio As Decimal = 1
		Dim Moneda = "MXN"

		Dim CargaInfoRetencionesDR As Boolean = True
		Dim CargaInfoTrasladosDR As Boolean = True

		ComplementoPagos.Version = mdlCFDI4_0.cV40_Version

		Dim Numero = 0

		' Each ReDim allocates a single-element array, so only one payment is ever stored per
		' call.
		ReDim ComplementoPago.Secuencia(Numero)
		ReDim ComplementoPago.FechaPago(Numero)
		ReDim ComplementoPago.FormaDePagoP(Numero)
		ReDim ComplementoPago.MonedaP(Numero)
		ReDim ComplementoPago.TipoCambioP(Numero)
		ReDim ComplementoPago.Monto(Numero)
		ReDim ComplementoPago.NumOperacion(Numero)
		ReDim ComplementoPago.RfcEmisorCtaOrd(Numero)
		ReDim ComplementoPago.NomBancoOrdExt(Numero)
		ReDim ComplementoPago.CtaOrdenante(Numero)
		ReDim ComplementoPago.RfcEmisorCtaBen(Numero)
		ReDim ComplementoPago.CtaBeneficiario(Numero)
		ReDim ComplementoPago.TipoCadPago(Numero)
		ReDim ComplementoPago.CertPago(Numero)
		ReDim ComplementoPago.CadPago(Numero)
		ReDim ComplementoPago.SelloPago(Numero)

		ComplementoPago.Secuencia(Numero) = Numero
		' The payment date from the first "PAGO" row is written as date, "T" and time to the
		' second.
		ComplementoPago.FechaPago(Numero) = Format(dsInformacion.Tables("PAGO").Rows(0).Item("FechaPago"), MascaraFechaAMD) & "T" & Format(dsInformacion.Tables("PAGO").Rows(0).Item("FechaPago"), MascaraHoraHMS)
		' This call also sets Decimales, so it must run before the mask below is rebuilt. The
		' amount starts as the first "PAGO" row's; for "PUE" the call replaces it with that of the
		' row it picks, the one with the largest PagadoMN.
		Dim Pagado As Object = dsInformacion.Tables("PAGO").Rows(0).Item("Pagado")
		ComplementoPago.FormaDePagoP(Numero) = ObtenerFormaDePago(dsInformacion, Moneda, TipoDeCambio, Pagado, Decimales)

		' Rebuilds the shared mask for this currency: Decimales 2 gives "##########0.00", and 4
		' gives "##########0.0000".
		MascaraSegunMoneda = "##########0." & New String("0", Decimales)

		ComplementoPago.MonedaP(Numero) = Moneda
		' The exchange rate always uses the fixed four-decimal mask, independent of Decimales.
		ComplementoPago.TipoCambioP(Numero) = Format(TipoDeCambio, MascaraTipoCambio)

		ComplementoPago.Monto(Numero) = Format(Pagado, MascaraSegunMoneda)

		' When the form is "01" the operation number becomes that same code; otherwise it is the
		' "Documento" of the first "DocumentosPago" row, which must then exist.
		If ComplementoPago.FormaDePagoP(Numero) = "01" Then
			ComplementoPago.NumOperacion(Numero) = ComplementoPago.FormaDePagoP(Numero).Trim
		Else
			ComplementoPago.NumOperacion(Numero) = dsInformacion.Tables("DocumentosPago").Rows(0).Item("Documento").ToString.Trim
		End If

		'Recuperando el Documento Relacionado

		If dsInformacion.Tables("PAGDR0").Rows.Count > 0 Then

			' Only one related document is written, taken from row 0 of "PAGDR0" for identity and
			' currency and from row 0 of "PAGDR" for installment number and balances.
			Dim NumeroDR As Integer = 0
			ReDim ComplementoDocumentoRelacionado.Secuencia(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.IdDocumento(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.Serie(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.Folio(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.MonedaDR(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.EquivalenciaDR(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.NumParcialidad(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.ImpSaldAnt(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.ImpPagado(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.ImpSaldoInsoluto(NumeroDR)
			ReDim ComplementoDocumentoRelacionado.ObjetoImpDR(NumeroDR)

			' The related document's sequence is the payment's index (0); the tax rows below copy
			' it to point back to this document.
			ComplementoDocumentoRelacionado.Secuencia(NumeroDR) = Numero
			ComplementoDocumentoRelacionado.IdDocumento(NumeroDR) = dsInformacion.Tables("PAGDR0").Rows(0).Item("IdDocumento").ToString.Trim
			ComplementoDocumentoRelacionado.Serie(NumeroDR) = dsInformacion.Tables("PAGDR0").Rows(0).Item("Serie").ToString.Trim
			ComplementoDocumentoRelacionado.Folio(NumeroDR) = dsInformacion.Tables("PAGDR0").Rows(0).Item("Folio").ToString.Trim
			ComplementoDocumentoRelacionado.MonedaDR(NumeroDR) = dsInformacion.Tables("PAGDR0").Rows(0).Item("MonedaDR").ToString.Trim
			ComplementoDocumentoRelacionado.EquivalenciaDR(NumeroDR) = dsInformacion.Tables("PAGDR0").Rows(0).Item("EquivalenciaDR")
			' The installment number is the IdAbonoE of the first "PAGDR" row.
			ComplementoDocumentoRelacionado.NumParcialidad(NumeroDR) = dsInformacion.Tables("PAGDR").Rows(0).Item("IdAbonoE")
			ComplementoDocumentoRelacionado.ImpSaldAnt(NumeroDR) = Format(dsInformacion.Tables("PAGDR").Rows(0).Item("ImpSaldoAnt"), MascaraSegunMoneda)
			ComplementoDocumentoRelacionado.ImpPagado(NumeroDR) = Format(dsInformacion.Tables("PAGDR").Rows(0).Item("ImpPagado"), MascaraSegunMoneda)
			ComplementoDocumentoRelacionado.ImpSaldoInsoluto(NumeroDR) = Format(dsInformacion.Tables("PAGDR").Rows(0).Item("ImpSaldoInsoluto"), MascaraSegunMoneda)
			' Besides returning the tax-object code, this call sets the two flags that decide
			' which tax loops below run.
			ComplementoDocumentoRelacionado.ObjetoImpDR(NumeroDR) = ObtenerObjetoDeImpuesto(dsInformacion, CargaInfoRetencionesDR, CargaInfoTrasladosDR)


			If dsInformacion.Tables.Contains("PAGIRT0") Then


				'Si contiene las retenciones.
				If CargaInfoRetencionesDR = True Then

					' NumeroR advances only when a retention is written, so the slots stay
					' contiguous.
					Dim NumeroR As Integer = 0

					For Each drR As DataRow In dsInformacion.Tables("PAGIRT0").Rows

						If drR.Item("TipoDeImpuesto") = "R" Then

							' Retentions are filtered on BaseAcumulada, while transfers below are
							' filtered on BaseDR.
							If drR.Item("BaseAcumulada") > 0 Then
								ReDim Preserve ComplementoRetencionDR.Secuencia(NumeroR)
								ReDim Preserve ComplementoRetencionDR.BaseDR(NumeroR)
								ReDim Preserve ComplementoRetencionDR.ImpuestoDR(NumeroR)
								ReDim Preserve ComplementoRetencionDR.TipoFactorDR(NumeroR)
								ReDim Preserve ComplementoRetencionDR.TasaOCuotaDR(NumeroR)
								ReDim Preserve ComplementoRetencionDR.ImporteDR(NumeroR)
								ReDim Preserve ComplementoRetencionDR.ClaveImpuestoDR(NumeroR)
								ReDim Preserve ComplementoRetencionDR.PorcentajeDR(NumeroR)

								ComplementoRetencionDR.Secuencia(NumeroR) = ComplementoDocumentoRelacionado.Secuencia(NumeroDR)
								' The retention base is the related document's paid amount, not a
								' per-row base.
								ComplementoRetencionDR.BaseDR(NumeroR) = Format(ComplementoDocumentoRelacionado.ImpPagado(NumeroDR), MascaraSegunMoneda)
								' The columns cross over: the ImpuestoDR field receives the
								' ClaveImpuestoDR column, and ClaveImpuestoDR receives ImpuestoDR.
								ComplementoRetencionDR.ImpuestoDR(NumeroR) = drR.Item("ClaveImpuestoDR")
								ComplementoRetencionDR.TipoFactorDR(NumeroR) = drR.Item("TipoFactorDR")
								' Rates are stored as percentages and divided by 100, so 16
								' becomes 0.16; zero stays 0.
								ComplementoRetencionDR.TasaOCuotaDR(NumeroR) = IIf(drR.Item("TasaOCuotaDR") = 0, 0, drR.Item("TasaOCuotaDR") / 100)
								ComplementoRetencionDR.ImporteDR(NumeroR) = Format(drR.Item("ImporteDR"), MascaraSegunMoneda).ToString.Trim
								ComplementoRetencionDR.ClaveImpuestoDR(NumeroR) = drR.Item("ImpuestoDR").ToString.Trim
								ComplementoRetencionDR.PorcentajeDR(NumeroR) = drR.Item("PorcentajeDR")

								NumeroR += 1

							End If

						End If

					Next

				End If

				If CargaInfoTrasladosDR = True Then


					' As with retentions, the slot index follows the number of transfers written.
					Dim NumeroT As Integer = 0

					For Each drT As DataRow In dsInformacion.Tables("PAGIRT0").Rows

						If drT.Item("TipoDeImpuesto") = "T" Then

							If drT.Item("BaseDR") > 0 Then

								ReDim Preserve ComplementoTrasladoDR.Secuencia(NumeroT)
								ReDim Preserve ComplementoTrasladoDR.BaseDR(NumeroT)
								ReDim Preserve ComplementoTrasladoDR.ImpuestoDR(NumeroT)
								ReDim Preserve ComplementoTrasladoDR.TipoFactorDR(NumeroT)
								ReDim Preserve ComplementoTrasladoDR.TasaOCuotaDR(NumeroT)
								ReDim Preserve ComplementoTrasladoDR.ImporteDR(NumeroT)
								ReDim Preserve ComplementoTrasladoDR.ClaveImpuestoDR(NumeroT)
								ReDim Preserve ComplementoTrasladoDR.PorcentajeDR(NumeroT)

								ComplementoTrasladoDR.Secuencia(NumeroT) = ComplementoDocumentoRelacionado.Secuencia(NumeroDR)
								ComplementoTrasladoDR.BaseDR(NumeroT) = Format(drT.Item("BaseDR"), MascaraSegunMoneda).ToString.Trim
								ComplementoTrasladoDR.ImpuestoDR(NumeroT) = drT.Item("ClaveImpuestoDR").ToString.Trim
								ComplementoTrasladoDR.TipoFactorDR(NumeroT) = drT.Item("TipoFactorDR").ToString.Trim
								' The rate is divided by 100 and formatted with six decimals,
								' so 16 gives "0.160000"; a zero rate stays numeric 0.
								ComplementoTrasladoDR.TasaOCuotaDR(NumeroT) = IIf(drT.Item("TasaOCuotaDR") = 0, 0, Format(drT.Item("TasaOCuotaDR") / 100, "###########0.000000").ToString.Trim)
								ComplementoTrasladoDR.ImporteDR(NumeroT) = Format(drT.Item("ImporteDR"), MascaraSegunMoneda).ToString.Trim
								ComplementoTrasladoDR.ClaveImpuestoDR(NumeroT) = drT.Item("ImpuestoDR").ToString.Trim
								ComplementoTrasladoDR.PorcentajeDR(NumeroT) = drT.Item("PorcentajeDR")

								NumeroT += 1

							End If

						End If

					Next

				End If

			End If

		End If

	End Sub

	''' <summary>
	''' Adds onto the current values in ComplementoTotales rather than resetting them, using each
	''' "ImpuestosPorAbono" row converted by that row's TipoDeCambio.
	''' </summary>
	Private Sub CargaInformacionDeComplementoTotales(dsInformacion As DataSet, ByRef ComplementoTotales As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Totales, ComplementoPago As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago, Decimales As Integer)


		Dim Row As DataRow = Nothing

		For Each Row In dsInformacion.Tables("ImpuestosPorAbono").Rows

			Select Case Row.Item("TipoDeImpuesto")

				Case "R"

					Select Case Row.Item("Impuesto")

						Case "IVA"

							' Each product is formatted, and so rounded to the mask, before the
							' implicit conversion back to a number for the sum: ImpuestoAcumulado
							' 10 at TipoDeCambio 17.1234 adds "171.23" with two decimals.
							ComplementoTotales.TotalRetencionesIVA += Format(Row.Item("ImpuestoAcumulado") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)

						Case "ISR"

							ComplementoTotales.TotalRetencionesISR += Format(Row.Item("ImpuestoAcumulado") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)

						Case "IEPS"

							ComplementoTotales.TotalRetencionesIEPS += Format(Row.Item("ImpuestoAcumulado") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)

					End Select

				Case "T"
					Dim TipoFactor As String = Row.Item("TipoFactor").ToString.Trim

					Select Case TipoFactor

						Case "Tasa", "Cuota"

							Select Case Row.Item("Impuesto")

								Case "IVA"

									' Only the whole-percentage rates 0, 8 and 16 are totalled;
									' IVA transfers at any other rate add nothing.
									Select Case Row.Item("Tasa")

										Case 0

											ComplementoTotales.TotalTrasladosBaseIVA0 += Format(Row.Item("BaseParcial") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)
											ComplementoTotales.TotalTrasladosImpuestoIVA0 += Format(Row.Item("ImpuestoParcial") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)

										Case 8

											ComplementoTotales.TotalTrasladosBaseIVA8 += Format(Row.Item("BaseParcial") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)
											ComplementoTotales.TotalTrasladosImpuestoIVA8 += Format(Row.Item("ImpuestoParcial") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)

										Case 16

											ComplementoTotales.TotalTrasladosBaseIVA16 += Format(Row.Item("BaseParcial") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)
											ComplementoTotales.TotalTrasladosImpuestoIVA16 += Format(Row.Item("ImpuestoParcial") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)

									End Select

							End Select

						' Exempt transfers add only their base, because they have no tax amount.
						Case "Exento"
							ComplementoTotales.TotalTrasladosBaseIVAExento += Format(Row.Item("BaseParcial") * Row.Item("TipoDeCambio"), MascaraSegunMoneda)

					End Select


			End Select

		Next

		' UBound gives the last payment index, which is 0 for the single payment built by
		' CargaInformacionDeComplementoRecepcionDePagos.
		Dim Numero As Integer = UBound(ComplementoPago.Monto)

		For i = 0 To Numero
			ComplementoTotales.MontoTotalPagos += Format(ComplementoPago.Monto(i) * Row.Item("TipoDeCambio"), MascaraSegunMoneda)
		Next


	End Sub

	''' <summary>
	''' Issuer number, RFC, name and regime come from the first "Almacen" row; the regime is
	''' assigned as stored, without trimming.
	''' </summary>
	Private Sub CargaInformaciondelEmisor(ByVal dsInformacion As DataSet, ByVal AlmacenEmisor As Integer, ByRef Emisor As mdlCFDI4_0.Comprobante4_0.Emisor4_0)
		Emisor.Numero = dsInformacion.Tables("Almacen").Rows(0).Item("Almacen")
		Emisor.Rfc = dsInformacion.Tables("Almacen").Rows(0).Item("RFC").ToString.Trim
		Emisor.Nombre = dsInformacion.Tables("Almacen").Rows(0).Item("Nombre").ToString.Trim
		Emisor.RegimenFiscal = dsInformacion.Tables("Almacen").Rows(0).Item("ClaveRegimenFiscal")
	End Sub

	''' <summary>
	''' Builds the payment-level retention and transfer arrays from "PAGIRT", one entry per matching
	''' row, because each counter advances only on a match and the indices stay contiguous.
	''' </summary>
	Private Sub CargaInformacionDeImpuestos(dsInformacion As DataSet, ByRef ComplementoRetencionP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.RetencionesP.RetencionP,
											ByRef ComplementoTrasladoP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.TrasladosP.TrasladoP,
											Decimales As Integer)


		Dim NumeroR As Integer = 0
		Dim NumeroT As Integer = 0

		' The mask is rebuilt from the Decimales that the payment step left behind.
		MascaraSegunMoneda = "##########0." & New String("0", Decimales)

		' When "PAGIRT" has no retention rows the retention arrays are never ReDim'd and keep
		' whatever they held before.
		For Each drR As DataRow In dsInformacion.Tables("PAGIRT").Rows

			If drR.Item("TipoDeImpuesto") = "R" Then


				' The first match uses plain ReDim, so data left from an earlier call is cleared;
				' later matches use Preserve to grow the array by one.
				If NumeroR = 0 Then

					ReDim ComplementoRetencionP.SecuenciaP(NumeroR)
					ReDim ComplementoRetencionP.ImpuestoP(NumeroR)
					ReDim ComplementoRetencionP.ImporteP(NumeroR)
					ReDim ComplementoRetencionP.ClaveImpuestoP(NumeroR)
					ReDim ComplementoRetencionP.PorcentajeP(NumeroR)

				Else

					ReDim Preserve ComplementoRetencionP.SecuenciaP(NumeroR)
					ReDim Preserve ComplementoRetencionP.ImpuestoP(NumeroR)
					ReDim Preserve ComplementoRetencionP.ImporteP(NumeroR)
					ReDim Preserve ComplementoRetencionP.ClaveImpuestoP(NumeroR)
					ReDim Preserve ComplementoRetencionP.PorcentajeP(NumeroR)

				End If

				' Sequence 0 ties every payment-level tax to the single payment at index 0.
				ComplementoRetencionP.SecuenciaP(NumeroR) = 0
				' The same column crossover as in the related-document taxes applies: ImpuestoP
				' gets ClaveImpuestoDR and ClaveImpuestoP gets ImpuestoDR.
				ComplementoRetencionP.ImpuestoP(NumeroR) = drR.Item("ClaveImpuestoDR").ToString.Trim
				ComplementoRetencionP.ImporteP(NumeroR) = Format(drR.Item("ImporteDR"), MascaraSegunMoneda)
				ComplementoRetencionP.ClaveImpuestoP(NumeroR) = drR.Item("ImpuestoDR").ToString.Trim

				' The rate is written with six decimals, so 16 becomes "0.160000" and any rate of
				' 0 or below becomes "0.000000"; for retentions this text is also what PorcentajeP
				' holds.
				ComplementoRetencionP.PorcentajeP(NumeroR) = IIf(drR.Item("TasaOCuotaDR") > 0, Format(drR.Item("TasaOCuotaDR") / 100, "###########0.000000").ToString.Trim, Format(0, "###########0.000000").ToString.Trim)

				NumeroR += 1

			End If

		Next

		For Each drT As DataRow In dsInformacion.Tables("PAGIRT").Rows

			If drT.Item("TipoDeImpuesto") = "T" Then

				If NumeroT = 0 Then

					ReDim ComplementoTrasladoP.SecuenciaP(NumeroT)
					ReDim ComplementoTrasladoP.BaseP(NumeroT)
					ReDim ComplementoTrasladoP.ImpuestoP(NumeroT)
					ReDim ComplementoTrasladoP.TipoFactorP(NumeroT)
					ReDim ComplementoTrasladoP.TasaOCuotaP(NumeroT)
					ReDim ComplementoTrasladoP.ImporteP(NumeroT)
					ReDim ComplementoTrasladoP.ClaveImpuestoP(NumeroT)
					ReDim ComplementoTrasladoP.PorcentajeP(NumeroT)

				Else

					ReDim Preserve ComplementoTrasladoP.SecuenciaP(NumeroT)
					ReDim Preserve ComplementoTrasladoP.BaseP(NumeroT)
					ReDim Preserve ComplementoTrasladoP.ImpuestoP(NumeroT)
					ReDim Preserve ComplementoTrasladoP.TipoFactorP(NumeroT)
					ReDim Preserve ComplementoTrasladoP.TasaOCuotaP(NumeroT)
					ReDim Preserve ComplementoTrasladoP.ImporteP(NumeroT)
					ReDim Preserve ComplementoTrasladoP.ClaveImpuestoP(NumeroT)
					ReDim Preserve ComplementoTrasladoP.PorcentajeP(NumeroT)

				End If

				ComplementoTrasladoP.SecuenciaP(NumeroT) = 0
				ComplementoTrasladoP.BaseP(NumeroT) = Format(drT.Item("BaseDR"), MascaraSegunMoneda)
				ComplementoTrasladoP.ImpuestoP(NumeroT) = drT.Item("ClaveImpuestoDR").ToString.Trim
				ComplementoTrasladoP.TipoFactorP(NumeroT) = drT.Item("TipoFactorDR").ToString.Trim
				' Same six-decimal rate rule as for retentions; unlike retentions, PorcentajeP
				' below comes straight from the PorcentajeDR column.
				ComplementoTrasladoP.TasaOCuotaP(NumeroT) = IIf(drT.Item("TasaOCuotaDR") > 0, Format(drT.Item("TasaOCuotaDR") / 100, "###########0.000000"), Format(0, "###########0.000000"))
				ComplementoTrasladoP.ImporteP(NumeroT) = Format(drT.Item("ImporteDR"), MascaraSegunMoneda)
				ComplementoTrasladoP.ClaveImpuestoP(NumeroT) = drT.Item("ImpuestoDR").ToString.Trim

				ComplementoTrasladoP.PorcentajeP(NumeroT) = drT.Item("PorcentajeDR")

				NumeroT += 1

			End If

		Next

	End Sub


	''' <summary>
	''' Receiver data comes from the first "Cliente" row; the RFC and the fiscal address are chosen
	''' by the country.
	''' </summary>
	Private Sub CargaInformacionDelReceptor(ByVal dsInformacion As DataSet, ByRef Receptor As mdlCFDI4_0.Comprobante4_0.Receptor4_0)
		Receptor.Numero = dsInformacion.Tables("Cliente").Rows(0).Item("Cliente").ToString.Trim
		Receptor.Nombre = dsInformacion.Tables("Cliente").Rows(0).Item("Nombre").ToString.Trim
		Receptor.DomicilioFiscalReceptor = dsInformacion.Tables("Cliente").Rows(0).Item("CodigoPostal").ToString.Trim
		Receptor.ResidenciaFiscal = dsInformacion.Tables("Cliente").Rows(0).Item("Pais").ToString.Trim
		' The tax registration number is read only for a non-empty country other than "MEX"; the
		' comparison > "" holds for any non-empty string.
		If Receptor.ResidenciaFiscal <> "MEX" Then
			If Receptor.ResidenciaFiscal > "" Then
				Receptor.NumRegIdTrib = dsInformacion.Tables("Cliente").Rows(0).Item("NumRegIdTrib").ToString.Trim
			End If
		End If

		' Any country other than "MEX", an empty one included, gets the fixed generic RFC; for
		' "MEX" hyphens are removed, so "AAA-010101-AA1" becomes "AAA010101AA1".
		If Receptor.ResidenciaFiscal <> "MEX" Then
			Receptor.Rfc = "XEXX010101000"
		Else
			Receptor.Rfc = Replace(dsInformacion.Tables("Cliente").Rows(0).Item("rfc").ToString.Trim, "-", "")
		End If

		' Both generic RFCs take the store's postal code as the fiscal address, replacing the
		' value set a few lines above; any other RFC keeps the client's own postal code.
		If Receptor.Rfc = "XAXX010101000" Or Receptor.Rfc = "XEXX010101000" Then
			Receptor.DomicilioFiscalReceptor = ObtenerLugarDeExpedicion(dsInformacion)
		Else
			Receptor.DomicilioFiscalReceptor = dsInformacion.Tables("Cliente").Rows(0).Item("CodigoPostal").ToString.Trim
		End If

		Receptor.RegimenFiscalReceptor = dsInformacion.Tables("Cliente").Rows(0).Item("ClaveRegimenFiscal").ToString.Trim

		Receptor.UsoCFDI = "CP01"

	End Sub

	''' <summary>
	''' Recomputes the payment totals from scratch out of "PAGIRT", converting each amount by the
	''' EquivalenciaDR of the related document that shares its IdAbonoE, and then replaces every
	''' ComplementoTotales field.
	''' </summary>
	Private Sub ModificaLaInformacionDeComplementoTotales(dsInformacion As DataSet,
														  ByRef ComplementoTotales As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Totales,
														  ComplementoPago As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago,
														  ComplementoRetencionP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.RetencionesP.RetencionP,
														  ComplementoTrasladoP As mdlCFDI4_0.ComplementoRecepcionDePagos20.Pagos.Pago.ImpuestosP.TrasladosP.TrasladoP,
														  Decimales As Integer)

		Dim r As DataRow = Nothing
		Dim IdAbonoE As Integer = 0

		Dim EquivalenciaDR As Decimal = 0

		Dim TotalRetencionesIVA As Decimal = 0
		Dim TotalRetencionesISR As Decimal = 0
		Dim TotalRetencionesIEPS As Decimal = 0

		Dim TotalTrasladosBaseIVA0 As Decimal = 0
		Dim TotalTrasladosImpuestoIVA0 As Decimal = 0
		Dim TotalTrasladosBaseIVA8 As Decimal = 0
		Dim TotalTrasladosImpuestoIVA8 As Decimal = 0
		Dim TotalTrasladosBaseIVA16 As Decimal = 0

		Dim TotalTrasladosImpuestoIVA16 As Decimal = 0
		Dim TotalTrasladosBaseIVAExento As Decimal = 0

		Dim TotalPagos As Decimal = 0

		MascaraSegunMoneda = "##########0." & New String("0", Decimales)

		For Each r In dsInformacion.Tables("PAGIRT").Rows

			IdAbonoE = r.Item("IdAbonoE")

			' The first "PAGDR" row with the same IdAbonoE supplies the factor; when none matches,
			' the value from the previous "PAGIRT" row is kept, and it is 0 before any match,
			' which makes that row add nothing.
			For Each pagdr As Object In dsInformacion.Tables("PAGDR").Rows

				If pagdr.Item("IdAbonoE") = r.Item("IdAbonoE") Then
					EquivalenciaDR = pagdr.Item("EquivalenciaDR")
					Exit For
				End If

			Next

			Select Case r.Item("TipoDeImpuesto")

				Case "R" 'Retenciones

					' .Trim is called late-bound on the column value, so ImpuestoDR must hold a
					' string.
					Select Case r.Item("ImpuestoDR").Trim

						Case "IVA"

							TotalRetencionesIVA += Format(r.Item("ImporteDR") * EquivalenciaDR, MascaraSegunMoneda)

						Case "ISR"

							TotalRetencionesISR += Format(r.Item("ImporteDR") * EquivalenciaDR, MascaraSegunMoneda)

						Case "IEPS"

							TotalRetencionesIEPS += Format(r.Item("ImporteDR") * EquivalenciaDR, MascaraSegunMoneda)

					End Select

				Case "T" 'Traslados

					Select Case r.Item("TipoFactorDR").ToString.Trim

						Case "Tasa", "Cuota"

							Select Case r.Item("ImpuestoDR").trim

								Case "IVA"

									' Rates are matched as whole percentages: a row with
									' TasaOCuotaDR 16, BaseDR 1000, ImporteDR 160 and
									' EquivalenciaDR 1 adds 1000.00 and 160.00 to the 16% totals
									' with two decimals.
									Select Case r.Item("TasaOCuotaDR")

										Case 0

											TotalTrasladosBaseIVA0 += Format(r.Item("BaseDR") * EquivalenciaDR, MascaraSegunMoneda)
											TotalTrasladosImpuestoIVA0 += Format(r.Item("ImporteDR") * EquivalenciaDR, MascaraSegunMoneda)

										Case 8

											TotalTrasladosBaseIVA8 += Format(r.Item("BaseDR") * EquivalenciaDR, MascaraSegunMoneda)
											TotalTrasladosImpuestoIVA8 += Format(r.Item("ImporteDR") * EquivalenciaDR, MascaraSegunMoneda)

										Case 16

											TotalTrasladosBaseIVA16 += Format(r.Item("BaseDR") * EquivalenciaDR, MascaraSegunMoneda)
											TotalTrasladosImpuestoIVA16 += Format(r.Item("ImporteDR") * EquivalenciaDR, MascaraSegunMoneda)

									End Select

							End Select

						' Exempt transfers contribute only their base.
						Case "Exento"
							TotalTrasladosBaseIVAExento += Format(r.Item("BaseDR") * EquivalenciaDR, MascaraSegunMoneda)

					End Select

			End Select

		Next

		' Payment amounts are converted with each payment's own exchange rate.
		Dim Numero As Integer = UBound(ComplementoPago.Monto)

		For i = 0 To Numero
			TotalPagos += Format(ComplementoPago.Monto(i) * CDec(ComplementoPago.TipoCambioP(i)), MascaraSegunMoneda)
		Next

		' Each total is formatted once more with the current mask as it is assigned, so every
		' field carries exactly Decimales digits after the point.
		ComplementoTotales.TotalRetencionesIVA = Format(TotalRetencionesIVA, MascaraSegunMoneda)
		ComplementoTotales.TotalRetencionesISR = Format(TotalRetencionesISR, MascaraSegunMoneda)
		ComplementoTotales.TotalRetencionesIEPS = Format(TotalRetencionesIEPS, MascaraSegunMoneda)
		ComplementoTotales.TotalTrasladosBaseIVA0 = Format(TotalTrasladosBaseIVA0, MascaraSegunMoneda)
		ComplementoTotales.TotalTrasladosImpuestoIVA0 = Format(TotalTrasladosImpuestoIVA0, MascaraSegunMoneda)
		ComplementoTotales.TotalTrasladosBaseIVA8 = Format(TotalTrasladosBaseIVA8, MascaraSegunMoneda)
		ComplementoTotales.TotalTrasladosImpuestoIVA8 = Format(TotalTrasladosImpuestoIVA8, MascaraSegunMoneda)
		ComplementoTotales.TotalTrasladosBaseIVA16 = Format(TotalTrasladosBaseIVA16, MascaraSegunMoneda)
		ComplementoTotales.TotalTrasladosImpuestoIVA16 = Format(TotalTrasladosImpuestoIVA16, MascaraSegunMoneda)
		ComplementoTotales.TotalTrasladosBaseIVAExento = Format(TotalTrasladosBaseIVAExento, MascaraSegunMoneda)
		ComplementoTotales.MontoTotalPagos = Format(TotalPagos, MascaraSegunMoneda)

	End Sub


End Module
