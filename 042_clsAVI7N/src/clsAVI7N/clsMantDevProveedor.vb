' Fetches one supplier return by IdDevolucionE through sp_BuscarDevolucionProveedor, following the
' same sequence as the other classes: set gSVR and gBDD, prepare the connection and command, bind,
' open, and return a reader that closes its connection when the caller closes it.
Imports System.Data.OleDb

Namespace clsAVI7N
Public Class clsMantDevProveedor

    Function ConsultaDAP(ByVal BDD As String, ByVal SVR As String, ByVal IdDevolucionE As Integer) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_BuscarDevolucionProveedor")
        cmm.Parameters.AddWithValue("@IdDevolucionE", IdDevolucionE)
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function


End Class
End Namespace
