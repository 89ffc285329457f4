' Maintains the brand catalogue through stored procedures: lookups by number, name, id or
' description, plus insert, update and delete. Each method stores SVR and BDD in the shared gSVR
' and gBDD values, prepares the connection and command through PrepararConexion and
' PrepararComandoPA, and binds parameters in the procedure's order. It then returns an
' OleDbDataReader opened with CommandBehavior.CloseConnection, which the caller must close to free
' the connection. ConsultaMarcasPorNombreDS instead returns a filled, disconnected DataSet.
Namespace clsAVI7N
Public Class clsMantMarcas

    Public Function ConsultaMarcasPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        ' The two helpers must assign cnn and cmd through their arguments; otherwise
        ' cmd.ExecuteReader below would fail on Nothing.
        cnn = Nothing
        cmd = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_MarcasPorNumero")
        AbrirConexion(cnn)
        ConsultaMarcasPorNumero = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaMarcasPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_MarcasPorNombre")
        AbrirConexion(cnn)
        ConsultaMarcasPorNombre = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Runs the same procedure as ConsultaMarcasPorNombre but loads it into a DataSet table named
    ''' "Marcas", so callers can find it under that name. The Using block disposes the connection,
    ''' and Fill opens and closes it by itself.
    ''' </summary>
    Public Function ConsultaMarcasPorNombreDS(ByVal BDD As String, ByVal SVR As String) As DataSet
        gSVR = SVR : gBDD = BDD
        Dim ds As New DataSet
        Dim cnx As New clsConexion
        Using Cnn As New OleDb.OleDbConnection(cnx.ConexionAVI)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = Cnn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "sp_MarcasPorNombre"
            da.SelectCommand = cmd
            da.Fill(ds, "Marcas")
        End Using
        ConsultaMarcasPorNombreDS = ds
    End Function

    ''' <summary>
    ''' Marca is a Long here but an Integer in RegrabarDatosMarca and BorrarDatosMarca, so the OLE
    ''' DB type inferred for the bound parameter differs between these calls.
    ''' </summary>
    Public Function ConsultaDatosMarcas(ByVal BDD As String, ByVal SVR As String, ByVal Marca As Long) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_DatosMarca")
        cmd.Parameters.AddWithValue("@Marca", Marca)
        AbrirConexion(cnn)
        ConsultaDatosMarcas = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaDatosMarcasDescripcion(ByVal BDD As String, ByVal SVR As String, ByVal MarcaDescripcion As String) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_DatosMarcaDescripcion")
        cmd.Parameters.AddWithValue("@MarcaDescripcion", MarcaDescripcion)
        AbrirConexion(cnn)
        ConsultaDatosMarcasDescripcion = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' The caller supplies the update date and the user, and no brand id is sent.
    ''' </summary>
    Public Function GrabarDatosMarca(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_GrabarMarca")
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(cnn)
        GrabarDatosMarca = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function RegrabarDatosMarca(ByVal BDD As String, ByVal SVR As String, ByVal Marca As Integer, ByVal Descripcion As String, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_RegrabarMarca")
        ' AddWithValue first stores the enum value SqlDbType.Int, and the chained .Value
        ' assignment then replaces it, so the parameter carries Marca when the command runs.
        cmd.Parameters.AddWithValue("@Marca", SqlDbType.Int).Value = Marca
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(cnn)
        RegrabarDatosMarca = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Deletes by brand id. As with every reader-returning method here, the result must be closed
    ''' even if it is never read.
    ''' </summary>
    Public Function BorrarDatosMarca(ByVal BDD As String, ByVal SVR As String, ByVal Marca As Integer) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cnn = Nothing
        cmd = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_BorrarMarca")
        cmd.Parameters.AddWithValue("@Marca", Marca)
        AbrirConexion(cnn)
        BorrarDatosMarca = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
