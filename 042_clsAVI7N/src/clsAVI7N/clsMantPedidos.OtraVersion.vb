' Wraps the order stored procedures: queries, header and detail inserts, deletions and updates.
' Each method that returns a reader makes the same calls in the same order: assign gBDD and gSVR,
' call PrepararConexion, call PrepararComandoPA with the procedure name, add the positional
' parameters, call AbrirConexion, then call ExecuteReader with CommandBehavior.CloseConnection.
' The DS methods skip PrepararComandoPA and AbrirConexion. They copy the prepared connection
' string into a new connection, build the command by hand and let an OleDbDataAdapter fill a
' DataSet. BorrarRegistro alone reads its own result and returns a Boolean, closing both reader
' and connection before it returns.
#Region "Imports"

Imports System.Data.OleDb
Imports clsProcGenerales.clsProcGenerales

#End Region

Namespace clsAVI7N
''' <summary>
''' Every method assigns the shared gBDD and gSVR before preparing its connection. Each call
''' therefore targets the database and server passed in, and replaces whatever the previous call
''' left there. OLE DB binds stored-procedure parameters by position, not by name, so each
''' AddWithValue sequence must follow the procedure's parameter order. Methods that return an
''' OleDbDataReader leave the connection open behind it until the reader is closed; the caller owns
''' the reader and must close it.
''' </summary>
Public Class clsMantPedidos

#Region "Consultas"

    ''' <summary>
    ''' FD and FH are Object so a caller can pass DBNull.Value instead of a date.
    ''' </summary>
    Public Function ConsultaPedidos(ByVal BDD As String, ByVal SVR As String, ByVal ALM As Integer, ByVal PRV As Integer,
                                    ByVal EST As String, ByVal FD As Object, ByVal FH As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        ' The instances created above are discarded here. PrepararConexion and PrepararComandoPA
        ' receive Nothing and must assign both, since oCmd is used right after.
        oConn = Nothing
        oCmd = Nothing

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_ConsultaPedidos")
        ' The order of these five parameters must match sp_ConsultaPedidos. A swap between two
        ' parameters of compatible type is sent without error but to the wrong parameter.
        oCmd.Parameters.AddWithValue("@Almacen", ALM)
        ' ALM and PRV are Integer, so among these filters only FD and FH can be passed as
        ' DBNull.Value.
        oCmd.Parameters.AddWithValue("@Proveedor", PRV)
        oCmd.Parameters.AddWithValue("@Estado", EST)
        oCmd.Parameters.AddWithValue("@FechaDesde", FD)
        oCmd.Parameters.AddWithValue("@FechaHasta", FH)
        AbrirConexion(oConn)
        ' oConn is a local variable, so once this returns the reader is the only handle through
        ' which the connection can be closed.
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Runs the same procedure that DSConsultaPedidoCompleto loads into a DataSet. This form
    ''' streams rows and holds the connection open until the caller closes the reader.
    ''' </summary>
    Public Function ConsultaPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_ConsultaPedido")
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns a detached DataSet, so the rows stay usable after the connection is disposed.
    ''' oConexion only supplies the connection string that PrepararConexion sets.
    ''' </summary>
    Public Function DSConsultaPedidoCompleto(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As DataSet
        Dim oDSCompleto As New DataSet
        Dim oConexion As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        ' Nothing opens oConexion. Only its ConnectionString is read, and oConnAV is the
        ' connection that actually reaches the server.
        PrepararConexion(oConexion)

        ' Fill opens and closes oConnAV itself, and Using disposes it even when Fill throws.
        Using oConnAV As New OleDbConnection(oConexion.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = oConnAV
            ' The command is built by hand rather than through PrepararComandoPA, so its
            ' connection, type and timeout are all set explicitly here.
            oCmd.CommandType = CommandType.StoredProcedure
            ' Seconds; twice the OLE DB default of 30 before a timeout exception is raised.
            oCmd.CommandTimeout = 60

            oCmd.CommandText = "sp_ConsultaPedido"
            ' This is the only parameter, so sp_ConsultaPedido receives exactly the same argument
            ' list as in ConsultaPedido.
            oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
            oDA.SelectCommand = oCmd
            ' Callers read the table by the name "PedidoEyD". If the procedure returns more than
            ' one result set, the extra tables are named "PedidoEyD1", "PedidoEyD2" and so on.
            oDA.Fill(oDSCompleto, "PedidoEyD")
        End Using

        Return oDSCompleto
    End Function
    ''' <summary>
    ''' Fills two tables, "Pedidos" and "Productos", on the same connection and with the same
    ''' command object.
    ''' </summary>
    Public Function DSConsultaPedidoPorTraspaso(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As DataSet
        Dim oDSCompleto As New DataSet
        Dim oConexion As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)

        Using oConnAV As New OleDbConnection(oConexion.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = oConnAV
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 60

            oCmd.CommandText = "sp_ConsultaPedidosPorTraspaso"
            oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
            oDA.SelectCommand = oCmd
            ' Fill opens oConnAV when it finds it closed and closes it again afterwards, so each
            ' of the two Fill calls opens the connection separately.
            oDA.Fill(oDSCompleto, "Pedidos")

            ' The command keeps its @IdPedidoE parameter. sp_ConsultaProductosParaTraspaso
            ' therefore receives the same order id as its first positional parameter, and must
            ' accept exactly that parameter list.
            oCmd.CommandText = "sp_ConsultaProductosParaTraspaso"
            oDA.SelectCommand = oCmd
            ' This table matches what DSConsultaProductosParaTraspaso returns alone for the same
            ' id, since both run sp_ConsultaProductosParaTraspaso with @IdPedidoE as the only
            ' parameter.
            oDA.Fill(oDSCompleto, "Productos")
        End Using

        Return oDSCompleto
    End Function
    ''' <summary>
    ''' PRO is a String product key and the single parameter of sp_PedidosPorProducto. Each call
    ''' returns a new reader on its own connection.
    ''' </summary>
    Public Function ConsultaPedidosPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal PRO As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_PedidosPorProducto")
        oCmd.Parameters.AddWithValue("@Producto", PRO)
        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns only the "Productos" table that DSConsultaPedidoPorTraspaso builds after its
    ''' "Pedidos" table, using the same procedure and parameter.
    ''' </summary>
    Public Function DSConsultaProductosParaTraspaso(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As DataSet
        Dim oDSCompleto As New DataSet
        Dim oConexion As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConexion)

        Using oConnAV As New OleDbConnection(oConexion.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = oConnAV
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 60

            oCmd.CommandText = "sp_ConsultaProductosParaTraspaso"
            oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
            oDA.SelectCommand = oCmd
            ' Fill creates the "Productos" table from the result schema even when the procedure
            ' returns no rows, so callers can index it by name without checking that it exists.
            oDA.Fill(oDSCompleto, "Productos")
        End Using

        Return oDSCompleto
    End Function
    Public Function ConsultaProductosPorPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_ConsultaProductosPorPedido")
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' IdPedidoEO is Object so DBNull.Value can be passed in place of an id.
    ''' </summary>
    Public Function ObtenerNumeroIdPedidoE(ByVal BDD As String, ByVal SVR As String, ByVal ALM As Integer, ByVal TDD As String,
                                                    ByVal DOC As Integer, ByVal USR As String, ByVal IdPedidoEO As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_ObtenerNumeroIdPedidoE")
        ' Five values go out in this order: ALM, TDD, DOC, USR and IdPedidoEO. Whatever the
        ' procedure produces comes back only as rows of the returned reader.
        oCmd.Parameters.AddWithValue("@Almacen", ALM)
        oCmd.Parameters.AddWithValue("@TipoDeDocumento", TDD)
        oCmd.Parameters.AddWithValue("@Documento", DOC)
        oCmd.Parameters.AddWithValue("@Usuario", USR)
        oCmd.Parameters.AddWithValue("@IdPedidoEO", IdPedidoEO)
        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function ActualizarFechaYTotalSurtidoCE(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal TotalSurtido As Decimal) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_ActualizarFechaYTotalSurtidoPE")
        ' Only the id and TotalSurtido are sent. No date value is passed from this method.
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        oCmd.Parameters.AddWithValue("@TotalSurtido", TotalSurtido)
        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

#End Region

#Region "Inserciones"

    Public Function RegistrarPedidoEncabezado(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Proveedor As Integer,
                                      ByVal Fecha As Date, ByVal OrdenDeCompra As Object, ByVal FechaPedido As Object, ByVal FechaSurtido As Object,
                                      ByVal TotalPedido As Decimal, ByVal TotalSurido As Decimal, ByVal FechaFactura As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_RegistrarPedidoEncabezado")
        ' The procedure receives six values in the order added below. Fecha is a Date and cannot
        ' carry DBNull, while OrdenDeCompra and FechaPedido are Object and can.
        oCmd.Parameters.AddWithValue("@Almacen", Almacen)
        oCmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        oCmd.Parameters.AddWithValue("@Fecha", Fecha)
        oCmd.Parameters.AddWithValue("@OrdenDeCompra", OrdenDeCompra)
        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)

        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function ActualizarRegistroPedidoEncabezado(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Almacen As Integer, ByVal Proveedor As Integer,
                                      ByVal Fecha As Date, ByVal OrdenDeCompra As Object, ByVal FechaPedido As Object, ByVal TotalPedido As Decimal, Moneda As String,
                                      ByVal TipoCambio As Decimal, ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_ActualizarRegistroPedidoEncabezado")
        ' IdPedidoE comes first, then the same six header fields that RegistrarPedidoEncabezado
        ' sends, then Moneda, TipoCambio, Usuario and FechaDeActualizacion, for eleven values in
        ' all.
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        oCmd.Parameters.AddWithValue("@Almacen", Almacen)
        oCmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        oCmd.Parameters.AddWithValue("@Fecha", Fecha)
        oCmd.Parameters.AddWithValue("@OrdenDeCompra", OrdenDeCompra)
        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function RegistrarPedidoDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_RegistrarPedidoDetalle")
        ' Only the header id is sent. No per-product values go through this call.
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)

        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function ActualizarRegistroPedidoDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal IdPedidoD As Integer, ByVal NoIdentificacion As Object,
                                      ByVal Producto As String, ByVal Descripcion As String, ByVal ClaveProdServ As Object, ByVal CodigoAlterno As Object, ByVal ClaveUnidad As Object,
                                      ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Cantidad As Decimal, ByVal CostoMN As Decimal,
                                      ByVal Usuario As String, ByVal FechaDeActualizacion As Date, ByVal IdPedidoEO As Object, ByVal IdPedidoDO As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_ActualizarRegistroPedidoDetalle")
        ' Sixteen values are sent in this order. IdPedidoEO and IdPedidoDO are Object so that
        ' DBNull.Value can take their place, as can NoIdentificacion, ClaveProdServ, CodigoAlterno
        ' and ClaveUnidad.
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        oCmd.Parameters.AddWithValue("@IdPedidoD", IdPedidoD)
        oCmd.Parameters.AddWithValue("@NoIdentificacion", NoIdentificacion)
        oCmd.Parameters.AddWithValue("@Producto", Producto)
        oCmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        oCmd.Parameters.AddWithValue("@ClaveProdServ", ClaveProdServ)
        oCmd.Parameters.AddWithValue("@CodigoAlterno", CodigoAlterno)
        oCmd.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        oCmd.Parameters.AddWithValue("@CostoMN", CostoMN)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        oCmd.Parameters.AddWithValue("@IdPedidoEO", IdPedidoEO)
        oCmd.Parameters.AddWithValue("@IdPedidoDO", IdPedidoDO)

        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

#End Region

#Region "Bajas"

    Public Function BorrarPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_BorrarPedido")
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns True only when the first row's Resultado is "OK". "NOK", any other value, an empty
    ''' result, or an exception while executing or reading all give False. Exceptions from preparing
    ''' or opening the connection happen before the Try and reach the caller.
    ''' </summary>
    Public Function BorrarRegistro(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal IdPedidoD As Integer) As Boolean
        Dim resultado As Boolean = False
        Dim dr As OleDbDataReader = Nothing
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_BorrarProductoPedido")
        ' Unlike the other deletions, the target row is chosen by two ids, with the header id
        ' first and the detail id second.
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        oCmd.Parameters.AddWithValue("@IdPedidoD", IdPedidoD)
        AbrirConexion(oConn)

        Try
            ' CloseConnection is not passed here. This method keeps ownership of the connection
            ' and closes it in Finally instead of handing a reader to the caller.
            dr = oCmd.ExecuteReader
            ' Only the first row is read; any later rows are ignored.
            If dr.HasRows Then
                dr.Read()
                ' Item returns Object, so these comparisons rely on late binding. A value that
                ' cannot be compared with a string throws, and the Catch turns that into False.
                If dr.Item("Resultado") = "NOK" Then
                    resultado = False
                ElseIf dr.Item("Resultado") = "OK" Then
                    resultado = True
                End If
            End If
        Catch ex As Exception
            resultado = False
        Finally
            ' dr is still Nothing if ExecuteReader threw, which is why it is checked. The reader
            ' is closed before the connection so the result set is released first.
            If dr IsNot Nothing Then dr.Close()
            ' oConn was assigned by PrepararConexion before the Try and opened by AbrirConexion,
            ' so it is not Nothing when this line runs.
            oConn.Close()
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Takes only the header id and returns a reader. BorrarRegistro instead targets one detail row
    ''' by header and detail ids and returns a Boolean.
    ''' </summary>
    Public Function BorrarProductosDePedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_BorrarProductosDePedido")
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

#End Region

#Region "Modificaciones"

    Public Function ModificarPedido(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal Almacen As Integer, ByVal Proveedor As Integer,
                                      ByVal Fecha As Date, ByVal OrdenDeCompra As Object, ByVal FechaPedido As Object,
                                      ByVal TotalPedido As Decimal, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Situacion As String,
                                      ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        ' Calls the same procedure as ActualizarRegistroPedidoEncabezado but adds @Situacion, so
        ' twelve values are sent by position instead of eleven.
        PrepararComandoPA(oConn, oCmd, "sp_ActualizarRegistroPedidoEncabezado")
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        oCmd.Parameters.AddWithValue("@Almacen", Almacen)
        oCmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        oCmd.Parameters.AddWithValue("@Fecha", Fecha)
        ' OrdenDeCompra goes through ValidaNulosCampoA here, while
        ' ActualizarRegistroPedidoEncabezado sends it unchanged.
        oCmd.Parameters.AddWithValue("@OrdenDeCompra", oProcGenerales.ValidaNulosCampoA(OrdenDeCompra, True))
        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        ' @Situacion sits between @TipoCambio and @Usuario. Moving it would shift @Usuario and
        ' @FechaDeActualizacion into the wrong positional slots.
        oCmd.Parameters.AddWithValue("@Situacion", Situacion)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Sends the same procedure and parameter sequence as ActualizarRegistroPedidoDetalle. Both
    ''' methods must change together with sp_ActualizarRegistroPedidoDetalle.
    ''' </summary>
    Public Function ModificarPedidoDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdPedidoE As Integer, ByVal IdPedidoD As Integer, ByVal NoIdentificacion As Object,
                                      ByVal Producto As String, ByVal Descripcion As String, ByVal ClaveProdServ As Object, ByVal CodigoAlterno As Object, ByVal ClaveUnidad As Object,
                                      ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Cantidad As Decimal, ByVal CostoMN As Decimal,
                                      ByVal Usuario As String, ByVal FechaDeActualizacion As Date, ByVal IdPedidoEO As Object, ByVal IdPedidoDO As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_ActualizarRegistroPedidoDetalle")
        oCmd.Parameters.AddWithValue("@IdPedidoE", IdPedidoE)
        oCmd.Parameters.AddWithValue("@IdPedidoD", IdPedidoD)
        oCmd.Parameters.AddWithValue("@NoIdentificacion", NoIdentificacion)
        oCmd.Parameters.AddWithValue("@Producto", Producto)
        oCmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        oCmd.Parameters.AddWithValue("@ClaveProdServ", ClaveProdServ)
        oCmd.Parameters.AddWithValue("@CodigoAlterno", CodigoAlterno)
        oCmd.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        oCmd.Parameters.AddWithValue("@CostoMN", CostoMN)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        oCmd.Parameters.AddWithValue("@IdPedidoEO", IdPedidoEO)
        oCmd.Parameters.AddWithValue("@IdPedidoDO", IdPedidoDO)

        AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

#End Region

End Class
End Namespace
