' Registers a purchase in stages and decides whether the form is ready for it.
' RegistrarCompraInventario reads the header fields from the form and sends them through
' oMantCompras, returning the new IdCompraE. The detail and tax routines send the field pIdCompraE
' rather than a parameter, so that field has to hold the header's id before they run.
' RegistrarCuentaPorPagar takes the header id explicitly and goes through oMantCXP instead. The
' two Verifica routines check that the catalog tables in pDGyCP have rows and that enough header
' data is present.
Imports System.Data.OleDb

Partial Public Class ucCompra
	Inherits System.Windows.Forms.UserControl

#Region " DECLARACIÓN DE VARIABLES "
#End Region

	Public Delegate Sub CerrarElControlEventHandler()

	''' <summary>
	''' Builds the header record and returns its IdCompraE. It returns 0 when the call reports
	''' anything other than "OK", with a message, or when it returns no rows, with no message.
	''' </summary>
	Private Function RegistrarCompraInventario() As Integer
		'*********************************************************************************************************************
		' Procedimiento: RegistrarCompraInventario
		'       Fecha: 05/05/2009
		'Descripción: Este procedmimiento registra el encabezado de la compra en la tabla de compras
		'*********************************************************************************************************************
		Dim rsResultado As OleDbDataReader = Nothing
		Dim Resultado As Integer = 0
		Dim pTipoDocumento As String = ""

		' Optional fields start as Nothing and stay Nothing when their text box is blank, so a
		' blank box is sent as no value rather than an empty string.
		Dim pSerieFactura As Object = Nothing
		Dim pNFactura As Object = Nothing
		Dim pRemision As Object = Nothing
		Dim pOrdenDeCompra As Object = Nothing
		Dim pFechaPedido As Object = Nothing
		Dim pFechaSurtido As Object = Nothing
		Dim pTotalPedido As Decimal = Decimal.Zero
		Dim pTotalSurtido As Decimal = Decimal.Zero
		Dim pFechaFactura As Object = Nothing

		'validar el tipo de documento
		If cmbTipoDeDocumento.SelectedIndex >= 0 Then
			pTipoDocumento = cmbTipoDeDocumento.SelectedValue
		End If

		'validar la serie de la factura
		If tbSFactura.Text.Trim.Length > 0 Then
			pSerieFactura = tbSFactura.Text
		End If
		'validar la factura
		If tbNFactura.Text.Trim.Length > 0 Then
			pNFactura = tbNFactura.Text
		End If
		'validar remision
		If tbRemision.Text.Trim.Length > 0 Then
			pRemision = tbRemision.Text
		End If
		'validar orden de compra
		If tbOrdenDeCompra.Text.Trim.Length > 0 Then
			pOrdenDeCompra = tbOrdenDeCompra.Text
		End If
		'validar fecha de pedido
		If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then
			pFechaPedido = DBNull.Value
		Else
			pFechaPedido = dtpFechaPedido.Value
		End If
		'validar fecha del surtido
		If dtpFechaSurtido.Value = dtpFechaSurtido.MinDate Then
			pFechaSurtido = DBNull.Value
		Else
			pFechaSurtido = dtpFechaSurtido.Value
		End If
		'obtener el monto de la compra
		If tbTotalPedido.Text.Trim.Length > 0 Then
			' Blank totals stay zero. Non-blank text goes through CDec, so it must be numeric or
			' the conversion throws before anything is registered.
			pTotalPedido = CDec(tbTotalPedido.Text)
		End If
		'obtener el monto surtido
		If tbTotalSurtido.Text.Trim.Length > 0 Then
			pTotalSurtido = CDec(tbTotalSurtido.Text)
		End If
		'validar la fecha de la factura
		If dtpFechaFactura.Value = dtpFechaFactura.MinDate Then
			pFechaFactura = DBNull.Value
		Else
			pFechaFactura = dtpFechaFactura.Value
		End If

		'Registrar el Encabezado de la compra
		rsResultado = oMantCompras.RegistrarCompraEncabezado(pBaseDeDatos, pServidor, pAlmacenCompra, pProveedor, pTipoDocumento, ViaXML, Now(), pSerieFactura, pNFactura, _
				 pRemision, pOrdenDeCompra, pFechaPedido, pFechaSurtido, pTotalPedido, pTotalSurtido, pFechaFactura)

		' The reader is expected to carry a "Resultado" column plus "IdCompraE" on success. Only
		' the first row is read, and the creation timestamp was taken from Now() at the moment of
		' the call.
		If rsResultado.HasRows Then
			rsResultado.Read()
			If rsResultado("Resultado") = "OK" Then
				Resultado = rsResultado("IdCompraE")
			Else
				MsgBox("Ocurrio un error al registrar la compra. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR COMPRA (E)")
			End If
		End If
		rsResultado.Close()

		Return (Resultado)

	End Function

	''' <summary>
	''' Registers one product line under pIdCompraE and returns its IdCompraD. It returns 0 when no
	''' row comes back. No "Resultado" status column is checked here.
	''' </summary>
	Private Function RegistrarCompraDetalle(ByVal Producto As Object) As Integer
		'*********************************************************************************************************************
		' Procedimiento: RegistrarCompraDetalle
		'       Fecha: 05/05/2009
		'Descripción: Este procedmimiento registra un producto en la tabla de ComprasD
		'*********************************************************************************************************************
		Dim Resultado As Integer = 0
		Dim rsResultado As OleDbDataReader = Nothing

		'realizar el registro del Detalle para Inventario
		rsResultado = oMantCompras.RegistrarCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, Producto)

		If rsResultado.HasRows Then
			rsResultado.Read()
			Resultado = rsResultado("IdCompraD")
		End If
		rsResultado.Close()

		Return (Resultado)

	End Function

	''' <summary>
	''' Only tax types "R" and "T" are sent, both with identical arguments. Any other type registers
	''' nothing and returns True, leaving rsResultado as Nothing.
	''' </summary>
	Private Function RegistrarImpuestosDetalle(ByVal IdCompraD As Integer, ByVal TipoDeImpuesto As String, ByVal Impuesto As Object, ByVal Tasa As Decimal, _
											ByVal Importe As Decimal, ByVal ImporteMN As Decimal, ByVal Base As Decimal, ByVal BaseMN As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As Boolean
		Dim Resultado As Boolean = True
		Dim rsResultado As OleDbDataReader = Nothing

		'verificar si el impuesto es normal
		If TipoDeImpuesto = "R" Then
			rsResultado = oMantCompras.RegistrarImpuestoCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, IdCompraD, TipoDeImpuesto, Impuesto, Tasa, Importe, ImporteMN, Base, BaseMN, ClaveImpuesto, Porcentaje)

			' An empty reader counts as a failure here, unlike the detail routine, so both the
			' no-rows case and "NOK" return False with a message.
			If rsResultado.HasRows Then
				rsResultado.Read()
				If rsResultado("Resultado") = "NOK" Then
					MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
					Resultado = False
				End If
			Else
				MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
				Resultado = False
			End If

			'si el impuesto es tasa 0
		ElseIf TipoDeImpuesto = "T" Then
			rsResultado = oMantCompras.RegistrarImpuestoCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, IdCompraD, TipoDeImpuesto, Impuesto, Tasa, Importe, ImporteMN, Base, BaseMN, ClaveImpuesto, Porcentaje)

			If rsResultado.HasRows Then
				rsResultado.Read()
				If rsResultado("Resultado") = "NOK" Then
					MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
					Resultado = False
				End If
			Else
				MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
				Resultado = False
			End If
		End If
		' The Nothing check is needed because a tax type other than "R" or "T" never opens a
		' reader.
		If rsResultado IsNot Nothing Then rsResultado.Close()

		Return (Resultado)

	End Function

	''' <summary>
	''' Returns 1 when the payable is recorded and 0 otherwise. A "NOK" shows a warning, while an
	''' empty reader returns 0 silently, so callers should test for 1 rather than for a nonzero id.
	''' </summary>
	Private Function RegistrarCuentaPorPagar(ByVal IdCompraE As Integer, ByVal Anticipo As Decimal, _
		 ByVal CantidadDeAbonos As Integer, ByVal PeriodoDeTiempo As Object, ByVal APartirDe As Object, _
		Byval TotalAPagar As Decimal, ByVal TotalAPagarMN as Decimal, ByVal Moneda As Object, ByVal TipoCambio As Decimal) As Integer
		Dim Resultado As Integer = 0
		Dim rsResultado As OleDbDataReader = Nothing

		'Registrar Cuenta por Pagar para el Encabezado de la compra
		rsResultado = oMantCXP.GrabarCuentaPorPagar(pBaseDeDatos, pServidor, IdCompraE, Anticipo, CantidadDeAbonos, PeriodoDeTiempo, APartirDe, TotalAPagar, TotalAPagarMN, Moneda, TipoCambio)

		If rsResultado.HasRows Then
			rsResultado.Read()
			If rsResultado("Resultado") = "NOK" Then
				MsgBox("Ha ocurrido un error al registrar el producto en CXP. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "PRODUCTO DE CUENTAS POR PAGAR")
				Resultado = 0
			Else
				Resultado = 1
			End If
		End If
		rsResultado.Close()

		Return (Resultado)

	End Function

	''' <summary>
	''' A catalog fails only when its table exists in pDGyCP and has zero rows, so an absent table
	''' passes. The Resultado guard stops at the first failing catalog, so at most one message is
	''' shown, in the order NAV, ZNA, ANA.
	''' </summary>
	Private Function VerificarExistenciaDeInformacionBase() As Boolean
		Dim Resultado As Boolean = True

		'checar si es que ya tiene creado el catalogo de NAVES
		If pDGyCP.Tables.Contains("NAV") AndAlso pDGyCP.Tables("NAV").Rows.Count = 0 Then
			MsgBox("Debe especificar información de NAVES de almacenaje, para poder utilizar el programa correctamente.", MsgBoxStyle.Information, "NAVES")
			Resultado = False
		End If

		'checar si es que tiene creado el catalogo de ZONAS
		If Resultado AndAlso pDGyCP.Tables.Contains("ZNA") AndAlso pDGyCP.Tables("ZNA").Rows.Count = 0 Then
			MsgBox("Debe especificar información de ZONAS de almacenaje, para poder utilizar el programa correctamente.", MsgBoxStyle.Information, "ZONAS")
			Resultado = False
		End If

		'checar si es que ya tiene creado el catalogo de ANAQUELES
		If Resultado AndAlso pDGyCP.Tables.Contains("ANA") AndAlso pDGyCP.Tables("ANA").Rows.Count = 0 Then
			MsgBox("Debe especificar información de ANAQUELES de almacenaje, para poder utilizar el programa correctamente.", MsgBoxStyle.Information, "ANAQUELES")
			Resultado = False
		End If

		Return Resultado

	End Function

	''' <summary>
	''' Returns True when the header data is complete enough to enable the add and clear-all
	''' buttons. While Cargando is True it always returns False.
	''' </summary>
	Private Function VerificaHabilitarBotonAgregaYBorraTodo() As Boolean
		Dim Resultado As Boolean = False
		Dim pIdProveedor As Integer = 0
		Dim pTipoDoc As String = Nothing
		Dim pRemision As String = Nothing
		Dim pSerieF As Object = Nothing
		Dim pNFactura As Object = Nothing
		Dim pMoneda As String = Nothing
		Dim TipoCambio As Decimal = Decimal.Zero

		If Me.Cargando = False Then
			'checar el identificador del proveedor
			If IsNumeric(tbProveedor.Text) Then
				pIdProveedor = CInt(tbProveedor.Text)
			End If
			If cmbTipoDeDocumento.SelectedIndex >= 0 Then
				pTipoDoc = cmbTipoDeDocumento.SelectedValue
			End If
			' Type "F" needs a series or a number, while every other type needs a remision, so
			' only the fields relevant to the chosen type are read.
			If pTipoDoc = "F" Then
				If tbSFactura.Text.Trim.Length > 0 Then
					pSerieF = tbSFactura.Text.Trim
				End If
				If tbNFactura.Text.Trim.Length > 0 Then
					pNFactura = tbNFactura.Text.Trim
				End If
			Else
				If tbRemision.Text.Trim.Length > 0 Then
					pRemision = tbRemision.Text
				End If
			End If
			' With the national-currency box checked, the currency comes from tbMonedaNacional and
			' the combo is ignored.
			If Me.chbMonedaNacional.Checked = True Then
				pMoneda = Me.tbMonedaNacional.Text
			ElseIf cmbMoneda.SelectedIndex >= 0 Then
				pMoneda = Me.cmbMoneda.SelectedValue
			End If
			' The exchange rate must be positive even for national currency, so tbTipoCambio has
			' to hold a number above zero in every case.
			If IsNumeric(tbTipoCambio.Text) Then
				TipoCambio = CDec(tbTipoCambio.Text)
			End If

			If pTipoDoc = "F" Then
				' In VB a string compared with > "" is true only when it is non-empty, and Nothing
				' compares as empty. For example, with series blank and number "123", pSerieF > ""
				' is False but pNFactura > "" is True, so the condition passes. And, not AndAlso,
				' evaluates every operand.
				If pIdProveedor > 0 And pTipoDoc > "" And (pSerieF > "" Or pNFactura > "") And pMoneda > "" And TipoCambio > 0 Then
					Resultado = True
				End If
			Else
				If pIdProveedor > 0 And pTipoDoc > "" And pRemision > "" And pMoneda > "" And TipoCambio > 0 Then
					Resultado = True
				End If
			End If
		End If

		Return Resultado

	End Function

End Class
