' Wraps stored procedures for records keyed by a numeric TipoDeMovimiento: two lists, a
' single-record lookup, save, resave, delete and a consecutive-number query. Most methods follow
' one sequence: copy the database and server arguments into the shared gBDD and gSVR values, build
' the connection and stored-procedure command with PrepararConexion and PrepararComandoPA, add
' positional parameters, open with AbrirConexion and return a live reader. Callers own the
' returned readers, but only some of those readers close their connection when closed.
' DSConsultaTipoDeMovimientoPorNombre instead borrows the connection string from PrepararConexion,
' fills a DataSet and disposes its own connection before returning.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Namespace clsALVIVIO
Public Class clsMantTiposDeMovimiento

    Function ConsultaTipoDeMovimientoPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_TipoDeMovimientoPorNumero")
        AbrirConexion(CnGeneral)
        ' CloseConnection ties the connection's life to this reader.
        ' ConsultaTipoDeMovimientoPorNombre below omits it, so its connection stays open after its
        ' reader is closed.
        ConsultaTipoDeMovimientoPorNumero = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return ConsultaTipoDeMovimientoPorNumero

    End Function
    Function ConsultaTipoDeMovimientoPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_TipoDeMovimientoPorNombre")
        AbrirConexion(CnGeneral)
        ConsultaTipoDeMovimientoPorNombre = CmGeneral.ExecuteReader
        Return ConsultaTipoDeMovimientoPorNombre

    End Function
    
    Function DSConsultaTipoDeMovimientoPorNombre(ByVal BDD As String, ByVal SVR As String) As DataSet
        Dim dsTiposDeMOvimiento As DataSet = New DataSet
        Dim cnTiposDeMovimiento As OleDbConnection = New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        ' Only the connection string of the connection that PrepararConexion sets up is used.
        ' cnTiposDeMovimiento itself is never opened or disposed in this method.
        PrepararConexion(cnTiposDeMovimiento)

        ' A fresh connection inside Using is disposed on leaving the block, even if Fill throws,
        ' so no connection outlives the call.
        Using cnGeneral As OleDbConnection = New OleDbConnection(cnTiposDeMovimiento.ConnectionString)
            Dim da As OleDbDataAdapter = New OleDbDataAdapter
            Dim cmGeneral As OleDbCommand = New OleDbCommand

            cmGeneral.Connection = cnGeneral
            cmGeneral.CommandType = CommandType.StoredProcedure
            ' Gives the procedure 60 seconds before the command times out, instead of the provider
            ' default of 30.
            cmGeneral.CommandTimeout = 60
            cmGeneral.CommandText = "sp_TipoDeMovimientoPorNombre"

            da.SelectCommand = cmGeneral

            ' Rows go into a table named TdM, so callers must look it up by that name rather than
            ' by the default name Table.
            da.Fill(dsTiposDeMOvimiento, "TdM")

        End Using

        DSConsultaTipoDeMovimientoPorNombre = dsTiposDeMOvimiento

    End Function

    Function ConsultaDatosTipoDeMovimiento(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMovimiento As Long) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_DatosTipoDeMovimiento")
        ' The Long argument makes AddWithValue send a 64-bit integer. The reader is opened without
        ' CloseConnection, so closing it leaves the connection open.
        CmGeneral.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        AbrirConexion(CnGeneral)
        ConsultaDatosTipoDeMovimiento = CmGeneral.ExecuteReader
        Return ConsultaDatosTipoDeMovimiento

    End Function
    Function GrabarDatosTipoDeMovimiento(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMovimiento As Integer, ByVal Descripcion As String, ByVal UsuarioQueActualizo As String, ByVal FechaDeActualizacion As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_GrabarTipoDeMovimiento")
        ' Here TipoDeMovimiento is an Integer, so the parameter goes out as a 32-bit value, while
        ' RegrabarDatosTipoDeMovimiento and BorrarTiposDeMovimiento pass a Long. OleDb binds by
        ' position, so these four Add calls must stay in the procedure's parameter order.
        CmGeneral.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        CmGeneral.Parameters.AddWithValue("@Descripcion", Descripcion)
        CmGeneral.Parameters.AddWithValue("@UsuarioQueActualizo", UsuarioQueActualizo)
        ' FechaDeActualizacion is a String, so it is sent as a text parameter, not as a date
        ' value.
        CmGeneral.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CnGeneral)
        GrabarDatosTipoDeMovimiento = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return GrabarDatosTipoDeMovimiento

    End Function
    Function RegrabarDatosTipoDeMovimiento(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMovimiento As Long, ByVal Descripcion As String, ByVal UsuarioQueActualizo As String, ByVal FechaDeActualizacion As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_RegrabarTipoDeMovimiento")
        CmGeneral.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        CmGeneral.Parameters.AddWithValue("@Descripcion", Descripcion)
        CmGeneral.Parameters.AddWithValue("@UsuarioQueActualizo", UsuarioQueActualizo)
        CmGeneral.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CnGeneral)
        RegrabarDatosTipoDeMovimiento = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return RegrabarDatosTipoDeMovimiento

    End Function
    Function BorrarTiposDeMovimiento(ByVal BDD As String, ByVal SVR As String, ByVal TipoDeMovimiento As Long) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_BorrarTipoDeMovimiento")
        CmGeneral.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        AbrirConexion(CnGeneral)
        BorrarTiposDeMovimiento = CmGeneral.ExecuteReader
        Return BorrarTiposDeMovimiento

    End Function
    ''' <summary>
    ''' Takes no parameters. The result is read through a reader that the caller must close, which
    ''' also closes its connection.
    ''' </summary>
    Function ConsecutivoTiposMov(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_ConsecutivoTipoDeMovimiento")
        AbrirConexion(CnGeneral)
        ConsecutivoTiposMov = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return ConsecutivoTiposMov

    End Function
End Class
End Namespace
