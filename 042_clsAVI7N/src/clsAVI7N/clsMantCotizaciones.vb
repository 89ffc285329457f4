' Wraps the quotation stored procedures, one public method per procedure, and every method takes
' the database and server names as its first two arguments. Each method copies those names into
' the shared gBDD and gSVR fields, lets PrepararConexion and PrepararComandoPA build the
' connection and command, binds its arguments and opens the connection through AbrirConexion. The
' single-procedure methods return the reader from ExecuteReader(CommandBehavior.CloseConnection),
' so the caller holds the connection until it closes that reader. The RS and DS methods instead
' load several procedure results into named tables of one DataSet and leave no connection open
' when they return.
Imports System.Data.OleDb

Namespace clsAVI7N
''' <summary>
''' The class holds no instance fields. Each method builds its own connection and command on every
''' call, so the methods can be called in any order; the only state they share is the pair gBDD and
''' gSVR.
''' </summary>
Public Class clsMantCotizaciones
    ''' <summary>
    ''' Searches quotations by customer name, seller name and a date range. The two names go through
    ''' as Object without any change. Each date is converted to text before binding, but only when
    ''' IsDate accepts it.
    ''' </summary>
    Public Function BuscarCotizaciones(ByVal BDD As String, ByVal SVR As String, ByVal ClienteNombre As Object, ByVal VendedorNombre As Object, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDbDataReader
        Dim oDrDatosCotizacion As OleDbDataReader
        ' Declared without a type, so both are Object and can hold either Nothing or the formatted
        ' date text.
        Dim vFechaDesde, vFechaHasta

        vFechaDesde = Nothing
        vFechaHasta = Nothing
        ' Any value IsDate rejects, such as Nothing, an empty string or free text, leaves the
        ' bound value Nothing and raises no error. An accepted Date becomes a two-digit day, a
        ' two-digit month and a four-digit year joined by hyphens, so any time of day is dropped
        ' before the procedure sees it.
        If IsDate(FechaDesde) = True Then
            vFechaDesde = Format(FechaDesde, "dd-MM-yyyy")
        End If
        If IsDate(FechaHasta) = True Then
            vFechaHasta = Format(FechaHasta, "dd-MM-yyyy")
        End If

        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        ' Assigned Nothing right after construction. The connection and command used from here on
        ' are the ones PrepararConexion and PrepararComandoPA leave in oConn and oComm; every
        ' reader method repeats this same setup.
        oConn = Nothing
        oComm = Nothing

        ' The target database and server are written to the shared fields before PrepararConexion
        ' runs, and every method in the class does this step first.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_BuscarCotizaciones")
        oComm.Parameters.AddWithValue("@ClienteNombre", ClienteNombre)
        oComm.Parameters.AddWithValue("@VendedorNombre", VendedorNombre)
        ' When the matching date was rejected above, Nothing is what gets bound here.
        oComm.Parameters.AddWithValue("@FechaDesde", vFechaDesde)
        oComm.Parameters.AddWithValue("@FechaHasta", vFechaHasta)
        ' The connection is opened only after all parameters are bound, so an error while building
        ' them leaves no connection open.
        AbrirConexion(oConn)
        ' The reader is returned with its connection still open. ExecuteReader gets
        ' CommandBehavior.CloseConnection, so closing the reader also closes the connection.
        oDrDatosCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
        BuscarCotizaciones = oDrDatosCotizacion
    End Function
    ''' <summary>
    ''' Lists the quotations of one Almacen through sp_CotizacionesPorAlmacenNormales. The cancelled
    ''' counterpart below differs only in the procedure name.
    ''' </summary>
    Public Function ConsultaCotizacionesPorAlmacenNormales(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Long) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_CotizacionesPorAlmacenNormales")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(oConn)
        ConsultaCotizacionesPorAlmacenNormales = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Takes the same Almacen argument as the method above and runs
    ''' sp_CotizacionesPorAlmacenCancelados. The returned reader must be closed for its connection
    ''' to close.
    ''' </summary>
    Public Function ConsultaCotizacionesPorAlmacenCancelados(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Long) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_CotizacionesPorAlmacenCancelados")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(oConn)
        ConsultaCotizacionesPorAlmacenCancelados = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Same as the per-Almacen query, with a date range added. Unlike BuscarCotizaciones, the dates
    ''' arrive as strings and are bound unchanged, so their text format is whatever the caller
    ''' passes.
    ''' </summary>
    Public Function ConsultaCotizacionesPorAlmacenYFechaNormales(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Long, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_CotizacionesPorAlmacenYFechaNormales")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        oComm.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(oConn)
        ConsultaCotizacionesPorAlmacenYFechaNormales = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Cancelled counterpart of ConsultaCotizacionesPorAlmacenYFechaNormales. It takes the same
    ''' arguments and, like it, binds the date strings unchanged.
    ''' </summary>
    Public Function ConsultaCotizacionesPorAlmacenYFechaCancelados(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Long, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_CotizacionesPorAlmacenYFechaCancelados")
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        oComm.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(oConn)
        ConsultaCotizacionesPorAlmacenYFechaCancelados = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function DatosBaseCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_DatosBaseCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        AbrirConexion(oConn)
        DatosBaseCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Runs sp_DatosCotizacion for one id and hands back the open reader, like the other
    ''' single-procedure methods.
    ''' </summary>
    Public Function DatosCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacion As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_DatosCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacion", IdCotizacion)
        AbrirConexion(oConn)
        DatosCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Builds a DataSet for one quotation from four procedures run one after another on a single
    ''' connection: sp_CotizacionEncabezado into Membrete, sp_CotizacionLogotipo into Logotipo,
    ''' sp_CotizacionLeyenda into Leyenda and sp_CotizacionDatosCompletos into Cotizacion.
    ''' </summary>
    Public Function RSDatosCotizacionDS(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As DataSet
        Dim oDs As New DataSet
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand

        ' All four tables are created before any query runs, so the caller always finds them by
        ' name. A procedure that returns no rows leaves its table empty and without columns,
        ' because Load is skipped.
        oDs.Tables.Add("Membrete")
        oDs.Tables.Add("Logotipo")
        oDs.Tables.Add("Leyenda")
        oDs.Tables.Add("Cotizacion")

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        ' The connection is opened before the Try. If opening fails, the Finally block below is
        ' never entered and no procedure has run.
        AbrirConexion(oConn)
        Try

        ' PrepararComandoPA is called again on the same oComm for each procedure. Each call is
        ' followed by the one parameter that procedure takes.
        PrepararComandoPA(oConn, oComm, "sp_CotizacionEncabezado")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        ' Each reader is disposed by its Using block before the next command executes, so only one
        ' reader is open on the shared connection at any moment.
        Using dr = oComm.ExecuteReader
            If dr.HasRows Then
                oDs.Tables("Membrete").Load(dr)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_CotizacionLogotipo")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        Using dr = oComm.ExecuteReader
            If dr.HasRows Then
                oDs.Tables("Logotipo").Load(dr)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_CotizacionLeyenda")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        Using dr = oComm.ExecuteReader
            If dr.HasRows Then
                oDs.Tables("Leyenda").Load(dr)
            End If
        End Using

        PrepararComandoPA(oConn, oComm, "sp_CotizacionDatosCompletos")
        ' The detail procedure expects the id under @IdCotizacion, so the same IdCotizacionE value
        ' is bound under that name.
        oComm.Parameters.AddWithValue("@IdCotizacion", IdCotizacionE)
        Using dr = oComm.ExecuteReader
            If dr.HasRows Then
                oDs.Tables("Cotizacion").Load(dr)
            End If
        End Using

        ' A Return inside Try still runs the Finally block. The connection is therefore closed
        ' before the caller gets the filled DataSet, which needs no open connection.
        Return oDs
        Finally
            oConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads a quotation's complete data into Cotizacion, then a report header into Encabezado. The
    ''' header depends on the Almacen value read from the quotation itself, so the two steps must
    ''' run in this order.
    ''' </summary>
    Public Function RSDatosCotizacionHDS(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As DataSet
        Dim oDs As New DataSet
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand

        ' Both tables exist from the start, so an id with no quotation rows yields a DataSet with
        ' two empty tables.
        oDs.Tables.Add("Encabezado")
        oDs.Tables.Add("Cotizacion")

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        AbrirConexion(oConn)
        Try

        PrepararComandoPA(oConn, oComm, "sp_CotizacionDatosCompletos")
        ' As in RSDatosCotizacionDS, the detail procedure takes the id under the name
        ' @IdCotizacion.
        oComm.Parameters.AddWithValue("@IdCotizacion", IdCotizacionE)
        Using dr = oComm.ExecuteReader
            If dr.HasRows Then
                oDs.Tables("Cotizacion").Load(dr)
            End If
        End Using

        ' The header step needs a first row. With no rows, sp_EncabezadoDeReportes is never called
        ' and Encabezado stays empty.
        If oDs.Tables.Contains("Cotizacion") AndAlso oDs.Tables("Cotizacion").Rows.Count > 0 Then
            ' CInt converts the first row's Almacen column, and a DBNull there throws
            ' InvalidCastException after the Finally closes the connection. For example, a first
            ' row with Almacen 7 sends @Almacen = 7 to the header procedure.
            Dim almacen As Integer = CInt(oDs.Tables("Cotizacion").Rows(0)("Almacen"))

            PrepararComandoPA(oConn, oComm, "sp_EncabezadoDeReportes")
            oComm.Parameters.AddWithValue("@Almacen", almacen)
            Using dr = oComm.ExecuteReader
                If dr.HasRows Then
                    oDs.Tables("Encabezado").Load(dr)
                End If
            End Using
        End If

        Return oDs
        Finally
            oConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds a ticket DataSet with the tables Generales, Encabezado, Leyenda, Detalle and Cliente.
    ''' oConn only supplies the connection string prepared from gBDD and gSVR and is never opened
    ''' here. The queries run on two fresh connections built from that string.
    ''' </summary>
    Public Function DSConsultarClientesT(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Operacion As Long, ByVal Cliente As Integer) As DataSet
        Dim oDs As New DataSet
        Dim oConn As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)

        ' OleDbDataAdapter.Fill opens a closed connection for each fill and closes it again
        ' afterwards, so no explicit Open is needed. The Using block disposes the connection at
        ' the end.
        Using cnGenerales As New OleDbConnection(oConn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand

            cmd.Connection = cnGenerales

            ' One command is reused for four procedures by changing only CommandText. Its
            ' parameter collection is never cleared, so parameters pile up from one procedure to
            ' the next.
            cmd.CommandType = CommandType.StoredProcedure
            ' Sixty seconds applies to this reused command only, above the OleDbCommand default of
            ' 30. The Cliente command below keeps the default.
            cmd.CommandTimeout = 60 ' Modificación del 07102025: Aumento de tiempo de espera.
            cmd.CommandText = "sp_ConsultaDatosGenerales"
            da.SelectCommand = cmd
            ' This runs with no parameters, so it has to come first, before @Almacen is added.
            da.Fill(oDs, "Generales")

            cmd.CommandText = "sp_TicketCotizacionEncabezado"
            ' @Almacen stays on the command from here on, so sp_TicketCotizacionLeyenda below also
            ' receives it.
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            da.SelectCommand = cmd
            da.Fill(oDs, "Encabezado")

            cmd.CommandText = "sp_TicketCotizacionLeyenda"
            da.SelectCommand = cmd
            da.Fill(oDs, "Leyenda")

            cmd.CommandText = "sp_TicketDeCotizacionDatosCompletos"
            ' Added after @Almacen, so sp_TicketDeCotizacionDatosCompletos receives @Almacen
            ' followed by @Operacion.
            cmd.Parameters.AddWithValue("@Operacion", Operacion)
            da.SelectCommand = cmd
            da.Fill(oDs, "Detalle")
        End Using

        ' The customer lookup gets its own connection and command. It therefore receives only
        ' @Cliente, not the parameters built up above.
        Using cnCliente As New OleDbConnection(oConn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand

            cmd.Connection = cnCliente
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "sp_DatosClientePorNumero"
            cmd.Parameters.AddWithValue("@Cliente", Cliente)

            da.SelectCommand = cmd
            da.Fill(oDs, "Cliente")
        End Using

        ' Returned after both Using blocks have disposed their connections, so the DataSet carries
        ' no open resources.
        Return oDs
    End Function

    ''' <summary>
    ''' Builds the DataSet for a second layout with the tables Generales, Almacen, Encabezado,
    ''' Detalle, Impuestos and Cliente. It uses the same two-connection, accumulating-parameter
    ''' pattern as DSConsultarClientesT.
    ''' </summary>
    Public Function DSConsultarClientesH(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Operacion As Long, ByVal Cliente As Integer) As DataSet
        Dim oDs As New DataSet
        Dim oConn As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)

        Using cnGenerales As New OleDbConnection(oConn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand

            cmd.Connection = cnGenerales

            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_ConsultaDatosGenerales"
            da.SelectCommand = cmd
            ' Runs before any parameter is added, so sp_ConsultaDatosGenerales is called without
            ' arguments.
            da.Fill(oDs, "Generales")

            cmd.CommandText = "sp_DatosAlmacen"
            ' From here on @Almacen stays bound, so both sp_DatosAlmacen and
            ' sp_CotizacionEncabezado receive it as their only parameter.
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            da.SelectCommand = cmd
            da.Fill(oDs, "Almacen")

            cmd.CommandText = "sp_CotizacionEncabezado"
            da.SelectCommand = cmd
            da.Fill(oDs, "Encabezado")

            cmd.CommandText = "sp_TicketDeCotizacionDatosCompletos"
            ' After this line, both Detalle and Impuestos are filled from calls that receive
            ' @Almacen followed by @Operacion.
            cmd.Parameters.AddWithValue("@Operacion", Operacion)
            da.SelectCommand = cmd
            da.Fill(oDs, "Detalle")

            cmd.CommandText = "sp_ReporteDeImpuestosCotizacion"
            da.SelectCommand = cmd
            da.Fill(oDs, "Impuestos")
        End Using

        ' Separate connection and command, so sp_DatosClientePorNumero sees @Cliente alone.
        Using cnCliente As New OleDbConnection(oConn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand

            cmd.Connection = cnCliente
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "sp_DatosClientePorNumero"
            cmd.Parameters.AddWithValue("@Cliente", Cliente)

            da.SelectCommand = cmd
            da.Fill(oDs, "Cliente")
        End Using

        Return oDs
    End Function

    ''' <summary>
    ''' Reads the detail rows of quotation IdCotizacionE and returns them open, like the other
    ''' single-procedure readers.
    ''' </summary>
    Public Function DatosCotizacionDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_DatosCotizacionDetalle")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        AbrirConexion(oConn)
        DatosCotizacionDetalle = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Writes a quotation header. The procedure runs inside ExecuteReader, and any rows it selects
    ''' reach the caller through the returned reader, which must be closed to free the connection.
    ''' </summary>
    Public Function GrabarCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal FechaDeCotizacion As Date, ByVal Almacen As Integer, ByVal Cotizador As Integer, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Usuario As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_GrabarCotizacion")
        ' The date is sent as text: day-month-year, one space, then a 24-hour time. For example,
        ' 9:05:07 in the evening is sent as 21:05:07 after the date part.
        oComm.Parameters.AddWithValue("@FechaDeCotizacion", Format(FechaDeCotizacion, "dd-MM-yyyy") & " " & Format(FechaDeCotizacion, "HH:mm:ss"))
        oComm.Parameters.AddWithValue("@Almacen", Almacen)
        oComm.Parameters.AddWithValue("@Cotizador", Cotizador)
        ' Moneda is declared Object and bound as given, with no null handling here.
        oComm.Parameters.AddWithValue("@Moneda", Moneda)
        oComm.Parameters.AddWithValue("@Tipocambio", TipoCambio)
        oComm.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(oConn)
        GrabarCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Adds a sub-product under the detail line identified by the pair IdCotizacionE and
    ''' IdCotizacionD. CostoMN is not derived from Costo here; the caller supplies both values.
    ''' </summary>
    Public Function GrabarSubProductosCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal IdCotizacionD As Integer, ByVal Producto As Object, ByVal Descripcion As Object, ByVal Cantidad As Decimal, ByVal Costo As Decimal, ByVal CostoMN As Decimal) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_GrabarSubProductosCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        oComm.Parameters.AddWithValue("@IdCotizacionD", IdCotizacionD)
        oComm.Parameters.AddWithValue("@Producto", Producto)
        oComm.Parameters.AddWithValue("@Descripcion", Descripcion)
        oComm.Parameters.AddWithValue("@Cantidad", Cantidad)
        oComm.Parameters.AddWithValue("@Costo", Costo)
        oComm.Parameters.AddWithValue("@CostoMN", CostoMN)
        AbrirConexion(oConn)
        GrabarSubProductosCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ConsecutivoCotizacionDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacion As Integer, ByVal Producto As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_ConsecutivoCotizacionDetalle")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacion)
        oComm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(oConn)
        ConsecutivoCotizacionDetalle = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Writes one detail line with its price, discount and tax totals. Every amount, including
    ''' ImporteDeDescuento and PrecioFinal, is taken from the caller as given, and none is computed
    ''' here.
    ''' </summary>
    Public Function GrabarCotizacionDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal Producto As String, ByVal ClaveProdServ As String, ByVal Descripcion As String, ByVal Cantidad As Decimal, ByVal ClaveUnidad As String, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal PrecioUnitario As Decimal, ByVal PorcentajeDeDescuento As Decimal, ByVal ImporteDeDescuento As Decimal, ByVal PrecioFinal As Decimal, ByVal ImpRet As Decimal, ByVal ImpTra As Decimal, ByVal ListaDePrecios As Integer, ByVal ValorSignificativo As Boolean, ByVal NumeroDeSerie As Object, ByVal ValorEnPuntos As Decimal, ByVal IdCompraE As Object, ByVal IdCompraD As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_GrabarCotizacionDetalle")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        oComm.Parameters.AddWithValue("@ClaveProdServ ", ClaveProdServ)
        oComm.Parameters.AddWithValue("@Producto", Producto)
        oComm.Parameters.AddWithValue("@Descripcion", Descripcion)
        oComm.Parameters.AddWithValue("@Cantidad", Cantidad)
        oComm.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        oComm.Parameters.AddWithValue("@Moneda", Moneda)
        oComm.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oComm.Parameters.AddWithValue("@PrecioUnitario", PrecioUnitario)
        oComm.Parameters.AddWithValue("@PorcentajeDeDescuento", PorcentajeDeDescuento)
        oComm.Parameters.AddWithValue("@ImporteDeDescuento", ImporteDeDescuento)
        oComm.Parameters.AddWithValue("@PrecioFinal", PrecioFinal)
        oComm.Parameters.AddWithValue("@ImpuestosRetenidos", ImpRet)
        oComm.Parameters.AddWithValue("@ImpuestosTrasladados", ImpTra)
        oComm.Parameters.AddWithValue("@ListaDePrecios", ListaDePrecios)
        oComm.Parameters.AddWithValue("@ValorSignificativo", ValorSignificativo)
        ' Of the Object arguments, only NumeroDeSerie goes through
        ' oProcGenerales.ValidaNulosCampoA. IdCompraE and IdCompraD are bound without that step.
        oComm.Parameters.AddWithValue("@NumeroDeSerie", oProcGenerales.ValidaNulosCampoA(NumeroDeSerie, True))
        oComm.Parameters.AddWithValue("@ValorEnPuntos", ValorEnPuntos)
        oComm.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oComm.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        AbrirConexion(oConn)
        GrabarCotizacionDetalle = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Reads the tax rows of one quotation and returns them open, like the other single-procedure
    ''' readers.
    ''' </summary>
    Public Function ImpuestosCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_ImpuestosPorCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        AbrirConexion(oConn)
        ImpuestosCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Writes one tax row for the detail line identified by IdCotizacionE and IdCotizacionD. Base
    ''' and BaseMN, and Importe and ImporteMN, are each supplied by the caller, and none is derived
    ''' from another here.
    ''' </summary>
    Public Function GrabarCotizacionDetalleDeImpuestosPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal IdCotizacionD As Integer, ByVal TipoDeImpuesto As String, ByVal Impuesto As String, ByVal Tasa As Decimal, ByVal ClaveImpuesto As String, ByVal Porcentaje As Integer, ByVal Base As Decimal, ByVal BaseMN As Decimal, ByVal Importe As Decimal, ByVal ImporteMN As Decimal) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_GrabarCotizacionDetalleImpuestosPorProducto")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        oComm.Parameters.AddWithValue("@IdCotizacionD", IdCotizacionD)
        oComm.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oComm.Parameters.AddWithValue("@Impuesto", Impuesto)
        oComm.Parameters.AddWithValue("@Tasa", Tasa)
        oComm.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        oComm.Parameters.AddWithValue("@Porcentaje", Porcentaje)
        oComm.Parameters.AddWithValue("@Base", Base)
        oComm.Parameters.AddWithValue("@BaseMN", BaseMN)
        oComm.Parameters.AddWithValue("@Importe", Importe)
        oComm.Parameters.AddWithValue("@ImporteMN", ImporteMN)
        AbrirConexion(oConn)
        GrabarCotizacionDetalleDeImpuestosPorProducto = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites the general fields of an existing quotation. Cliente, Vendedor and Observaciones
    ''' are declared Object and pass through oProcGenerales helpers before binding, while
    ''' PorcentajeDeComision is bound directly.
    ''' </summary>
    Public Function RegrabarGeneralesCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal Cliente As Object, ByVal Vendedor As Object, ByVal PorcentajeDeComision As Decimal, ByVal Observaciones As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_RegrabarGeneralesCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        ' Cliente and Vendedor use the True flag here, while RegrabarVendedorDeCotizacion passes
        ' False for its Vendedor.
        oComm.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        oComm.Parameters.AddWithValue("@Vendedor", oProcGenerales.ValidaNulosCampoN(Vendedor, True))
        oComm.Parameters.AddWithValue("@PorcentajeDeComision", PorcentajeDeComision)
        oComm.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, False))
        AbrirConexion(oConn)
        RegrabarGeneralesCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites an existing detail line. Unlike GrabarCotizacionDetalle, it takes PrecioUnitarioMN
    ''' and sends no discount amount, final price or tax totals.
    ''' </summary>
    Public Function RegrabarCotizacionDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal IdCotizacionD As Integer, ByVal Descripcion As String, ByVal Cantidad As Decimal, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal PrecioUnitario As Decimal,
                                              ByVal PrecioUnitarioMN As Decimal, ByVal PorcentajeDeDescuento As Decimal, ByVal ListaDePrecios As Integer, ByVal NumeroDeSerie As Object, ByVal IdCompraE As Object, ByVal IdCompraD As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_RegrabarCotizacionDetalle")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        oComm.Parameters.AddWithValue("@IdCotizacionD", IdCotizacionD)
        oComm.Parameters.AddWithValue("@Descripcion", Descripcion)
        oComm.Parameters.AddWithValue("@Cantidad", Cantidad)
        oComm.Parameters.AddWithValue("@Moneda", Moneda)
        oComm.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oComm.Parameters.AddWithValue("@PrecioUnitario", PrecioUnitario)
        oComm.Parameters.AddWithValue("@PrecioUnitarioMN", PrecioUnitarioMN)
        oComm.Parameters.AddWithValue("@PorcentajeDeDescuento", PorcentajeDeDescuento)
        oComm.Parameters.AddWithValue("@ListaDePrecios", ListaDePrecios)
        ' NumeroDeSerie gets the same ValidaNulosCampoA call with True as in
        ' GrabarCotizacionDetalle.
        oComm.Parameters.AddWithValue("@NumeroDeSerie", oProcGenerales.ValidaNulosCampoA(NumeroDeSerie, True))
        oComm.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oComm.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        AbrirConexion(oConn)
        RegrabarCotizacionDetalle = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Changes only the customer of a quotation. Cliente is Object and passes through
    ''' ValidaNulosCampoN with True, as in RegrabarGeneralesCotizacion.
    ''' </summary>
    Public Function RegrabarClienteDeCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal Cliente As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_RegrabarClienteDeCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        oComm.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        AbrirConexion(oConn)
        RegrabarClienteDeCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Vendedor and PorcentajeDeComision are typed Integer and Decimal here, so neither can hold
    ''' DBNull. Both still pass through ValidaNulosCampoN with the False flag.
    ''' </summary>
    Public Function RegrabarVendedorDeCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal Vendedor As Integer, ByVal PorcentajeDeComision As Decimal) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_RegrabarVendedorDeCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        oComm.Parameters.AddWithValue("@Vendedor", oProcGenerales.ValidaNulosCampoN(Vendedor, False))
        oComm.Parameters.AddWithValue("@PorcentajeDeComision", oProcGenerales.ValidaNulosCampoN(PorcentajeDeComision, False))
        AbrirConexion(oConn)
        RegrabarVendedorDeCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites only the observations. They go through ValidaNulosCampoA with False, the same call
    ''' RegrabarGeneralesCotizacion makes.
    ''' </summary>
    Public Function RegrabarObservacionesCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal Observaciones As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_RegrabarObservacionesCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        oComm.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, False))
        AbrirConexion(oConn)
        RegrabarObservacionesCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' The deletion happens when ExecuteReader runs sp_BorrarCotizacion. The returned reader must
    ''' still be closed to release the connection.
    ''' </summary>
    Public Function BorrarCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_BorrarCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        AbrirConexion(oConn)
        BorrarCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Deletes one detail line identified by the pair IdCotizacionE and IdCotizacionD.
    ''' </summary>
    Public Function BorrarCotizacionDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal IdCotizacionD As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_BorrarCotizacionDetalle")

        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        oComm.Parameters.AddWithValue("@IdCotizacionD", IdCotizacionD)

        AbrirConexion(oConn)

        BorrarCotizacionDetalle = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Deletes the tax rows of one detail line. It uses the same IdCotizacionE and IdCotizacionD
    ''' pair under which GrabarCotizacionDetalleDeImpuestosPorProducto writes them.
    ''' </summary>
    Public Function BorrarImpuestosCotizacionPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal IdCotizacionD As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_BorrarImpuestosCotizacionPorProducto")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        oComm.Parameters.AddWithValue("@IdCotizacionD", IdCotizacionD)
        AbrirConexion(oConn)
        BorrarImpuestosCotizacionPorProducto = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Runs sp_ObtieneDatosDeVentaDeCotizacion for one IdCotizacionE and returns its rows open,
    ''' like the other single-procedure readers.
    ''' </summary>
    Public Function DatosDeVentaDeCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oComm As New OleDbCommand
        oConn = Nothing
        oComm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oComm, "sp_ObtieneDatosDeVentaDeCotizacion")
        oComm.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        AbrirConexion(oConn)
        DatosDeVentaDeCotizacion = oComm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
