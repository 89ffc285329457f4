' Maintains document types through stored procedures: one lookup by number, insert, update,
' delete, and a parameterless call to sp_ConsecutivoTipoDeDocumento. Every method copies its
' arguments into gBDD and gSVR, builds the connection and command with PrepararConexion and
' PrepararComandoPA, and opens the connection. Each returns a reader created with
' CommandBehavior.CloseConnection, so the caller's closing of the reader also closes the
' connection.
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantTiposDeDocumento

    Public Function DatosDocumento(ByVal BDD As String, ByVal SVR As String, ByVal Documento As Long) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_DatosTipoDeDocumento")
        ' Documento is a Long here but an Integer in RegrabarDatosDocumento and BorrarDocumento,
        ' so the inferred parameter type differs between these calls.
        Cmd.Parameters.AddWithValue("@Documento", Documento)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function GrabarDatosDocumento(ByVal BDD As String,
                                         ByVal SVR As String,
                                         ByVal Descripcion As String,
                                         ByVal FechaDeActualizacion As String,
                                         ByVal UsuarioAGrabar As String) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_GrabarTipoDeDocumento")
        ' The date is added before the user, the opposite of the size procedures. Because OleDb
        ' binds by position, this order must match sp_GrabarTipoDeDocumento.
        Cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' FechaDeActualizacion arrives as a String, so it is sent as text and any conversion to a
        ' date happens on the database side.
        Cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        Cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function RegrabarDatosDocumento(ByVal BDD As String,
                                           ByVal SVR As String,
                                           ByVal Documento As Integer,
                                           ByVal Descripcion As String,
                                           ByVal FechaDeActualizacion As String,
                                           ByVal UsuarioAGrabar As String) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_RegrabarTipoDeDocumento")
        ' Documento comes first, then the same three values in the same order as
        ' GrabarDatosDocumento.
        Cmd.Parameters.AddWithValue("@Documento", Documento)
        Cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        Cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        Cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function ConsecutivoDocumentos(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        ' No parameters are added, so the result depends only on what the procedure reads from the
        ' database.
        PrepararComandoPA(Conn, Cmd, "sp_ConsecutivoTipoDeDocumento")
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function BorrarDocumento(ByVal BDD As String, ByVal SVR As String, ByVal Documento As Integer) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_BorrarTipoDeDocumento")
        Cmd.Parameters.AddWithValue("@Documento", Documento)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
