' Exposes a set of stored procedures for time periods and for plazas with their activities, with
' one public function per procedure. Every function follows the same sequence: it copies BDD and
' SVR into the shared gBDD and gSVR, calls PrepararConexion, then calls PrepararComandoPA with the
' procedure name, adds the parameters, calls AbrirConexion, and returns whatever EjecutarLector
' gives back. No function closes or disposes anything itself, so the caller owns the returned
' OleDbDataReader, and through it the connection, even for the save and delete calls. Arguments
' reach the procedures unchecked; the only change made to any of them is trimming some strings.
Imports System.Data.OleDb

Namespace clsAVI7N
''' <summary>
''' Holds the single-period operations: lookup by number, lookup by equivalence in days, save,
''' resave and delete.
''' </summary>
Public Class clsMantPerDeTiempo

    ''' <summary>
    ''' Returns the rows that sp_DatosPeriodoDeTiempo yields for one period number; an unknown
    ''' number gives whatever that procedure returns, which may be an empty reader.
    ''' </summary>
    Public Function ConsultaDatosPeriodosDeTiempo(ByVal BDD As String, ByVal SVR As String, ByVal PeriodoDeTiempo As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        ' The objects made by New are dropped here, so the connection and command used below can
        ' only be the ones PrepararConexion and PrepararComandoPA leave in these variables; if cmd
        ' were still Nothing, cmd.Parameters would throw.
        Conexion = Nothing
        cmd = Nothing

        ' gBDD and gSVR are shared rather than local, and each call overwrites them with its own
        ' arguments, so after any call they hold the values of the last call made.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_DatosPeriodoDeTiempo")
        ' AddWithValue infers the OleDb type from the .NET value, so an Integer goes out as an
        ' integer parameter; keep the order of AddWithValue calls matching the procedure, since
        ' OleDb binds parameters by position.
        cmd.Parameters.AddWithValue("@PeriodoDeTiempo", PeriodoDeTiempo)
        AbrirConexion(Conexion)

        ' Neither the connection nor the command is closed here. The caller owns the reader, and
        ' ExecuteReader runs with CommandBehavior.CloseConnection, so closing the reader closes
        ' the connection.
        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Same flow as the lookup by number, but it filters on the equivalence in days, so passing 30
    ''' asks sp_DatosPeriodoDeTiempoPorEquivalencia for the period worth 30 days.
    ''' </summary>
    Public Function ConsultaDatosPeriodosDeTiempoXEquivalencia(ByVal BDD As String, ByVal SVR As String, ByVal EquivalenciaEnDias As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_DatosPeriodoDeTiempoPorEquivalencia")
        cmd.Parameters.AddWithValue("@EquivalenciaEnDias", EquivalenciaEnDias)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    Public Function GrabarDatosPeriodoDeTiempo(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal EquivalenciaEnDias As Integer, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_GrabarPeriodoDeTiempo")
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@EquivalenciaEnDias", EquivalenciaEnDias)
        cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        ' FechaDeActualizacion is a String, so it is sent as text and its format must be one the
        ' procedure's parameter can accept.
        cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Updates an existing period: the four values of the save call are sent again, preceded by the
    ''' period number that selects the record.
    ''' </summary>
    Public Function RegrabarDatosPeriodoDeTiempo(ByVal BDD As String, ByVal SVR As String, ByVal PeriodoDeTiempo As Integer, ByVal Descripcion As String, ByVal EquivalenciaEnDias As Integer, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_RegrabarPeriodoDeTiempo")
        cmd.Parameters.AddWithValue("@PeriodoDeTiempo", PeriodoDeTiempo)
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@EquivalenciaEnDias", EquivalenciaEnDias)
        cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Deletes by period number only; the reader it returns has to be closed by the caller like any
    ''' other.
    ''' </summary>
    Public Function BorrarDatosPeriodoDeTiempo(ByVal BDD As String, ByVal SVR As String, ByVal PeriodoDeTiempo As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_BorrarPeriodoDeTiempo")
        cmd.Parameters.AddWithValue("@PeriodoDeTiempo", PeriodoDeTiempo)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function
End Class
''' <summary>
''' Repeats the five operations of clsMantPerDeTiempo with the same procedures and parameters, and
''' adds two list queries that take no filter at all.
''' </summary>
Public Class clsMantPerTiempo

    ''' <summary>
    ''' Lists periods through sp_PeriodosDeTiempoPorNumero; the command gets no parameters, so every
    ''' row that procedure returns comes back.
    ''' </summary>
    Public Function ConsultaPeriodosDeTiempoPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_PeriodosDeTiempoPorNumero")
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Same as the list by number but through sp_PeriodosDeTiempoPorNombre, which differs only in
    ''' the procedure called.
    ''' </summary>
    Public Function ConsultaPeriodosDeTiempoPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_PeriodosDeTiempoPorNombre")
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Identical to the method of the same name in clsMantPerDeTiempo; a change to one should be
    ''' mirrored in the other.
    ''' </summary>
    Public Function ConsultaDatosPeriodosDeTiempo(ByVal BDD As String, ByVal SVR As String, ByVal PeriodoDeTiempo As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_DatosPeriodoDeTiempo")
        cmd.Parameters.AddWithValue("@PeriodoDeTiempo", PeriodoDeTiempo)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    Public Function ConsultaDatosPeriodosDeTiempoXEquivalencia(ByVal BDD As String, ByVal SVR As String, ByVal EquivalenciaEnDias As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_DatosPeriodoDeTiempoPorEquivalencia")
        cmd.Parameters.AddWithValue("@EquivalenciaEnDias", EquivalenciaEnDias)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Like the creation call in clsMantPerDeTiempo, the new period's number is not passed in.
    ''' </summary>
    Public Function GrabarDatosPeriodoDeTiempo(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal EquivalenciaEnDias As Integer, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_GrabarPeriodoDeTiempo")
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@EquivalenciaEnDias", EquivalenciaEnDias)
        cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    Public Function RegrabarDatosPeriodoDeTiempo(ByVal BDD As String, ByVal SVR As String, ByVal PeriodoDeTiempo As Integer, ByVal Descripcion As String, ByVal EquivalenciaEnDias As Integer, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_RegrabarPeriodoDeTiempo")
        cmd.Parameters.AddWithValue("@PeriodoDeTiempo", PeriodoDeTiempo)
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@EquivalenciaEnDias", EquivalenciaEnDias)
        cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    Public Function BorrarDatosPeriodoDeTiempo(ByVal BDD As String, ByVal SVR As String, ByVal PeriodoDeTiempo As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_BorrarPeriodoDeTiempo")
        cmd.Parameters.AddWithValue("@PeriodoDeTiempo", PeriodoDeTiempo)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function
End Class
''' <summary>
''' Maintains plazas and their activities, where every call is scoped by Almacen and activities are
''' further scoped by Plaza.
''' </summary>
Public Class clsMantPlazas

    ''' <summary>
    ''' Lists the plazas of one warehouse through sp_PlazasPorDescripcion, with Almacen as its only
    ''' filter.
    ''' </summary>
    Public Function PlazasPorDescripcion(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_PlazasPorDescripcion")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Fetches one plaza, identified by the pair Almacen and Plaza; both values are needed because
    ''' Plaza alone is never sent.
    ''' </summary>
    Public Function DatosPlaza(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Plaza As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_DatosPlaza")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Plaza", Plaza)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Returns the activities of one plaza through sp_ActividadesPlaza, using the same Almacen and
    ''' Plaza key as DatosPlaza.
    ''' </summary>
    Public Function DatosActividadesPlaza(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Plaza As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_ActividadesPlaza")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Plaza", Plaza)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Creates a plaza from eleven values and sends no plaza number. Nivel, Codigo and Usuario are
    ''' typed Object, so the OleDb type of their parameters depends on whatever value the caller
    ''' passes.
    ''' </summary>
    Public Function GrabarPlaza(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Descripcion As String, ByVal Grupo As Integer, ByVal TipoEmpleado As Integer, ByVal Nivel As Object, ByVal Codigo As Object, ByVal Sueldo As Decimal, ByVal PorcentajeComision As Decimal, ByVal FechaCreacion As Date, ByVal Horario As Integer, ByVal Usuario As Object) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_GrabarPlaza")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        ' Trim strips outer spaces, so "  Cajero  " is stored as "Cajero"; a Nothing description
        ' throws here, after PrepararConexion but before AbrirConexion runs.
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        cmd.Parameters.AddWithValue("@TipoEmpleado", TipoEmpleado)
        cmd.Parameters.AddWithValue("@Nivel", Nivel)
        cmd.Parameters.AddWithValue("@Codigo", Codigo)
        cmd.Parameters.AddWithValue("@Sueldo", Sueldo)
        ' The parameter name is @Comision although the argument is PorcentajeComision; the value
        ' goes through unscaled, so a caller passing 5 sends 5, not 0.05.
        cmd.Parameters.AddWithValue("@Comision", PorcentajeComision)
        ' Unlike the period methods, this date is a Date, so AddWithValue sends it as a date-time
        ' parameter rather than text.
        cmd.Parameters.AddWithValue("@FechaCreacion", FechaCreacion)
        cmd.Parameters.AddWithValue("@Horario", Horario)
        ' Usuario is an Object, so Trim here is resolved by late binding at run time; a string is
        ' trimmed, while Nothing or a value without Trim fails before the connection is opened.
        cmd.Parameters.AddWithValue("@Usuario", Usuario.Trim)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Adds an activity to a plaza; the activity number is not passed, only the Almacen, Plaza and
    ''' trimmed description.
    ''' </summary>
    Public Function GrabarActividad(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Plaza As Integer, ByVal Descripcion As String) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_GrabarActividad")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Plaza", Plaza)
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    Public Function RegrabarPlaza(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Plaza As Integer, ByVal Descripcion As String, ByVal Grupo As Integer, ByVal TipoEmpleado As Integer, ByVal Nivel As Object, ByVal Codigo As Object, ByVal Sueldo As Decimal, ByVal PorcentajeComision As Decimal, ByVal FechaCreacion As Date, ByVal Horario As Integer, ByVal Usuario As Object) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_RegrabarPlaza")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Plaza", Plaza)
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        cmd.Parameters.AddWithValue("@Grupo", Grupo)
        cmd.Parameters.AddWithValue("@TipoEmpleado", TipoEmpleado)
        cmd.Parameters.AddWithValue("@Nivel", Nivel)
        cmd.Parameters.AddWithValue("@Codigo", Codigo)
        cmd.Parameters.AddWithValue("@Sueldo", Sueldo)
        cmd.Parameters.AddWithValue("@Comision", PorcentajeComision)
        cmd.Parameters.AddWithValue("@FechaCreacion", FechaCreacion)
        cmd.Parameters.AddWithValue("@Horario", Horario)
        ' Same late-bound Trim as in GrabarPlaza, with the same failure when Usuario is Nothing.
        cmd.Parameters.AddWithValue("@Usuario", Usuario.Trim)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Rewrites one activity's description, locating it by the three-part key Almacen, Plaza and
    ''' Actividad.
    ''' </summary>
    Public Function RegrabarActividad(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Plaza As Integer, ByVal Actividad As Integer, ByVal Descripcion As String) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_RegrabarActividad")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Plaza", Plaza)
        cmd.Parameters.AddWithValue("@Actividad", Actividad)
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Deletes a plaza by Almacen and Plaza; what happens to that plaza's activities depends on
    ''' sp_BorrarPlaza alone, since nothing is done about them here.
    ''' </summary>
    Public Function BorrarPLaza(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Plaza As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_BorrarPlaza")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Plaza", Plaza)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function

    ''' <summary>
    ''' Deletes one activity by the full three-part key; like every method here, it returns an open
    ''' reader that the caller must close.
    ''' </summary>
    Public Function BorrarActividad(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Plaza As Integer, ByVal Actividad As Integer) As OleDbDataReader
        Dim Conexion As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conexion = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, cmd, "sp_BorrarActividad")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Plaza", Plaza)
        cmd.Parameters.AddWithValue("@Actividad", Actividad)
        AbrirConexion(Conexion)

        Return EjecutarLector(Conexion, cmd)
    End Function
End Class
End Namespace
