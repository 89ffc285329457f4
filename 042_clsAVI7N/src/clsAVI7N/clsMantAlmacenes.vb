' Wraps the warehouse stored procedures behind one public method per procedure, each taking the
' database (BDD) and server (SVR) to run against. Most methods follow the same sequence: copy SVR
' and BDD into gSVR and gBDD, call PrepararConexion, build a stored procedure command with
' PrepararComandoPA, bind arguments, call AbrirConexion, then hand back the reader from
' EjecutarLector. A few methods read an integer @RETURN_VALUE and close the connection themselves,
' and two fill a DataSet instead. SVR and BDD are never handed to PrepararConexion directly, so
' the assignments to gSVR and gBDD just before it are the only place a method records them.
' Nullable text and numeric arguments pass through oProcGenerales.ValidaNulosCampoA or
' ValidaNulosCampoN before binding, while most typed arguments go to AddWithValue as they are.
Imports System.Data.OleDb
Imports clsAVI7N.mdlDefinicionesGlobales

Namespace clsAVI7N
	''' <summary>
	''' Data access for warehouse settings. Each method builds its own connection and command from
	''' the server and database it is given. Methods that return an OleDbDataReader leave that
	''' connection open, and the caller owns the reader; closing it closes the connection.
	''' </summary>
	Public Class clsMantAlmacenes
		'Declaración de variable(s) de proyecto generales
		Private oProcGenerales As New clsProcGenerales.clsProcGenerales

		'***************************************************************************************************
		Sub New()

		End Sub

		'***************************************************************************************************

		Public Function ConsultaDatosAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			' Both variables are set to Nothing before PrepararConexion and PrepararComandoPA run.
			' The Parameters call below works only if those routines assign new objects to them,
			' and the instances created by New on the Dim lines are dropped.
			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			' These are module-wide fields, not locals. Every method in this class overwrites
			' them, so after any call they hold that call's server and database.
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			' PrepararConexion has to run before PrepararComandoPA, because the command is built
			' on the connection it prepares. In most methods the procedure name passed here is the
			' only thing that separates them.
			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_DatosAlmacen")

			' Parameters are bound after the command exists and before the connection opens. Every
			' method that binds values keeps this order. Almacen is an Integer, so AddWithValue
			' gives @Almacen the OLE DB Integer type. With Almacen = 3, the procedure receives 3.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			' The connection is opened only after every argument is bound, right before execution,
			' so it is not held open while values are prepared.
			AbrirConexion(ocnnMantAlmacenes)
			' The connection is still open when this returns. The reader is run with
			' CommandBehavior.CloseConnection, so closing the reader closes the connection.
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Almacen is untyped here, unlike the other lookups. AddWithValue infers the parameter
		''' type from whatever value arrives.
		''' </summary>
		Public Function ConsultaDatosAlmacenNombre(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Object) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_DatosAlmacenNombre")

			' Because Almacen is Object here, passing 5 binds an integer parameter and passing "5"
			' binds a string one. sp_DatosAlmacenNombre receives whichever type the caller
			' supplied, and no ValidaNulosCampoA or ValidaNulosCampoN call sits in between.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Same lookup shape as ConsultaDatosAlmacen, with an Integer Almacen. The difference is
		''' that it runs sp_ObtenerDatosBasicosDelAlmacen, and the caller reads and closes the
		''' returned reader.
		''' </summary>
		Public Function ConsultaDatosBasicosDelAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ObtenerDatosBasicosDelAlmacen")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' No parameters are sent. Which rows come back is decided entirely by
		''' sp_DatosAlmacenEmisor.
		''' </summary>
		Public Function ConsultaDatosAlmacenEmisor(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_DatosAlmacenEmisor")

			' Nothing is bound between PrepararComandoPA and opening the connection, so the
			' command runs with an empty Parameters collection.
			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Returns the procedure's return value as a status rather than a reader. The connection is
		''' closed before returning.
		''' </summary>
		Public Function BorrarDatosAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As Long
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand
			' mlEstado is an Integer while the method returns Long. The value is widened on
			' return, so callers only ever see values in the Integer range.
			Dim mlEstado As Integer

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing

			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_BorrarAlmacen")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			' A ReturnValue parameter carries no input. It only receives the integer the procedure
			' hands back, and it is read after execution under the name given here.
			ocmmMantAlmacenes.Parameters.Add("@RETURN_VALUE", OleDbType.Integer).Direction = ParameterDirection.ReturnValue

			AbrirConexion(ocnnMantAlmacenes)
			' ExecuteNonQuery is used because only the return value matters. Any rows the
			' procedure might select are not read.
			ocmmMantAlmacenes.ExecuteNonQuery()
			' Value comes back as an Object, and assigning it to an Integer relies on implicit
			' conversion. If sp_BorrarAlmacen ends with RETURN 1, mlEstado becomes 1 and the
			' caller receives 1 as a Long.
			mlEstado = ocmmMantAlmacenes.Parameters("@RETURN_VALUE").Value
			' This method closes the connection itself because it returns a plain number. No
			' reader is handed back that would still need the connection open.
			CerrarConexion(ocnnMantAlmacenes)

			Return mlEstado
		End Function

		''' <summary>
		''' Runs sp_ConsecutivoAlmacen with no parameters and returns its rows as a reader. The
		''' per-warehouse pedido, traspaso, cotización and venta counters below return a Long
		''' instead.
		''' </summary>
		Public Function ConsecutivoAlmacenes(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsecutivoAlmacen")

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		Public Function ConsecutivoPedidos(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As Long
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand
			Dim mlRespuesta As Integer

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsecutivoPedidos")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			ocmmMantAlmacenes.Parameters.Add("@RETURN_VALUE", OleDbType.Integer).Direction = ParameterDirection.ReturnValue

			AbrirConexion(ocnnMantAlmacenes)
			ocmmMantAlmacenes.ExecuteNonQuery()
			' Worked case: if sp_ConsecutivoPedidos for Almacen 2 ends with RETURN 15, mlRespuesta
			' becomes 15 and the method returns 15 widened to Long.
			mlRespuesta = ocmmMantAlmacenes.Parameters("@RETURN_VALUE").Value
			CerrarConexion(ocnnMantAlmacenes)

			Return mlRespuesta
		End Function

		''' <summary>
		''' Identical to ConsecutivoPedidos apart from the procedure name, sp_ConsecutivoTraspasos.
		''' The result is again an Integer return value widened to Long.
		''' </summary>
		Public Function ConsecutivoTraspasos(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As Long
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand
			Dim mlRespuesta As Integer

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsecutivoTraspasos")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			ocmmMantAlmacenes.Parameters.Add("@RETURN_VALUE", OleDbType.Integer).Direction = ParameterDirection.ReturnValue

			AbrirConexion(ocnnMantAlmacenes)
			ocmmMantAlmacenes.ExecuteNonQuery()
			mlRespuesta = ocmmMantAlmacenes.Parameters("@RETURN_VALUE").Value
			CerrarConexion(ocnnMantAlmacenes)

			Return mlRespuesta
		End Function

		''' <summary>
		''' Same return-value shape as ConsecutivoPedidos. Only the procedure,
		''' sp_ConsecutivoDeCotizacionNivelAlmacen, differs.
		''' </summary>
		Public Function ConsecutivoCotizacionNivelAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As Long
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand
			Dim mlRespuesta As Integer

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsecutivoDeCotizacionNivelAlmacen")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			ocmmMantAlmacenes.Parameters.Add("@RETURN_VALUE", OleDbType.Integer).Direction = ParameterDirection.ReturnValue

			AbrirConexion(ocnnMantAlmacenes)
			ocmmMantAlmacenes.ExecuteNonQuery()
			mlRespuesta = ocmmMantAlmacenes.Parameters("@RETURN_VALUE").Value
			CerrarConexion(ocnnMantAlmacenes)

			Return mlRespuesta
		End Function

		''' <summary>
		''' Same return-value shape as ConsecutivoPedidos, running sp_ConsecutivoDeVentaNivelAlmacen
		''' for one Almacen. The connection is closed before the value is returned.
		''' </summary>
		Public Function ConsecutivoVentaNivelAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As Long
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand
			Dim mlRespuesta As Integer

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsecutivoDeVentaNivelAlmacen")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			ocmmMantAlmacenes.Parameters.Add("@RETURN_VALUE", OleDbType.Integer).Direction = ParameterDirection.ReturnValue

			AbrirConexion(ocnnMantAlmacenes)
			ocmmMantAlmacenes.ExecuteNonQuery()
			mlRespuesta = ocmmMantAlmacenes.Parameters("@RETURN_VALUE").Value
			CerrarConexion(ocnnMantAlmacenes)

			Return mlRespuesta
		End Function

		''' <summary>
		''' The pedido, traspaso, cotización and venta counters come back as the procedure's return
		''' value. The factura, nota de crédito and complemento de pago counters come back as a
		''' reader that the caller must read and close.
		''' </summary>
		Public Function ConsecutivoFacturaNivelAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsecutivoDeFacturaNivelAlmacen")

			' Only @Almacen is bound and no @RETURN_VALUE parameter is added. The counter
			' therefore reaches the caller only through the rows of the reader.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			AbrirConexion(ocnnMantAlmacenes)

			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Same reader shape as ConsecutivoFacturaNivelAlmacen, running
		''' sp_ConsecutivoDeNotaDeCreditoNivelAlmacen for one Almacen.
		''' </summary>
		Public Function ConsecutivoNotasDeCreditoNivelAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsecutivoDeNotaDeCreditoNivelAlmacen")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			AbrirConexion(ocnnMantAlmacenes)

			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' This counter is looked up per Almacen and Caja pair, and both values are sent.
		''' </summary>
		Public Function ConsecutivoComplementoDePagoNivelAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsecutivoDeComplementoDePagoNivelAlmacen")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			' @Caja is bound right after @Almacen. Under positional binding, this order has to
			' match the parameter order of sp_ConsecutivoDeComplementoDePagoNivelAlmacen.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Caja", Caja)

			AbrirConexion(ocnnMantAlmacenes)

			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' The factura increment is keyed by IdVenta, not by Almacen as in the other increment
		''' methods.
		''' </summary>
		Public Function IncrementaConsecutivoFacturas(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_IncrementaConsecutivoDeFacturas")

			' Each call runs the increment procedure once, so calling this twice for the same
			' IdVenta runs it twice. Nothing in this method checks for a repeated call.
			ocmmMantAlmacenes.Parameters.AddWithValue("@IdVenta", IdVenta)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' The factura increment of the sale that an invoice (IdFacturaE) was made from.
		''' </summary>
		Public Function IncrementaConsecutivoFacturasXIdFacturaE(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer) As OleDbDataReader
			' Unlike the other methods, the connection and command created by New are passed to
			' PrepararConexion and PrepararComandoPA as they are. They are not set to Nothing
			' first.
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_IncrementaConsecutivoDeFacturasXIdFacturaE")

			' IdFacturaE is an Integer, so @IdFacturaE binds as an OLE DB Integer. The rows
			' returned are whatever sp_IncrementaConsecutivoDeFacturasXIdFacturaE selects.
			ocmmMantAlmacenes.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Increments the nota de crédito counter keyed by Almacen alone. The complemento de pago
		''' increment that follows also takes Caja.
		''' </summary>
		Public Function IncrementaConsecutivoNotasDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_IncrementaConsecutivoDeNotasDeCredito")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' This increment is keyed by both Almacen and Caja, matching
		''' ConsecutivoComplementoDePagoNivelAlmacen.
		''' </summary>
		Public Function IncrementaConsecutivoComplementoDePago(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_IncrementaConsecutivoDeComplementoDePago")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			' @Caja follows @Almacen in the same order used by
			' ConsecutivoComplementoDePagoNivelAlmacen, so lookup and increment address the same
			' Almacen and Caja pair.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Caja", Caja)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' FechaDeActualizacion is an Object here, so its OLE DB type comes from the runtime value.
		''' RegrabarAlmacenParte1 takes the same field as a Date.
		''' </summary>
		Public Function GrabarAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Usuario As String, ByVal FechaDeActualizacion As Object) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_GrabarAlmacen")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			' Usuario is bound as the String passed, without ValidaNulosCampoA. Any substitution
			' for an empty or missing user has to happen in the caller.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Usuario", Usuario)
			ocmmMantAlmacenes.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Parte1 through Parte9 each open a separate connection and run a separate procedure.
		''' Nothing here ties them into one transaction, so parts saved before a failing call stay
		''' saved.
		''' </summary>
		Public Function RegrabarAlmacenParte1(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Logotipo As Object, ByVal RFC As Object, ByVal RegimenDeCapital As Object,
											  ByVal Nombre As Object, ByVal Calle As Object, ByVal noExterior As Object, ByVal noInterior As Object, ByVal Colonia As Object, ByVal Localidad As Object, ByVal Referencia As Object, ByVal Municipio As Object,
											  ByVal Estado As Object, ByVal Pais As Object, ByVal CodigoPostal As Object, ByVal Telefono As Object, ByVal Movil As Object, ByVal Fax As String, ByVal Prefijo As Object, ByVal Observaciones As Object,
											  ByVal Contacto As String, ByVal PaginaWeb As Object, ByVal eMail1 As Object, ByVal eMail2 As Object, ByVal Activo As Boolean, ByVal Emisor As Boolean, ByVal Expedidor As Boolean, ByVal AlmacenExpedidor As Object,
											  ByVal FechaDeInicio As Date, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_GrabarAlmacenParte1")

			' OLE DB binds stored procedure parameters by position, not by name. The order of
			' these AddWithValue calls must match the parameter order of sp_GrabarAlmacenParte1.
			' Renaming a parameter here changes nothing, but moving a line shifts every value
			' after it.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			' Logotipo is an Object sent as given, so its parameter type follows the runtime
			' value. A Byte array would bind as binary, and any other value binds by its own type.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Logotipo", Logotipo)
			' From @RFC through @eMail2, each text value passes through ValidaNulosCampoA with
			' True before binding. Each parameter therefore receives what that call returns, not
			' the raw argument.
			ocmmMantAlmacenes.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@RegimenDeCapital", oProcGenerales.ValidaNulosCampoA(RegimenDeCapital, True))

			ocmmMantAlmacenes.Parameters.AddWithValue("@Nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Calle", oProcGenerales.ValidaNulosCampoA(Calle, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@NoExterior", oProcGenerales.ValidaNulosCampoA(noExterior, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@NoInterior", oProcGenerales.ValidaNulosCampoA(noInterior, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Colonia", oProcGenerales.ValidaNulosCampoA(Colonia, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Localidad", oProcGenerales.ValidaNulosCampoA(Localidad, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Referencia", oProcGenerales.ValidaNulosCampoA(Referencia, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Municipio", oProcGenerales.ValidaNulosCampoA(Municipio, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Estado", oProcGenerales.ValidaNulosCampoA(Estado, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Pais", oProcGenerales.ValidaNulosCampoA(Pais, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@CodigoPostal", oProcGenerales.ValidaNulosCampoA(CodigoPostal, True))
			' @TelefonoUno takes Telefono and @TelefonoDos takes the Movil argument.
			ocmmMantAlmacenes.Parameters.AddWithValue("@TelefonoUno", oProcGenerales.ValidaNulosCampoA(Telefono, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@TelefonoDos", oProcGenerales.ValidaNulosCampoA(Movil, True))
			' Fax arrives as a String but goes through ValidaNulosCampoA like the Object-typed
			' fields around it, so a String and an Object argument are handled the same way.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Fax", oProcGenerales.ValidaNulosCampoA(Fax, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Prefijo", oProcGenerales.ValidaNulosCampoA(Prefijo, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, True))
			' @Responsable takes the Contacto argument.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Responsable", oProcGenerales.ValidaNulosCampoA(Contacto, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@PaginaWeb", oProcGenerales.ValidaNulosCampoA(PaginaWeb, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@eMail1", oProcGenerales.ValidaNulosCampoA(eMail1, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@eMail2", oProcGenerales.ValidaNulosCampoA(eMail2, True))
			' The Boolean flags @Activo, @Emisor and @Expedidor bind directly as OLE DB Boolean
			' values. A ByVal Boolean argument can never be Nothing, because Nothing converts to
			' False.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Activo", Activo)

			ocmmMantAlmacenes.Parameters.AddWithValue("@Emisor", Emisor)
			ocmmMantAlmacenes.Parameters.AddWithValue("@Expedidor", Expedidor)
			' AlmacenExpedidor is an Object bound without ValidaNulosCampoA or ValidaNulosCampoN,
			' so the type the procedure sees depends on what the caller passes.
			ocmmMantAlmacenes.Parameters.AddWithValue("@AlmacenExpedidor", AlmacenExpedidor)

			' FechaDeInicio and FechaDeActualizacion are Date values, which AddWithValue sends as
			' an OLE DB timestamp.
			ocmmMantAlmacenes.Parameters.AddWithValue("@FechaDeInicio", FechaDeInicio)

			' @Usuario receives the UsuarioAGrabar argument directly. @FechaDeActualizacion
			' follows it as a Date.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
			ocmmMantAlmacenes.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		Public Function RegrabarAlmacenParte2(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal ConsecutivoDeCotizaciones As Long,
											   ByVal ConsecutivoDeVentas As Long, ByVal ConsecutivoDePedidos As Long, ByVal ConsecutivoDeDevolucionesAProveedor As Long,
											   ByVal ConsecutivoDeTraspasos As Long, ByVal ConsecutivoDeFacturas As Long, ByVal LetraDeFacturas As Object,
											   ByVal ConsecutivoDeNdC As Long, ByVal LetraDeNdC As Object, ByVal ConsecutivoDeCDP As Long, ByVal LetraDeCDP As Object,
											   ByVal ConsecutivoDeTraslados As Long, ByVal LetraDeTraslados As Object, ByVal ConsecutivoDeRetenciones As Long, ByVal LetraDeRetenciones As Object) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_GrabarAlmacenParte2")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)

			' The counters are Long, so AddWithValue sends them as 64-bit integers. Only the
			' series letters pass through ValidaNulosCampoA; the counters are sent as given.
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDeCotizaciones", ConsecutivoDeCotizaciones)
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDeVentas", ConsecutivoDeVentas)
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDePedidos", ConsecutivoDePedidos)
			' @ConsecutivoDeDevolucionesAProveedor and @ConsecutivoDeTraspasos have no letter
			' parameter. Letters are bound only for facturas, NDC, CDP, traslados and retenciones.
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDeDevolucionesAProveedor", ConsecutivoDeDevolucionesAProveedor)
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDeTraspasos", ConsecutivoDeTraspasos)
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDeFacturas", ConsecutivoDeFacturas)
			ocmmMantAlmacenes.Parameters.AddWithValue("@LetraDeFacturas", oProcGenerales.ValidaNulosCampoA(LetraDeFacturas, True))
			' The parameter names spell NDC while the arguments spell NdC. Binding goes by
			' position, so the difference in case has no effect.
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDeNDC", ConsecutivoDeNdC)
			ocmmMantAlmacenes.Parameters.AddWithValue("@LetraDeNDC", oProcGenerales.ValidaNulosCampoA(LetraDeNdC, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDeCDP", ConsecutivoDeCDP)
			ocmmMantAlmacenes.Parameters.AddWithValue("@LetraDeCDP", oProcGenerales.ValidaNulosCampoA(LetraDeCDP, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDeTraslados", ConsecutivoDeTraslados)
			ocmmMantAlmacenes.Parameters.AddWithValue("@LetraDeTraslados", oProcGenerales.ValidaNulosCampoA(LetraDeTraslados, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@ConsecutivoDeRetenciones", ConsecutivoDeRetenciones)
			ocmmMantAlmacenes.Parameters.AddWithValue("@LetraDeRetenciones", oProcGenerales.ValidaNulosCampoA(LetraDeRetenciones, True))

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Writes user groups, points settings, price-change authorization, MonedaNacional,
		''' IVADeLaZona and ListaDePreciosAsignada for one Almacen. The parameters go to
		''' sp_GrabarAlmacenParte3 in the order bound below.
		''' </summary>
		Public Function RegrabarAlmacenParte3(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal GrupoDeUsuariosDeAdministracion As Integer,
											  ByVal GrupoDeUsuariosDeCajas As Integer, ByVal ManejarSistemaDePuntos As Boolean,
											  ByVal PesosNivelPrimario As Decimal, ByVal PuntosNivelPrimario As Decimal,
											  ByVal PesosNivelSecundario As Decimal, ByVal PuntosNivelSecundario As Decimal,
											  ByVal AutorizacionParaModificacionDePrecio As Boolean,
											  ByVal GrupoQueAutorizaModificacionDePrecio As Integer, ByVal MonedaNacional As Object, ByVal MonedaNacionalNombre As Object,
											  ByVal IVADeLaZona As Object, ByVal ListaDePreciosAsignada As Object) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_GrabarAlmacenParte3")

			' Several arguments of this method are untyped. AddWithValue picks the OLE DB type
			' from the runtime value, so the type the procedure receives for MonedaNacional,
			' MonedaNacionalNombre, IVADeLaZona and ListaDePreciosAsignada depends on what the
			' caller passes.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			ocmmMantAlmacenes.Parameters.AddWithValue("@GrupoDeUsuariosDeAdministracion", GrupoDeUsuariosDeAdministracion)
			ocmmMantAlmacenes.Parameters.AddWithValue("@GrupoDeUsuariosDeCajas", GrupoDeUsuariosDeCajas)
			' The Integer and Boolean arguments bind with fixed OLE DB types. Only the four Object
			' arguments at the end vary with what the caller passes.
			ocmmMantAlmacenes.Parameters.AddWithValue("@ManejarSistemaDePuntos", ManejarSistemaDePuntos)
			' Pesos values feed the Unidad parameters and Puntos values feed the Equivalencia
			' parameters. The primary level uses the unsuffixed names and the secondary level uses
			' the names ending in 1.
			ocmmMantAlmacenes.Parameters.AddWithValue("@UnidadDeSistemaDePuntos", PesosNivelPrimario)
			ocmmMantAlmacenes.Parameters.AddWithValue("@EquivalenciaDeSistemaDePuntos", PuntosNivelPrimario)
			ocmmMantAlmacenes.Parameters.AddWithValue("@UnidadDeSistemaDePuntos1", PesosNivelSecundario)
			ocmmMantAlmacenes.Parameters.AddWithValue("@EquivalenciaDeSistemaDePuntos1", PuntosNivelSecundario)
			' @RequiereAutorizacionParaModificacionDePrecio receives the
			' AutorizacionParaModificacionDePrecio argument. The parameter name has a Requiere
			' prefix that the argument lacks.
			ocmmMantAlmacenes.Parameters.AddWithValue("@RequiereAutorizacionParaModificacionDePrecio", AutorizacionParaModificacionDePrecio)
			ocmmMantAlmacenes.Parameters.AddWithValue("@GrupoQueAutorizaModificacionDePrecio", GrupoQueAutorizaModificacionDePrecio)
			' None of these four values passes through ValidaNulosCampoA or ValidaNulosCampoN,
			' unlike the text fields in RegrabarAlmacenParte1.
			ocmmMantAlmacenes.Parameters.AddWithValue("@MonedaNacional", MonedaNacional)
			ocmmMantAlmacenes.Parameters.AddWithValue("@MonedaNacionalNombre", MonedaNacionalNombre)
			ocmmMantAlmacenes.Parameters.AddWithValue("@IVADeLaZona", IVADeLaZona)
			ocmmMantAlmacenes.Parameters.AddWithValue("@ListaDePreciosAsignada", ListaDePreciosAsignada)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Writes three discount flags for one Almacen. Every argument is typed, so no value passes
		''' through ValidaNulosCampoA or ValidaNulosCampoN.
		''' </summary>
		Public Function RegrabarAlmacenParte4(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal DescuentoAplicaSobreOtrasPromociones As Boolean,
											  ByVal DescuentoAplicaTeniendoAdeudo As Boolean, ByVal DescuentoModificableEnLaVenta As Boolean) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_GrabarAlmacenParte4")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)

			ocmmMantAlmacenes.Parameters.AddWithValue("@DescuentoAplicaSobreOtrasPromociones", DescuentoAplicaSobreOtrasPromociones)
			ocmmMantAlmacenes.Parameters.AddWithValue("@DescuentoAplicaTeniendoAdeudo", DescuentoAplicaTeniendoAdeudo)
			ocmmMantAlmacenes.Parameters.AddWithValue("@DescuentoModificableEnLaVenta", DescuentoModificableEnLaVenta)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Writes ContraseñaParaBorradoEnCaja and the social profile fields for one Almacen. Each
		''' is an Object bound as given, so each parameter's type follows the value passed.
		''' </summary>
		Public Function RegrabarAlmacenParte5(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
											  ByVal ContraseñaParaBorradoEnCaja As Object, ByVal Facebook As Object, ByVal Instagram As Object, ByVal Twitter As Object, ByVal TikTok As Object,
											  ByVal Snapchat As Object, ByVal Threads As Object, ByVal YouTube As Object) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_GrabarAlmacenParte5")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)

			'Parámetros de nuevos campos de la parte 5
			ocmmMantAlmacenes.Parameters.AddWithValue("@ContraseñaParaBorradoEnCaja", ContraseñaParaBorradoEnCaja)
			'Aquí finaliza el bloque de ingresos del dato de Seguridad para la parte 5
			ocmmMantAlmacenes.Parameters.AddWithValue("@Facebook", Facebook)
			' The social links are sent as given, without ValidaNulosCampoA, unlike the text
			' fields in Parte1.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Instagram", Instagram)
			ocmmMantAlmacenes.Parameters.AddWithValue("@Twitter", Twitter)
			ocmmMantAlmacenes.Parameters.AddWithValue("@TikTok", TikTok)
			ocmmMantAlmacenes.Parameters.AddWithValue("@Snapchat", Snapchat)
			ocmmMantAlmacenes.Parameters.AddWithValue("@Threads", Threads)
			ocmmMantAlmacenes.Parameters.AddWithValue("@YouTube", YouTube)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Writes quote validity, inventory method, printer names and decimal settings for one
		''' Almacen. These values mix ValidaNulosCampoN for numbers and ValidaNulosCampoA for text.
		''' </summary>
		Public Function RegrabarAlmacenParte8(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal VigenciaDeCotizacionesEnDias As Integer,
											  ByVal MetodoDeInventario As Object, ByVal ImpresoraDeReportes As Object, ByVal ImpresoraDeTextoPlano As Object,
											  ByVal DecimalesEnPU As Integer, ByVal DecimalesEnCapturaDeFacturas As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_GrabarAlmacenParte8")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)

			' ValidaNulosCampoN is called with False for the Integer arguments and with True for
			' the Object MetodoDeInventario. An Integer argument always reaches it as a number, 0
			' when the caller left it unset.
			ocmmMantAlmacenes.Parameters.AddWithValue("@VigenciaDeCotizacionesEnDias", oProcGenerales.ValidaNulosCampoN(VigenciaDeCotizacionesEnDias, False))
			ocmmMantAlmacenes.Parameters.AddWithValue("@MetodoDeInventario", oProcGenerales.ValidaNulosCampoN(MetodoDeInventario, True))
			' The two printer names are text and use ValidaNulosCampoA with True, the same call
			' the Parte1 text fields use.
			ocmmMantAlmacenes.Parameters.AddWithValue("@ImpresoraDeReportes", oProcGenerales.ValidaNulosCampoA(ImpresoraDeReportes, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@ImpresoraDeTextoPlano", oProcGenerales.ValidaNulosCampoA(ImpresoraDeTextoPlano, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@DecimalesEnPU", oProcGenerales.ValidaNulosCampoN(DecimalesEnPU, False))
			ocmmMantAlmacenes.Parameters.AddWithValue("@DecimalesEnCapturaDeFacturas", oProcGenerales.ValidaNulosCampoN(DecimalesEnCapturaDeFacturas, False))

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Writes paths, key and certificate data, fiscal regime values and ClienteGenerico for one
		''' Almacen. Everything is sent in a single call to sp_GrabarAlmacenParte9.
		''' </summary>
		Public Function RegrabarAlmacenParte9(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
											  ByVal RutaDeUtilerias As Object, ByVal RutaDePDF As Object, ByVal RutaDeXML As Object, ByVal RutaDeLOGS As Object,
											  ByVal NombreKey As Object, ByVal ArchivoKey As Byte(), ByVal noCertificado As Object, ByVal NombreCer As Object, ByVal ArchivoCer As Byte(),
											  ByVal RegimenFiscal As Object, ByVal Regimen As Object, ByVal ClienteGenerico As Object) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_GrabarAlmacenParte9")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			' The four paths and NombreKey use ValidaNulosCampoA with True. @NoCertificado and
			' @NombreCer follow the same rule further down.
			ocmmMantAlmacenes.Parameters.AddWithValue("@RutaDeUtilerias", oProcGenerales.ValidaNulosCampoA(RutaDeUtilerias, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@RutaDePDF", oProcGenerales.ValidaNulosCampoA(RutaDePDF, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@RutaDeXML", oProcGenerales.ValidaNulosCampoA(RutaDeXML, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@RutaDeLOGS", oProcGenerales.ValidaNulosCampoA(RutaDeLOGS, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@NombreKey", oProcGenerales.ValidaNulosCampoA(NombreKey, True))
			' ArchivoKey and ArchivoCer are passed as the Byte arrays given, without
			' ValidaNulosCampoA. AddWithValue infers a binary parameter type from a Byte array.
			ocmmMantAlmacenes.Parameters.AddWithValue("@ArchivoKey", ArchivoKey)
			ocmmMantAlmacenes.Parameters.AddWithValue("@NoCertificado", oProcGenerales.ValidaNulosCampoA(noCertificado, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@NombreCer", oProcGenerales.ValidaNulosCampoA(NombreCer, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@ArchivoCer", ArchivoCer)
			' The names cross here. @RegimenFiscal receives the Regimen argument through
			' ValidaNulosCampoA, and @ClaveRegimenFiscal receives the RegimenFiscal argument
			' through ValidaNulosCampoN. The parameters also go in a different order from the
			' method signature.
			ocmmMantAlmacenes.Parameters.AddWithValue("@RegimenFiscal", oProcGenerales.ValidaNulosCampoA(Regimen, True))
			' Worked case: with Regimen = "A" and RegimenFiscal = 7, @RegimenFiscal receives
			' ValidaNulosCampoA("A", True) and @ClaveRegimenFiscal receives ValidaNulosCampoN(7,
			' True).
			ocmmMantAlmacenes.Parameters.AddWithValue("@ClaveRegimenFiscal", oProcGenerales.ValidaNulosCampoN(RegimenFiscal, True))
			' ClienteGenerico is an Object handled by ValidaNulosCampoN with True, the same
			' numeric call used for the regime key above.
			ocmmMantAlmacenes.Parameters.AddWithValue("@ClienteGenerico", oProcGenerales.ValidaNulosCampoN(ClienteGenerico, True))

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Returns the rows of sp_AlmacenesPorNumero as a live reader. ConsultaAlmacenesPorNumeroDS
		''' runs the same procedure but returns a disconnected DataSet.
		''' </summary>
		Public Function ConsultaAlmacenesPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_AlmacenesPorNumero")

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Returns a filled DataSet rather than a reader, so after this returns the caller has no
		''' reader and no connection to close.
		''' </summary>
		Public Function ConsultaAlmacenesPorNumeroDS(ByVal BDD As String, ByVal SVR As String) As DataSet
			Dim DtS As New DataSet
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection

			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			' PrepararConexion runs only to obtain a connection string. This method makes no
			' PrepararComandoPA, AbrirConexion or EjecutarLector call.
			PrepararConexion(ocnnMantAlmacenes)

			' The connection prepared above serves only as a source of its connection string. A
			' new connection is created here and disposed by Using, and Fill opens and closes a
			' closed connection itself, so no explicit open is needed.
			Using ocnlMantAlmacenes As New OleDbConnection(ocnnMantAlmacenes.ConnectionString)
				' The command and adapter are built by hand here instead of through
				' PrepararComandoPA. No parameters are bound, so the procedure runs without
				' arguments.
				Dim ocmdCatAlmacenes As New OleDbCommand
				Dim odadMantAlmacenes As New OleDbDataAdapter
				ocmdCatAlmacenes.Connection = ocnlMantAlmacenes
				ocmdCatAlmacenes.CommandType = CommandType.StoredProcedure
				ocmdCatAlmacenes.CommandText = "sp_AlmacenesPorNumero"
				odadMantAlmacenes.SelectCommand = ocmdCatAlmacenes
				' The rows land in a table named "Almacenes", and callers look it up by that name.
				' A new DataSet is created on every call, so results never accumulate across
				' calls.
				odadMantAlmacenes.Fill(DtS, "Almacenes")
			End Using
			' The DataSet is returned after the Using block ends, so its connection is already
			' closed while the loaded rows stay usable.
			Return DtS
		End Function

		''' <summary>
		''' Reader counterpart of ConsultaAlmacenesPorNombreDS, running sp_AlmacenesPorNombre with
		''' no parameters.
		''' </summary>
		Public Function ConsultaAlmacenesPorNombreDR(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_AlmacenesPorNombre")

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Both DataSet methods name their table Almacenes, so a caller can switch between the two
		''' procedures without changing how it reads the result.
		''' </summary>
		Public Function ConsultaAlmacenesPorNombreDS(ByVal BDD As String, ByVal SVR As String) As DataSet
			Dim DtS As New DataSet
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection

			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)

			' Same pattern as ConsultaAlmacenesPorNumeroDS, running sp_AlmacenesPorNombre into the
			' same table name.
			Using ocnlMantAlmacenes As New OleDbConnection(ocnnMantAlmacenes.ConnectionString)
				Dim ocmdCatAlmacenes As New OleDbCommand
				Dim odadMantAlmacenes As New OleDbDataAdapter
				ocmdCatAlmacenes.Connection = ocnlMantAlmacenes
				ocmdCatAlmacenes.CommandType = CommandType.StoredProcedure
				ocmdCatAlmacenes.CommandText = "sp_AlmacenesPorNombre"
				odadMantAlmacenes.SelectCommand = ocmdCatAlmacenes
				odadMantAlmacenes.Fill(DtS, "Almacenes")
			End Using
			Return DtS
		End Function

		''' <summary>
		''' Runs sp_NumeroDeAlmacenes with no parameters and returns its rows as a reader rather
		''' than a scalar. The caller must read the value from the reader and then close it.
		''' </summary>
		Public Function NumeroDeAlmacenes(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_NumeroDeAlmacenes")

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Runs sp_BorrarAlmacenCuentaFinanciera for one Almacen and Registro pair. It returns a
		''' reader, unlike BorrarDatosAlmacen, which returns a status number and closes its own
		''' connection.
		''' </summary>
		Public Function BorrarCuentaFinanciera(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Registro As Integer) As OleDbDataReader
			' The types are written through the imported namespace here. They are the same
			' OleDbConnection and OleDbCommand the other methods spell out in full.
			Dim ocnnMantAlmacenes As New OleDbConnection
			Dim ocmmMantAlmacenes As New OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_BorrarAlmacenCuentaFinanciera")

			' Almacen and Registro are Integers, so ValidaNulosCampoN never receives Nothing here.
			' An unset value arrives as 0.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", oProcGenerales.ValidaNulosCampoN(Almacen, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Registro", oProcGenerales.ValidaNulosCampoN(Registro, True))

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Returns the rows of sp_ConsultaAlmacenCuentasFinancieras for one Almacen as a reader
		''' that the caller must close.
		''' </summary>
		Public Function ConsultaCuentasFinancieras(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsultaAlmacenCuentasFinancieras")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		Public Function ConsultaCuentasFinancierasXBanco(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Banco As String) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_ConsultaAlmacenCuentasFinancierasXBanco")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			ocmmMantAlmacenes.Parameters.AddWithValue("@Banco", Banco)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Each call runs sp_GrabarAlmacenCuentaFinanciera once. Nothing here checks whether the
		''' same Almacen, Banco and Cuenta were already saved.
		''' </summary>
		Public Function GrabarCuentaFinanciera(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Banco As String, ByVal RFC As Object, ByVal Cuenta As String) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_GrabarAlmacenCuentaFinanciera")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)
			' Banco, RFC and Cuenta pass through ValidaNulosCampoA here.
			' ConsultaCuentasFinancierasXBanco sends Banco as given.
			ocmmMantAlmacenes.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoA(Banco, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
			ocmmMantAlmacenes.Parameters.AddWithValue("@Cuenta", oProcGenerales.ValidaNulosCampoA(Cuenta, True))

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

		''' <summary>
		''' Returns the rows of sp_EncabezadoDeReportes for one Almacen as a reader, with the
		''' connection left open until the caller closes it.
		''' </summary>
		Public Function EncabezadoDeReportes(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
			Dim ocnnMantAlmacenes As New System.Data.OleDb.OleDbConnection
			Dim ocmmMantAlmacenes As New System.Data.OleDb.OleDbCommand

			ocnnMantAlmacenes = Nothing
			ocmmMantAlmacenes = Nothing
			mdlDefinicionesGlobales.gSVR = SVR
			mdlDefinicionesGlobales.gBDD = BDD

			PrepararConexion(ocnnMantAlmacenes)
			PrepararComandoPA(ocnnMantAlmacenes, ocmmMantAlmacenes, "sp_EncabezadoDeReportes")

			ocmmMantAlmacenes.Parameters.AddWithValue("@Almacen", Almacen)

			AbrirConexion(ocnnMantAlmacenes)
			Return EjecutarLector(ocnnMantAlmacenes, ocmmMantAlmacenes)
		End Function

	End Class
End Namespace
