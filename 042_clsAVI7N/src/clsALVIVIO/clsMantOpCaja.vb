' Reads and writes sales, quotations, invoice data, points, delivery addresses and till cash-up
' reports by calling stored procedures over OLE DB. Most methods share one pattern. They write SVR
' and BDD into the shared gSVR and gBDD, and PrepararConexion and PrepararComandoPA supply a
' connection and a stored-procedure command. The method then adds parameters, calls AbrirConexion
' and returns an OleDbDataReader opened with CommandBehavior.CloseConnection, so the caller owns
' the open connection until it closes the reader. The methods that return a DataSet use the
' prepared connection string for their own connection inside a Using block and fill several named
' tables, reusing one command across procedures. Sales are keyed either by IdVentaE/IdVenta or by
' the Almacen, Caja and Operacion triple, depending on the procedure.
Imports System.Data.OleDb
Imports clsProcGenerales

Namespace clsALVIVIO
''' <summary>
''' Between calls this class keeps only the oProcGenerales helper. The server and database are not
''' held here; every method receives BDD and SVR again and writes them to the shared globals before
''' it touches a connection.
''' </summary>
Public Class clsMantOpCaja
    ''' <summary>
    ''' Used by most Regrabar methods to pass values through ValidaNulosCampoN or ValidaNulosCampoA
    ''' before they become parameters. RegrabarDomicilioDeEntrega does not use it. The Boolean
    ''' second argument differs from call to call, so keep the value each call has when editing one.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Sends Serie and Folio, both untyped, to sp_AsignaNumeroDeFactura33G and returns whatever
    ''' that procedure selects. Most reader-returning methods below repeat this exact sequence, so
    ''' the notes here apply to them as well.
    ''' </summary>
    Public Function AsignaNumeroDeFactura33G(ByVal BDD As String, ByVal SVR As String, Serie As Object, Folio As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        ' The objects created by New are discarded here. PrepararConexion and PrepararComandoPA
        ' therefore receive Nothing and have to hand back the real connection and command through
        ' their arguments; if they did not, the Parameters call below would throw
        ' NullReferenceException.
        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        ' gSVR and gBDD are not locals. The values written here stay in place after this method
        ' returns, until the next call overwrites them. They are set ahead of PrepararConexion,
        ' the step that prepares the connection, so that step runs after this call's SVR and BDD
        ' are in place.
        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_AsignaNumeroDeFactura33G")
        ' AddWithValue takes the parameter type from the runtime value. Because Serie and Folio
        ' are Object, a folio passed as text and one passed as a number reach the procedure with
        ' different OLE DB types.
        cmdConsulta.Parameters.AddWithValue("@Serie", Serie)
        cmdConsulta.Parameters.AddWithValue("@Folio", Folio)
        ' The connection opens only after every parameter is in place. An exception raised while
        ' the command is being built therefore leaves no open connection behind.
        AbrirConexion(cnnConexionBD)

        ' The command runs here. The reader is returned still open on the connection opened above,
        ' and this method closes neither. Closing the reader, which the caller owns, also closes it.
        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Reader over sp_DatosVentaMovimientosGlobal for one Almacen and Caja on one Fecha. Fecha is
    ''' typed Date and goes through as a date value. GrabarVenta and the pagination methods instead
    ''' turn their dates into text first.
    ''' </summary>
    Public Function DatosVentaMovimientosGlobal(ByVal BDD As String, ByVal SVR As String, Almacen As Integer, Caja As Integer, Fecha As Date) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosVentaMovimientosGlobal")
        ' Fecha is added before Almacen and Caja, although the signature lists it last. OLE DB
        ' binds stored-procedure parameters by position, so the order of AddWithValue calls has to
        ' follow the procedure's own parameter list, not the method signature.
        cmdConsulta.Parameters.AddWithValue("@Fecha", Fecha)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Sends seven values to sp_DatosRevisionMovimientosGlobal: the SeleccionarPor and ProcesarPor
    ''' strings, an untyped date range, AñoMes, Almacen and Caja. Both the range and AñoMes are sent
    ''' on every call. Choosing between them is left to the procedure; this method does no selection
    ''' itself.
    ''' </summary>
    Public Function DatosRevisionMovimientosGlobal(ByVal BDD As String, ByVal SVR As String, ByVal SeleccionarPor As String, ByVal ProcesarPor As String, FechaDesde As Object, FechaHasta As Object, ByVal AñoMes As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosRevisionMovimientosGlobal")
        cmdConsulta.Parameters.AddWithValue("@SeleccionarPor", SeleccionarPor)
        cmdConsulta.Parameters.AddWithValue("@ProcesarPor", ProcesarPor)
        ' FechaDesde and FechaHasta go to @FechaInicial and @FechaFinal as received. A Date, a
        ' string or DBNull passes through unchanged, with no dd-MM-yyyy conversion as in the
        ' pagination methods.
        cmdConsulta.Parameters.AddWithValue("@FechaInicial", FechaDesde)
        cmdConsulta.Parameters.AddWithValue("@FechaFinal", FechaHasta)
        cmdConsulta.Parameters.AddWithValue("@AñoMes", AñoMes)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Same inputs and parameter order as DatosVentaMovimientosGlobal (Fecha, Almacen, Caja),
    ''' directed at sp_DatosVentaGlobal.
    ''' </summary>
    Public Function DatosVentaGlobal(ByVal BDD As String, ByVal SVR As String, Almacen As Integer, Caja As Integer, Fecha As Date) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosVentaGlobal")
        ' Fecha leads here as it does in the other two Global readers. Keep the three in step if
        ' one procedure's parameter order changes.
        cmdConsulta.Parameters.AddWithValue("@Fecha", Fecha)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' The detail counterpart of DatosVentaGlobal. It takes the same Fecha, Almacen and Caja in the
    ''' same order, so a caller can pair the header reader and this one with identical arguments.
    ''' </summary>
    Public Function DatosVentaDetalleGlobal(ByVal BDD As String, ByVal SVR As String, Almacen As Integer, Caja As Integer, Fecha As Date) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosVentaDetalleGlobal")
        cmdConsulta.Parameters.AddWithValue("@Fecha", Fecha)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Sends SeleccionarPor, the untyped date range, AñoMes, Almacen and Caja to
    ''' sp_DatosVentaImpuestosGlobal, in that order. The dates are not converted, as in
    ''' DatosRevisionMovimientosGlobal.
    ''' </summary>
    Public Function DatosVentaImpuestosGlobal(ByVal BDD As String, ByVal SVR As String, ByVal SeleccionarPor As String, ByVal ProcesarPor As String, FechaDesde As Object, FechaHasta As Object, ByVal AñoMes As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosVentaImpuestosGlobal")
        cmdConsulta.Parameters.AddWithValue("@SeleccionarPor", SeleccionarPor)
        ' The caller's FechaDesde and FechaHasta reach @FechaInicial and @FechaFinal as they are.
        ' A DBNull or Nothing here is not replaced by a default date.
        cmdConsulta.Parameters.AddWithValue("@FechaInicial", FechaDesde)
        cmdConsulta.Parameters.AddWithValue("@FechaFinal", FechaHasta)
        cmdConsulta.Parameters.AddWithValue("@AñoMes", AñoMes)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Detail version of DatosVentaImpuestosGlobal. The parameter list and order are identical, so
    ''' both readers can be opened with the same arguments and will see the same selection.
    ''' </summary>
    Public Function DatosVentaImpuestosDetalleGlobal(ByVal BDD As String, ByVal SVR As String, ByVal SeleccionarPor As String, ByVal ProcesarPor As String, FechaDesde As Object, FechaHasta As Object, ByVal AñoMes As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosVentaImpuestosDetalleGlobal")
        cmdConsulta.Parameters.AddWithValue("@SeleccionarPor", SeleccionarPor)
        cmdConsulta.Parameters.AddWithValue("@FechaInicial", FechaDesde)
        cmdConsulta.Parameters.AddWithValue("@FechaFinal", FechaHasta)
        cmdConsulta.Parameters.AddWithValue("@AñoMes", AñoMes)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Reader over sp_VentasParaNotaDeCredito. It filters by Almacen, Caja, a SeleccionarPor mode,
    ''' a date range, MetodoDePago, Facturado and Cliente. Facturado is a String here, while the
    ''' Facturadas filters in other methods are Integer, so callers must supply the form this
    ''' procedure expects. Cliente is untyped and passed unchanged.
    ''' </summary>
    Public Function VentasParaNotaDeCredito(ByVal BDD As String, ByVal SVR As String, Almacen As Integer, Caja As Integer, ByVal SeleccionarPor As String, FechaDesde As Object, FechaHasta As Object, ByVal MetodoDePago As String, ByVal Facturado As String, Cliente As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_VentasParaNotaDeCredito")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@SeleccionarPor", SeleccionarPor)
        ' The date bounds are sent as @FechaDesde and @FechaHasta, untyped and unformatted.
        ' Whatever the caller holds, a Date or a string, is what the procedure receives.
        cmdConsulta.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmdConsulta.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        cmdConsulta.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        cmdConsulta.Parameters.AddWithValue("@Facturado", Facturado)
        cmdConsulta.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Removes one product from a sale. The sale is identified by Almacen, Caja and Operacion (a
    ''' Long), and Producto picks the line. The procedure's work runs inside ExecuteReader, so the
    ''' caller still has to close the returned reader to free the connection even when it reads no
    ''' rows.
    ''' </summary>
    Public Function EliminarElProductoDeLaVenta(ByVal BDD As String, ByVal SVR As String, Almacen As Integer, Caja As Integer, Operacion As Long, Producto As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_EliminarElProductoDeLaVenta")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Deletes a whole sale identified by the Almacen, Caja and Operacion triple. As with the other
    ''' write methods, the effect happens on execution, and the caller must still close the reader.
    ''' </summary>
    Public Function EliminarElRegistroDeVenta(ByVal BDD As String, ByVal SVR As String, Almacen As Integer, Caja As Integer, Operacion As Long) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_EliminarElRegistroDeVenta")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Records the totals for a Serie and Folio against the sale Almacen, Caja and Operacion. The
    ''' four Decimal amounts are sent as given and are not checked against each other. For example,
    ''' SubTotal 100, Descuento 10, ImpTra 14.40 and Total 104.40 pass exactly as any other four
    ''' values would.
    ''' </summary>
    Public Function GrabarMovimientosDeVentaFactura33G(ByVal BDD As String, ByVal SVR As String, Serie As Object, Folio As Object, ByVal Almacen As Integer, ByVal Caja As Integer, Operacion As Long, SubTotal As Decimal, ImpTra As Decimal, Descuento As Decimal, Total As Decimal) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_GrabarMovimientosDeVentaFactura33G")
        cmdConsulta.Parameters.AddWithValue("@Serie", Serie)
        cmdConsulta.Parameters.AddWithValue("@Folio", Folio)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        ' The amounts keep their Decimal type through AddWithValue, so no floating-point rounding
        ' is added between the caller and the procedure.
        cmdConsulta.Parameters.AddWithValue("@SubTotal", SubTotal)
        cmdConsulta.Parameters.AddWithValue("@ImpTra", ImpTra)
        cmdConsulta.Parameters.AddWithValue("@Descuento", Descuento)
        cmdConsulta.Parameters.AddWithValue("@Total", Total)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Writes one tax movement for a Serie and Folio and the Almacen, Caja, Operacion sale.
    ''' ClaveImpuesto and TipoFactor are untyped. Nothing is derived here: Importe is not recomputed
    ''' from Base and TasaOCuota, so all three reach the procedure exactly as the caller worked them
    ''' out.
    ''' </summary>
    Public Function GrabarMovimientosDeImpuestosFactura33G(ByVal BDD As String, ByVal SVR As String, Serie As Object, Folio As Object, ByVal Almacen As Integer, ByVal Caja As Integer, Operacion As Long, ClaveImpuesto As Object, TipoFactor As Object, TasaOCuota As Decimal, Importe As Decimal, Base As Decimal) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_GrabarMovimientosDeImpuestosFactura33G")
        cmdConsulta.Parameters.AddWithValue("@Serie", Serie)
        cmdConsulta.Parameters.AddWithValue("@Folio", Folio)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        cmdConsulta.Parameters.AddWithValue("@TipoFactor", TipoFactor)
        cmdConsulta.Parameters.AddWithValue("@TasaOCuota", TasaOCuota)
        cmdConsulta.Parameters.AddWithValue("@Importe", Importe)
        cmdConsulta.Parameters.AddWithValue("@Base", Base)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Writes one tax entry for a Serie and Folio, ordered by Secuencia, carrying Porcentaje and
    ''' Importe as Decimals. Secuencia is supplied by the caller, not generated here, so two calls
    ''' with the same Serie, Folio and Secuencia send the same key.
    ''' </summary>
    Public Function GrabarImpuestosDeVentaFactura33G(ByVal BDD As String, ByVal SVR As String, Serie As Object, Folio As Object, ByVal Secuencia As Integer, ByVal Concepto As Object, ByVal Porcentaje As Decimal, Importe As Decimal) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_GrabarImpuestosDeVentaFactura33G")
        cmdConsulta.Parameters.AddWithValue("@Serie", Serie)
        cmdConsulta.Parameters.AddWithValue("@Folio", Folio)
        cmdConsulta.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' The Concepto argument is sent under the procedure's @Descripcion name. Rename one side
        ' only together with the other.
        cmdConsulta.Parameters.AddWithValue("@Descripcion", Concepto)
        cmdConsulta.Parameters.AddWithValue("@Porcentaje", Porcentaje)
        cmdConsulta.Parameters.AddWithValue("@Importe", Importe)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Updates invoice data for the sales of one Almacen and Caja on a Fecha. Fecha is untyped and
    ''' sent as given, while NumeroDeFactura and LetraDeFactura pass through the numeric and text
    ''' helpers with True before they are added.
    ''' </summary>
    Public Function RegrabarVentaFacturadaGlobal(ByVal BDD As String, ByVal SVR As String, Almacen As Integer, Caja As Integer, Fecha As Object, NumeroDeFactura As Object, LetraDeFactura As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RegrabarVentaFacturadaGlobal")
        cmdConsulta.Parameters.AddWithValue("@Fecha", Fecha)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        ' NumeroDeFactura goes through ValidaNulosCampoN and LetraDeFactura through
        ' ValidaNulosCampoA. What the procedure receives for an empty or null input is therefore
        ' decided by those helpers, not by AddWithValue.
        cmdConsulta.Parameters.AddWithValue("@NumeroDeFactura", oProcGenerales.ValidaNulosCampoN(NumeroDeFactura, True))
        cmdConsulta.Parameters.AddWithValue("@LetraDeFactura", oProcGenerales.ValidaNulosCampoA(LetraDeFactura, True))
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Reader over sp_DatosCotizacion for one IdCotizacionE. It returns the same header that
    ''' DSDatosCotizacionYCotizacionDetalle puts into its CotizacionE table.
    ''' </summary>
    Public Function DatosCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosCotizacion")
        cmdConsulta.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    Public Function DatosCotizacionDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosCotizacionDetalle")
        ' The same quotation id is named @IdCotizacionE when DSDatosCotizacionYCotizacionDetalle
        ' calls this procedure. With a single positional value, the name difference does not
        ' change what the procedure receives.
        cmdConsulta.Parameters.AddWithValue("@IdVenta", IdCotizacionE)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Builds one DataSet holding a quotation's header, lines, taxes and sub-products in the tables
    ''' CotizacionE, CotizacionD, ImpuestosRT and SubProductos. The caller gets disconnected tables
    ''' instead of four readers to close, and no connection is left open afterwards.
    ''' </summary>
    Public Function DSDatosCotizacionYCotizacionDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As DataSet
        Dim dtsConsulta As New DataSet
        Dim cnnConexionBD As New OleDbConnection

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)

        ' Only the connection string of the prepared connection is used; AbrirConexion is never
        ' called. DataAdapter.Fill opens a closed connection itself and closes it again after each
        ' fill, and the Using block disposes the connection at the end, including when a Fill
        ' throws.
        Using cnnOLEDB As New OleDbConnection(cnnConexionBD.ConnectionString)
            Dim cmdOLEDB As New OleDbCommand
            Dim daOLEDB As New OleDbDataAdapter

            With cmdOLEDB
                .Connection = cnnOLEDB
                .CommandType = CommandType.StoredProcedure
                ' Each of the four procedures gets up to 60 seconds, twice the default
                ' OleDbCommand timeout of 30.
                .CommandTimeout = 60

                .CommandText = "sp_DatosCotizacion"
                .Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
                ' SelectCommand is the same command object on every fill; only CommandText
                ' changes. The @IdCotizacionE parameter stays in the collection, so all four
                ' procedures receive the quotation id. If any of them needs a different parameter
                ' list, this sharing has to change.
                daOLEDB.SelectCommand = cmdOLEDB
                ' Fill names the first result set CotizacionE. Any extra result set a procedure
                ' returns becomes CotizacionE1, CotizacionE2 and so on, rather than being dropped.
                daOLEDB.Fill(dtsConsulta, "CotizacionE")

                .CommandText = "sp_DatosCotizacionDetalle"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "CotizacionD")

                ' ImpuestosRT and SubProductos use the same table names as in
                ' DSDatosVentaYVentaDetalle, so code that reads those two tables can take either
                ' DataSet.
                .CommandText = "sp_ImpuestosPorCotizacion"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "ImpuestosRT")

                .CommandText = "sp_SubProductosPorCotizacion"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "SubProductos")
            End With
        End Using

        Return (dtsConsulta)

    End Function

    ''' <summary>
    ''' Records one relation between sale IdVentaE and a related sale IdVentaR. TipoDeRelacion and
    ''' UUID are strings, and Consecutivo orders the entries under the same IdVentaE. None of these
    ''' values is generated or checked here.
    ''' </summary>
    Public Function UUIDsRelacionados(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Consecutivo As Integer, TipoDeRelacion As String, ByVal IdVentaR As Integer, ByVal UUID As String) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_UUIDsRelacionados")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdConsulta.Parameters.AddWithValue("@TipoDeRelacion", TipoDeRelacion)
        cmdConsulta.Parameters.AddWithValue("@IdVentaR", IdVentaR)
        cmdConsulta.Parameters.AddWithValue("@UUID", UUID)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Changes a client's accumulated points by PuntosPorVentaC. The direction comes from the
    ''' TipoDeMovimiento string passed through to the procedure. RestarPuntosAcumulados calls a
    ''' separate procedure that takes no such string.
    ''' </summary>
    Public Function ActualizaPuntosAcumulados(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal PuntosPorVentaC As Decimal, TipoDeMovimiento As String) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_ActualizaPuntosAcumulados")
        cmdConsulta.Parameters.AddWithValue("@Cliente", Cliente)
        cmdConsulta.Parameters.AddWithValue("@PuntosPorVentaC", PuntosPorVentaC)
        cmdConsulta.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Points update keyed to a sale (the Almacen, Caja, Operacion triple) instead of a client.
    ''' PuntosPorVentaC is a Decimal, so fractional points reach the procedure unrounded.
    ''' </summary>
    Public Function ActualizaPuntosAcumuladosPorVenta(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal PuntosPorVentaC As Decimal) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_ActualizaPuntosAcumuladosPorVenta")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@PuntosPorVentaC", PuntosPorVentaC)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Deletes the sale identified by the Almacen, Caja, Operacion triple through sp_BorrarVenta.
    ''' This is a different procedure from the one EliminarElRegistroDeVenta calls, although both
    ''' take the same three keys.
    ''' </summary>
    Public Function BorrarVenta(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_BorrarVenta")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Deletes one sale line, addressed by IdEncabezado and IdDetalle instead of by the Almacen,
    ''' Caja, Operacion triple.
    ''' </summary>
    Public Function BorrarVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_BorrarVentaDetalle")
        cmdConsulta.Parameters.AddWithValue("@IdEncabezado", IdEncabezado)
        cmdConsulta.Parameters.AddWithValue("@IdDetalle", IdDetalle)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Deletes the tax rows of one sale line, using the same IdEncabezado and IdDetalle pair as
    ''' BorrarVentaDetalle, so a caller can pass identical arguments to both.
    ''' </summary>
    Public Function BorrarImpuestosVentaPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_BorrarImpuestosVentaPorProducto")
        cmdConsulta.Parameters.AddWithValue("@IdEncabezado", IdEncabezado)
        cmdConsulta.Parameters.AddWithValue("@IdDetalle", IdDetalle)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Calls sp_CancelarVenta with only IdVentaE and Usuario. No flag tells the procedure which way
    ''' to go, so the outcome of each call is decided there, by the sale's stored state.
    ''' </summary>
    Public Function CancelarDescancelarVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Usuario As String) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_CancelarVenta")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdConsulta.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    Public Function CancelarDescancelarPagoPOS(ByVal BDD As String, ByVal SVR As String, ByVal IdPOSE As Integer, ByVal Usuario As String) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_CancelarPagoPOS")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdPOSE)
        cmdConsulta.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Reader over sp_DatosVenta for one IdVentaE. This is the same procedure
    ''' DSDatosVentaYVentaDetalle fills into its VentaE table.
    ''' </summary>
    Public Function DatosVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosVenta")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    Public Function DatosVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosVentaDetalle")
        cmdConsulta.Parameters.AddWithValue("@IdVenta", IdVenta)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    Public Function DSDatosVentaYVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As DataSet
        Dim dtsConsulta As New DataSet
        Dim cnnConexionBD As New OleDbConnection

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)

        Using cnnOLEDB As New OleDbConnection(cnnConexionBD.ConnectionString)
            Dim cmdOLEDB As New OleDbCommand
            Dim daOLEDB As New OleDbDataAdapter

            With cmdOLEDB
                .Connection = cnnOLEDB
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = 60

                .CommandText = "sp_DatosVenta"
                ' This parameter is added once and stays in the collection, so
                ' sp_DatosVentaDetalle, sp_ImpuestosPorVenta and sp_SubProductosPorVenta below
                ' also receive IdVentaE through it.
                .Parameters.AddWithValue("@IdVentaE", IdVentaE)
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "VentaE")

                .CommandText = "sp_DatosVentaDetalle"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "VentaD")

                .CommandText = "sp_ImpuestosPorVenta"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "ImpuestosRT")

                .CommandText = "sp_SubProductosPorVenta"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "SubProductos")
            End With
        End Using

        Return (dtsConsulta)

    End Function

    ''' <summary>
    ''' Looks up a sale by its invoice: Letra is untyped and Factura is a Long. Letra is sent as
    ''' received, without the ValidaNulosCampoA step that the Regrabar methods apply to the invoice
    ''' letter.
    ''' </summary>
    Public Function DatosVentaPorFactura(ByVal BDD As String, ByVal SVR As String, ByVal Letra As Object, Factura As Long) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosVentaPorFactura")
        cmdConsulta.Parameters.AddWithValue("@Letra", Letra)
        cmdConsulta.Parameters.AddWithValue("@Factura", Factura)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Reader over sp_VentasPorAlmacenCajaYFecha. The method name and the procedure name differ, so
    ''' search by the procedure name when tracing it in the database.
    ''' </summary>
    Public Function DatosVentasDiariasXAlmacenCajaFecha(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Date) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_VentasPorAlmacenCajaYFecha")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Fecha", Fecha)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Reader over the tax detail of one line: the sale is identified by the Almacen, Caja and
    ''' Operacion triple, and Secuencia picks the line within it.
    ''' </summary>
    Public Function DatosVentaImpuestosDetalle(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Secuencia As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_DatosVentaImpuestosDetalle")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Secuencia", Secuencia)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Reader over a client's sales filtered by the Integer Facturadas. The values Facturadas
    ''' accepts are defined by sp_VentasPorClienteConOSinFactura; this method passes the number
    ''' through.
    ''' </summary>
    Public Function DatosVentasDiariasXClienteFacturadas(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal Facturadas As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_VentasPorClienteConOSinFactura")
        cmdConsulta.Parameters.AddWithValue("@Cliente", Cliente)
        cmdConsulta.Parameters.AddWithValue("@Facturadas", Facturadas)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Adds Almacen, Caja and an untyped date range to the client and Facturadas filter. The range
    ''' is sent unformatted, unlike PaginarVentasParaReimpresion, which rewrites dates as dd-MM-yyyy
    ''' text.
    ''' </summary>
    Public Function DatosVentasDiariasXFechaClienteFacturadas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, FechaDesde As Object, FechaHasta As Object, ByVal Cliente As Integer, ByVal Facturadas As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_VentasPorFechaClienteConOSinFactura")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmdConsulta.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        cmdConsulta.Parameters.AddWithValue("@Cliente", Cliente)
        cmdConsulta.Parameters.AddWithValue("@Facturadas", Facturadas)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Creates a sale header for Almacen and Caja with Moneda, TipoCambio and Usuario. Whatever the
    ''' procedure selects is returned on the reader and, as with the other methods, the connection
    ''' stays open until the caller closes it.
    ''' </summary>
    Public Function GrabarVenta(ByVal BDD As String, ByVal SVR As String, ByVal FechaDeVenta As Date, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Usuario As String) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_GrabarVenta")
        ' The date is sent as text, not as a Date: two-digit day, dash, two-digit month, dash,
        ' four-digit year, a space, then the 24-hour time with seconds. The server has to read
        ' that text with the day before the month. The time portion is kept, unlike the pagination
        ' methods, which format the day only.
        cmdConsulta.Parameters.AddWithValue("@FechaDeVenta", Format(FechaDeVenta, "dd-MM-yyyy") & " " & Format(FechaDeVenta, "HH:mm:ss"))
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Moneda", Moneda)
        cmdConsulta.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmdConsulta.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Writes one sub-product row under the sale line IdVentaE and IdVentaD. Costo and CostoMN are
    ''' both supplied by the caller; no currency conversion happens here.
    ''' </summary>
    Public Function GrabarSubProductosVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal Producto As Object, ByVal Descripcion As Object, ByVal Cantidad As Decimal, ByVal Costo As Decimal, CostoMN As Decimal) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        ' Here gBDD is written before gSVR. Both are assigned before PrepararConexion, as in the
        ' other methods, so the order within the line has no effect.
        gBDD = BDD : gSVR = SVR

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_GrabarSubProductosVenta")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdConsulta.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmdConsulta.Parameters.AddWithValue("@Producto", Producto)
        cmdConsulta.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmdConsulta.Parameters.AddWithValue("@Cantidad", Cantidad)
        cmdConsulta.Parameters.AddWithValue("@Costo", Costo)
        cmdConsulta.Parameters.AddWithValue("@CostoMN", CostoMN)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function


    ''' <summary>
    ''' Creates a POS payment header through sp_ConsecutivoPagoEncabezadoPOS. The inputs match
    ''' GrabarVenta, but FechaDePago goes through as a Date value rather than as formatted text.
    ''' </summary>
    Public Function GrabarConsecutivoPOS(ByVal BDD As String, ByVal SVR As String, ByVal FechaDePago As Date, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Usuario As String) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_ConsecutivoPagoEncabezadoPOS")
        cmdConsulta.Parameters.AddWithValue("@FechaDePago", FechaDePago)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Moneda", Moneda)
        cmdConsulta.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmdConsulta.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Calls sp_ConsecutivoVentaDetalle for header IdEncabezado and a Producto string. Whatever the
    ''' procedure selects, such as the consecutive its name refers to, comes back on the reader.
    ''' </summary>
    Public Function ConsecutivoVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdEncabezado As Integer, ByVal Producto As String) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_ConsecutivoVentaDetalle")
        cmdConsulta.Parameters.AddWithValue("@IdEncabezado", IdEncabezado)
        cmdConsulta.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    Public Function ConsecutivoPagoDetallePOS(ByVal BDD As String, ByVal SVR As String, ByVal IdPOSE As Integer, ByVal Codigo As String) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_ConsecutivoPagoDetallePOS")
        cmdConsulta.Parameters.AddWithValue("@IdEncabezado", IdPOSE)
        cmdConsulta.Parameters.AddWithValue("@Codigo", Codigo)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    Public Function ImpuestosVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_ImpuestosPorVenta")
        cmdConsulta.Parameters.AddWithValue("@IdVenta", IdVenta)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Writes one tax row for a sale line through sp_GrabarDetalleImpuestosPorProducto. Tasa is a
    ''' Decimal while Porcentaje is an Integer. Base and BaseMN, Importe and ImporteMN arrive as
    ''' separate pairs, so any conversion between the two currencies is done by the caller, not
    ''' here.
    ''' </summary>
    Public Function GrabarVentaDetalleDeImpuestosPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal TipoDeImpuesto As String, ByVal Impuesto As String, ByVal Tasa As Decimal, ClaveImpuesto As String, Porcentaje As Integer, Base As Decimal, BaseMN As Decimal, Importe As Decimal, ImporteMN As Decimal) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_GrabarDetalleImpuestosPorProducto")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdConsulta.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmdConsulta.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmdConsulta.Parameters.AddWithValue("@Impuesto", Impuesto)
        cmdConsulta.Parameters.AddWithValue("@Tasa", Tasa)
        cmdConsulta.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        cmdConsulta.Parameters.AddWithValue("@Porcentaje", Porcentaje)
        cmdConsulta.Parameters.AddWithValue("@Base", Base)
        cmdConsulta.Parameters.AddWithValue("@BaseMN", BaseMN)
        cmdConsulta.Parameters.AddWithValue("@Importe", Importe)
        cmdConsulta.Parameters.AddWithValue("@ImporteMN", ImporteMN)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Calls sp_MoverCotizacionAVenta for quotation IdCotizacionE with Almacen, Caja,
    ''' FechaDeOperacion (sent as a Date) and an untyped Usuario. The procedure's result comes back
    ''' on the reader.
    ''' </summary>
    Public Function MoverCotizacionAVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Date, Usuario As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_MoverCotizacionAVenta")
        cmdConsulta.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        cmdConsulta.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Moves one quotation line into a sale line. The target IdVentaE and IdVentaD are inputs, so
    ''' the caller must already hold them; this method creates neither.
    ''' </summary>
    Public Function MoverCotizacionDetalleAVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal IdCotizacionD As Integer, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, Usuario As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_MoverCotizacionDetalleAVenta")
        cmdConsulta.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        cmdConsulta.Parameters.AddWithValue("@IdCotizacionD", IdCotizacionD)
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdConsulta.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmdConsulta.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Reader over sp_ObtenerACOXCredito for one Integer Credito; no other filter is applied.
    ''' </summary>
    Public Function ObtenerACOXCredito(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_ObtenerACOXCredito")
        cmdConsulta.Parameters.AddWithValue("@Credito", Credito)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Returns one page of quotations in a DataSet table named Registros and reports the total page
    ''' count through the ByRef PageCount. This path sets no CommandTimeout, so the OleDbCommand
    ''' default of 30 seconds applies, not the 60 used by the other DataSet methods.
    ''' </summary>
    Public Function PaginarCotizacionesParaReimpresion(ByVal BDD As String, ByVal SVR As String, PageNumber As Object, PageSize As Object, ByRef PageCount As Integer, ByVal Almacen As Integer, FechaDesde As Object, FechaHasta As Object, ByVal Cliente As Integer, Moneda As Object) As DataSet
        Dim dtsConsulta As New DataSet
        Dim cnnConexionBD As New OleDbConnection
        Dim Pages As Integer = 1
        Dim Size As Integer = 50

        ' Pages and Size start at 1 and 50. Nothing, an empty string or non-numeric text keep
        ' those defaults, and "3" gives 3. A value such as "2.5" passes IsNumeric but fails
        ' Integer.TryParse, which sets the target to 0, so Pages becomes 0 rather than 1.
        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, Pages)
        End If

        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, Size)
        End If

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)

        Using cnnOLEDB As New OleDbConnection(cnnConexionBD.ConnectionString)
            Dim cmdOLEDB As New OleDbCommand
            Dim daOLEDB As New OleDbDataAdapter

            With cmdOLEDB
                .Connection = cnnOLEDB
                .CommandType = CommandType.StoredProcedure
                .CommandText = "sp_PaginarCotizacionesParaReimpresion"
                .Parameters.AddWithValue("@PageSize", Size)
                .Parameters.AddWithValue("@PageNum", Pages)
                ' @PageCount is an Output parameter. The ByRef value passed in only seeds it, and
                ' after Fill the value the procedure wrote replaces PageCount. Output values are
                ' available only once the results have been consumed, which Fill has done by then.
                .Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
                .Parameters.AddWithValue("@Almacen", Almacen)
                ' A FechaDesde that passes IsDate is rewritten by Format as dd-MM-yyyy text with
                ' no time part. Any other value, including Nothing or DBNull, fails IsDate and is
                ' sent unchanged.
                If IsDate(FechaDesde) Then
                    .Parameters.AddWithValue("@FechaDesde", Format(FechaDesde, "dd-MM-yyyy"))
                Else
                    .Parameters.AddWithValue("@FechaDesde", FechaDesde)
                End If
                If IsDate(FechaHasta) Then
                    .Parameters.AddWithValue("@FechaHasta", Format(FechaHasta, "dd-MM-yyyy"))
                Else
                    .Parameters.AddWithValue("@FechaHasta", FechaHasta)
                End If
                .Parameters.AddWithValue("@Cliente", Cliente)
                .Parameters.AddWithValue("@Moneda", Moneda)
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "Registros")
                ' PageCount is read back through the adapter's SelectCommand, which is cmdOLEDB
                ' itself, so this is the same parameter added above.
                PageCount = CInt(daOLEDB.SelectCommand.Parameters.Item("@PageCount").Value)
            End With
        End Using

        Return (dtsConsulta)
    End Function

    Public Function PaginarVentasParaReimpresion(ByVal BDD As String, ByVal SVR As String, PageNumber As Object, PageSize As Object, ByRef PageCount As Integer, ByVal Almacen As Integer, ByVal Caja As Integer, FechaDesde As Object, FechaHasta As Object, ByVal Cliente As Integer, ByVal Facturadas As Integer, Moneda As Object) As DataSet
        Dim dtsConsulta As New DataSet
        Dim cnnConexionBD As New OleDbConnection
        Dim Pages As Integer = 1
        Dim Size As Integer = 50

        ' As with quotations, a non-integer numeric PageNumber or PageSize leaves 0 from TryParse,
        ' while a non-numeric one leaves the default.
        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, Pages)
        End If

        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, Size)
        End If

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)

        Using cnnOLEDB As New OleDbConnection(cnnConexionBD.ConnectionString)
            Dim cmdOLEDB As New OleDbCommand
            Dim daOLEDB As New OleDbDataAdapter

            With cmdOLEDB
                .Connection = cnnOLEDB
                .CommandType = CommandType.StoredProcedure
                .CommandText = "sp_PaginarVentasParaReimpresion"
                .Parameters.AddWithValue("@PageSize", Size)
                .Parameters.AddWithValue("@PageNum", Pages)
                .Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
                .Parameters.AddWithValue("@Almacen", Almacen)
                .Parameters.AddWithValue("@Caja", Caja)
                If IsDate(FechaDesde) Then
                    .Parameters.AddWithValue("@FechaDesde", Format(FechaDesde, "dd-MM-yyyy"))
                Else
                    .Parameters.AddWithValue("@FechaDesde", FechaDesde)
                End If
                If IsDate(FechaHasta) Then
                    .Parameters.AddWithValue("@FechaHasta", Format(FechaHasta, "dd-MM-yyyy"))
                Else
                    .Parameters.AddWithValue("@FechaHasta", FechaHasta)
                End If
                .Parameters.AddWithValue("@Cliente", Cliente)
                .Parameters.AddWithValue("@Facturadas", Facturadas)
                .Parameters.AddWithValue("@Moneda", Moneda)
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "Registros")
                ' This runs after Fill, because the Output value is only set once the procedure's
                ' results have been read.
                PageCount = CInt(daOLEDB.SelectCommand.Parameters.Item("@PageCount").Value)
            End With
        End Using

        Return (dtsConsulta)
    End Function

    ''' <summary>
    ''' Rewrites a sale's general data for IdVenta. Cliente and Vendedor go through
    ''' ValidaNulosCampoN with True, PorcentajeDeComision is sent as a Decimal, and Observaciones
    ''' goes through ValidaNulosCampoA with False.
    ''' </summary>
    Public Function RegrabarGeneralesVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal Cliente As Object, ByVal Vendedor As Object, ByVal PorcentajeDeComision As Decimal, ByVal VentaACredito As Boolean, ByVal ImporteDeAnticipo As Decimal, ByVal NumeroDePagos As Integer, Observaciones As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RegrabarGeneralesVenta")
        cmdConsulta.Parameters.AddWithValue("@IdVenta", IdVenta)
        ' Cliente and Vendedor are untyped here and pass through the helper with True.
        ' RegrabarClienteDeVenta and RegrabarVendedorDeVenta use False for the same fields, so the
        ' two paths can send different values for the same input.
        cmdConsulta.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        cmdConsulta.Parameters.AddWithValue("@Vendedor", oProcGenerales.ValidaNulosCampoN(Vendedor, True))
        cmdConsulta.Parameters.AddWithValue("@PorcentajeDeComision", PorcentajeDeComision)
        cmdConsulta.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, False))
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Rewrites only the Observaciones of a sale. The string goes through ValidaNulosCampoA with
    ''' False, as in RegrabarGeneralesVenta.
    ''' </summary>
    Public Function RegrabarObservacionesVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal Observaciones As String) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RegrabarObservacionesVenta")
        cmdConsulta.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmdConsulta.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, False))
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Sets the client of sale IdVentaE. Cliente is already an Integer but still passes through
    ''' ValidaNulosCampoN with False before it is added.
    ''' </summary>
    Public Function RegrabarClienteDeVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Cliente As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RegrabarClienteDeVenta")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdConsulta.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, False))
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Sets the salesperson and commission of header IdEncabezado. Both Vendedor and
    ''' PorcentajeDeComision go through ValidaNulosCampoN with False, so the Decimal commission
    ''' reaches the procedure in whatever form that helper returns.
    ''' </summary>
    Public Function RegrabarVendedorDeVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdEncabezado As Integer, ByVal Vendedor As Integer, ByVal PorcentajeDeComision As Decimal) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RegrabarVendedorDeVenta")
        cmdConsulta.Parameters.AddWithValue("@IdEncabezado", IdEncabezado)
        cmdConsulta.Parameters.AddWithValue("@Vendedor", oProcGenerales.ValidaNulosCampoN(Vendedor, False))
        cmdConsulta.Parameters.AddWithValue("@PorcentajeDeComision", oProcGenerales.ValidaNulosCampoN(PorcentajeDeComision, False))
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Rewrites four fields of sale IdVenta. Exportacion, Periodicidad, Meses and Año all pass
    ''' through ValidaNulosCampoA with False, including Año, so each field is treated by the text
    ''' helper.
    ''' </summary>
    Public Function RegrabarEPMA(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, Exportacion As String, Periodicidad As Object, Meses As Object, Año As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RegrabarEPMA")
        cmdConsulta.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmdConsulta.Parameters.AddWithValue("@Exportacion", oProcGenerales.ValidaNulosCampoA(Exportacion, False))
        cmdConsulta.Parameters.AddWithValue("@Periodicidad", oProcGenerales.ValidaNulosCampoA(Periodicidad, False))
        cmdConsulta.Parameters.AddWithValue("@Meses", oProcGenerales.ValidaNulosCampoA(Meses, False))
        cmdConsulta.Parameters.AddWithValue("@Año", oProcGenerales.ValidaNulosCampoA(Año, False))
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Rewrites one sale line. NumeroDeSerie goes through ValidaNulosCampoA; IdCompraE and
    ''' IdCompraD are untyped and sent as given. The line goes as not sold on order (this version
    ''' takes no ProductoSobrePedido; clsAVI7N's, the till's, does).
    ''' </summary>
    Public Function RegrabarVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal Descripcion As Object, ByVal Cantidad As Decimal, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal PrecioUnitario As Decimal, ByVal PrecioUnitarioMN As Decimal, ByVal PorcentajeDeDescuento As Decimal, ByVal ListaDePrecios As Integer, NumeroDeSerie As Object, IdCompraE As Object, IdCompraD As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RegrabarVentaDetalle")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdConsulta.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmdConsulta.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmdConsulta.Parameters.AddWithValue("@Cantidad", Cantidad)
        cmdConsulta.Parameters.AddWithValue("@Moneda", Moneda)
        cmdConsulta.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmdConsulta.Parameters.AddWithValue("@PrecioUnitario", PrecioUnitario)
        cmdConsulta.Parameters.AddWithValue("@PrecioUnitarioMN", PrecioUnitarioMN)
        ' The procedure parameter is @PorcentajeDescuento, without the De found in the argument
        ' name. Search for this form when matching the procedure.
        cmdConsulta.Parameters.AddWithValue("@PorcentajeDescuento", PorcentajeDeDescuento)
        cmdConsulta.Parameters.AddWithValue("@ListaDePrecios", ListaDePrecios)
        cmdConsulta.Parameters.AddWithValue("@NumeroDeSerie", oProcGenerales.ValidaNulosCampoA(NumeroDeSerie, True))
        cmdConsulta.Parameters.AddWithValue("@ProductoSobrePedido", False)
        cmdConsulta.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        cmdConsulta.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Stores invoice data for one IdVenta. NumeroDeFactura goes through the numeric helper, while
    ''' LetraDeFactura and Version go through the text helper, all with True.
    ''' </summary>
    Public Function RegrabarVentaFacturada(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal NumeroDeFactura As Object, LetraDeFactura As Object, Version As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RegrabarVentaFacturada")
        cmdConsulta.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmdConsulta.Parameters.AddWithValue("@NumeroDeFactura", oProcGenerales.ValidaNulosCampoN(NumeroDeFactura, True))
        cmdConsulta.Parameters.AddWithValue("@LetraDeFactura", oProcGenerales.ValidaNulosCampoA(LetraDeFactura, True))
        cmdConsulta.Parameters.AddWithValue("@Version", oProcGenerales.ValidaNulosCampoA(Version, True))
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Calls sp_RegrabarVentasFacturadas33G with Serie through the text helper and Folio through
    ''' the numeric helper, both with True. These two are the only parameters the command sends.
    ''' </summary>
    Public Function RegrabarVentasFacturadas33G(ByVal BDD As String, ByVal SVR As String, Serie As Object, Folio As Object, Version As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RegrabarVentasFacturadas33G")
        cmdConsulta.Parameters.AddWithValue("@Serie", oProcGenerales.ValidaNulosCampoA(Serie, True))
        cmdConsulta.Parameters.AddWithValue("@Folio", oProcGenerales.ValidaNulosCampoN(Folio, True))
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Subtracts points from one client through its own procedure. No TipoDeMovimiento is passed,
    ''' unlike ActualizaPuntosAcumulados.
    ''' </summary>
    Public Function RestarPuntosAcumulados(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal PuntosPorVentaC As Decimal) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_RestarPuntosAcumulados")
        cmdConsulta.Parameters.AddWithValue("@Cliente", Cliente)
        cmdConsulta.Parameters.AddWithValue("@PuntosPorVentaC", PuntosPorVentaC)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Reader over sp_VerificaVentaEnProceso for one IdVentaE. The procedure's result comes back
    ''' for the caller to read, and the caller must close the reader as usual.
    ''' </summary>
    Public Function VerificaVentaEnProceso(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_VerificaVentaEnProceso")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Builds a till cash-up report for one Almacen, Caja and Fecha from seven procedures. Their
    ''' rows go into the tables Caratula, Movimientos, TMovimientos, MovimientosC, MovimientosCT,
    ''' DocumentosC and DocumentosCT, and every fill uses the shared 60-second timeout and one
    ''' connection.
    ''' </summary>
    Public Function DSMovimientosDeCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, Fecha As Date, Caja As Integer) As DataSet
        Dim dtsConsulta As New DataSet
        Dim cnnConexionBD As New OleDbConnection

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)

        Using cnnOLEDB As New OleDbConnection(cnnConexionBD.ConnectionString)
            Dim cmdOLEDB As New OleDbCommand
            Dim daOLEDB As New OleDbDataAdapter

            With cmdOLEDB
                .Connection = cnnOLEDB
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = 60
                'Corte single de caja
                .CommandText = "sp_CorteUnicoCaratula"
                ' The three parameters are added once, in the order Almacen, Caja, Fecha, which
                ' differs from the signature. They stay on the command, so every one of the seven
                ' procedures below receives the same three values in that order.
                .Parameters.AddWithValue("@Almacen", Almacen)
                .Parameters.AddWithValue("@Caja", Caja)
                .Parameters.AddWithValue("@Fecha", Fecha)
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "Caratula")

                .CommandText = "sp_CorteUnicoDetalleDeMovimientos"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "Movimientos")

                .CommandText = "sp_CorteUnicoTDetalleDeMovimientos"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "TMovimientos")

                .CommandText = "sp_CorteUnicoDetalleDeMovimientosC"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "MovimientosC")

                .CommandText = "sp_CorteUnicoTDetalleDeMovimientosC"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "MovimientosCT")

                .CommandText = "sp_CorteUnicoDocumentosDeAbonosC"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "DocumentosC")

                .CommandText = "sp_CorteUnicoTDocumentosDeAbonosC"
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "DocumentosCT")

            End With
        End Using

        Return (dtsConsulta)
    End Function

    ''' <summary>
    ''' Calls a procedure named without the sp_ underscore, spObtenerDomicilioDeEntrega, so it is
    ''' spelled differently from most procedures in this class. Command text has to match the
    ''' procedure name exactly.
    ''' </summary>
    Public Function ObtenerDomicilioDeEntrega(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "spObtenerDomicilioDeEntrega")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Rewrites the delivery address of sale IdVentaE. Unlike the Regrabar methods that use
    ''' oProcGenerales, the twelve untyped address fields are sent exactly as received, so Nothing
    ''' or DBNull from the caller reach the procedure untouched.
    ''' </summary>
    Public Function RegrabarDomicilioDeEntrega(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal DDEntrega As Integer, ByVal Calle As Object, ByVal NoExterior As Object, ByVal NoInterior As Object, ByVal CodigoPostal As Object, ByVal Telefono As Object, ByVal EntreCalles As Object, ByVal Colonia As Object, ByVal Municipio As Object, ByVal Estado As Object, ByVal Referencia As Object, ByVal Recibe As Object, ByVal Observaciones As Object) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "spRegrabarDomicilioDeEntrega")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdConsulta.Parameters.AddWithValue("@DDEntrega", DDEntrega)
        cmdConsulta.Parameters.AddWithValue("@Calle", Calle)
        cmdConsulta.Parameters.AddWithValue("@NoExterior", NoExterior)
        cmdConsulta.Parameters.AddWithValue("@NoInterior", NoInterior)
        cmdConsulta.Parameters.AddWithValue("@CodigoPostal", CodigoPostal)
        cmdConsulta.Parameters.AddWithValue("@Telefono", Telefono)
        cmdConsulta.Parameters.AddWithValue("@EntreCalles", EntreCalles)
        cmdConsulta.Parameters.AddWithValue("@Colonia", Colonia)
        cmdConsulta.Parameters.AddWithValue("@Municipio", Municipio)
        cmdConsulta.Parameters.AddWithValue("@Estado", Estado)
        cmdConsulta.Parameters.AddWithValue("@Referencia", Referencia)
        cmdConsulta.Parameters.AddWithValue("@Recibe", Recibe)
        cmdConsulta.Parameters.AddWithValue("@Observaciones", Observaciones)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Deletes the delivery address of one sale through spBorrarDomicilioDeEntrega. IdVentaE is the
    ''' only parameter sent.
    ''' </summary>
    Public Function BorrarDomicilioDeEntrega(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "spBorrarDomicilioDeEntrega")
        cmdConsulta.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Product sales statistics for one Almacen on a Fecha, with Fecha typed as Date. Compare
    ''' EstadisticaProductosPorMes, which takes Año and Mes as Integers instead.
    ''' </summary>
    Public Function EstadisticaProductosPorFecha(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, Fecha As Date) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_EstadisticaProductosVendidosPorFecha")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Fecha", Fecha)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Same inputs as EstadisticaProductosPorFecha, but calls the income-per-product procedure, so
    ''' both reports can be produced from one Almacen and Fecha.
    ''' </summary>
    Public Function EstadisticaIngresosProductosPorFecha(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, Fecha As Date) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_EstadisticaIngresosPorProductosPorFecha")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Fecha", Fecha)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Monthly variant: Año and Mes are separate Integers, so a month outside 1 to 12 is passed
    ''' through unchecked and handled, or rejected, by the procedure.
    ''' </summary>
    Public Function EstadisticaProductosPorMes(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, Año As Integer, Mes As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_EstadisticaProductosVendidosPorAlmacenMes")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Año", Año)
        cmdConsulta.Parameters.AddWithValue("@Mes", Mes)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Monthly income statistics, with the same Almacen, Año, Mes inputs and order as
    ''' EstadisticaProductosPorMes.
    ''' </summary>
    Public Function EstadisticaIngresosProductosPorMes(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, Año As Integer, Mes As Integer) As OleDb.OleDbDataReader
        Dim cnnConexionBD As New OleDbConnection
        Dim cmdConsulta As New OleDbCommand

        cnnConexionBD = Nothing
        cmdConsulta = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)
        PrepararComandoPA(cnnConexionBD, cmdConsulta, "sp_EstadisticaIngresosPorProductosPorAlmacenMes")
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Año", Año)
        cmdConsulta.Parameters.AddWithValue("@Mes", Mes)
        AbrirConexion(cnnConexionBD)

        Return (cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection))
    End Function

    ''' <summary>
    ''' Fills an Encabezado table from the report header procedure and a Detalle table from
    ''' sp_CompraVentaUtilidadXDiaDetalle, on one connection with a 60-second timeout per fill.
    ''' </summary>
    Public Function DSCompraVentaUtilidadXDiaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, Fecha As Date, Caja As Integer) As DataSet
        Dim dtsConsulta As New DataSet
        Dim cnnConexionBD As New OleDbConnection

        gSVR = SVR : gBDD = BDD

        PrepararConexion(cnnConexionBD)

        Using cnnOLEDB As New OleDbConnection(cnnConexionBD.ConnectionString)
            Dim cmdOLEDB As New OleDbCommand
            Dim daOLEDB As New OleDbDataAdapter

            With cmdOLEDB
                .Connection = cnnOLEDB
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = 60
                'Encabezado sencillo
                .CommandText = "sp_EncabezadoDeReportes"
                ' Only @Almacen exists when the header procedure runs, so that procedure is called
                ' with one parameter.
                .Parameters.AddWithValue("@Almacen", Almacen)
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "Encabezado")
                'Detalles
                .CommandText = "sp_CompraVentaUtilidadXDiaDetalle"
                ' The parameters added here join @Almacen, which is still in the collection. The
                ' detail procedure therefore receives Almacen, Fecha and Caja, in that order.
                ' Adding a parameter before the first Fill would also send it to the header
                ' procedure.
                .Parameters.AddWithValue("@Fecha", Fecha)
                .Parameters.AddWithValue("@Caja", Caja)
                daOLEDB.SelectCommand = cmdOLEDB
                daOLEDB.Fill(dtsConsulta, "Detalle")

            End With
        End Using

        Return (dtsConsulta)
    End Function

End Class
End Namespace
