Imports clsProcGenerales

Namespace clsAVI7N
''' <summary>
''' Each public method runs one or more stored procedures for orders and their lines. The reader
''' methods all follow one sequence: set gBDD and gSVR, call PrepararConexion, build the command
''' with PrepararComandoPA, bind the parameters, call AbrirConexion, then ExecuteReader. The reader
''' goes back to the caller while its connection is still open, so the caller must read it and close
''' it. The DataSet methods work differently. Some copy the prepared connection string into a Using
''' connection that a data adapter opens and closes. Others run several readers in turn on one
''' opened connection.
''' </summary>
Public Class clsMantPedidos

    ''' <summary>
    ''' Searches orders by customer name, seller name and an optional date range. The name filters
    ''' go to the procedure as given. Each date goes as day-month-year text only when IsDate accepts
    ''' it; otherwise its parameter value stays Nothing.
    ''' </summary>
    Public Function BuscarPedidos(ByVal BDD As String, ByVal SVR As String, ByVal ClienteNombre As Object, _
                                  ByVal VendedorNombre As Object, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader

        ' Declared without a type, so these are Object and hold either Nothing or the formatted
        ' text.
        Dim sFechaDesde = Nothing
        Dim sFechaHasta = Nothing
        If IsDate(FechaDesde) Then
            ' The pattern puts the day first and uses hyphens, so day 5 of month 3 begins "05-03-"
            ' followed by the four-digit year. The procedure receives text here, not a date value.
            sFechaDesde = Format(FechaDesde, "dd-MM-yyyy")
        End If

        If IsDate(FechaHasta) Then
            sFechaHasta = Format(FechaHasta, "dd-MM-yyyy")
        End If

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        ' These resets discard the objects just created. The command and connection used below are
        ' the ones that PrepararConexion and PrepararComandoPA hand back through their arguments,
        ' because Cmd.Parameters would fail on Nothing otherwise.
        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        ' gBDD and gSVR are not declared in this class, so the values written here outlive the
        ' call and are seen by any other code that reads them. They are set before
        ' PrepararConexion runs.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_BuscarPedidos")
        ' OLE DB binds parameters by position rather than by name, so the order of these
        ' AddWithValue calls must follow the procedure's parameter list.
        Cmd.Parameters.AddWithValue("@ClienteNombre", ClienteNombre)
        Cmd.Parameters.AddWithValue("@VendedorNombre", VendedorNombre)
        Cmd.Parameters.AddWithValue("@FechaDesde", sFechaDesde)
        Cmd.Parameters.AddWithValue("@FechaHasta", sFechaHasta)

        AbrirConexion(Cnn)

        ' ExecuteReader is called with CloseConnection, so closing the returned reader also closes
        ' Cnn.
        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Returns the rows of sp_ConsultaPedido for one order header id. ConsultaPedidoCompleto runs
    ''' the same procedure with the same single parameter.
    ''' </summary>
    Public Function ConsultaPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ConsultaPedido")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Lists orders filtered by warehouse, supplier, state text and a date range. Unlike
    ''' BuscarPedidos, FD and FH are passed through untouched. PaginarPedidos sends the same five
    ''' filters to sp_PaginarPedidos.
    ''' </summary>
    Public Function ConsultaPedidos(ByVal BDD As String, ByVal SVR As String, ByVal ALM As Integer,
        ByVal PRV As Integer, ByVal EST As String, ByVal FD As Object, ByVal FH As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ConsultaPedidos")
        Cmd.Parameters.AddWithValue("@Almacen", ALM)
        Cmd.Parameters.AddWithValue("@Proveedor", PRV)
        Cmd.Parameters.AddWithValue("@Estado", EST)
        ' FD and FH are untyped, and AddWithValue infers the OLE DB type from the runtime value. A
        ' Date and a String for the same parameter are therefore sent with different types.
        Cmd.Parameters.AddWithValue("@FechaDesde", FD)
        Cmd.Parameters.AddWithValue("@FechaHasta", FH)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Reads a single order line by its line id alone; the header id is not sent.
    ''' </summary>
    Public Function ConsultaPedidoD(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoD As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ConsultaPedidoD")
        Cmd.Parameters.AddWithValue("@IdPedidoD", IdPedidoD)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Runs sp_DatosBasePedido for an order header. Parameters are added after PrepararComandoPA
    ''' and before AbrirConexion, the same order every reader method follows.
    ''' </summary>
    Public Function DatosBasePedidos(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_DatosBasePedido")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Returns the line rows for an order header id through sp_DatosPedidoDetalle.
    ''' </summary>
    Public Function DatosPedidoDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_DatosPedidoDetalle")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Uses the same procedure and parameter as ConsultaPedido, so both return the same rows for a
    ''' given IdPedidoE.
    ''' </summary>
    Public Function ConsultaPedidoCompleto(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ConsultaPedido")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Takes the same single header id as ConsultaPedidoCompleto but runs
    ''' sp_ConsultaPedidoConPrecioVenta.
    ''' </summary>
    Public Function ConsultaPedidoCompletoConPrecioVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ConsultaPedidoConPrecioVenta")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Fills a DataSet from sp_ConsultaPedido instead of returning a reader, so the caller gets
    ''' detached rows and holds no open connection. CnnO is prepared only to borrow its
    ''' ConnectionString and is never opened here.
    ''' </summary>
    Public Function DSConsultaPedidoCompleto(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As DataSet

        Dim DS As New DataSet
        Dim CnnO As New OleDb.OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(CnnO)

        ' The Using connection is never opened explicitly. Fill opens a closed connection for the
        ' call and closes it afterwards, and End Using disposes it.
        Using cnn As New OleDb.OleDbConnection(CnnO.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim dc As New OleDb.OleDbCommand
            With dc
                .Connection = cnn
                .CommandType = CommandType.StoredProcedure
                ' A 60-second limit replaces the OleDbCommand default of 30 seconds for this call.
                .CommandTimeout = 60
                .CommandText = "sp_ConsultaPedido"
                .Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
            End With
            da.SelectCommand = dc
            ' The rows land in a table named PedidoEyD, so callers looking them up by name must
            ' use that name.
            da.Fill(DS, "PedidoEyD")
        End Using

        Return DS

    End Function

    ''' <summary>
    ''' Fills two tables from two procedures with one adapter and one command. The first result goes
    ''' to Pedidos; then CommandText is switched and the second result goes to Productos.
    ''' </summary>
    Public Function DSConsultaPedidoPorTraspaso(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As DataSet

        Dim DS As New DataSet
        Dim CnnO As New OleDb.OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(CnnO)

        Using cnn As New OleDb.OleDbConnection(CnnO.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim dc As New OleDb.OleDbCommand
            With dc
                .Connection = cnn
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = 60
                .CommandText = "sp_ConsultaPedidosPorTraspaso"
                .Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
            End With
            da.SelectCommand = dc
            da.Fill(DS, "Pedidos")

            ' Only CommandText changes, so the @IdPedidoE parameter and the 60-second timeout set
            ' above carry over to sp_ConsultaProductosParaTraspaso.
            dc.CommandText = "sp_ConsultaProductosParaTraspaso"
            da.SelectCommand = dc
            ' Fill opens and closes the connection again for this second query.
            da.Fill(DS, "Productos")

        End Using

        Return DS

    End Function

    Public Function ConsultaPedidosPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal PRO As String) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_PedidosPorProducto")
        Cmd.Parameters.AddWithValue("@Producto", PRO)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Runs sp_ConsultaProductosParaTraspaso for one header id and stores the rows in a single table
    ''' named Productos.
    ''' </summary>
    Public Function DSConsultaProductosParaTraspaso(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As DataSet

        Dim DS As New DataSet
        Dim CnnO As New OleDb.OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(CnnO)

        Using cnn As New OleDb.OleDbConnection(CnnO.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim dc As New OleDb.OleDbCommand
            With dc
                .Connection = cnn
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = 60
                .CommandText = "sp_ConsultaProductosParaTraspaso"
                .Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
            End With
            da.SelectCommand = dc
            da.Fill(DS, "Productos")
        End Using

        Return DS

    End Function

    ''' <summary>
    ''' Returns the products of one order through sp_ConsultaProductosPorPedido.
    ''' </summary>
    Public Function ConsultaProductosPorPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ConsultaProductosPorPedido")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Returns the rows of sp_ProductosSPPorIdPedidoE for one header id.
    ''' ProductosSobrePedidoPorIdPedidoE narrows the same kind of lookup by supplier.
    ''' </summary>
    Public Function ConsultaProductosSPPorIdPedidoE(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ProductosSPPorIdPedidoE")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Reads the delivery address stored for an order.
    ''' </summary>
    Public Function ObtenerDomicilioDeEntregaPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ObtenerDomicilioDeEntregaPedido")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Deletes the delivery address of an order but still returns a reader, so any rows the
    ''' procedure selects reach the caller. The procedure names for this method and the next start
    ''' with sp and no underscore, unlike the rest.
    ''' </summary>
    Public Function BorrarDomicilioDeEntregaPED(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "spBorrarDomicilioDeEntregaPED")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Rewrites the delivery address of an order from ten untyped fields. Each value is bound as
    ''' passed, so a Nothing argument gives a parameter whose Value is Nothing, not DBNull.Value.
    ''' </summary>
    Public Function RegrabarDomicilioDeEntregaPED(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, Domicilio As Object, EntreCalles As Object, Colonia As Object, Municipio As Object, Estado As Object, Referencia As Object, Recibe As Object, Telefono As Object, Celular As Object, Observaciones As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "spRegrabarDomicilioDeEntregaPED")
        ' With positional binding, the eleven values must follow the procedure's own order,
        ' starting with the header id.
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@Domicilio", Domicilio)
        Cmd.Parameters.AddWithValue("@EntreCalles", EntreCalles)
        Cmd.Parameters.AddWithValue("@Colonia", Colonia)
        Cmd.Parameters.AddWithValue("@Municipio", Municipio)
        Cmd.Parameters.AddWithValue("@Estado", Estado)
        Cmd.Parameters.AddWithValue("@Referencia", Referencia)
        Cmd.Parameters.AddWithValue("@Recibe", Recibe)
        Cmd.Parameters.AddWithValue("@Telefono", Telefono)
        Cmd.Parameters.AddWithValue("@Celular", Celular)
        Cmd.Parameters.AddWithValue("@Observaciones", Observaciones)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Returns one page of the filtered order list and reports the total page count through ByRef
    ''' PageCount. The first argument is the server and the second the database, the reverse of
    ''' every other method here, so positional callers must swap them.
    ''' </summary>
    Public Function PaginarPedidos(ByVal SRV As String, ByVal BDD As String, ByVal ALM As Integer,
        ByVal PRV As Integer, ByVal EST As String, ByVal FD As Object, ByVal FH As Object, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer) As DataSet

        ' valores por omisión 
        Dim iPageNumber As Integer = 1
        Dim iPageSize As Integer = 50

        Dim DT As New DataSet
        Dim CnnO As New OleDb.OleDbConnection

        ' IsNumeric accepts text such as "2.5", but Int32.TryParse then fails and sets the target
        ' to 0. PageNumber "3" gives 3, "abc" keeps the default 1, and "2.5" gives 0. PageSize
        ' behaves the same way.
        If IsNumeric(PageNumber) Then
            Int32.TryParse(PageNumber, iPageNumber)
        End If
        If IsNumeric(PageSize) Then
            Int32.TryParse(PageSize, iPageSize)
        End If

        gSVR = SRV
        gBDD = BDD

        PrepararConexion(CnnO)

        Using cnn As New OleDb.OleDbConnection(CnnO.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim dc As New OleDb.OleDbCommand
            With dc
                .Connection = cnn
                .CommandType = CommandType.StoredProcedure
                ' No CommandTimeout is set, so this query keeps the default of 30 seconds, unlike
                ' the 60 used by the other adapter methods.
                .CommandText = "sp_PaginarPedidos"
                .Parameters.AddWithValue("@PageSize", iPageSize)
                .Parameters.AddWithValue("@PageNum", iPageNumber)
                ' The output parameter takes its type from the Integer PageCount, and the caller's
                ' incoming value serves only as its initial value. Its place as the third
                ' parameter must match the procedure.
                .Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
                .Parameters.AddWithValue("@Almacen", ALM)
                .Parameters.AddWithValue("@Proveedor", PRV)
                .Parameters.AddWithValue("@Estado", EST)
                .Parameters.AddWithValue("@FechaDesde", FD)
                .Parameters.AddWithValue("@FechaHasta", FH)
            End With
            da.SelectCommand = dc
            da.Fill(DT, "Pedidos")
            ' Output values are readable once Fill has closed its result reader. If the procedure
            ' leaves @PageCount null, converting DBNull to the Integer PageCount throws.
            PageCount = da.SelectCommand.Parameters("@PageCount").Value
        End Using

        Return DT

    End Function

    ''' <summary>
    ''' Returns the rows of sp_ProductosSPPorIdVentaEyProveedor for a sale header id and a supplier.
    ''' </summary>
    Public Function ProductosSobrePedidoPorIdVentaE(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Proveedor As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ProductosSPPorIdVentaEyProveedor")
        Cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        Cmd.Parameters.AddWithValue("@Proveedor", Proveedor)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Runs the same kind of lookup keyed by order header id and supplier instead of a sale header.
    ''' </summary>
    Public Function ProductosSobrePedidoPorIdPedidoE(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Proveedor As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ProductosSPPorIdPedidoEyProveedor")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@Proveedor", Proveedor)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Calls sp_ObtenerNumeroIdPedidoE with a warehouse, a document type, a document number and a
    ''' user. IdPedidoEO is untyped and sent as passed, and reading the result is left to the caller
    ''' through the returned reader.
    ''' </summary>
    Public Function ObtenerNumeroIdPedidoE(ByVal BDD As String, ByVal SVR As String, ByVal ALM As Integer,
                                           ByVal TDD As String, ByVal DOC As Integer, ByVal USR As String, ByVal IdPedidoEO As Object) As OleDb.OleDbDataReader


        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ObtenerNumeroIdPedidoE")

        Cmd.Parameters.AddWithValue("@Almacen", ALM)
        Cmd.Parameters.AddWithValue("@TipoDeDocumento", TDD)
        Cmd.Parameters.AddWithValue("@Documento", DOC)
        Cmd.Parameters.AddWithValue("@Usuario", USR)
        Cmd.Parameters.AddWithValue("@IdPedidoEO", IdPedidoEO)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Sends a header id and a Decimal total to sp_ActualizarFechaYTotalSurtidoPE. No date is
    ''' passed, so any date this updates comes from the procedure itself.
    ''' </summary>
    Public Function ActualizarFechaYTotalSurtidoCE(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal TotalSurtido As Decimal) As OleDb.OleDbDataReader


        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ActualizarFechaYTotalSurtidoPE")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@TotalSurtido", TotalSurtido)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Creates an order header from a warehouse, a supplier and an order date. FechaPedido is
    ''' untyped and bound as passed. The returned reader carries whatever the procedure selects.
    ''' </summary>
    Public Function RegistrarPedidoEncabezado(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Proveedor As Integer, ByVal FechaPedido As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_RegistrarPedidoEncabezado")

        Cmd.Parameters.AddWithValue("@Almacen", Almacen)
        Cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        Cmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Updates header fields through sp_ActualizarRegistroPedidoEncabezado with nine values.
    ''' ModificarPedido calls the same procedure with a different list of twelve, so each list must
    ''' match a parameter order the procedure accepts.
    ''' </summary>
    Public Function ActualizarRegistroPedidoEncabezado(
        ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Proveedor As Integer,
        ByVal Cliente As Integer, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Vendedor As Integer, ByVal Usuario As String,
        ByVal Observaciones As Object, ByVal Estatus As String) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ActualizarRegistroPedidoEncabezado")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        Cmd.Parameters.AddWithValue("@Cliente", Cliente)
        Cmd.Parameters.AddWithValue("@Moneda", Moneda)
        Cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        Cmd.Parameters.AddWithValue("@Vendedor", Vendedor)
        Cmd.Parameters.AddWithValue("@Usuario", Usuario)
        Cmd.Parameters.AddWithValue("@Observaciones", Observaciones)
        Cmd.Parameters.AddWithValue("@Estatus", Estatus)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Adds a line to an order from only the header id and an untyped product. The
    ''' ActualizarRegistroPedidoDetalle overloads send the full field set for a line.
    ''' </summary>
    Public Function RegistrarPedidoDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Producto As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_RegistrarPedidoDetalle")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@Producto", Producto)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' This is the first of two overloads. It takes 16 arguments and sends prices, a Boolean flag
    ''' and sale ids. The other takes 18 and sends cost, user and update time. Visual Basic picks
    ''' between them by argument count and types, and both call sp_ActualizarRegistroPedidoDetalle.
    ''' </summary>
    Public Function ActualizarRegistroPedidoDetalle(
        ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal IdPedidoD As Integer,
        ByVal ClaveProdServ As Object, ByVal Producto As Object, ByVal Descripcion As String,
        ByVal Cantidad As Decimal, ByVal ClaveUnidad As Object, ByVal Moneda As String, ByVal TipoCambio As Decimal,
        ByVal PrecioUnitario As Decimal, ByVal PrecioUnitarioMN As Decimal, ByVal ProductoSobrePedido As Boolean,
        ByVal IdVentaE As Object, ByVal IdVentaD As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ActualizarRegistroPedidoDetalle")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@IdPedidoD", IdPedidoD)
        Cmd.Parameters.AddWithValue("@ClaveProdServ", ClaveProdServ)
        Cmd.Parameters.AddWithValue("@Producto", Producto)
        Cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        Cmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        Cmd.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        Cmd.Parameters.AddWithValue("@Moneda", Moneda)
        Cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        Cmd.Parameters.AddWithValue("@PrecioUnitario", PrecioUnitario)
        Cmd.Parameters.AddWithValue("@PrecioUnitarioMN", PrecioUnitarioMN)
        ' The Boolean is bound as a Boolean parameter, while IdVentaE and IdVentaD are untyped and
        ' bound as passed.
        Cmd.Parameters.AddWithValue("@ProductoSobrePedido", ProductoSobrePedido)
        Cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        Cmd.Parameters.AddWithValue("@IdVentaD", IdVentaD)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Reassigns the customer of an order. Cliente is untyped and goes through
    ''' oProcGenerales.ValidaNulosCampoN with True before binding, unlike the header id.
    ''' </summary>
    Public Function RegrabarClienteDePedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Cliente As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_RegrabarClienteDePedido")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Reassigns the supplier of an order; Proveedor passes through ValidaNulosCampoN with True,
    ''' just as Cliente does above.
    ''' </summary>
    Public Function RegrabarProveedorDePedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Proveedor As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_RegrabarProveedorDePedido")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@Proveedor", oProcGenerales.ValidaNulosCampoN(Proveedor, True))

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    Public Function RegrabarVendedorDePedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Proveedor As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_RegrabarVendedorDePedido")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@Proveedor", oProcGenerales.ValidaNulosCampoN(Proveedor, True))

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Rewrites the customer, the seller and the notes in one call. The two ids go through
    ''' ValidaNulosCampoN with True, and the notes go through ValidaNulosCampoA with False.
    ''' </summary>
    Public Function RegrabarGeneralesPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Cliente As Object, ByVal Vendedor As Object, ByVal Observaciones As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_RegrabarGeneralesPedido")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        Cmd.Parameters.AddWithValue("@Vendedor", oProcGenerales.ValidaNulosCampoN(Vendedor, True))
        Cmd.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, False))

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' This 18-argument overload has the same parameter list as ModificarPedidoDetalle, so both
    ''' send the same values to the same procedure.
    ''' </summary>
    Public Function ActualizarRegistroPedidoDetalle(
     ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal IdPedidoD As Integer,
     ByVal NoIdentificacion As Object, ByVal Producto As String, ByVal Descripcion As String, ByVal ClaveProdServ As Object,
     ByVal CodigoAlterno As Object, ByVal ClaveUnidad As Object, ByVal Moneda As String, ByVal TipoCambio As Decimal,
     ByVal Cantidad As Decimal, ByVal CostoMN As Decimal, ByVal Usuario As String, ByVal FechaDeActualizacion As DateTime,
     ByVal IdPedidoEO As Object, ByVal IdPedidoDO As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ActualizarRegistroPedidoDetalle")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@IdPedidoD", IdPedidoD)
        Cmd.Parameters.AddWithValue("@NoIdentificacion", NoIdentificacion)
        Cmd.Parameters.AddWithValue("@Producto", Producto)
        Cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        Cmd.Parameters.AddWithValue("@ClaveProdServ", ClaveProdServ)
        Cmd.Parameters.AddWithValue("@CodigoAlterno", CodigoAlterno)
        Cmd.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        Cmd.Parameters.AddWithValue("@Moneda", Moneda)
        Cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        Cmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        Cmd.Parameters.AddWithValue("@CostoMN", CostoMN)
        Cmd.Parameters.AddWithValue("@Usuario", Usuario)
        Cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        Cmd.Parameters.AddWithValue("@IdPedidoEO", IdPedidoEO)
        Cmd.Parameters.AddWithValue("@IdPedidoDO", IdPedidoDO)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Deletes an order by header id; the reader returns whatever the procedure selects.
    ''' </summary>
    Public Function BorrarPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_BorrarPedido")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Deletes one order line and reports the outcome as a Boolean read from the first row's
    ''' Resultado column, instead of returning a reader.
    ''' </summary>
    Public Function BorrarRegistro(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal IdPedidoD As Integer) As Boolean

        Dim ResultadoPA As Boolean = False
        Dim Rs As OleDb.OleDbDataReader = Nothing

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection

        Cmd = Nothing
        Cnn = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_BorrarProductoPedido")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@IdPedidoD", IdPedidoD)

        AbrirConexion(Cnn)

        ' Only execution and reading sit inside the Try, so failures in PrepararConexion or
        ' AbrirConexion still propagate to the caller.
        Try
            Rs = Cmd.ExecuteReader
            ' The result is True only when the first row says OK. NOK, any other text, no rows, or
            ' an exception all leave it False. A null Resultado makes the late-bound comparison
            ' throw, which the Catch also turns into False.
            If Rs.HasRows Then
                Rs.Read()
                If Rs("Resultado") = "NOK" Then
                    ResultadoPA = False
                ElseIf Rs("Resultado") = "OK" Then
                    ResultadoPA = True
                End If
            End If
        Catch ex As Exception
            ResultadoPA = False
        Finally
            If Rs IsNot Nothing Then
                Rs.Close()
            End If
            Cnn.Close()
        End Try

        Return ResultadoPA

    End Function

    ''' <summary>
    ''' Removes all lines of an order in one call, whereas BorrarPedidoDetalle and BorrarRegistro
    ''' each remove a single line.
    ''' </summary>
    Public Function BorrarProductosDePedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_BorrarProductosDePedido")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Removes one line by header id and line id and returns the procedure's reader. BorrarRegistro
    ''' calls sp_BorrarProductoPedido with the same two ids and returns a Boolean.
    ''' </summary>
    Public Function BorrarPedidoDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal IdPedidoD As Integer) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_BorrarPedidoDetalle")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@IdPedidoD", IdPedidoD)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Sends twelve header values to sp_ActualizarRegistroPedidoEncabezado, the same procedure that
    ''' ActualizarRegistroPedidoEncabezado calls with nine. Only OrdenDeCompra passes through
    ''' ValidaNulosCampoA. FechaPedido is untyped and bound as passed.
    ''' </summary>
    Public Function ModificarPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Almacen As Integer,
                                    ByVal Proveedor As Integer, ByVal Fecha As DateTime,
                                    ByVal OrdenDeCompra As Object, ByVal FechaPedido As Object, ByVal TotalPedido As Decimal,
                                    ByVal Moneda As String, ByVal TipoCambio As Decimal,
                                    ByVal Situacion As String, ByVal Usuario As String, ByVal FechaDeActualizacion As DateTime
                                    ) As OleDb.OleDbDataReader


        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ActualizarRegistroPedidoEncabezado")

        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@Almacen", Almacen)
        Cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        Cmd.Parameters.AddWithValue("@Fecha", Fecha)
        Cmd.Parameters.AddWithValue("@OrdenDeCompra", oProcGenerales.ValidaNulosCampoA(OrdenDeCompra, True))
        Cmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        Cmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        Cmd.Parameters.AddWithValue("@Moneda", Moneda)
        Cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        Cmd.Parameters.AddWithValue("@Situacion", Situacion)
        Cmd.Parameters.AddWithValue("@Usuario", Usuario)
        Cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Sends the same 18-value list as the second ActualizarRegistroPedidoDetalle overload, so a
    ''' change to the procedure's parameters affects both methods.
    ''' </summary>
    Public Function ModificarPedidoDetalle(
        ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal IdPedidoD As Integer,
        ByVal NoIdentificacion As Object, ByVal Producto As String, ByVal Descripcion As String, ByVal ClaveProdServ As Object,
        ByVal CodigoAlterno As Object, ByVal ClaveUnidad As Object, ByVal Moneda As String, ByVal TipoCambio As Decimal,
        ByVal Cantidad As Decimal, ByVal CostoMN As Decimal, ByVal Usuario As String, ByVal FechaDeActualizacion As DateTime,
        ByVal IdPedidoEO As Object, ByVal IdPedidoDO As Object) As OleDb.OleDbDataReader

        Dim Cmd As New OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection
        Dim Rs As OleDb.OleDbDataReader

        Cmd = Nothing
        Cnn = Nothing
        Rs = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)

        PrepararComandoPA(Cnn, Cmd, "sp_ActualizarRegistroPedidoDetalle")

        ' Positional binding again: the header id and line id lead, and IdPedidoEO and IdPedidoDO
        ' close the list.
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Cmd.Parameters.AddWithValue("@IdPedidoD", IdPedidoD)
        Cmd.Parameters.AddWithValue("@NoIdentificacion", NoIdentificacion)
        Cmd.Parameters.AddWithValue("@Producto", Producto)
        Cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        Cmd.Parameters.AddWithValue("@ClaveProdServ", ClaveProdServ)
        Cmd.Parameters.AddWithValue("@CodigoAlterno", CodigoAlterno)
        Cmd.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        Cmd.Parameters.AddWithValue("@Moneda", Moneda)
        Cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        Cmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        Cmd.Parameters.AddWithValue("@CostoMN", CostoMN)
        Cmd.Parameters.AddWithValue("@Usuario", Usuario)
        Cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        Cmd.Parameters.AddWithValue("@IdPedidoEO", IdPedidoEO)
        Cmd.Parameters.AddWithValue("@IdPedidoDO", IdPedidoDO)

        AbrirConexion(Cnn)

        Rs = EjecutarLector(Cnn, Cmd)

        Return Rs

    End Function

    ''' <summary>
    ''' Builds a report DataSet with four named tables, filled one reader at a time on a single open
    ''' connection.
    ''' </summary>
    Public Function RSDatosPedidoDS(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As DataSet

        Dim DS As New DataSet
        Dim Cnn As New OleDb.OleDbConnection
        Dim Cmd As New OleDb.OleDbCommand

        ' The tables are created empty first so each reader can be loaded into one by name.
        ' Logotipo is not loaded in this method, so it reaches the caller with no columns or rows.
        DS.Tables.Add("Membrete")
        DS.Tables.Add("Logotipo")
        DS.Tables.Add("Leyenda")
        DS.Tables.Add("Pedido")

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)
        ' The connection is opened here before the command is built, the reverse of the reader
        ' methods above. The same Cnn and Cmd serve all three procedures.
        AbrirConexion(Cnn)
        Try
        PrepararComandoPA(Cnn, Cmd, "sp_PedidoEncabezado")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        ' Each Using block closes its reader before the next ExecuteReader, because a connection
        ' serves only one open reader at a time.
        Using rs As OleDb.OleDbDataReader = Cmd.ExecuteReader
            ' When a procedure returns no rows, its table is skipped and stays without columns, so
            ' callers should check Rows.Count before reading fields.
            If rs.HasRows Then
                DS.Tables("Membrete").Load(rs)
            End If
        End Using

        ' PrepararComandoPA is called again with the same Cmd before each procedure, and
        ' @IdPedidoE is added each time.
        PrepararComandoPA(Cnn, Cmd, "sp_PedidoLeyenda")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Using rs As OleDb.OleDbDataReader = Cmd.ExecuteReader
            If rs.HasRows Then
                DS.Tables("Leyenda").Load(rs)
            End If
        End Using

        PrepararComandoPA(Cnn, Cmd, "sp_PedidoDatosCompletos")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        ' sp_PedidoDatosCompletos also feeds RSDatosPedidoHDS, where its rows go to Cotizacion
        ' instead of Pedido.
        Using rs As OleDb.OleDbDataReader = Cmd.ExecuteReader
            If rs.HasRows Then
                DS.Tables("Pedido").Load(rs)
            End If
        End Using
        Finally
            Cnn.Close()
        End Try

        Return DS

    End Function

    ''' <summary>
    ''' Builds the header and order tables. The order rows are loaded first because the warehouse
    ''' for the report header is read from them.
    ''' </summary>
    Public Function RSDatosPedidoHDS(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As DataSet

        Dim DS As New DataSet
        Dim Cnn As New OleDb.OleDbConnection
        Dim Cmd As New OleDb.OleDbCommand

        DS.Tables.Add("Encabezado")
        DS.Tables.Add("Cotizacion")

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)
        AbrirConexion(Cnn)
        Try

        PrepararComandoPA(Cnn, Cmd, "sp_PedidoDatosCompletos")
        Cmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        Using rs As OleDb.OleDbDataReader = Cmd.ExecuteReader
            If rs.HasRows Then
                DS.Tables("Cotizacion").Load(rs)
            End If
        End Using

        ' Contains is true here because the table was added above, so the row count decides
        ' whether the header query runs. An order with no rows gives an empty Encabezado.
        If DS.Tables.Contains("Cotizacion") Then
            If DS.Tables("Cotizacion").Rows.Count > 0 Then
                Dim iAlm = 0
                ' iAlm is inferred as Integer from its initializer, so the Almacen value of the
                ' first row is converted to Integer, and a null Almacen throws here. Only the
                ' first row counts: if three rows all carry warehouse 2, iAlm is 2.
                iAlm = DS.Tables("Cotizacion").Rows(0)("Almacen")

                PrepararComandoPA(Cnn, Cmd, "sp_EncabezadoDeReportes")
                Cmd.Parameters.AddWithValue("@Almacen", iAlm)
                ' This second reader opens only after the Cotizacion reader's Using block has
                ' closed, and it loads the report header for that warehouse into Encabezado.
                Using rs As OleDb.OleDbDataReader = Cmd.ExecuteReader
                    If rs.HasRows Then
                        DS.Tables("Encabezado").Load(rs)
                    End If
                End Using
            End If
        End If
        Finally
            Cnn.Close()
        End Try

        Return DS

    End Function


End Class
End Namespace
