' Exposes the same presentation procedures as clsMantPresentacion plus a query by description, but
' passes the open connection and command to EjecutarLector instead of calling ExecuteReader
' itself. Each method copies SVR and BDD into the shared gSVR and gBDD, then builds the connection
' and command through PrepararConexion and PrepararComandoPA. It then adds its parameters, opens
' the connection and returns the reader. Unlike clsMantPresentacion, the save methods take
' FechaDeActualizacion as a Date, and there is no DataSet variant.
Imports clsProcGenerales.mdlDefinicionesGlobales
Namespace clsAVI7N
''' <summary>
''' Holds no fields; each call depends only on its arguments and on the module-level gSVR and gBDD,
''' which every call overwrites.
''' </summary>
Public Class clsMantPresentaciones
    Public Function ConsultaDatosPresentaciones(ByVal BDD As String, ByVal SVR As String, ByVal Presentacion As Integer) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        ' Both variables stay Nothing until PrepararConexion and PrepararComandoPA are called with
        ' them.
        Conexion = Nothing : miOrden = Nothing
        ' The two assignments can come in either order, but both happen before PrepararConexion
        ' runs.
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_DatosPresentacion")
        ' The Integer key is bound by position, since OleDb matches procedure parameters by order.
        miOrden.Parameters.AddWithValue("@Presentacion", Presentacion)
        AbrirConexion(Conexion)

        ' The open connection outlives this method. Closing the returned reader also closes it,
        ' because EjecutarLector passes CommandBehavior.CloseConnection.
        Return EjecutarLector(Conexion, miOrden)
    End Function
    Public Function ConsultaDatosPresentacionesDescripcion(ByVal BDD As String, ByVal SVR As String, ByVal Presentacion As String) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_DatosPresentacionDescripcion")
        miOrden.Parameters.AddWithValue("@PresentacionDescripcion", Presentacion)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, miOrden)
    End Function
    ''' <summary>
    ''' Runs the same procedure as the clsMantPresentacion version, but the reader comes from
    ''' EjecutarLector, which also receives the open connection.
    ''' </summary>
    Public Function ConsultaPresentacionesPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_PresentacionesPorNumero")
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, miOrden)
    End Function
    Public Function ConsultaPresentacionesPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_PresentacionesPorNombre")
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, miOrden)
    End Function
    ''' <summary>
    ''' FechaDeActualizacion is a Date, so AddWithValue sends a date-typed parameter rather than the
    ''' text clsMantPresentacion sends.
    ''' </summary>
    Public Function GrabarDatosPresentacion(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal PermiteFracciones As Boolean, ByVal PermitirCambiarCantidadDeProducto As Boolean, ByVal PermitirCambiarImporteDelProducto As Boolean, ByVal PermitirCambiarDescripcionDelProducto As Boolean, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_GrabarPresentacion")
        ' These calls must stay in the procedure's parameter order, because OleDb ignores the
        ' names when binding.
        miOrden.Parameters.AddWithValue("@Descripcion", Descripcion)
        miOrden.Parameters.AddWithValue("@PermiteFracciones", PermiteFracciones)
        miOrden.Parameters.AddWithValue("@PermitirCambiarCantidadDeProducto", PermitirCambiarCantidadDeProducto)
        miOrden.Parameters.AddWithValue("@PermitirCambiarImporteDelProducto", PermitirCambiarImporteDelProducto)
        miOrden.Parameters.AddWithValue("@PermitirCambiarDescripcionDelProducto", PermitirCambiarDescripcionDelProducto)
        miOrden.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        miOrden.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conexion)

        ' Like the queries, the save returns a reader, and the caller must close it to release the
        ' connection.
        Return EjecutarLector(Conexion, miOrden)
    End Function
    Public Function RegrabarDatosPresentacion(ByVal BDD As String, ByVal SVR As String, ByVal Presentacion As Integer, ByVal Descripcion As String, ByVal PermiteFracciones As Boolean, ByVal PermitirCambiarCantidadDeProducto As Boolean, ByVal PermitirCambiarImporteDelProducto As Boolean, ByVal PermitirCambiarDescripcionDelProducto As Boolean, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_RegrabarPresentacion")
        ' The key leads the parameter list, followed by the same seven values as
        ' GrabarDatosPresentacion, in the same order.
        miOrden.Parameters.AddWithValue("@Presentacion", Presentacion)
        miOrden.Parameters.AddWithValue("@Descripcion", Descripcion)
        miOrden.Parameters.AddWithValue("@PermiteFracciones", PermiteFracciones)
        miOrden.Parameters.AddWithValue("@PermitirCambiarCantidadDeProducto", PermitirCambiarCantidadDeProducto)
        miOrden.Parameters.AddWithValue("@PermitirCambiarImporteDelProducto", PermitirCambiarImporteDelProducto)
        miOrden.Parameters.AddWithValue("@PermitirCambiarDescripcionDelProducto", PermitirCambiarDescripcionDelProducto)
        miOrden.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        miOrden.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, miOrden)
    End Function
    Public Function BorrarDatosPresentacion(ByVal BDD As String, ByVal SVR As String, ByVal Presentacion As Integer) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_BorrarPresentacion")
        miOrden.Parameters.AddWithValue("@Presentacion", Presentacion)
        AbrirConexion(Conexion)

        ' A delete still yields a reader, and leaving it unclosed keeps the connection open.
        Return EjecutarLector(Conexion, miOrden)
    End Function
End Class
End Namespace
