' Runs the presentation stored procedures through the shared helpers PrepararConexion,
' PrepararComandoPA and AbrirConexion, which the reader methods call in that order after copying
' BDD and SVR into the module-level gBDD and gSVR. Each reader method adds its parameters before
' opening the connection and then hands the open reader back. ConsultaPresentacionesPorNombreDS
' works differently: it builds its own connection from clsGARLERA7N.clsConexion, fills a DataSet
' and closes everything before it returns. Because gBDD and gSVR are shared, every call overwrites
' whatever an earlier call stored there.
Imports clsProcGenerales.mdlDefinicionesGlobales
Namespace clsAVI7N
''' <summary>
''' Thin wrappers over stored procedures for presentation records. Every method that returns a
''' reader closes its connection with it, so the caller must read the reader and then close it.
''' </summary>
Public Class clsMantPresentacion
    ''' <summary>
    ''' No parameters are added, so sp_PresentacionesPorNumero is called with no arguments.
    ''' </summary>
    Public Function ConsultaPresentacionesPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        ' Both variables are Nothing from here until PrepararConexion and PrepararComandoPA are
        ' called with them, so no step may use Conexion or miOrden before those calls.
        Conexion = Nothing : miOrden = Nothing
        ' gBDD and gSVR come from mdlDefinicionesGlobales, so they are assigned before the
        ' connection is prepared and stay changed after this method returns.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_PresentacionesPorNumero")
        ' The connection is opened only after the command is built, and it is still open when the
        ' method returns, held by the reader.
        AbrirConexion(Conexion)

        ' ExecuteReader is called with CommandBehavior.CloseConnection, so closing the returned
        ' reader also closes the connection.
        Return miOrden.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Follows the same sequence as ConsultaPresentacionesPorNumero but runs
    ''' sp_PresentacionesPorNombre, which ConsultaPresentacionesPorNombreDS also runs to return a
    ''' DataSet.
    ''' </summary>
    Public Function ConsultaPresentacionesPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_PresentacionesPorNombre")
        AbrirConexion(Conexion)

        Return miOrden.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Returns a disconnected DataSet instead of a reader, so the caller has nothing to close; Fill
    ''' names the first result table Table, and a second result set would become Table1.
    ''' </summary>
    Public Function ConsultaPresentacionesPorNombreDS(ByVal BDD As String, ByVal SVR As String) As DataSet
        ' The connection string below comes from ConexionAVI, not from BDD or SVR directly, yet
        ' the globals are still overwritten here.
        gBDD = BDD
        gSVR = SVR
        Dim dsListado As New DataSet

        Dim mclsODBCVisual As New clsGARLERA7N.clsConexion
        Dim sSQL As String
        sSQL = "sp_PresentacionesPorNombre"

        ' The Using block disposes the connection even if Fill throws, and Fill opens the closed
        ' connection itself and closes it afterwards, so no Open call is needed.
        Using cnx As New OleDb.OleDbConnection(mclsODBCVisual.ConexionAVI)
            Dim miAdaptador As New OleDb.OleDbDataAdapter()
            Dim miOrden As New OleDb.OleDbCommand
            miOrden.Connection = cnx
            miOrden.CommandType = CommandType.StoredProcedure
            miOrden.CommandText = sSQL
            miAdaptador.SelectCommand = miOrden
            miAdaptador.Fill(dsListado)
        End Using
        Return dsListado
    End Function

    Public Function ConsultaDatosPresentaciones(ByVal BDD As String, ByVal SVR As String, ByVal Presentacion As Integer) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_DatosPresentacion")
        ' Presentacion is an Integer, so AddWithValue gives the parameter an integer type.
        miOrden.Parameters.AddWithValue("@Presentacion", Presentacion)
        AbrirConexion(Conexion)

        Return miOrden.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' FechaDeActualizacion is a String here, so it reaches the procedure as text, not as a date
    ''' value; clsMantPresentaciones takes a Date instead.
    ''' </summary>
    Public Function GrabarDatosPresentacion(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal PermiteFracciones As Boolean, ByVal PermitirCambiarCantidadDeProducto As Boolean, ByVal PermitirCambiarImporteDelProducto As Boolean, ByVal PermitirCambiarDescripcionDelProducto As Boolean, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_GrabarPresentacion")
        ' OleDb binds stored procedure parameters by position, not by name, so these AddWithValue
        ' calls must keep the procedure's parameter order.
        miOrden.Parameters.AddWithValue("@Descripcion", Descripcion)
        miOrden.Parameters.AddWithValue("@PermiteFracciones", PermiteFracciones)
        miOrden.Parameters.AddWithValue("@PermitirCambiarCantidadDeProducto", PermitirCambiarCantidadDeProducto)
        miOrden.Parameters.AddWithValue("@PermitirCambiarImporteDelProducto", PermitirCambiarImporteDelProducto)
        miOrden.Parameters.AddWithValue("@PermitirCambiarDescripcionDelProducto", PermitirCambiarDescripcionDelProducto)
        miOrden.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        miOrden.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conexion)

        ' Even for an insert the result comes back as a reader, and the connection stays open
        ' until the caller closes it.
        Return miOrden.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function RegrabarDatosPresentacion(ByVal BDD As String, ByVal SVR As String, ByVal Presentacion As Integer, ByVal Descripcion As String, ByVal PermiteFracciones As Boolean, ByVal PermitirCambiarCantidadDeProducto As Boolean, ByVal PermitirCambiarImporteDelProducto As Boolean, ByVal PermitirCambiarDescripcionDelProducto As Boolean, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_RegrabarPresentacion")
        ' @Presentacion comes first, ahead of the same seven values GrabarDatosPresentacion sends,
        ' and with positional binding it fills the procedure's first parameter.
        miOrden.Parameters.AddWithValue("@Presentacion", Presentacion)
        miOrden.Parameters.AddWithValue("@Descripcion", Descripcion)
        miOrden.Parameters.AddWithValue("@PermiteFracciones", PermiteFracciones)
        miOrden.Parameters.AddWithValue("@PermitirCambiarCantidadDeProducto", PermitirCambiarCantidadDeProducto)
        miOrden.Parameters.AddWithValue("@PermitirCambiarImporteDelProducto", PermitirCambiarImporteDelProducto)
        miOrden.Parameters.AddWithValue("@PermitirCambiarDescripcionDelProducto", PermitirCambiarDescripcionDelProducto)
        miOrden.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        miOrden.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conexion)

        Return miOrden.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function BorrarDatosPresentacion(ByVal BDD As String, ByVal SVR As String, ByVal Presentacion As Integer) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim miOrden As New OleDb.OleDbCommand
        Conexion = Nothing : miOrden = Nothing
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, miOrden, "sp_BorrarPresentacion")
        miOrden.Parameters.AddWithValue("@Presentacion", Presentacion)
        AbrirConexion(Conexion)

        ' A delete still returns a reader, and it has to be closed even if the procedure returns
        ' no rows.
        Return miOrden.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
