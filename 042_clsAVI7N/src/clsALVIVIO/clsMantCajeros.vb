' Wraps the stored procedures for assigning cashiers to registers: it looks up users by group and
' user, lists the users assigned to a register or available for one, checks an assignment, and
' assigns or unassigns a cashier. Every method follows the same sequence. It stores the database
' and server names in the shared gBDD and gSVR globals, lets PrepararConexion and
' PrepararComandoPA supply the connection and procedure command, adds integer parameters, opens
' the connection and hands back a live OleDbDataReader. Only UsuariosPorGrupoYUsuario ties the
' connection's lifetime to its reader.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports clsALVIVIO.mdlDefinicionesGlobales

Namespace clsALVIVIO
''' <summary>
''' Holds no fields of its own; the only state a call leaves behind is the gBDD and gSVR values it
''' wrote.
''' </summary>
Public Class clsMantCajeros
#Region " Consultas "
    Public Function UsuariosPorGrupoYUsuario(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Integer, ByVal Usuario As Integer) As OleDbDataReader
        Dim MiConexion As New OleDbConnection
        Dim MiComando As New OleDbCommand
        ' Both variables are Nothing when passed on, so PrepararConexion and PrepararComandoPA are
        ' what supply the connection and command used below, and the objects created by New are
        ' discarded.
        MiConexion = Nothing
        MiComando = Nothing
        ' gBDD and gSVR are shared globals written before PrepararConexion runs, and they keep
        ' this call's values after it returns.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(MiConexion)
        PrepararComandoPA(MiConexion, MiComando, "sp_UsuariosPorGrupoYUsuario")

        ' The OLE DB provider binds parameters by position, not by name, so they must be added in
        ' the order the procedure declares them.
        MiComando.Parameters.AddWithValue("@Grupo", Grupo)
        MiComando.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(MiConexion)

        ' The connection is left open here. The caller must read and close the returned reader,
        ' which also closes the connection.
        Return MiComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same pattern as UsuariosPorGrupoYUsuario, keyed by warehouse and register instead of group
    ''' and user.
    ''' </summary>
    Public Function UsuariosAsignadosAUnaCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDbDataReader
        Dim MiConexion As New OleDbConnection
        Dim MiComando As New OleDbCommand
        MiConexion = Nothing
        MiComando = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(MiConexion)
        PrepararComandoPA(MiConexion, MiComando, "sp_UsuariosAsignadosAUnaCaja")

        ' Almacen comes before Caja here and in every register method below; positional binding
        ' makes this order matter.
        MiComando.Parameters.AddWithValue("@Almacen", Almacen)
        MiComando.Parameters.AddWithValue("@Caja", Caja)

        AbrirConexion(MiConexion)

        ' No CommandBehavior is given here, so closing the returned reader leaves the connection
        ' open.
        Return MiComando.ExecuteReader
    End Function
    Public Function UsuariosParaAsignarAUnaCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDbDataReader
        Dim MiConexion As New OleDbConnection
        Dim MiComando As New OleDbCommand
        MiConexion = Nothing
        MiComando = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(MiConexion)
        PrepararComandoPA(MiConexion, MiComando, "sp_UsuariosParaAsignarAUnaCaja")

        MiComando.Parameters.AddWithValue("@Almacen", Almacen)
        MiComando.Parameters.AddWithValue("@Caja", Caja)

        AbrirConexion(MiConexion)

        Return MiComando.ExecuteReader
    End Function
    ''' <summary>
    ''' Returns a reader even though the procedure name describes a change; it carries whatever rows
    ''' sp_AsignarCajeroACaja selects.
    ''' </summary>
    Public Function AsignarCajeroACaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Grupo As Integer, ByVal Usuario As Integer) As OleDbDataReader
        Dim MiConexion As New OleDbConnection
        Dim MiComando As New OleDbCommand
        MiConexion = Nothing
        MiComando = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(MiConexion)
        PrepararComandoPA(MiConexion, MiComando, "sp_AsignarCajeroACaja")

        ' All four keys are integers, so AddWithValue types each parameter as an OLE DB Integer.
        MiComando.Parameters.AddWithValue("@Almacen", Almacen)
        MiComando.Parameters.AddWithValue("@Caja", Caja)
        MiComando.Parameters.AddWithValue("@Grupo", Grupo)
        MiComando.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(MiConexion)

        Return MiComando.ExecuteReader
    End Function
    ''' <summary>
    ''' Mirrors AsignarCajeroACaja in its parameters and their order; only the procedure name
    ''' differs.
    ''' </summary>
    Public Function DesasignarCajeroDeCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Grupo As Integer, ByVal Usuario As Integer) As OleDbDataReader
        Dim MiConexion As New OleDbConnection
        Dim MiComando As New OleDbCommand
        MiConexion = Nothing
        MiComando = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(MiConexion)
        PrepararComandoPA(MiConexion, MiComando, "sp_DesasignarCajeroDeCaja")

        MiComando.Parameters.AddWithValue("@Almacen", Almacen)
        MiComando.Parameters.AddWithValue("@Caja", Caja)
        MiComando.Parameters.AddWithValue("@Grupo", Grupo)
        MiComando.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(MiConexion)

        Return MiComando.ExecuteReader
    End Function
    ''' <summary>
    ''' The returned reader holds whatever rows sp_ConsultaCajeroAsignadoAUnaCaja selects for these
    ''' four keys.
    ''' </summary>
    Public Function CajeroAsignadoAUnaCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Grupo As Integer, ByVal Usuario As Integer) As OleDbDataReader
        Dim MiConexion As New OleDbConnection
        Dim MiComando As New OleDbCommand
        MiConexion = Nothing
        MiComando = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(MiConexion)
        PrepararComandoPA(MiConexion, MiComando, "sp_ConsultaCajeroAsignadoAUnaCaja")

        MiComando.Parameters.AddWithValue("@Almacen", Almacen)
        MiComando.Parameters.AddWithValue("@Caja", Caja)
        MiComando.Parameters.AddWithValue("@Grupo", Grupo)
        MiComando.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(MiConexion)

        Return MiComando.ExecuteReader
    End Function
#End Region

End Class
End Namespace
