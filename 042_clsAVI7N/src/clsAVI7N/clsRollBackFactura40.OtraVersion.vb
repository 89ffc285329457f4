' Calls the two invoice rollback stored procedures and returns each open OleDbDataReader to the
' caller, who then owns the reader and its connection. Each method stores BDD and SVR in the
' shared gBDD and gSVR, builds a connection, binds the command to it, adds the parameters and
' opens the connection before executing.
Imports System.Data.OleDb
Namespace clsAVI7N
Public Class clsRollBackFactura40
    Public Function RollBackFactura40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As OleDbDataReader
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        ' Both are cleared because PrepararConexion and PrepararComandoPA assign new objects to
        ' them through ByRef.
        Conexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        Call PrepararConexion(Conexion)
        Call PrepararComandoPA(Conexion, Comando, "sp_RollBackFactura40PPD")
        Comando.Parameters.AddWithValue("@Credito", Credito)
        Comando.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        Dim mDataReader As OleDbDataReader
        Call AbrirConexion(Conexion)
        mDataReader = Comando.ExecuteReader()
        RollBackFactura40PPD = mDataReader
    End Function
    Public Function RollBackFacturas40G(ByVal BDD As String, ByVal SVR As String, ByVal Serie As String, ByVal Folio As Integer) As OleDbDataReader
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        Conexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        Call PrepararConexion(Conexion)
        Call PrepararComandoPA(Conexion, Comando, "sp_RollBackFacturas40G")
        Comando.Parameters.AddWithValue("@Serie", Serie)
        Comando.Parameters.AddWithValue("@Folio", Folio)
        Dim mDataReader As OleDbDataReader
        Call AbrirConexion(Conexion)
        ' With CloseConnection, closing the returned reader also closes the connection opened
        ' above.
        mDataReader = Comando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        RollBackFacturas40G = mDataReader
    End Function
End Class
End Namespace
