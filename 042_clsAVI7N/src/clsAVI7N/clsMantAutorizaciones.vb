' Runs stored procedures that list, save, update and delete authorizations per Grupo, with Opcion
' and an integer Autorizado value when saving or updating. Each method sets the shared gSVR and
' gBDD, lets PrepararConexion and PrepararComandoPA fill in the connection and command, binds
' parameters, opens with AbrirConexion and returns the reader produced by EjecutarLector.
Namespace clsAVI7N
Public Class clsMantAutorizaciones
    ''' <summary>
    ''' Sends only Grupo, so the rows returned depend on the group value alone.
    ''' </summary>
    Public Function ConsultaAutorizacionesPorGrupo(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_AutorizacionesPorGrupo")
        Comando.Parameters.AddWithValue("@Grupo", Grupo)
        AbrirConexion(Conexion)
        Return EjecutarLector(Conexion, Comando)

    End Function

    ''' <summary>
    ''' Despite its name, this runs sp_GrabarAutorizaciones to save the Autorizado value for one
    ''' Grupo and Opcion pair. Grupo lacks ByVal, but VB.NET passes by value by default.
    ''' </summary>
    Public Function ConsultaDatosColores(ByVal BdD As String, ByVal SVR As String, Grupo As Integer, ByVal Opcion As Integer, ByVal Autorizado As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BdD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_GrabarAutorizaciones")
        Comando.Parameters.AddWithValue("@Grupo", Grupo)
        Comando.Parameters.AddWithValue("@Opcion", Opcion)
        Comando.Parameters.AddWithValue("@Autorizado", Autorizado)
        AbrirConexion(Conexion)
        Return EjecutarLector(Conexion, Comando)

    End Function


    ''' <summary>
    ''' Binds the same three values as the save method in the same order, but sends them to
    ''' sp_RegrabarAutorizaciones.
    ''' </summary>
    Public Function RegrabarAutorizaciones(ByVal BDD As String, ByVal SVR As String, Grupo As Integer, ByVal Opcion As Integer, ByVal Autorizado As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_RegrabarAutorizaciones")
        Comando.Parameters.AddWithValue("@Grupo", Grupo)
        Comando.Parameters.AddWithValue("@Opcion", Opcion)
        Comando.Parameters.AddWithValue("@Autorizado", Autorizado)
        AbrirConexion(Conexion)
        Return EjecutarLector(Conexion, Comando)

    End Function

    ''' <summary>
    ''' Sends only Grupo to sp_BorrarAutorizaciones, with no Opcion, so the delete request names the
    ''' group alone.
    ''' </summary>
    Public Function BorrarAutorizaciones(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Integer) As OleDb.OleDbDataReader

        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand

        Conexion = Nothing
        Comando = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(Conexion)

        PrepararComandoPA(Conexion, Comando, "sp_BorrarAutorizaciones")
        Comando.Parameters.AddWithValue("@Grupo", Grupo)
        AbrirConexion(Conexion)
        Return EjecutarLector(Conexion, Comando)

    End Function


End Class
End Namespace
