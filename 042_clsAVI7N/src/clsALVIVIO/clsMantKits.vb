' Calls the product-kit stored procedures: stock lookup for kit products, filtered kit listings, a
' per-Almacen document lookup, paged listings, and adding or removing sub-products. Every method
' except PaginarKits sets gBDD and gSVR, prepares the connection and command through the shared
' helpers, and returns an open reader with CommandBehavior.CloseConnection. PaginarKits builds its
' own command, returns a filled DataSet and reports the page count through a ByRef argument.
Imports System.Data.OleDb
Imports clsProcGenerales

Namespace clsALVIVIO
Public Class clsMantKits
    Public Function ConsultaExistenciaParaKits(ByVal BDD As String, ByVal SVR As String, ByVal Productos As Object) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_ExistenciasPorProductoParaKit")
        ' Productos is an Object, so AddWithValue infers the OleDb type from whatever runtime
        ' value the caller supplies.
        comando.Parameters.AddWithValue("@Productos", Productos)
        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaKits(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Situacion As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_ConsultaProductosKit")
        comando.Parameters.AddWithValue("@Almacen", Almacen)
        comando.Parameters.AddWithValue("@Situacion", Situacion)
        ' Both dates are Object, so their OleDb types likewise follow the runtime values passed.
        comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ObtenerDocumentoUnicoKits(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_ObtenerDocumentoUnicoKits")
        comando.Parameters.AddWithValue("@Almacen", Almacen)
        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Takes the server before the database, the reverse of every other method here, so callers
    ''' cannot reuse the usual argument order.
    ''' </summary>
    Public Function PaginarKits(ByVal SRV As String, ByVal BDD As String,
                       ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Almacen As Integer, ByVal Situacion As Integer,
                      ByVal FechaDesde As Object, ByVal FechaHasta As Object) As DataSet

        Dim Items As New DataSet
        Dim Conector As New OleDbConnection, Adaptador As OleDbDataAdapter, Comando As OleDbCommand

        Dim npageNumber As Int32 = 1
        Dim npageSize As Int32 = 50
        ' IsNumeric accepts values Int32.TryParse rejects, and a failed TryParse sets its target
        ' to 0: "2.5" or "9999999999" leaves npageNumber at 0, while "abc" or Nothing keeps the
        ' default 1 (and 50 for the size).
        If IsNumeric(PageNumber) Then Int32.TryParse(CStr(PageNumber), npageNumber)
        If IsNumeric(PageSize) Then Int32.TryParse(CStr(PageSize), npageSize)

        gSVR = SRV
        gBDD = BDD
        ' Conector supplies only a connection string; the Using block makes its own connection
        ' from it and disposes that connection on exit, even after an exception.
        PrepararConexion(Conector)
        Using SQLConnection As New OleDbConnection(Conector.ConnectionString)


            Adaptador = New OleDbDataAdapter
            Comando = New OleDbCommand
            Comando.Connection = SQLConnection
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandText = "sp_PaginarKitsDeProductos"
            ' OleDb binds these seven parameters by position, so their order must match
            ' sp_PaginarKitsDeProductos.
            Comando.Parameters.AddWithValue("@PageSize", npageSize)
            Comando.Parameters.AddWithValue("@PageNum", npageNumber)
            Comando.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            Comando.Parameters.AddWithValue("@Almacen", Almacen)
            Comando.Parameters.AddWithValue("@Situacion", Situacion)
            Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
            Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

            Adaptador.SelectCommand = Comando
            ' Fill opens the closed connection itself, loads the rows into the table "Kits" and
            ' closes it again; output values become readable only after that.
            Adaptador.Fill(Items, "Kits")
            ' The output is converted with CInt and written to the ByRef PageCount, so the caller
            ' receives the count after the call returns.
            PageCount = CInt(Adaptador.SelectCommand.Parameters("@PageCount").Value)

        End Using

        Return Items

    End Function
    Public Function BorrarSubProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdKitE As Integer, ByVal IdKitD As Integer) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_BorrarSubProductoKit")
        comando.Parameters.AddWithValue("@IdKitE", IdKitE)
        ' Both ids are bound in this order and passed to the procedure unchecked.
        comando.Parameters.AddWithValue("@IdKitD", IdKitD)
        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function RegistraSubProductoKit(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Producto As Object, ByVal Cantidad As Decimal) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_RegistraSubProductoKit")
        comando.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        comando.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        ' The Producto argument is bound under the name @IdProducto, and Cantidad keeps its
        ' Decimal type.
        comando.Parameters.AddWithValue("@IdProducto", Producto)
        comando.Parameters.AddWithValue("@Cantidad", Cantidad)
        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
