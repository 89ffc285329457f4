' Reads, inserts, updates and deletes sizes through stored procedures. Most methods copy their
' arguments into gBDD and gSVR, prepare a connection and command with PrepararConexion and
' PrepararComandoPA, open the connection and hand back a live reader. Only BorrarDatosTalla asks
' for CommandBehavior.CloseConnection; for the other readers, closing the reader does not close
' the connection. ConsultaTallasPorNombreDS takes its connection string from
' clsConexion.ConexionAVI and returns a disconnected DataSet.
Imports clsALVIVIO
Imports clsProcGenerales
Imports System.Data.OleDb
Namespace clsALVIVIO
Public Class clsMantTallas

    Public Function ConsultaDatosTallas(ByVal BDD As String, ByVal SVR As String, ByVal Talla As Long) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_DatosTalla")
        ' Talla is a Long here, so AddWithValue infers a 64-bit integer parameter.
        ' RegrabarDatosTalla and BorrarDatosTalla pass it as an Integer instead.
        Cmd.Parameters.AddWithValue("@Talla", Talla)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader
    End Function

    Public Function ConsultaTallasPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_TallasPorNumero")
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader
    End Function

    Public Function ConsultaTallasPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_TallasPorNombre")
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader
    End Function

    Public Function ConsultaTallasPorNombreDS(ByVal BDD As String, ByVal SVR As String) As DataSet
        gBDD = BDD
        gSVR = SVR
        Dim DS As New DataSet
        ' Hay que instanciar a la clase clsconexion para poder disponer de la propiedad conexionAVI
        Dim MiConexion As New clsConexion
        ' The Using block disposes the connection after Fill, which opens and closes it on its
        ' own.
        Using CnnALVIVIO As New OleDbConnection(MiConexion.ConexionAVI)
            Dim DaTallas As New OleDbDataAdapter
            Dim CmdTallas As New OleDbCommand
            CmdTallas.Connection = CnnALVIVIO
            ' No CommandTimeout is set, so the OleDbCommand default of 30 seconds applies, unlike
            ' the 60 used by the SAT queries.
            CmdTallas.CommandType = CommandType.StoredProcedure
            CmdTallas.CommandText = "sp_TallasPorNombre"
            DaTallas.SelectCommand = CmdTallas
            ' Without a table name, Fill names the table Table, so callers reach the rows as
            ' DS.Tables(0).
            DaTallas.Fill(DS)
        End Using
        Return DS
    End Function

    Public Function GrabarDatosTalla(ByVal BDD As String,
                                     ByVal SVR As String,
                                     ByVal Descripcion As String,
                                     ByVal MedidaAbreviada As String,
                                     ByVal UsuarioAGrabar As String,
                                     ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_GrabarTalla")
        ' OleDb binds by position, so these four calls must stay in the procedure's parameter
        ' order. Here the user comes before the update date.
        Cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        Cmd.Parameters.AddWithValue("@MedidaAbreviada", MedidaAbreviada)
        Cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        ' FechaDeActualizacion is a Date, so the parameter is typed as a date rather than sent as
        ' text.
        Cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader
    End Function

    Public Function RegrabarDatosTalla(ByVal BDD As String,
                                       ByVal SVR As String,
                                       ByVal Talla As Integer,
                                       ByVal Descripcion As String,
                                       ByVal MedidaAbreviada As String,
                                       ByVal UsuarioAGrabar As String,
                                       ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_RegrabarTalla")
        ' The same four values as GrabarDatosTalla, preceded by Talla, in that positional order.
        Cmd.Parameters.AddWithValue("@Talla", Talla)
        Cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        Cmd.Parameters.AddWithValue("@MedidaAbreviada", MedidaAbreviada)
        Cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        Cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conn)
        Return Cmd.ExecuteReader
    End Function
    
    Public Function BorrarDatosTalla(ByVal BDD As String, ByVal SVR As String, ByVal Talla As Integer) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_BorrarTalla")
        Cmd.Parameters.AddWithValue("@Talla", Talla)
        AbrirConexion(Conn)
        ' The only reader in this class whose closing also closes its connection.
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
