' Wraps a set of stored procedures for currency types: several list queries, single-record
' lookups, data for a given Almacen, Caja and Operacion, an insert, an update, a delete and a
' consecutive-number query. Each reader-returning method first writes BDD and SVR into the shared
' gBDD and gSVR. It then calls PrepararConexion, PrepararComandoPA and AbrirConexion in that
' order, runs the command and hands the open reader to the caller. The two DataSet methods run
' their query on a connection scoped to a Using block and let the adapter fill the result, so no
' open connection leaves them. BorrarDatosTipoDeMoneda is the only method that returns a value
' rather than rows, and it closes its connection before returning.
Option Explicit On
Namespace clsAVI7N
''' <summary>
''' The class keeps no fields of its own. Every method overwrites gBDD and gSVR, so whatever reads
''' those names afterwards sees the values from the most recent call.
''' </summary>
Public Class clsMantTpoDeMoneda
    Public Function ConsultaTiposDeMonedaPorNumero(ByVal BDD As String, ByVal SVR As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        ' The instances created just above are discarded; cnn and cmm enter the helpers below as
        ' Nothing.
        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_TiposDeMonedaPorNumero")

        AbrirConexion(cnn)
        ' Closing the returned reader closes cnn. The caller owns the returned reader, which needs
        ' the connection open until reading ends.
        ConsultaTiposDeMonedaPorNumero = cmm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Follows the same steps as ConsultaTiposDeMonedaPorNumero, but ExecuteReader runs with
    ''' default behavior, so closing the returned reader does not close cnn.
    ''' </summary>
    Public Function ConsultaTiposDeMonedaSAT(ByVal BDD As String, ByVal SVR As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_TiposDeMonedaSAT")

        AbrirConexion(cnn)
        ConsultaTiposDeMonedaSAT = cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' PrepararConexion is called here only to obtain a connection string. The query itself runs on
    ''' a second connection, which the Using block disposes when it ends.
    ''' </summary>
    Public Function DSConsultaTiposDeMonedaPorDescripcion(ByVal BDD As String, ByVal SVR As String) As System.Data.DataSet
        Dim ds As New System.Data.DataSet
        Dim cnn As New System.Data.OleDb.OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)

        Using cn As New System.Data.OleDb.OleDbConnection(cnn.ConnectionString)
            Dim da As New System.Data.OleDb.OleDbDataAdapter
            Dim cm As New System.Data.OleDb.OleDbCommand
            cm.Connection = cn
            cm.CommandType = CommandType.StoredProcedure
            cm.CommandText = "sp_TiposDeMonedaPorDescripcionSAT"
            da.SelectCommand = cm
            ' Fill opens cn itself when it finds it closed and closes it again afterwards. The
            ' rows land in a table named TdeM, which callers must look up by that name.
            da.Fill(ds, "TdeM")
        End Using

        DSConsultaTiposDeMonedaPorDescripcion = ds
    End Function
    ''' <summary>
    ''' Runs the same procedure as DSConsultaTiposDeMonedaPorDescripcion, but streams rows through a
    ''' reader instead of buffering them in a DataSet.
    ''' </summary>
    Public Function ConsultaTiposDeMonedaPorDescripcion(ByVal BDD As String, ByVal SVR As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_TiposDeMonedaPorDescripcionSAT")

        AbrirConexion(cnn)
        ConsultaTiposDeMonedaPorDescripcion = cmm.ExecuteReader()
    End Function
    ''' <summary>
    ''' Runs sp_DatosTipoDeMoneda with the same single parameter as ConsultaDatosTipoDeMoneda. The
    ''' two differ only in the order in which gBDD and gSVR are assigned.
    ''' </summary>
    Public Function ConsultaDatosTiposDeMoneda(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMoneda As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosTipoDeMoneda")
        ' AddWithValue infers the parameter type from the .NET type, so TipoDeMoneda goes out as
        ' text here. The write and delete methods pass it as an Integer instead.
        cmm.Parameters.AddWithValue("@TipoDeMoneda", TipoDeMoneda)

        AbrirConexion(cnn)
        ConsultaDatosTiposDeMoneda = cmm.ExecuteReader()
    End Function

    Public Function ConsultaDatosTipoDeCambio(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosTipoDeCambioTDM")
        ' OleDb binds parameters by position, so Almacen, Caja and Operacion must stay in the
        ' order the procedure declares them. AddWithValue types Almacen and Caja as 32-bit
        ' integers and Operacion, a Long, as a 64-bit integer.
        cmm.Parameters.AddWithValue("@Almacen", Almacen)
        cmm.Parameters.AddWithValue("@Caja", Caja)
        cmm.Parameters.AddWithValue("@Operacion", Operacion)

        AbrirConexion(cnn)
        ConsultaDatosTipoDeCambio = cmm.ExecuteReader()
    End Function

    Public Function ConsultaDatosTipoDeMoneda(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMoneda As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gSVR = SVR
        gBDD = BDD


        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosTipoDeMoneda")
        cmm.Parameters.AddWithValue("@TipoDeMoneda", TipoDeMoneda)

        AbrirConexion(cnn)
        ConsultaDatosTipoDeMoneda = cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' The connection string comes from clsConexion.ConexionAVI rather than from PrepararConexion.
    ''' gSVR and gBDD are assigned before that property is read in the Using statement.
    ''' </summary>
    Public Function ConsultaDatosTipoDeMonedaDS(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMoneda As String) As DataSet
        Dim ds As New DataSet
        Dim gcnn As New clsConexion

        gSVR = SVR
        gBDD = BDD

        Using gc As New OleDb.OleDbConnection(gcnn.ConexionAVI)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = gc
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "sp_DatosTipoDeMoneda"
            cmd.Parameters.AddWithValue("@TipoDeMoneda", TipoDeMoneda)
            da.SelectCommand = cmd
            ' Fill without a table name creates the table under the default name Table, so callers
            ' reach it as ds.Tables(0) or ds.Tables("Table").
            da.Fill(ds)
        End Using

        ConsultaDatosTipoDeMonedaDS = ds
    End Function

    ''' <summary>
    ''' Sends a full currency record to sp_GrabarTipoDeMoneda: TipoDeMoneda, Descripcion, both
    ''' exchange values, ten Billete and ten Moneda amounts, the user, the update date and
    ''' ValorSignificativo. Whatever rows the procedure yields come back as an open reader opened
    ''' with default behavior.
    ''' </summary>
    Public Function GrabarDatosTipoDeMoneda(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMoneda As Integer _
    , ByVal Descripcion As String _
    , ByVal ValorDeCambioCompra As Double _
    , ByVal ValorDeCambio As Double _
    , ByVal Billete1 As Double _
    , ByVal Billete2 As Double _
    , ByVal Billete3 As Double _
    , ByVal Billete4 As Double _
    , ByVal Billete5 As Double _
    , ByVal Billete6 As Double _
    , ByVal Billete7 As Double _
    , ByVal Billete8 As Double _
    , ByVal Billete9 As Double _
    , ByVal Billete10 As Double _
    , ByVal Moneda1 As Double _
    , ByVal Moneda2 As Double _
    , ByVal Moneda3 As Double _
    , ByVal Moneda4 As Double _
    , ByVal Moneda5 As Double _
    , ByVal Moneda6 As Double _
    , ByVal Moneda7 As Double _
    , ByVal Moneda8 As Double _
    , ByVal Moneda9 As Double _
    , ByVal Moneda10 As Double _
    , ByVal UsuarioGrabar As String _
    , ByVal FechaDeActualizacion As String _
    , ByVal ValorSignificativo As Boolean) As System.Data.OleDb.OleDbDataReader

        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarTipoDeMoneda")
        ' Because OleDb binds by position, adding or reordering a parameter here requires the same
        ' change in the procedure's parameter list. TipoDeMoneda is typed as an Integer, and each
        ' Billete and Moneda value as a Double.
        cmm.Parameters.AddWithValue("@TipoDeMoneda", TipoDeMoneda)
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@ValorDeCambioCompra", ValorDeCambioCompra)
        cmm.Parameters.AddWithValue("@ValorDeCambio", ValorDeCambio)
        cmm.Parameters.AddWithValue("@Billete1", Billete1)
        cmm.Parameters.AddWithValue("@Billete2", Billete2)
        cmm.Parameters.AddWithValue("@Billete3", Billete3)
        cmm.Parameters.AddWithValue("@Billete4", Billete4)
        cmm.Parameters.AddWithValue("@Billete5", Billete5)
        cmm.Parameters.AddWithValue("@Billete6", Billete6)
        cmm.Parameters.AddWithValue("@Billete7", Billete7)
        cmm.Parameters.AddWithValue("@Billete8", Billete8)
        cmm.Parameters.AddWithValue("@Billete9", Billete9)
        cmm.Parameters.AddWithValue("@Billete10", Billete10)
        cmm.Parameters.AddWithValue("@Moneda1", Moneda1)
        cmm.Parameters.AddWithValue("@Moneda2", Moneda2)
        cmm.Parameters.AddWithValue("@Moneda3", Moneda3)
        cmm.Parameters.AddWithValue("@Moneda4", Moneda4)
        cmm.Parameters.AddWithValue("@Moneda5", Moneda5)
        cmm.Parameters.AddWithValue("@Moneda6", Moneda6)
        cmm.Parameters.AddWithValue("@Moneda7", Moneda7)
        cmm.Parameters.AddWithValue("@Moneda8", Moneda8)
        cmm.Parameters.AddWithValue("@Moneda9", Moneda9)
        cmm.Parameters.AddWithValue("@Moneda10", Moneda10)

        cmm.Parameters.AddWithValue("@Usuario", UsuarioGrabar)
        ' FechaDeActualizacion is bound as a string parameter, not a date, so its text must be in
        ' a format the procedure accepts.
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        cmm.Parameters.AddWithValue("@ValorSignificativo", ValorSignificativo)

        AbrirConexion(cnn)
        GrabarDatosTipoDeMoneda = cmm.ExecuteReader()
    End Function
    Public Function RegrabarDatosTipoDeMoneda(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMoneda As Integer _
    , ByVal Descripcion As String _
    , ByVal ValorDeCambioCompra As Double _
    , ByVal ValorDeCambio As Double _
    , ByVal Billete1 As Double _
    , ByVal Billete2 As Double _
    , ByVal Billete3 As Double _
    , ByVal Billete4 As Double _
    , ByVal Billete5 As Double _
    , ByVal Billete6 As Double _
    , ByVal Billete7 As Double _
    , ByVal Billete8 As Double _
    , ByVal Billete9 As Double _
    , ByVal Billete10 As Double _
    , ByVal Moneda1 As Double _
    , ByVal Moneda2 As Double _
    , ByVal Moneda3 As Double _
    , ByVal Moneda4 As Double _
    , ByVal Moneda5 As Double _
    , ByVal Moneda6 As Double _
    , ByVal Moneda7 As Double _
    , ByVal Moneda8 As Double _
    , ByVal Moneda9 As Double _
    , ByVal Moneda10 As Double _
    , ByVal UsuarioRegrabar As String _
    , ByVal FechaDeActualizacion As String _
    , ByVal ValorSignificativo As Boolean) As System.Data.OleDb.OleDbDataReader

        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegrabarTipoDeMoneda")
        cmm.Parameters.AddWithValue("@TipoDeMoneda", TipoDeMoneda)
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@ValorDeCambioCompra", ValorDeCambioCompra)
        cmm.Parameters.AddWithValue("@ValorDeCambio", ValorDeCambio)
        cmm.Parameters.AddWithValue("@Billete1", Billete1)
        cmm.Parameters.AddWithValue("@Billete2", Billete2)
        cmm.Parameters.AddWithValue("@Billete3", Billete3)
        cmm.Parameters.AddWithValue("@Billete4", Billete4)
        cmm.Parameters.AddWithValue("@Billete5", Billete5)
        cmm.Parameters.AddWithValue("@Billete6", Billete6)
        cmm.Parameters.AddWithValue("@Billete7", Billete7)
        cmm.Parameters.AddWithValue("@Billete8", Billete8)
        cmm.Parameters.AddWithValue("@Billete9", Billete9)
        cmm.Parameters.AddWithValue("@Billete10", Billete10)
        cmm.Parameters.AddWithValue("@Moneda1", Moneda1)
        cmm.Parameters.AddWithValue("@Moneda2", Moneda2)
        cmm.Parameters.AddWithValue("@Moneda3", Moneda3)
        cmm.Parameters.AddWithValue("@Moneda4", Moneda4)
        cmm.Parameters.AddWithValue("@Moneda5", Moneda5)
        cmm.Parameters.AddWithValue("@Moneda6", Moneda6)
        cmm.Parameters.AddWithValue("@Moneda7", Moneda7)
        cmm.Parameters.AddWithValue("@Moneda8", Moneda8)
        cmm.Parameters.AddWithValue("@Moneda9", Moneda9)
        cmm.Parameters.AddWithValue("@Moneda10", Moneda10)

        cmm.Parameters.AddWithValue("@Usuario", UsuarioRegrabar)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        cmm.Parameters.AddWithValue("@ValorSignificativo", ValorSignificativo)
        ' As with the other default-behavior readers, closing the returned reader leaves cnn open.
        AbrirConexion(cnn)
        RegrabarDatosTipoDeMoneda = cmm.ExecuteReader()
    End Function


    ''' <summary>
    ''' Returns the procedure's return value; the row count reported by ExecuteNonQuery is
    ''' discarded.
    ''' </summary>
    Public Function BorrarDatosTipoDeMoneda(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMoneda As Integer) As Long
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_BorrarTipoDeMoneda")
        cmm.Parameters.AddWithValue("@TipoDeMoneda", TipoDeMoneda)

        AbrirConexion(cnn)
        cmm.ExecuteNonQuery()

        ' @RETURN_VALUE is not added in this method, so the name lookup depends on
        ' PrepararComandoPA having placed it in the collection and throws if it is absent. CInt
        ' throws on DBNull, and its Integer result widens to the Long return type; for example, a
        ' return of 1 comes back as 1L.
        BorrarDatosTipoDeMoneda = CInt(cmm.Parameters("@RETURN_VALUE").Value)
        CerrarConexion(cnn)
    End Function

    ''' <summary>
    ''' Like ConsultaTiposDeMonedaPorNumero, this opens the reader with
    ''' CommandBehavior.CloseConnection, so the caller closes cnn by closing the returned reader.
    ''' </summary>
    Public Function ConsecutivoTipoDeMoneda(ByVal BDD As String, ByVal SVR As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_ConsecutivoTipoDeMoneda")

        AbrirConexion(cnn)
        ConsecutivoTipoDeMoneda = cmm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
