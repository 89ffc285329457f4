' Wraps the department stored procedures with one call per operation. Each reader method stores
' SVR and BDD in the shared gSVR and gBDD, prepares a connection and a stored-procedure command,
' binds its parameters, opens the connection last and returns a live OleDbDataReader. Every reader
' is opened with CommandBehavior.CloseConnection, so the caller owns the connection through the
' reader and must close or dispose it to release the connection. The one DataSet variant fills an
' in-memory table instead and disposes its own connection before returning.
Imports System.Data.OleDb

Namespace clsAVI7N
Public Class clsMantDepartamentos

    ''' <summary>
    ''' Runs sp_DepartamentosPorNumero with no parameters; any filtering or ordering comes from the
    ''' procedure, since this method only forwards its result set.
    ''' </summary>
    Function ConsultaDepartamentosPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader

        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim cmm As OleDb.OleDbCommand = Nothing

        ' gSVR and gBDD are assigned before PrepararConexion runs, the same order every method in
        ' this class follows.
        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DepartamentosPorNumero")
        AbrirConexion(cnn)

        ' CloseConnection ties the connection's lifetime to the reader: the method cannot close
        ' the connection without ending the reader, so closing the returned reader is what closes
        ' the connection.
        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Function ConsultaDepartamentosPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DepartamentosPorNombre")
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Unlike the reader methods, this one builds its connection from clsConexion.ConexionAVI
    ''' rather than PrepararConexion, and returns a disconnected DataSet whose table is named
    ''' Departamentos.
    ''' </summary>
    Function ConsultaDepartamentosPorNombreDS(ByVal BDD As String, ByVal SVR As String) As DataSet

        gSVR = SVR : gBDD = BDD

        Dim ds As New DataSet
        Dim oConn As New clsConexion

        ' The Using block disposes the connection on exit, even if Fill throws. Fill opens the
        ' closed connection and closes it again, so no explicit Open is needed. The DataSet stays
        ' usable afterwards because its rows are already in memory.
        Using cn As New OleDb.OleDbConnection(oConn.ConexionAVI)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmdd As New OleDbCommand
            cmdd.Connection = cn
            cmdd.CommandType = CommandType.StoredProcedure
            cmdd.CommandText = "sp_DepartamentosPorNombre"
            da.SelectCommand = cmdd
            da.Fill(ds, "Departamentos")
        End Using

        Return ds

    End Function

    Function ConsultaDatosDepartamento(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Long) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosDepartamento")
        ' OleDb binds stored-procedure arguments by position, so the order of the Add calls must
        ' match the procedure's declaration, whatever the @ name says.
        cmm.Parameters.AddWithValue("@Departamento", Departamento)
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Function ConsultaDatosDepartamentoDescripcion(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As String) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosDepartamentoDescripcion")
        ' Looks a department up by its description text instead of its number; the string is sent
        ' as given, with no trimming or null check here.
        cmm.Parameters.AddWithValue("@DepartamentoDescripcion", Departamento)
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Inserts a department through sp_GrabarDepartamento and returns a reader rather than a row
    ''' count, so any result the procedure selects reaches the caller through it.
    ''' </summary>
    Function GrabarDatosDepartamento(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String,
                                     ByVal Observaciones As Object, ByVal UsuarioAGrabar As String, ByVal FechaDeAcualizacion As Date) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarDepartamento")
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' Observaciones is an Object, so AddWithValue infers the OleDb type from the runtime
        ' value; passing DBNull.Value sends a database null.
        cmm.Parameters.AddWithValue("@Observaciones", Observaciones)
        cmm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeAcualizacion)
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Takes the same values as GrabarDatosDepartamento plus the department number, which is bound
    ''' first; because binding is positional, reordering these Add calls changes which procedure
    ''' argument receives each value.
    ''' </summary>
    Function RegrabarDatosDepartamento(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Integer, ByVal Descripcion As String,
                                     ByVal Observaciones As Object, ByVal UsuarioAGrabar As String, ByVal FechaDeAcualizacion As Date) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegrabarDepartamento")
        cmm.Parameters.AddWithValue("@Departamento", Departamento)
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@Observaciones", Observaciones)
        cmm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeAcualizacion)
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Function BorrarDatosDepartamento(ByVal BDD As String, ByVal SVR As String, ByVal Departamento As Integer) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_BorrarDepartamento")
        ' AddWithValue creates the parameter with the SqlDbType.Int enum as its first value, and
        ' the chained .Value assignment then replaces it with Departamento, which is what gets
        ' sent.
        cmm.Parameters.AddWithValue("@Departamento", SqlDbType.Int).Value = Departamento
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

End Class
End Namespace
