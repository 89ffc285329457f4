' Three lookups, one per stored procedure, each of which sets gBDD and gSVR, prepares a connection
' and command, and returns an open reader whose connection closes when the reader is closed.
Imports System.Data.OleDb
Namespace clsAVI7N
Public Class clsMantMetodosDePago
    Public Function ConsultaMetodosDePagoPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_DatosMetodosDePagoPorDescripcion")
        AbrirConexion(CONN)
        ConsultaMetodosDePagoPorDescripcion = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function ConsultaMetodosDePagoPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gBDD = BDD
        gSVR = SVR
        ' Unlike ConsultaMetodosDePagoPorDescripcion, this method gets its connection from
        ' PrepararConexionSAT, so the two listings can run against different connections even with
        ' the same BDD and SVR.
        PrepararConexionSAT(CONN)
        PrepararComandoPA(CONN, CMD, "sp_DatosMetodosDePagoPorMetodo")
        AbrirConexion(CONN)
        ConsultaMetodosDePagoPorNumero = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function ConsultaDatosMetodoDePago(ByVal BDD As String, ByVal SVR As String, ByVal MetodoDePago As String) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexionSAT(CONN)
        PrepararComandoPA(CONN, CMD, "sp_DatosMetodoDePago")
        ' MetodoDePago is passed unchanged, with no trimming or checking here, so whatever the
        ' caller gives reaches the procedure as it is.
        CMD.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        AbrirConexion(CONN)
        ConsultaDatosMetodoDePago = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
