Namespace clsAVI7N
''' <summary>
''' Wraps one stored procedure per public method to look up, save and delete quoting-station data,
''' open, close, reopen and refund registers, and read sales figures, each call handing an open
''' OleDbDataReader back to the caller. Every method runs the same sequence: copy the BDD and SVR
''' arguments into gBDD and gSVR, let PrepararConexion and PrepararComandoPA build the connection
''' and a command for the named procedure, add the parameters, open the connection, and execute.
''' gBDD and gSVR are not declared in this class, so each call overwrites values that other code can
''' also read. The only instance state is oProcGenerales, whose helpers wrap the optional fields in
''' the two quoting-station save methods. The connection is left open for the returned reader and
''' nothing here catches errors, so the caller owns the reader and sees every exception.
''' </summary>
Public Class clsCotizadores
    ''' <summary>
    ''' Created once per clsCotizadores instance and reused by every call. Only GrabarDatosCotizador
    ''' and RegrabarDatosCotizador use it, passing each optional setting through ValidaNulosCampoN
    ''' or ValidaNulosCampoA before binding it.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Sends only the store number to sp_CajasPorAlmacenYCaja and returns its rows unread. The
    ''' method name mentions a quoting station, but no station number is passed, so any filtering
    ''' beyond the store is decided by the procedure.
    ''' </summary>
    Public Function ConsultaCotizadoresPorAlmacenYCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        ' These assignments discard the objects created just above. Comando.Parameters is used
        ' further down, so the two preparation calls must be the ones that supply the live
        ' connection and command; if they left either as Nothing, the parameter lines would throw
        ' NullReferenceException.
        gConexion = Nothing
        Comando = Nothing
        ' Both values are stored before PrepararConexion runs, which keeps the order needed if the
        ' connection is built from them. Every method repeats this step, so the last caller's
        ' database and server remain in gBDD and gSVR after the call returns.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_CajasPorAlmacenYCaja")
        ' AddWithValue first stores the enum SqlDbType.Int as the parameter's value, and the
        ' chained .Value assignment then replaces it. For example, with Almacen = 7 the procedure
        ' receives 7, the same as the plain AddWithValue form used in the later methods.
        Comando.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        ' The connection is opened only after every parameter is in place, so a failure while
        ' building the command never leaves an open connection behind. If opening fails, the
        ' exception goes straight to the caller.
        AbrirConexion(gConexion)
        ' ExecuteReader is called with CommandBehavior.CloseConnection, so closing the returned
        ' reader also closes gConexion.
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same input and sequence as the method above, but it runs sp_CajasPorNumero. Any difference
    ''' in which rows come back, or in what order, comes from the procedure alone.
    ''' </summary>
    Public Function ConsultaCajasPorNumero(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_CajasPorNumero")
        Comando.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function ConsultaCajasPorNombre(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_CajasPorNombre")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Differs from ConsultaCajasPorNombre only in the procedure name, sp_CajasPorNombreCorto. The
    ''' store number is bound the same way, as an inferred 32-bit integer.
    ''' </summary>
    Public Function ConsultaCajasPorNombreCorto(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_CajasPorNombreCorto")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Almacen is declared Long here, while the sibling methods use Integer, so AddWithValue infers
    ''' a 64-bit integer parameter. For example, a store number of 12 is sent as a BigInt 12, and
    ''' the procedure must accept that type.
    ''' </summary>
    Public Function ConsultaCajasPorAlmacenYNombreDelCajero(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Long) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_CajasPorAlmacenYNombreDelCajero")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Looks up the state of one register in one store for one operating day through
    ''' sp_ConsultaEstadoDeLaCaja, passing store, register and date in that order.
    ''' </summary>
    Public Function ConsultaEstadoDeLaCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_ConsultaEstadoDeLaCaja")
        ' OleDb binds stored-procedure parameters by position, not by name, so the order of these
        ' AddWithValue calls must match the procedure's parameter list. The names only label the
        ' values.
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        ' The operating date arrives as a String and is bound as text, so the date is parsed on
        ' the server. The string must be in a format the server accepts, or the call fails or
        ' matches nothing.
        Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Reads the saved settings of one quoting station, identified by store and station number,
    ''' through sp_DatosDelCotizador.
    ''' </summary>
    Public Function ConsultaDatosCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cotizador As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_DatosDelCotizador")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Cotizador", Cotizador)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Saves a quoting station through sp_GrabarCotizador and still returns a reader, so the caller
    ''' must close it even when it expects no rows. The procedure does its work when ExecuteReader
    ''' runs.
    ''' </summary>
    Public Function GrabarDatosCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cotizador As Integer, ByVal MostrarCodigoDeProducto As Boolean, ByVal UtilizarConsecutivoGeneral As Boolean, ByVal ImprimirEtiquetas As Boolean, ByVal MembreteT As Object, ByVal LeyendaT As Object, ByVal MembreteM As Object, ByVal LeyendaM As Object, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_GrabarCotizador")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Cotizador", Cotizador)
        ' The three Boolean flags are bound directly. A Boolean can never be Nothing, so they need
        ' no helper, unlike the Object-typed letterhead and legend fields below.
        Comando.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
        Comando.Parameters.AddWithValue("@UsarConsecutivoGeneral", UtilizarConsecutivoGeneral)
        Comando.Parameters.AddWithValue("@ImprimirEtiquetas", ImprimirEtiquetas)
        ' MembreteT, LeyendaT, MembreteM and LeyendaM are typed Object and may arrive empty, so
        ' each one is passed through ValidaNulosCampoN with True before binding. The parameter
        ' type then follows whatever that helper returns.
        Comando.Parameters.AddWithValue("@MembreteT", oProcGenerales.ValidaNulosCampoN(MembreteT, True))
        Comando.Parameters.AddWithValue("@LeyendaT", oProcGenerales.ValidaNulosCampoN(LeyendaT, True))
        Comando.Parameters.AddWithValue("@MembreteM", oProcGenerales.ValidaNulosCampoN(MembreteM, True))
        Comando.Parameters.AddWithValue("@LeyendaM", oProcGenerales.ValidaNulosCampoN(LeyendaM, True))
        ' The user name and the update date are bound as given, without going through the helper.
        ' Here, unlike RegrabarDatosCotizador, a Nothing user name reaches AddWithValue unchanged.
        Comando.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        Comando.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Rewrites the full station configuration through sp_RegrabarCotizador: ticket thermal and
    ''' dot-matrix printers, the document printer, the scale's serial settings, and audit fields.
    ''' Because OleDb binds by position, the order of the parameter lines below is what the
    ''' procedure actually receives.
    ''' </summary>
    Public Function RegrabarDatosCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cotizador As Integer, ByVal MostrarCodigoDeProducto As Boolean, ByVal FolioCotizacion As Integer, ByVal UsarConsecutivoGeneral As Boolean, ByVal ImpresoraTermicaTickets As Object, ByVal TipoDeImpresoraTT As Object, ByVal MembreteTT As Object, ByVal LeyendaTT As Object, ByVal EspecificarAnchoITT As Boolean, ByVal ITT48 As Boolean, ByVal ITT58 As Boolean, ByVal ITT80 As Boolean, ByVal ITTMAC As Object, ByVal ImpresoraMatrizTickets As Object, ByVal TipoDeImpresoraMT As Object, ByVal MembreteMT As Object, ByVal LeyendaMT As Object, ByVal ImprimirEtiquetasIMT As Boolean, ByVal EspecificarAnchoIMT As Boolean, ByVal IMT48 As Boolean, ByVal IMT58 As Boolean, ByVal IMT80 As Boolean, ByVal IMTMAC As Object, ByVal ImpresoraDocumentos As Object, ByVal TipoDeImpresoraD As Object, ByVal IDMAC As Object, ByVal UsarBascula As Boolean, ByVal Puerto As Object, ByVal BaudRate As Object, ByVal Datos As Object, ByVal Paridad As Object, ByVal HandShake As Object, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_RegrabarCotizador")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Cotizador", Cotizador)
        ' Boolean settings such as this one go through ValidaNulosCampoN with False. The
        ' Object-typed text fields mostly use ValidaNulosCampoA with True, and the letterhead and
        ' legend fields use ValidaNulosCampoN with True.
        Comando.Parameters.AddWithValue("@MostrarCodigoDeProducto", oProcGenerales.ValidaNulosCampoN(MostrarCodigoDeProducto, False))
        Comando.Parameters.AddWithValue("@FolioCotizacion", oProcGenerales.ValidaNulosCampoN(FolioCotizacion, False))
        Comando.Parameters.AddWithValue("@UsarConsecutivoGeneral", oProcGenerales.ValidaNulosCampoN(UsarConsecutivoGeneral, False))
        Comando.Parameters.AddWithValue("@ImpresoraTermicaTickets", oProcGenerales.ValidaNulosCampoA(ImpresoraTermicaTickets, True))
        Comando.Parameters.AddWithValue("@TipoDeImpresoraTT", oProcGenerales.ValidaNulosCampoA(TipoDeImpresoraTT, True))
        Comando.Parameters.AddWithValue("@MembreteTT", oProcGenerales.ValidaNulosCampoN(MembreteTT, True))
        Comando.Parameters.AddWithValue("@LeyendaTT", oProcGenerales.ValidaNulosCampoN(LeyendaTT, True))
        ' EspecificarAnchoITT is followed by three independent flags, ITT48, ITT58 and ITT80.
        ' Nothing here keeps them exclusive, so any combination, including all three or none, is
        ' sent as given.
        Comando.Parameters.AddWithValue("@EspecificarAnchoITT", oProcGenerales.ValidaNulosCampoN(EspecificarAnchoITT, False))
        Comando.Parameters.AddWithValue("@ITT48", oProcGenerales.ValidaNulosCampoN(ITT48, False))
        Comando.Parameters.AddWithValue("@ITT58", oProcGenerales.ValidaNulosCampoN(ITT58, False))
        Comando.Parameters.AddWithValue("@ITT80", oProcGenerales.ValidaNulosCampoN(ITT80, False))
        ' The flag here is False, while IMTMAC and IDMAC pass True. Changing it would change what
        ' ValidaNulosCampoA returns for this field.
        Comando.Parameters.AddWithValue("@ITTMAC", oProcGenerales.ValidaNulosCampoA(ITTMAC, False))
        Comando.Parameters.AddWithValue("@ImpresoraMatrizTickets", oProcGenerales.ValidaNulosCampoA(ImpresoraMatrizTickets, True))
        Comando.Parameters.AddWithValue("@TipoDeImpresoraMT", oProcGenerales.ValidaNulosCampoA(TipoDeImpresoraMT, True))
        Comando.Parameters.AddWithValue("@MembreteMT", oProcGenerales.ValidaNulosCampoN(MembreteMT, True))
        Comando.Parameters.AddWithValue("@LeyendaMT", oProcGenerales.ValidaNulosCampoN(LeyendaMT, True))
        ' Same settings for the dot-matrix ticket printer, in the same order as the thermal block
        ' above, plus ImprimirEtiquetasIMT.
        Comando.Parameters.AddWithValue("@ImprimirEtiquetasIMT", oProcGenerales.ValidaNulosCampoN(ImprimirEtiquetasIMT, False))
        Comando.Parameters.AddWithValue("@EspecificarAnchoIMT", oProcGenerales.ValidaNulosCampoN(EspecificarAnchoIMT, False))
        Comando.Parameters.AddWithValue("@IMT48", oProcGenerales.ValidaNulosCampoN(IMT48, False))
        Comando.Parameters.AddWithValue("@IMT58", oProcGenerales.ValidaNulosCampoN(IMT58, False))
        Comando.Parameters.AddWithValue("@IMT80", oProcGenerales.ValidaNulosCampoN(IMT80, False))
        Comando.Parameters.AddWithValue("@IMTMAC", oProcGenerales.ValidaNulosCampoA(IMTMAC, True))
        Comando.Parameters.AddWithValue("@ImpresoraDocumentos", oProcGenerales.ValidaNulosCampoA(ImpresoraDocumentos, True))
        Comando.Parameters.AddWithValue("@TipoDeImpresoraD", oProcGenerales.ValidaNulosCampoA(TipoDeImpresoraD, True))
        Comando.Parameters.AddWithValue("@IDMAC", oProcGenerales.ValidaNulosCampoA(IDMAC, True))
        ' The scale block begins here: a usage flag, then the serial settings Puerto, BaudRate,
        ' Datos, Paridad and HandShake.
        Comando.Parameters.AddWithValue("@UsarBascula", oProcGenerales.ValidaNulosCampoN(UsarBascula, False))
        Comando.Parameters.AddWithValue("@Puerto", oProcGenerales.ValidaNulosCampoA(Puerto, True))
        ' BaudRate goes through ValidaNulosCampoN with False, unlike the other serial settings,
        ' which use ValidaNulosCampoA with True.
        Comando.Parameters.AddWithValue("@BaudRate", oProcGenerales.ValidaNulosCampoN(BaudRate, False))
        Comando.Parameters.AddWithValue("@Datos", oProcGenerales.ValidaNulosCampoA(Datos, True))
        Comando.Parameters.AddWithValue("@Paridad", oProcGenerales.ValidaNulosCampoA(Paridad, True))
        Comando.Parameters.AddWithValue("@HandShake", oProcGenerales.ValidaNulosCampoA(HandShake, True))
        ' Unlike GrabarDatosCotizador, the user name here passes through ValidaNulosCampoA before
        ' binding. Only the update date is bound raw.
        Comando.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(UsuarioAGrabar, True))
        Comando.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Opens a register for an operating day through sp_AbrirCaja. It sends the opening float, six
    ''' top-up time and amount pairs, and the closed flag with the closing date and time, all in one
    ''' call.
    ''' </summary>
    Public Function AbrirCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Object, ByVal HoraDeOperacion As Object, ByVal EfectivoAlIniciarElDia As Decimal, ByVal HoraDeIncremento1 As Object, ByVal ImporteDeIncremento1 As Decimal, ByVal HoraDeIncremento2 As Object, ByVal ImporteDeIncremento2 As Decimal, ByVal HoraDeIncremento3 As Object, ByVal ImporteDeIncremento3 As Decimal, ByVal HoraDeIncremento4 As Object, ByVal ImporteDeIncremento4 As Decimal, ByVal HoraDeIncremento5 As Object, ByVal ImporteDeIncremento5 As Decimal, ByVal HoraDeIncremento6 As Object, ByVal ImporteDeIncremento6 As Decimal, ByVal CajaCerrada As Boolean, ByVal FechaDeCierre As Object, ByVal HoraDeCierre As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_AbrirCaja")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        ' The date and time arguments are typed Object and bound without conversion, so each
        ' parameter's type is inferred from whatever runtime value the caller passes. Passing
        ' Nothing differs from passing DBNull.Value.
        Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        Comando.Parameters.AddWithValue("@HoraDeOperacion", HoraDeOperacion)
        ' Money amounts are Decimal, so AddWithValue infers a decimal parameter and keeps the
        ' exact value. For example, 1500.50 is sent as 1500.50 with no floating-point rounding.
        Comando.Parameters.AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
        ' Six fixed time and amount slots follow, in pair order. Unused slots still must be
        ' supplied, and because a Decimal cannot be Nothing, an unused amount is sent as at least
        ' 0.
        Comando.Parameters.AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
        Comando.Parameters.AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
        Comando.Parameters.AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
        Comando.Parameters.AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
        Comando.Parameters.AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
        Comando.Parameters.AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)
        ' The closing fields are sent even when a register is opened. The caller decides what
        ' values mark it as still open.
        Comando.Parameters.AddWithValue("@CajaCerrada", CajaCerrada)
        Comando.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        Comando.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Closes one register's operating day through sp_CerrarCaja, identified by store, register and
    ''' operating date, and records the closing date and time.
    ''' </summary>
    Public Function CerrarCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Object, ByVal FechaDeCierre As Object, ByVal HoraDeCierre As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_CerrarCaja")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        Comando.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        Comando.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Reopens one register's operating day through sp_ReabrirCaja. Only store, register and
    ''' operating date are sent, so any clearing of the closing data happens in the procedure.
    ''' </summary>
    Public Function ReabrirCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_ReabrirCaja")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes the same first nineteen arguments as AbrirCaja, in the same order, but calls
    ''' sp_ModificarFondoDeCaja. It omits the three closing fields, so it changes the float and
    ''' top-ups without touching the register's closed state.
    ''' </summary>
    Public Function ModificarFondoDeCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Object, ByVal HoraDeOperacion As Object, ByVal EfectivoAlIniciarElDia As Decimal, ByVal HoraDeIncremento1 As Object, ByVal ImporteDeIncremento1 As Decimal, ByVal HoraDeIncremento2 As Object, ByVal ImporteDeIncremento2 As Decimal, ByVal HoraDeIncremento3 As Object, ByVal ImporteDeIncremento3 As Decimal, ByVal HoraDeIncremento4 As Object, ByVal ImporteDeIncremento4 As Decimal, ByVal HoraDeIncremento5 As Object, ByVal ImporteDeIncremento5 As Decimal, ByVal HoraDeIncremento6 As Object, ByVal ImporteDeIncremento6 As Decimal) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_ModificarFondoDeCaja")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        Comando.Parameters.AddWithValue("@HoraDeOperacion", HoraDeOperacion)
        Comando.Parameters.AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
        Comando.Parameters.AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
        Comando.Parameters.AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
        Comando.Parameters.AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
        Comando.Parameters.AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
        Comando.Parameters.AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
        Comando.Parameters.AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
        Comando.Parameters.AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Deletes one quoting station, identified by store and station number, through
    ''' sp_BorrarCotizador. The returned reader must still be closed by the caller.
    ''' </summary>
    Public Function BorrarCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cotizador As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_BorrarCotizador")
        ' Same two-step binding as in the first method: SqlDbType.Int is a temporary value that
        ' .Value overwrites. For example, Almacen = 3 and Cotizador = 9 are sent as 3 and 9, in
        ' that order.
        Comando.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        Comando.Parameters.AddWithValue("@Cotizador", SqlDbType.Int).Value = Cotizador
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Counts sales for a store across a range of registers and dates through sp_NumeroDeVentas.
    ''' For example, Almacen = 2, CajaDesde = 1, CajaHasta = 4 with two date strings sends five
    ''' values in exactly this order.
    ''' </summary>
    Public Function DatosNumeroVentasNormales(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_NumeroDeVentas")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        ' Both register bounds are sent unchanged, with no check that CajaDesde is not greater
        ' than CajaHasta, so a reversed or equal range reaches the procedure as given.
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        ' The date bounds are strings like the other report methods, so their format and how they
        ' compare are settled on the server.
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same parameters and order as DatosNumeroVentasNormales, but it runs
    ''' sp_NumeroDeVentasCanceladas. Only the procedure decides which sales count as canceled.
    ''' </summary>
    Public Function DatosNumeroVentasCanceladas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_NumeroDeVentasCanceladas")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes a single register and not a range, and sends store, register and the two date strings
    ''' to sp_VentaInicial.
    ''' </summary>
    Public Function VentaInicial(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_VentaInicial")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Mirror of VentaInicial with the same four parameters, calling sp_VentaFinal. A caller that
    ''' pairs the two results must pass identical arguments to both methods.
    ''' </summary>
    Public Function VentaFinal(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_VentaFinal")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Reads taxable sales for the register and date range through sp_VentasGrabadas, using the
    ''' same five-parameter layout as the count reports.
    ''' </summary>
    Public Function DatosVentasGrabadas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_VentasGrabadas")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Exempt-sales counterpart of DatosVentasGrabadas. Only the procedure name, sp_VentasExcentas,
    ''' differs.
    ''' </summary>
    Public Function DatosVentasExcentas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_VentasExcentas")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes the same inputs as DatosNumeroVentasCanceladas but calls a different procedure,
    ''' sp_VentasCanceladas. The caller picks between the count and this result set by method, not
    ''' by argument.
    ''' </summary>
    Public Function VentasCanceladas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_VentasCanceladas")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Fetches the consolidated breakdown rows for the store, register range and date range through
    ''' sp_DatosDesgloceConsolidado.
    ''' </summary>
    Public Function DatosDesgloceConsolidado(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_DatosDesgloceConsolidado")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Companion to DatosDesgloceConsolidado, calling sp_SumasConsolidadoDesgloce with identical
    ''' parameters. Passing the same arguments to both keeps the sums consistent with the breakdown
    ''' rows.
    ''' </summary>
    Public Function DatosSumasConsolidado(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim gConexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        gConexion = Nothing
        Comando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, Comando, "sp_SumasConsolidadoDesgloce")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Saves the three printer assignments of one cotizador in an Almacen. Each printer value
    ''' passes through ValidaNulosCampoN before it is bound.
    ''' </summary>
    Public Function RegrabarDispositivoDeImpresion(BDD As String, SVR As String, Almacen As Integer, Cotizador As Integer, _
                                                   ImpresoraTermicaTickets As Object, ImpresoraMatrizTickets As Object, ImpresoraDocumentos As Object) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_RegrabarDispositivoDeImpresionC")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Cotizador", Cotizador)
        ' All three printers are sent on every call, so a caller changing one must still pass the
        ' other two.
        Comando.Parameters.AddWithValue("@ImpresoraTermicaTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraTermicaTickets, True))
        Comando.Parameters.AddWithValue("@ImpresoraMatrizTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraMatrizTickets, True))
        Comando.Parameters.AddWithValue("@ImpresoraDocumentos", oProcGenerales.ValidaNulosCampoN(ImpresoraDocumentos, True))

        AbrirConexion(Conexion)
        RegrabarDispositivoDeImpresion = Comando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
End Class
End Namespace
