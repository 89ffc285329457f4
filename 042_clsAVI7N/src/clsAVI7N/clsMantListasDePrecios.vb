' Wraps the price-list stored procedures. Each public method records the target database and
' server in the shared gBDD and gSVR values, builds a connection and stored-procedure command
' through PrepararConexion and PrepararComandoPA, binds its arguments and opens the connection
' last. Almost every method returns an open OleDbDataReader created with
' CommandBehavior.CloseConnection, so the caller owns both reader and connection and must close
' the reader to release them. ConsultaListasDePreciosCaracteristicasGeneralesDS returns a
' disconnected DataSet instead. RegrabarPrecioEnLDP may return Nothing without touching the
' database.
Namespace clsAVI7N
Public Class clsMantListasDePrecios
    ''' <summary>
    ''' Looks up one product's prices across lists for a given operation date. Lista is an Object
    ''' bound as given, so, unlike the purchase-based overload below, a DBNull value reaches the
    ''' procedure unchanged rather than being replaced by -1.
    ''' </summary>
    Public Function ConsultaListasDePreciosPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String, ByVal Todas As Integer, ByVal Lista As Object, ByVal FechaDeOperacion As Date) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        ' The instances created above are dropped here, so PrepararConexion and PrepararComandoPA
        ' must assign cnn and cmd through their arguments; otherwise cmd.Parameters below would
        ' throw a NullReferenceException.
        cnn = Nothing
        cmd = Nothing

        ' The database and server names go into shared values rather than being passed along. They
        ' are set before PrepararConexion runs, and every method here overwrites them.
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ConsultaListasDePreciosPorProducto")
        ' The OleDb provider binds parameters by position, not by name, so the order of these
        ' AddWithValue calls has to match the procedure's parameter list.
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@Todas", Todas)
        cmd.Parameters.AddWithValue("@Lista", Lista)
        cmd.Parameters.AddWithValue("@Fecha", FechaDeOperacion)
        AbrirConexion(cnn)
        ' CloseConnection ties the connection's lifetime to the returned reader: closing or
        ' disposing the reader closes cnn, and nothing here closes it on the caller's behalf.
        ConsultaListasDePreciosPorProducto = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaListasDePreciosPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Todas As Integer, ByVal Lista As Object, ByVal FechaDeOperacion As Date) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ConsultaListasDePreciosPorIdCompraEyD")
        cmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        cmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        cmd.Parameters.AddWithValue("@MonedaVenta", Moneda)
        cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmd.Parameters.AddWithValue("@OpcionDePrecio", Todas)
        ' A DBNull list is replaced by -1 before binding: Lista = DBNull.Value sends @Lista = -1,
        ' while Lista = 3 sends 3. A Nothing value is not DBNull and goes through the Else branch
        ' unchanged.
        If IsDBNull(Lista) Then
            cmd.Parameters.AddWithValue("@Lista", -1)
        Else
            cmd.Parameters.AddWithValue("@Lista", Lista)
        End If
        cmd.Parameters.AddWithValue("@Fecha", FechaDeOperacion)
        AbrirConexion(cnn)
        ConsultaListasDePreciosPorProducto = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Returns the rows for one product within one list. Both keys are typed values, so there is no
    ''' null handling here.
    ''' </summary>
    Public Function ConsultaListasDePreciosPorProductoYLista(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String, ByVal ListaDePrecios As Integer) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ConsultaListasDePreciosPorProductoYLista")
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@ListaDePrecios", ListaDePrecios)
        AbrirConexion(cnn)
        ConsultaListasDePreciosPorProductoYLista = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaListasDePreciosPorLista(ByVal BDD As String, ByVal SVR As String, ByVal ListaDePrecios As Integer) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ConsultaListasDePreciosPorLista")
        cmd.Parameters.AddWithValue("@ListaDePrecios", ListaDePrecios)
        AbrirConexion(cnn)
        ConsultaListasDePreciosPorLista = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Runs the same procedure as the DataSet variant below, but streams the rows through a reader
    ''' that keeps the connection open until it is closed.
    ''' </summary>
    Public Function ConsultaListasDePreciosCaracteristicasGenerales(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ListaDePreciosCaracteristicasGenerales")
        AbrirConexion(cnn)
        ConsultaListasDePreciosCaracteristicasGenerales = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Returns the general characteristics as a disconnected DataSet, so the caller has nothing to
    ''' close.
    ''' </summary>
    Public Function ConsultaListasDePreciosCaracteristicasGeneralesDS(ByVal BDD As String, ByVal SVR As String) As DataSet
        Dim cnx As New clsConexion
        ' gBDD and gSVR are assigned before cnx.ConexionAVI is read in the Using line below; keep
        ' that order when editing.
        gBDD = BDD : gSVR = SVR
        Dim ds As New DataSet
        ' Using disposes the connection even if Fill throws. The connection is never opened
        ' explicitly, because DataAdapter.Fill opens a closed connection itself and closes it
        ' again when done.
        Using Cnn As New OleDb.OleDbConnection(cnx.ConexionAVI)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = Cnn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "sp_ListaDePreciosCaracteristicasGenerales"
            da.SelectCommand = cmd
            ' With no table name given, Fill places the result in a table named "Table", with
            ' "Table1" and so on for any further result sets.
            da.Fill(ds)
        End Using
        ConsultaListasDePreciosCaracteristicasGeneralesDS = ds
    End Function

    Public Function ConsultaListasDePreciosBasica(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ListaDePreciosBasica")
        AbrirConexion(cnn)
        ConsultaListasDePreciosBasica = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Sends a product and a sale price to sp_AgregarPrecioLista0. ActualizarPrecioLista0 below
    ''' takes the same two arguments and differs only in the procedure it calls.
    ''' </summary>
    Public Function AgregarPrecioLista0(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String, ByVal PrecioDeVenta As Decimal) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_AgregarPrecioLista0")
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@PrecioDeVenta", PrecioDeVenta)
        AbrirConexion(cnn)
        AgregarPrecioLista0 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ActualizarPrecioLista0(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String, ByVal PrecioDeVenta As Decimal) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ActualizarPrecioLista0")
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@PrecioDeVenta", PrecioDeVenta)
        AbrirConexion(cnn)
        ActualizarPrecioLista0 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Binds a product to a price list by sending only the two keys.
    ''' </summary>
    Public Function GrabarProductoYListaDePrecios(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String, ByVal Lista As Integer) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_GrabarProductoYListaDePrecios")
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@Lista", Lista)
        AbrirConexion(cnn)
        GrabarProductoYListaDePrecios = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Rewrites one product's entry in one list. ActualizarEnCascada and AplicarPorcentaje are
    ''' passed straight through, and the procedure decides what they do. VigenciaDesde and
    ''' VigenciaHasta are Object, so DBNull.Value can be passed as well as a date.
    ''' </summary>
    Public Function RegrabarProductoLDP(ByVal BDD As String, ByVal SVR As String, ByVal ActualizarEnCascada As Boolean, ByVal AplicarPorcentaje As String, ByVal Producto As String, ByVal Lista As Integer, ByVal PrecioDeVenta As Decimal, ByVal Descuento As Decimal, _
                                        ByVal ImpuestosRetenidos As Decimal, ByVal ImpuestosTrasladados As Decimal, ByVal AportacionExcenta As Decimal, ByVal HastaAgotarExistencias As Boolean, ByVal VigenciaDesde As Object, ByVal VigenciaHasta As Object, ByVal ValorEnPuntos As Decimal) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_RegrabarProductoLDP")
        cmd.Parameters.AddWithValue("@ActualizarEnCascada", ActualizarEnCascada)
        cmd.Parameters.AddWithValue("@AplicarPorcentaje", AplicarPorcentaje)
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@Lista", Lista)
        cmd.Parameters.AddWithValue("@PrecioDeVenta", PrecioDeVenta)
        cmd.Parameters.AddWithValue("@Descuento", Descuento)
        cmd.Parameters.AddWithValue("@ImpuestosRetenidos", ImpuestosRetenidos)
        cmd.Parameters.AddWithValue("@ImpuestosTrasladados", ImpuestosTrasladados)
        ' The AportacionExcenta argument is bound to a parameter named @AportacionLibre; with
        ' positional binding only its place in the list matters.
        cmd.Parameters.AddWithValue("@AportacionLibre", AportacionExcenta)
        cmd.Parameters.AddWithValue("@HastaAgotarExistencias", HastaAgotarExistencias)
        cmd.Parameters.AddWithValue("@VigenciaDesde", VigenciaDesde)
        cmd.Parameters.AddWithValue("@VigenciaHasta", VigenciaHasta)
        ' The update date is the current local date formatted as a "yyyy-MM-dd" string, so the
        ' time of day is dropped: a call at 18:30 sends only the day. RegrabarPrecioEnLDP, by
        ' contrast, sends Now with its time.
        cmd.Parameters.AddWithValue("@FechaDeActualizacion", Format(Now, "yyyy-MM-dd"))
        cmd.Parameters.AddWithValue("@ValorEnPuntos", ValorEnPuntos)
        AbrirConexion(cnn)
        RegrabarProductoLDP = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Saves a price for the purchase line IdCompraE/IdCompraD in one list, in the given currency
    ''' and exchange rate, together with the two quantity bounds.
    ''' </summary>
    Public Function GrabarPrecioEnLDP(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Lista As Integer, ByVal PrecioDeVenta As Decimal, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Descuento As Decimal, ByVal HastaAgotarExistencias As Boolean, ByVal VigenciaDesde As Object, ByVal VigenciaHasta As Object, ByVal ValorEnPuntos As Decimal, ByVal CantidadInicialDeProductoParaPrecio As Decimal, ByVal CantidadFinalDeProductoParaPrecio As Decimal) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_GrabarPrecioEnLDP")
        cmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        cmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        cmd.Parameters.AddWithValue("@Lista", Lista)
        ' Here @Moneda and @TipoCambio come before @PrecioDeVenta, while RegrabarPrecioEnLDP binds
        ' @PrecioDeVenta first. Because binding is positional, each method's order must stay in
        ' step with its own procedure.
        cmd.Parameters.AddWithValue("@Moneda", Moneda)
        cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmd.Parameters.AddWithValue("@PrecioDeVenta", PrecioDeVenta)
        cmd.Parameters.AddWithValue("@Descuento", Descuento)
        cmd.Parameters.AddWithValue("@HastaAgotarExistencias", HastaAgotarExistencias)
        cmd.Parameters.AddWithValue("@VigenciaDesde", VigenciaDesde)
        cmd.Parameters.AddWithValue("@VigenciaHasta", VigenciaHasta)
        cmd.Parameters.AddWithValue("@ValorEnPuntos", ValorEnPuntos)
        cmd.Parameters.AddWithValue("@CantidadInicialDeProductoParaPrecio", CantidadInicialDeProductoParaPrecio)
        cmd.Parameters.AddWithValue("@CantidadFinalDeProductoParaPrecio", CantidadFinalDeProductoParaPrecio)
        AbrirConexion(cnn)
        GrabarPrecioEnLDP = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Takes the same arguments as GrabarPrecioEnLDP and also sends an update timestamp taken from
    ''' Now.
    ''' </summary>
    Public Function RegrabarPrecioEnLDP(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Lista As Integer, ByVal PrecioDeVenta As Decimal, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Descuento As Decimal, ByVal HastaAgotarExistencias As Boolean, ByVal VigenciaDesde As Object, ByVal VigenciaHasta As Object, ByVal ValorEnPuntos As Decimal, ByVal CantidadInicialDeProductoParaPrecio As Decimal, ByVal CantidadFinalDeProductoParaPrecio As Decimal) As OleDb.OleDbDataReader
        Dim rst As OleDb.OleDbDataReader = Nothing

        ' Only a purchase line with both ids positive is rewritten. Otherwise nothing runs, gBDD
        ' and gSVR are left untouched and the method returns Nothing. For example, IdCompraE = 5
        ' with IdCompraD = 0 gives Nothing, so callers must test the result before reading. And
        ' evaluates both sides, which has no effect here because neither side has side effects.
        If IdCompraE > 0 And IdCompraD > 0 Then
            Dim cnn As New OleDb.OleDbConnection
            Dim cmd As New OleDb.OleDbCommand
            cnn = Nothing
            cmd = Nothing

            gBDD = BDD : gSVR = SVR
            PrepararConexion(cnn)
            PrepararComandoPA(cnn, cmd, "sp_RegrabarPrecioEnLDP")
            cmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
            cmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
            cmd.Parameters.AddWithValue("@Lista", Lista)
            cmd.Parameters.AddWithValue("@PrecioDeVenta", PrecioDeVenta)
            cmd.Parameters.AddWithValue("@Moneda", Moneda)
            cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
            cmd.Parameters.AddWithValue("@Descuento", Descuento)
            cmd.Parameters.AddWithValue("@HastaAgotarExistencias", HastaAgotarExistencias)
            cmd.Parameters.AddWithValue("@VigenciaDesde", VigenciaDesde)
            cmd.Parameters.AddWithValue("@VigenciaHasta", VigenciaHasta)
            cmd.Parameters.AddWithValue("@ValorEnPuntos", ValorEnPuntos)
            cmd.Parameters.AddWithValue("@CantidadInicialDeProductoParaPrecio", CantidadInicialDeProductoParaPrecio)
            cmd.Parameters.AddWithValue("@CantidadFinalDeProductoParaPrecio", CantidadFinalDeProductoParaPrecio)
            cmd.Parameters.AddWithValue("@FechaDeActualizacion", Now)
            AbrirConexion(cnn)
            rst = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        End If

        RegrabarPrecioEnLDP = rst
    End Function

    ''' <summary>
    ''' Deletes the list through sp_BorrarListaDePrecios. The returned reader must still be closed
    ''' to release the connection, even when the procedure returns no rows.
    ''' </summary>
    Public Function BorrarListaDePrecios(ByVal BDD As String, ByVal SVR As String, ByVal Lista As Integer) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_BorrarListaDePrecios")
        cmd.Parameters.AddWithValue("@Lista", Lista)
        AbrirConexion(cnn)
        BorrarListaDePrecios = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
