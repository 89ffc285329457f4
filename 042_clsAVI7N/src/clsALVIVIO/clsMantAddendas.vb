' Two functions run stored procedures that link an addenda to a client or remove a client's
' addenda. Each stores SVR and BDD in the shared gSVR and gBDD, then builds the connection and
' command through PrepararConexion and PrepararComandoPA. It adds the parameters, opens the
' connection and returns the live reader.
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantAddendas
    ''' <summary>
    ''' The reader is returned on a connection that is still open. The caller owns the reader, and closing
    ''' the reader also closes the connection.
    ''' </summary>
    Public Function AgregarAddendaPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Addenda As Integer, ByVal Cliente As Integer) As OleDbDataReader
        Dim CnnSrv As New OleDbConnection
        Dim CmmSrv As New OleDbCommand
        CnnSrv = Nothing
        CmmSrv = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CnnSrv)
        PrepararComandoPA(CnnSrv, CmmSrv, "sp_AgregarAddendaPorCliente")
        CmmSrv.Parameters.AddWithValue("@Addenda", Addenda)
        CmmSrv.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(CnnSrv)
        Return CmmSrv.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Follows the same steps as AgregarAddendaPorCliente. The caller must close the returned
    ''' reader, which also releases the connection.
    ''' </summary>
    Public Function EliminarAddendasPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer) As OleDbDataReader
        Dim CnnSrv As New OleDbConnection
        Dim CmmSrv As New OleDbCommand
        CnnSrv = Nothing
        CmmSrv = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CnnSrv)
        PrepararComandoPA(CnnSrv, CmmSrv, "sp_EliminarAddendasPorCliente")
        CmmSrv.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(CnnSrv)
        Return CmmSrv.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
