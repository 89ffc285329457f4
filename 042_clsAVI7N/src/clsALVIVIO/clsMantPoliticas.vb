' Wraps stored procedures for two levels of policy records. E records are keyed by IdPoliticaE,
' and D records by IdPoliticaE together with IdPoliticaD. Every method takes one path: copy BDD
' and SVR into the shared gBDD and gSVR, call PrepararConexion, call PrepararComandoPA with the
' procedure name, add parameters, open with AbrirConexion, then execute. All methods but
' ConsultaPoliticasPorNombreDS return a live OleDbDataReader opened with
' CommandBehavior.CloseConnection, so the caller must close it to release the connection. Even the
' save and delete calls hand back whatever rows their procedure selects.
Namespace clsALVIVIO
Public Class clsMantPoliticas
    ''' <summary>
    ''' Takes no filter: sp_ConsultarPoliticasE runs with no parameters, so its whole result set
    ''' comes back through the reader.
    ''' </summary>
    Public Function ConsultarPoliticasE(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        ' Both variables are Nothing from here on, so the later uses of cmmAuxiliar depend on
        ' PrepararConexion and PrepararComandoPA assigning them; the objects created on the Dim
        ' lines are discarded.
        cmmAuxiliar = Nothing

        ' gBDD and gSVR are shared, not per call, and are set before PrepararConexion, which is
        ' passed only the connection; whichever call assigns them last decides what they hold.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_ConsultarPoliticasE")
        AbrirConexion(cnnConsulta)

        ' With CloseConnection, closing or disposing the returned reader also closes cnnConsulta;
        ' the caller owns the reader, and the connection stays open until the caller closes it.
        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function ConsultarPoliticaD(ByVal BDD As String, ByVal SVR As String, ByVal IdPoliticaE As Integer, ByVal IdPoliticaD As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_ConsultarPoliticaD")
        ' Parameters are added after PrepararComandoPA and before the connection is opened; the
        ' OLE DB provider binds them by position, so this order must match the procedure's
        ' parameter list.
        cmmAuxiliar.Parameters.AddWithValue("@IdPoliticaE", IdPoliticaE)
        cmmAuxiliar.Parameters.AddWithValue("@IdPoliticaD", IdPoliticaD)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)

    End Function


    ''' <summary>
    ''' Reads one policy by the Politica number passed to sp_DatosPolitica, returned as an open
    ''' reader like the other queries.
    ''' </summary>
    Public Function ConsultaDatosPoliticas(ByVal BDD As String, ByVal SVR As String, ByVal Politica As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_DatosPolitica")
        cmmAuxiliar.Parameters.AddWithValue("@Poliica", Politica)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Runs sp_PoliticasPorNombre with no parameters and returns its rows in a connection-closing
    ''' reader; ConsultaPoliticasPorNombreDS runs the same procedure into a DataSet.
    ''' </summary>
    Public Function ConsultaPoliticasPorNombre(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Int64) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_PoliticasPorNombre")
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Returns the rows of sp_PoliticasPorNombre in a disconnected DataSet table named Politicas,
    ''' so no connection is left for the caller to close.
    ''' </summary>
    Public Function ConsultaPoliticasPorNombreDS(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Int64) As DataSet
        Dim ConsultaDS As New DataSet
        Dim cnnConsulta As New OleDb.OleDbConnection

        gSVR = SVR
        gBDD = BDD

        ' cnnConsulta is used only to obtain the connection string that PrepararConexion sets up;
        ' it is never opened here.
        PrepararConexion(cnnConsulta)

        ' The Using block disposes this second connection on exit, even when Fill throws.
        Using connection As New OleDb.OleDbConnection(cnnConsulta.ConnectionString)
            Dim adpConsulta As New OleDb.OleDbDataAdapter
            Dim cmmConsulta As New OleDb.OleDbCommand

            cmmConsulta.Connection = connection
            cmmConsulta.CommandType = CommandType.StoredProcedure

            cmmConsulta.CommandText = "sp_PoliticasPorNombre"
            adpConsulta.SelectCommand = cmmConsulta

            ' Fill opens the closed connection itself and closes it again afterwards, which is why
            ' no AbrirConexion call appears in this method.
            adpConsulta.Fill(ConsultaDS, "Politicas")


        End Using

        Return ConsultaDS

    End Function


    ''' <summary>
    ''' Saves a new E record from its description only; the identifier is left to
    ''' sp_GrabarPoliticaE, and whatever the procedure selects back is readable from the returned
    ''' reader.
    ''' </summary>
    Public Function GrabarPoliticaE(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String) As OleDb.OleDbDataReader
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_GrabarPoliticaE")
        ' Trim strips outer white space, so "  Contado " is sent as "Contado"; a Nothing
        ' Descripcion throws NullReferenceException here, before AbrirConexion runs.
        cmmAuxiliar.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Rewrites the E record identified by IdPoliticaE with a trimmed description and its Vigente
    ''' flag.
    ''' </summary>
    Public Function RegrabarPoliticaE(ByVal BDD As String, ByVal SVR As String, ByVal IdPoliticaE As Integer, ByVal Descripcion As String, ByVal Vigente As Boolean) As OleDb.OleDbDataReader
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_RegrabarPoliticaE")
        cmmAuxiliar.Parameters.AddWithValue("@IdPoliticaE", IdPoliticaE)
        cmmAuxiliar.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        cmmAuxiliar.Parameters.AddWithValue("@Vigente", Vigente)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Saves a D record under IdPoliticaE with its trimmed text and the Bold and Underline
    ''' formatting flags.
    ''' </summary>
    Public Function GrabarPoliticaD(ByVal BDD As String, ByVal SVR As String, ByVal IdPoliticaE As Integer, ByVal IdPoliticaD As Integer, ByVal Descripcion As String, ByVal Bold As Boolean, ByVal Underline As Boolean) As OleDb.OleDbDataReader
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_GrabarPoliticaD")
        cmmAuxiliar.Parameters.AddWithValue("@IdPoliticaE", IdPoliticaE)
        cmmAuxiliar.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        cmmAuxiliar.Parameters.AddWithValue("@Bold", Bold)
        cmmAuxiliar.Parameters.AddWithValue("@Underline", Underline)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    Public Function RegrabarPoliticaD(ByVal BDD As String, ByVal SVR As String, ByVal IdPoliticaE As Integer, ByVal IdPoliticaD As Integer, ByVal Descripcion As String, ByVal Bold As Boolean, ByVal Underline As Boolean) As OleDb.OleDbDataReader
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_RegrabarPoliticaD")
        cmmAuxiliar.Parameters.AddWithValue("@IdPoliticaE", IdPoliticaE)
        cmmAuxiliar.Parameters.AddWithValue("@IdPoliticaD", IdPoliticaD)
        cmmAuxiliar.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        cmmAuxiliar.Parameters.AddWithValue("@Bold", Bold)
        cmmAuxiliar.Parameters.AddWithValue("@Underline", Underline)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Passes only IdPoliticaE to sp_BorrarPoliticaE; like the save calls, it still returns a
    ''' reader that must be closed to free the connection.
    ''' </summary>
    Public Function BorrarPoliticaE(ByVal BDD As String, ByVal SVR As String, ByVal IdPoliticaE As Integer) As OleDb.OleDbDataReader
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_BorrarPoliticaE")
        cmmAuxiliar.Parameters.AddWithValue("@IdPoliticaE", IdPoliticaE)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Both keys are sent, so one D record is addressed by the IdPoliticaE and IdPoliticaD pair.
    ''' </summary>
    Public Function BorrarPoliticaD(ByVal BDD As String, ByVal SVR As String, ByVal IdPoliticaE As Integer, ByVal IdPoliticaD As Integer) As OleDb.OleDbDataReader
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_BorrarPoliticaD")
        cmmAuxiliar.Parameters.AddWithValue("@IdPoliticaE", IdPoliticaE)
        cmmAuxiliar.Parameters.AddWithValue("@IdPoliticaD", IdPoliticaD)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


End Class
End Namespace
