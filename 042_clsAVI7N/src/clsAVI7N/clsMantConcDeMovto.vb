' Reads movement concepts through stored procedures, by number, by name, by movement type, or by
' type and concept together. Every method first copies its database and server arguments into the
' module-level gBDD and gSVR and then calls PrepararConexion. The reader methods hand back a
' reader tied to an open connection, while the DataSet method fills a disconnected table and
' releases its own connection before returning.
Option Strict On
Option Explicit On

Imports System.Data.OleDb

Namespace clsAVI7N
Public Class clsMantConcDeMovto

    Function ConsultaConceptosPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        ' The New instances created above are dropped here, so the helpers are handed Nothing
        ' references.
        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_ConceptosDeMovimientoPorNumero")
        AbrirConexion(cn)
        ' Closing this reader also closes its connection; the caller owns it and must close it when
        ' done.
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Function ConsultaConceptosPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_ConceptosDeMovimientoPorNombre")
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Function ConsultaConceptosPorTipoDeMovimiento(ByVal BDD As String,
    ByVal SVR As String,
    ByVal TipoDeMovimiento As Integer) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_ConceptosDeMovimientoPorTDM")
        cm.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Function DSConsultaConceptosPorTipoDeMovimiento(ByVal BDD As String,
    ByVal SVR As String,
    ByVal TipoDeMovimiento As Integer) As DataSet
        Dim ds As New DataSet
        Dim cn As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)

        ' cn only supplies the connection string and is never opened; cnn is the connection
        ' actually used, and it is disposed when the Using block ends.
        Using cnn As New OleDbConnection(cn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cm As New OleDbCommand

            cm.Connection = cnn
            cm.CommandType = CommandType.StoredProcedure
            ' Allows 120 seconds for the procedure, four times the 30-second ADO.NET default.
            cm.CommandTimeout = 120
            cm.CommandText = "sp_ConceptosDeMovimientoPorTDM"
            cm.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
            da.SelectCommand = cm
            ' Fill opens the closed cnn, loads the rows into a table named Conceptos and closes it
            ' again, so the returned DataSet holds no open connection.
            da.Fill(ds, "Conceptos")
        End Using
        DSConsultaConceptosPorTipoDeMovimiento = ds
    End Function

    Function ConsultaConceptosPorTDMyCDM(ByVal BDD As String,
    ByVal SVR As String,
    ByVal TipoDeMovimiento As Integer,
    ByVal ConceptoDeMovimiento As Integer) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_ConceptosDeMovimientoPorTDMyCDM")
        ' OleDb binds stored-procedure parameters by position, not by name, so these two must stay
        ' in the order the procedure declares them.
        cm.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        cm.Parameters.AddWithValue("@ConceptoDeMovimiento", ConceptoDeMovimiento)
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
