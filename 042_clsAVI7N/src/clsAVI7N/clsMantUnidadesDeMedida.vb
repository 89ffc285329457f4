' Wraps the unit-of-measure stored procedures in two classes whose methods follow one sequence:
' copy the BDD and SVR arguments into the shared gBDD and gSVR, let PrepararConexion and
' PrepararComandoPA build the connection and a stored-procedure command, add any parameters in the
' procedure's order, open the connection with AbrirConexion and return the reader from
' ExecuteReader. Queries, saves, updates and deletes all come back as open readers, so the caller
' must close each one. Only the calls that pass CommandBehavior.CloseConnection also close the
' connection when the reader closes. The DS methods instead fill a DataSet table named UdeM and
' return nothing that holds a connection. Because gBDD and gSVR are shared, the values from the
' latest call stay set after it returns.
Option Explicit On

Namespace clsAVI7N
''' <summary>
''' Data access for units of measure. Each method sets gBDD and gSVR, then runs one stored
''' procedure.
''' </summary>
Public Class clsMantUnidadesDeMedida

    ''' <summary>
    ''' No filter value is passed from here: sp_UnidadDeMedidaPorNombre is called with an empty
    ''' parameter list.
    ''' </summary>
    Public Function ConsultaUnidadDeMedidaPorNombre(ByVal BDD As String, ByVal SVR As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        ' Both Nothing assignments discard the instances just created, so PrepararConexion and
        ' PrepararComandoPA must set cnn and cmm through ByRef parameters, or AbrirConexion and
        ' ExecuteReader would get Nothing.
        cnn = Nothing
        cmm = Nothing

        ' gBDD and gSVR are not declared in this method, so they are shared state. They are
        ' assigned before PrepararConexion runs, so the connection is prepared only after they
        ' hold this call's values.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_UnidadDeMedidaPorNombre")

        ' ExecuteReader needs an open connection, so AbrirConexion must come after the command is
        ' prepared and before execution.
        AbrirConexion(cnn)
        ' The caller owns the returned reader, and the connection stays open for it.
        ConsultaUnidadDeMedidaPorNombre = cmm.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaUnidadDeMedidaPorNumero(ByVal BDD As String, ByVal SVR As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_UnidadDeMedidaPorNumero")

        AbrirConexion(cnn)
        ' Plain ExecuteReader: closing this reader leaves the connection open, unlike the
        ' CloseConnection reader that ConsultaUnidadDeMedidaPorNombre returns.
        ConsultaUnidadDeMedidaPorNumero = cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Copies the rows into a DataSet table named UdeM, so no connection stays open after the
    ''' method returns.
    ''' </summary>
    Public Function DSConsultaUnidadDeMedidaPorDescripcion(ByVal BDD As String, ByVal SVR As String) As System.Data.DataSet
        Dim ds As New System.Data.DataSet
        Dim cnn As New System.Data.OleDb.OleDbConnection

        ' Only the ConnectionString of cnn is used below, so PrepararConexion must have filled it
        ' in. cnn itself is never opened.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)

        ' cn is never opened explicitly: Fill opens a closed connection for the fill and closes it
        ' again. The Using block disposes cn even if Fill throws.
        Using cn As New System.Data.OleDb.OleDbConnection(cnn.ConnectionString)
            Dim da As New System.Data.OleDb.OleDbDataAdapter
            Dim cm As New System.Data.OleDb.OleDbCommand
            cm.Connection = cn
            cm.CommandType = CommandType.StoredProcedure
            cm.CommandText = "sp_UnidadDeMedidaPorNombreSAT"
            da.SelectCommand = cm
            ' Fill adds the UdeM table to the DataSet if it is not there yet, then adds one row
            ' for each returned record.
            da.Fill(ds, "UdeM")
            ' The DataSet does not depend on cn, so it stays usable after the Using block disposes
            ' the connection.
            DSConsultaUnidadDeMedidaPorDescripcion = ds
        End Using

    End Function

    Public Function ConsultaDatosUnidadDeMedida(ByVal BDD As String, ByVal SVR As String, ByVal UnidadDeMedida As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        ' The helpers receive Nothing and must set cmm, or the Parameters call below throws
        ' NullReferenceException.
        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosUnidadDeMedida")
        ' This looks up by Integer key; ConsultaDatosUnidadDeMedidaNombre looks up by name through
        ' a separate procedure.
        cmm.Parameters.AddWithValue("@UnidadDeMedida", UnidadDeMedida)

        AbrirConexion(cnn)
        ' With CloseConnection, closing the returned reader also closes the connection that
        ' AbrirConexion opened.
        ConsultaDatosUnidadDeMedida = cmm.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaDatosUnidadDeMedidaNombre(ByVal BDD As String, ByVal SVR As String, ByVal UnidadDeMedida As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosUnidadDeMedidaNombre")
        ' The parameter name differs from the Integer lookup, but OLE DB binds by position, so
        ' only the order counts.
        cmm.Parameters.AddWithValue("@UnidadDeMedidaNombre", UnidadDeMedida)

        AbrirConexion(cnn)
        ' Plain ExecuteReader, so the connection outlives the reader, unlike the Integer lookup
        ' above.
        ConsultaDatosUnidadDeMedidaNombre = cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' The procedure runs when ExecuteReader is called, and its result comes back as a reader that
    ''' the caller must close. No key is sent from here.
    ''' </summary>
    Public Function GrabarDatosUnidadDeMedida(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarUnidadDeMedida")
        ' These are bound by position, so keep Descripcion, Usuario and FechaDeActualizacion in
        ' the order sp_GrabarUnidadDeMedida declares them. The date goes as text.
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(cnn)
        ' With CloseConnection, the connection is released when the caller closes the returned
        ' reader, whether or not any rows were read.
        GrabarDatosUnidadDeMedida = cmm.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function
    Public Function RegrabarDatosUnidadDeMedida(ByVal BDD As String, ByVal SVR As String, ByVal UnidadDeMedida As Integer, ByVal Descripcion As String, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegrabarUnidadDeMedida")
        ' The key comes first here, ahead of the same three values the save method sends.
        cmm.Parameters.AddWithValue("@UnidadDeMedida", UnidadDeMedida)
        ' Worked example: with UnidadDeMedida 7 and Descripcion "Caja", the procedure's first
        ' argument gets 7 and its second gets "Caja", whatever names it declares.
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(cnn)
        RegrabarDatosUnidadDeMedida = cmm.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function


    Public Function BorrarDatosUnidadDeMedida(ByVal BDD As String, ByVal SVR As String, ByVal UnidadDeMedida As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_BorrarUnidadDeMedida")
        ' AddWithValue infers the OleDb type from the Int32 value, so the key is sent as an
        ' Integer. Zero or negative keys are passed on unchecked.
        cmm.Parameters.AddWithValue("@UnidadDeMedida", UnidadDeMedida)

        AbrirConexion(cnn)
        ' Returns a reader, unlike BorrarDatosTipoDeMoneda, which returns a Long.
        BorrarDatosUnidadDeMedida = cmm.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function
End Class
''' <summary>
''' Calls the same procedures as clsMantUnidadesDeMedida, so a change to one of those procedures'
''' parameters affects both classes.
''' </summary>
Public Class clsMantUniDeMedida
    ''' <summary>
    ''' Uses the same procedure as the first class's method of this name, but without
    ''' CloseConnection, so closing this reader does not close the connection.
    ''' </summary>
    Public Function ConsultaUnidadDeMedidaPorNombre(ByVal BDD As String, ByVal SVR As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_UnidadDeMedidaPorNombre")

        AbrirConexion(cnn)
        ConsultaUnidadDeMedidaPorNombre = cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Matches the first class's version exactly, including the plain ExecuteReader.
    ''' </summary>
    Public Function ConsultaUnidadDeMedidaPorNumero(ByVal BDD As String, ByVal SVR As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_UnidadDeMedidaPorNumero")

        AbrirConexion(cnn)
        ConsultaUnidadDeMedidaPorNumero = cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Same copy-into-UdeM behavior as the first class. Callers find the table by the name UdeM
    ''' passed to Fill, so both classes must keep that name.
    ''' </summary>
    Public Function DSConsultaUnidadDeMedidaPorDescripcion(ByVal BDD As String, ByVal SVR As String) As System.Data.DataSet
        Dim ds As New System.Data.DataSet
        Dim cnn As New System.Data.OleDb.OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)

        Using cn As New System.Data.OleDb.OleDbConnection(cnn.ConnectionString)
            Dim da As New System.Data.OleDb.OleDbDataAdapter
            Dim cm As New System.Data.OleDb.OleDbCommand
            cm.Connection = cn
            cm.CommandType = CommandType.StoredProcedure
            cm.CommandText = "sp_UnidadDeMedidaPorNombreSAT"
            da.SelectCommand = cm
            ' Fill opens and closes cn itself, so the DataSet is complete before End Using
            ' disposes the connection.
            da.Fill(ds, "UdeM")
            DSConsultaUnidadDeMedidaPorDescripcion = ds
        End Using

    End Function

    ''' <summary>
    ''' Reader form of DSConsultaUnidadDeMedidaPorDescripcion: it runs the same procedure, but the
    ''' connection stays open for the caller.
    ''' </summary>
    Public Function ConsultaUnidadDeMedidaPorDescripcion(ByVal BDD As String, ByVal SVR As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        ' This is the procedure the DataSet method above uses, with no parameters in either case,
        ' so both get the same result set.
        PrepararComandoPA(cnn, cmm, "sp_UnidadDeMedidaPorNombreSAT")

        AbrirConexion(cnn)
        ConsultaUnidadDeMedidaPorDescripcion = cmm.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function

    Public Function ConsultaDatosUnidadDeMedida(ByVal BDD As String, ByVal SVR As String, ByVal UnidadDeMedida As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosUnidadDeMedida")
        cmm.Parameters.AddWithValue("@UnidadDeMedida", UnidadDeMedida)

        AbrirConexion(cnn)
        ' Unlike the first class's ConsultaDatosUnidadDeMedida, this returns a reader without
        ' CloseConnection.
        ConsultaDatosUnidadDeMedida = cmm.ExecuteReader()
    End Function

    Public Function GrabarDatosUnidadDeMedida(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarUnidadDeMedida")
        ' Same parameter order as the first class's save, since both call sp_GrabarUnidadDeMedida
        ' by position.
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(cnn)
        ' The save procedure runs when ExecuteReader is called. Closing the returned reader does
        ' not close the connection here.
        GrabarDatosUnidadDeMedida = cmm.ExecuteReader()
    End Function
    Public Function RegrabarDatosUnidadDeMedida(ByVal BDD As String, ByVal SVR As String, ByVal UnidadDeMedida As Integer, ByVal Descripcion As String, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegrabarUnidadDeMedida")
        ' Uses the same order as the other class's update call; both must match
        ' sp_RegrabarUnidadDeMedida by position.
        cmm.Parameters.AddWithValue("@UnidadDeMedida", UnidadDeMedida)
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(cnn)
        ' Plain ExecuteReader, unlike the first class's update, so closing the reader leaves the
        ' connection open.
        RegrabarDatosUnidadDeMedida = cmm.ExecuteReader()
    End Function


    Public Function BorrarDatosUnidadDeMedida(ByVal BDD As String, ByVal SVR As String, ByVal UnidadDeMedida As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim cmm As New System.Data.OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_BorrarUnidadDeMedida")
        ' The key is the only argument, sent as given with no check on its range.
        cmm.Parameters.AddWithValue("@UnidadDeMedida", UnidadDeMedida)

        AbrirConexion(cnn)
        ' Plain ExecuteReader: the caller must still close the delete's reader, and closing it
        ' leaves the connection open.
        BorrarDatosUnidadDeMedida = cmm.ExecuteReader()
    End Function
End Class
End Namespace
