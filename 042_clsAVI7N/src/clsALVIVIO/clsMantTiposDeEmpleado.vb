' Lists, reads, inserts, updates and deletes employee types through stored procedures. Each method
' first copies the database and server arguments into gBDD and gSVR, then prepares with
' PrepararConexion and PrepararComandoPA. The listing returns through EjecutarLector, while the
' others call ExecuteReader with CommandBehavior.CloseConnection themselves. In every case an open
' reader goes back to the caller, who must close it.
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantTiposDeEmpleado
    Public Function TiposDeEmpleadoPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_TiposDeEmpleadoPorDescripcion")
        AbrirConexion(Conn)
        ' Uses the shared EjecutarLector helper rather than calling ExecuteReader directly as the
        ' rest of the class does.
        Return EjecutarLector(Conn, Cmd)
    End Function

    Public Function DatosTipoDeEmpleado(ByVal BDD As String, ByVal SVR As String, ByVal TipoEmpleado As Integer) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_DatosTipoDeEmpleado")
        Cmd.Parameters.AddWithValue("@TipoEmpleado", TipoEmpleado)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function GrabarTipoDeEmpleado(ByVal BDD As String, ByVal SVR As String, Descripcion As String, Usuario As Object) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_GrabarTipoDeEmpleado")
        ' Both values are trimmed before binding, so surrounding spaces never reach the procedure.
        ' A Nothing Descripcion throws here, before the connection opens. Usuario is an Object, so
        ' its Trim is resolved at run time.
        Cmd.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        Cmd.Parameters.AddWithValue("@Usuario", Usuario.Trim)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function RegrabarTipoDeEmpleado(ByVal BDD As String, ByVal SVR As String, ByVal TipoEmpleado As Integer, Descripcion As String, Usuario As Object) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_RegrabarTipoDeEmpleado")
        Cmd.Parameters.AddWithValue("@TipoEmpleado", TipoEmpleado)
        ' Unlike GrabarTipoDeEmpleado, Descripcion and Usuario are passed untrimmed and reach the
        ' procedure exactly as received.
        Cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        Cmd.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function BorrarTipoDeEmpleado(ByVal BDD As String, ByVal SVR As String, ByVal TipoEmpleado As Integer) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_BorrarTipoDeEmpleado")
        ' Added once PrepararComandoPA has created Cmd, and before AbrirConexion opens the
        ' connection.
        Cmd.Parameters.AddWithValue("@TipoEmpleado", TipoEmpleado)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
