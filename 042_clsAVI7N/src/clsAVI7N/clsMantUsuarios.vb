' Runs one stored procedure per method over OLE DB to read and change users, groups and passwords,
' and hands back the procedure's result as a data reader. Each method copies the server and
' database names it receives into the shared gSVR and gBDD values, then calls PrepararConexion and
' PrepararComandoPA with the procedure name, adds its arguments with AddWithValue, calls
' AbrirConexion and runs ExecuteReader. That order matters: the names are set before the
' connection is prepared, parameters are added before execution, and the connection is opened just
' before the reader is created. Because every reader uses CommandBehavior.CloseConnection, the
' connection stays open until the caller closes the reader, even for the procedures that write or
' delete.
Namespace clsAVI7N
''' <summary>
''' Same pattern as clsMantVendedores: each method returns an open reader that the caller must
''' close, and parameters are bound by position.
''' </summary>
Public Class clsMantUsuarios

    ''' <summary>
    ''' Grupo is Long here, so AddWithValue sends it as BigInt, while the other methods pass an
    ''' Integer Grupo.
    ''' </summary>
    Public Function UsuariosPorGrupo(ByVal BDD As String, ByVal SVR As String, ByVal Grupo As Long) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        ' The objects made by New are dropped at once, so from here cnx and cmd hold only what
        ' PrepararConexion and PrepararComandoPA leave in them; cmd has to come back set, or the
        ' Parameters call below throws a NullReferenceException.
        cnx = Nothing
        cmd = Nothing
        ' gSVR and gBDD are not local to this method, so each call overwrites them for whatever
        ' reads them later; they are assigned before PrepararConexion is called.
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_UsuariosPorGrupo")
        ' Because Grupo is Long, a value above Integer.MaxValue such as 3000000000 reaches the
        ' procedure unchanged, which the Integer Grupo arguments of the other methods could not
        ' carry.
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        AbrirConexion(cnx)
        ' ExecuteReader requires an open connection, which is why AbrirConexion comes right before
        ' it, and CloseConnection ties the connection's lifetime to the reader returned here.
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function ConsultaUsuario(ByVal BDD As String, ByVal SVR As String, ByVal Usuario As String) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_ConsultaUsuario")
        ' @Usuario is a String here but an Integer in DatosUsuario and RegrabarUsuario, so the
        ' name alone does not fix its type.
        cmd.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function DatosUsuarios(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        ' No arguments are added, so sp_DatosUsuarios runs with an empty parameter list and its
        ' result depends only on the server and database chosen.
        PrepararComandoPA(cnx, cmd, "sp_DatosUsuarios")
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function UsuarioPorContraseña(ByVal BDD As String, ByVal SVR As String, ByVal PWD As String) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_UsuarioPorPassword")
        ' The password is the only value sent, as received and with no user name, so
        ' sp_UsuarioPorPassword has nothing else to narrow its result.
        cmd.Parameters.AddWithValue("@Password", PWD)
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' The name differs from DatosUsuarios by one letter; this one sends a single Integer user
    ''' number to sp_DatosUsuario.
    ''' </summary>
    Public Function DatosUsuario(ByVal BDD As String, ByVal SVR As String, ByVal UsuarioAConsultar As Integer) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_DatosUsuario")
        cmd.Parameters.AddWithValue("@Usuario", UsuarioAConsultar)
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' GrabarUsuario and GrabarUsuarioAdministrador send the same four values in the same order and
    ''' differ only in the procedure. A parameter change has to be made in both.
    ''' </summary>
    Public Function GrabarUsuario(ByVal BDD As String, ByVal SVR As String,
                                  ByVal Grupo As Integer, ByVal Perfil As String, ByVal Nombre As String, ByVal Ubicacion As String) _
                                  As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_GrabarUsuario")
        ' The Integer Grupo is sent as an OLE DB Integer and goes first, ahead of the three
        ' strings.
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        ' String arguments go in as received, without the ValidaNulos wrappers used for vendors.
        cmd.Parameters.AddWithValue("@Perfil", Perfil)
        cmd.Parameters.AddWithValue("@Nombre", Nombre)
        cmd.Parameters.AddWithValue("@Ubicacion", Ubicacion)
        AbrirConexion(cnx)
        ' The reader returned from this writing procedure still holds the connection, so callers
        ' that want no rows must close it anyway.
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function GrabarUsuarioAdministrador(ByVal BDD As String, ByVal SVR As String,
                                  ByVal Grupo As Integer, ByVal Perfil As String, ByVal Nombre As String, ByVal Ubicacion As String) _
                                  As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_GrabarUsuarioAdministrador")
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        cmd.Parameters.AddWithValue("@Perfil", Perfil)
        cmd.Parameters.AddWithValue("@Nombre", Nombre)
        cmd.Parameters.AddWithValue("@Ubicacion", Ubicacion)
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function


    ''' <summary>
    ''' Sends the user number plus the same four values as GrabarUsuario, five in all, to a
    ''' different procedure.
    ''' </summary>
    Public Function RegrabarUsuario(ByVal BDD As String, ByVal SVR As String,
                                    ByVal UsuarioARegrabar As Integer, ByVal Grupo As Integer,
                                    ByVal Perfil As String, ByVal Nombre As String, ByVal Ubicacion As String) _
                                    As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_RegrabarUsuario")
        ' @Usuario comes first here, ahead of the values shared with GrabarUsuario, and position
        ' is what the procedure sees.
        cmd.Parameters.AddWithValue("@Usuario", UsuarioARegrabar)
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        cmd.Parameters.AddWithValue("@Perfil", Perfil)
        cmd.Parameters.AddWithValue("@Nombre", Nombre)
        cmd.Parameters.AddWithValue("@Ubicacion", Ubicacion)
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Both the user number and the group are sent, so the procedure receives the pair rather than
    ''' the user number alone.
    ''' </summary>
    Public Function BorrarUsuario(ByVal BDD As String, ByVal SVR As String,
                                  ByVal UsuarioARegrabar As Integer, ByVal Grupo As Integer) _
                                  As OleDb.OleDbDataReader

        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_BorrarUsuario")
        ' The value passed in UsuarioARegrabar is what the procedure receives as @Usuario, and
        ' @Grupo follows it.
        cmd.Parameters.AddWithValue("@Usuario", UsuarioARegrabar)
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Removes every user of the group in one call.
    ''' </summary>
    Public Function BorrarUsuariosDeUnGrupo(ByVal BDD As String, ByVal SVR As String,
                                             ByVal Grupo As Integer) _
                                             As OleDb.OleDbDataReader

        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_BorrarUsuariosDeUnGrupo")
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        AbrirConexion(cnx)
        ' Like every method here, it returns a reader even though only one Integer goes in, and
        ' that reader must be closed to free the connection.
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Sends the same two values as BorrarUsuario, in the same order.
    ''' </summary>
    Public Function ResetearContraseña(ByVal BDD As String, ByVal SVR As String, ByVal UsuarioARegrabar As Integer, ByVal Grupo As Integer) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        ' No password value is added, so sp_ResetearPassword gets only the user and group, unlike
        ' AsignarNuevaContraseña.
        PrepararComandoPA(cnx, cmd, "sp_ResetearPassword")
        cmd.Parameters.AddWithValue("@Usuario", UsuarioARegrabar)
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function AsignarNuevaContraseña(ByVal BDD As String, ByVal SVR As String, ByVal UsuarioARegrabar As Integer, ByVal Grupo As Integer, ByVal Password As String) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        ' The user and group pair is the same as in ResetearContraseña; the new password is then
        ' added as given.
        PrepararComandoPA(cnx, cmd, "sp_AsignarNuevaPassword")
        cmd.Parameters.AddWithValue("@Usuario", UsuarioARegrabar)
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        ' Third positional value, after @Usuario and @Grupo.
        cmd.Parameters.AddWithValue("@Password", Password)
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' USR and PWD are Object, so AddWithValue picks each OLE DB type from the runtime value: an
    ''' Integer goes as Integer and a String as a wide string.
    ''' </summary>
    Public Function AutorizacionPorUsuario(ByVal BDD As String, ByVal SVR As String, ByVal USR As Object, ByVal PWD As Object) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnx)
        ' This is the procedure that ConsultaUsuario calls, but here it gets two values, user then
        ' password, instead of one; a change to sp_ConsultaUsuario's parameters affects both
        ' methods.
        PrepararComandoPA(cnx, cmd, "sp_ConsultaUsuario")
        cmd.Parameters.AddWithValue("@Usuario", USR)
        cmd.Parameters.AddWithValue("@Password", PWD)
        AbrirConexion(cnx)
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

End Class
End Namespace
