' Three subclient lookups through stored procedures. Each copies the database and server arguments
' into gBDD and gSVR, prepares the connection and command, opens the connection and returns a
' reader. CommandBehavior.CloseConnection ties the connection to that reader, so closing the
' reader is what releases the connection.
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantSubClientes

    Public Function ConsultaSubClientesPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        ' Reset to Nothing, so the objects used below come from PrepararConexion and
        ' PrepararComandoPA.
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_SubClientesPorNumero")
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaSubClientesPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_SubClientesPorNombre")
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaSubClientesPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_SubClientesPorCliente")
        ' Added after PrepararComandoPA has created Cmd and before the connection opens.
        Cmd.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


End Class
End Namespace
