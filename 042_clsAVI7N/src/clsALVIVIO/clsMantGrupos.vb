' Calls the group-maintenance stored procedures named in each method: list, read one, insert,
' update, copy authorizations between two groups, and delete. Every method follows the same order:
' copy BDD and SVR into the shared gBDD and gSVR, build the connection and command through
' PrepararConexion and PrepararComandoPA, add parameters, open the connection, then return a
' reader.
Imports System.Data.OleDb
Imports clsProcGenerales

Namespace clsALVIVIO
''' <summary>
''' Each method opens its own connection and returns an open OleDbDataReader. The caller owns that
''' reader and must close it, which also closes the connection.
''' </summary>
Public Class clsMantGrupos
    Public Function GruposPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        ' Both objects made by New are dropped at once, yet comando is used after
        ' PrepararComandoPA, so these helpers are what supply the working connection and command.
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        ' BDD and SVR are used nowhere else in the method, so they reach the connection only
        ' through gBDD and gSVR, which must be set before PrepararConexion runs.
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_GruposPorDescripcion")

        'Abrir conexion
        AbrirConexion(conector)

        ' Here and in GrabarGrupo the reader comes from EjecutarLector; the other methods call
        ' ExecuteReader with CommandBehavior.CloseConnection themselves.
        Return EjecutarLector(conector, comando)
    End Function

    Public Function DatosGrupo(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Integer) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_DatosGrupo")
        comando.Parameters.AddWithValue("@Grupo", Grupo)

        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function GrabarGrupo(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal Usuario As Object) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_GrabarGrupo")
        ' Trimming sends "  Ventas " as "Ventas"; a Nothing Descripcion throws
        ' NullReferenceException before the connection is opened.
        comando.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        ' Usuario is an Object, so Trim is bound late at run time and only succeeds when the value
        ' has a Trim member, such as a String.
        comando.Parameters.AddWithValue("@Usuario", Usuario.Trim)

        'Abrir conexion
        AbrirConexion(conector)

        Return EjecutarLector(conector, comando)
    End Function

    Public Function RegrabarGrupo(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Integer, ByVal Descripcion As String, ByVal Usuario As Object) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_RegrabarGrupo")
        comando.Parameters.AddWithValue("@Grupo", Grupo)
        ' Unlike GrabarGrupo, both values go untrimmed, so surrounding spaces reach
        ' sp_RegrabarGrupo.
        comando.Parameters.AddWithValue("@Descripcion", Descripcion)
        comando.Parameters.AddWithValue("@Usuario", Usuario)
        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function CopiarAutorizaciones(ByVal BDD As String, ByVal SVR As String, ByVal GrupoNuevo As Integer, ByVal GrupoOrigen As Integer) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_CopiarAutorizaciones")
        ' OleDb matches parameters by position rather than name, so swapping these two lines would
        ' swap the groups' roles in the procedure.
        comando.Parameters.AddWithValue("@GrupoNuevo", GrupoNuevo)
        comando.Parameters.AddWithValue("@GrupoOrigen", GrupoOrigen)
        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function BorrarGrupo(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Integer) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_BorrarGrupo")
        comando.Parameters.AddWithValue("@Grupo", Grupo)

        'Abrir conexion
        AbrirConexion(conector)

        ' The caller must close this reader even if it reads nothing, because that close is what
        ' releases the connection.
        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
