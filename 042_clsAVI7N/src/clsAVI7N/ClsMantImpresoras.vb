' Maintains printer assignments for cash registers and quoting stations by calling SQL stored
' procedures over OLE DB. Each method stores the caller's database and server in the shared gBDD
' and gSVR, prepares a connection and a stored-procedure command, binds its keys and opens the
' connection. It then returns a data reader opened with CommandBehavior.CloseConnection, so
' closing that reader also releases the connection. The only instance state is a helper from
' clsProcGenerales, which the rewrite method uses to pass its free-form values through
' ValidaNulosCampoA.
Imports System.Data.OleDb
Imports clsProcGenerales
Namespace clsAVI7N

Public Class clsMantImpresoras
    ' Declaramos los objetos
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    ' Procedimiento que Desasigna la Impresora
    Public Function DesasignarImpresora(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Almacen As Integer, _
                                 ByVal Caja As Integer, _
                                 ByVal Impresora As Integer) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        ' cmAVI is Nothing after this, so it can only be used because PrepararComandoPA assigns it
        ' through its argument.
        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_DesasignarImpresora")

        ' OLE DB binds these by position, so warehouse, register and printer must stay in the
        ' procedure's own parameter order.
        cmAVI.Parameters.AddWithValue("@Almacen", Almacen)
        cmAVI.Parameters.AddWithValue("@Caja", Caja)
        cmAVI.Parameters.AddWithValue("@Impresora", Impresora)

        AbrirConexion(cnAVI)
        ' The procedure runs inside ExecuteReader; the connection stays open until the caller
        ' closes the returned reader.
        Return cmAVI.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    'Consulta la Lista de Impresoras Asignadas
    Public Function ListaDeImpresorasAsignadasCaja(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Almacen As Integer, _
                                 ByVal Caja As Integer) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        ' Warehouse and register together select which assignments the reader returns.
        PrepararComandoPA(cnAVI, cmAVI, "sp_ImpresorasAsignadasPorAlmacenYCaja")

        cmAVI.Parameters.AddWithValue("@Almacen", Almacen)
        cmAVI.Parameters.AddWithValue("@Caja", Caja)

        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    'Consulta la Lista de Impresoras Asignadas
    Public Function ListaDeImpresorasAsignadasCotizador(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Almacen As Integer, _
                                 ByVal Cotizador As Integer) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        ' The quoting-station list uses its own procedure and binds Cotizador where the register
        ' query binds Caja, so the two lists never come from the same query.
        PrepararComandoPA(cnAVI, cmAVI, "sp_ImpresorasAsignadasPorCotizador")

        cmAVI.Parameters.AddWithValue("@Almacen", Almacen)
        cmAVI.Parameters.AddWithValue("@Cotizador", Cotizador)

        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ' Procedimiento que Regraba la Impresora Asignada
    Public Function RegrabarImpresorasAsignadas(ByVal BDD As String, _
                                 ByVal SVR As String, _
                                 ByVal Almacen As Integer, _
                                 ByVal Caja As Integer, _
                                 ByVal Secuencia As Integer, _
                                 ByVal TipoDeImpresion As Object, _
                                 ByVal SeleccionarImpresora As Boolean, _
                                 ByVal NombreImpresora As Object, _
                                 ByVal RutaImpresora As Object) As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_RegrabarImpresorasAsignadas")

        cmAVI.Parameters.AddWithValue("@Almacen", Almacen)
        cmAVI.Parameters.AddWithValue("@Caja", Caja)
        cmAVI.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' The three Object values go through ValidaNulosCampoA with True before binding, while the
        ' integer keys and SeleccionarImpresora are bound as given; the seven calls must keep the
        ' procedure's positional order.
        cmAVI.Parameters.AddWithValue("@TipoDeImpresion", oProcGenerales.ValidaNulosCampoA(TipoDeImpresion, True))
        cmAVI.Parameters.AddWithValue("@SeleccionarImpresora", SeleccionarImpresora)
        cmAVI.Parameters.AddWithValue("@NombreImpresora", oProcGenerales.ValidaNulosCampoA(NombreImpresora, True))
        cmAVI.Parameters.AddWithValue("@RutaImpresora", oProcGenerales.ValidaNulosCampoA(RutaImpresora, True))

        AbrirConexion(cnAVI)
        ' The rewrite runs inside ExecuteReader, and the open reader goes back to the caller along
        ' with the connection.
        Return cmAVI.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
