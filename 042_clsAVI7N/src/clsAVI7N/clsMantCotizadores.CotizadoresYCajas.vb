' Gives the rest of the program one function per stored procedure for reading and writing
' cotizador, caja and device settings, for opening, closing and reopening a caja, for adjusting
' its fund and for pulling sales counts and totals over caja and date ranges. Every function
' follows the same sequence: copy BDD and SVR into gBDD and gSVR, let PrepararConexion and
' PrepararComandoPA build the connection and the command for the named procedure, bind the
' arguments, open the connection and execute. All functions but
' RegistraDispositivosParaUnCotizador hand back a live OleDbDataReader opened with
' CommandBehavior.CloseConnection, so the caller owns both the reader and the connection behind
' it. RegistraDispositivosParaUnCotizador instead reads the first row itself, closes the reader
' and the connection, and returns 1 or 0.
Namespace clsAVI7N
''' <summary>
''' Each function builds its own connection and command, so calls never share an open connection;
''' the only state written across calls is gBDD and gSVR, which are not locals and keep the most
''' recent call's BDD and SVR after it returns.
''' </summary>
Public Class clsMantCotizadores
    ''' <summary>
    ''' Runs sp_ConfiguracionDispositivosPorCotizador for one Almacen and Cotizador pair, the same
    ''' pair that RegistraDispositivosParaUnCotizador sends when it saves the devices.
    ''' </summary>
    Function BuscarDispositivosPorCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cotizador As Integer) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        ' The connection made by New is replaced with Nothing straight away; cn is handed to
        ' PrepararConexion in that state and the same variable is then passed on to
        ' PrepararComandoPA and AbrirConexion.
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        ' cm stays Nothing until PrepararComandoPA; the parameter lines below dereference it, so
        ' that call has to assign the command through its argument or those lines throw
        ' NullReferenceException.
        cm = Nothing

        ' These are set before PrepararConexion runs, in every function here, so the connection is
        ' prepared after this call's BDD and SVR are in place.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_ConfiguracionDispositivosPorCotizador")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Cotizador", Cotizador)

        ' The connection is opened only after every parameter is bound, so an exception while
        ' binding leaves no connection opened by this function.
        AbrirConexion(cn)
        ' The reader comes back still open on the connection opened just above. Closing the
        ' reader, which is left to the caller, also closes the connection.
        BuscarDispositivosPorCotizador = cm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Function ConsultaCotizadoresPorAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_CotizadoresPorAlmacen")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(cn)
        ' The caller has to close this reader to release the connection, as with every reader
        ' returned here.
        ConsultaCotizadoresPorAlmacen = cm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Function ConsultaCajasPorAlmacenYCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_CajasPorAlmacenYCaja")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)

        AbrirConexion(cn)
        ConsultaCajasPorAlmacenYCaja = cm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Function ConsultaCajaTodosLosAlmacenes(ByVal BDD As String, ByVal SVR As String, ByVal Caja As Integer) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_CajaTodosLosAlmacenes")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Caja", Caja)

        AbrirConexion(cn)
        ConsultaCajaTodosLosAlmacenes = cm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' FechaDeOperacion is typed Date here, so AddWithValue infers a date parameter; AbrirCaja,
    ''' CerrarCaja and ReabrirCaja take the same value as Object, and there the parameter type
    ''' follows whatever runtime value the caller passes.
    ''' </summary>
    Function ConsultaEstadoDeLaCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Date) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_ConsultaEstadoDeLaCaja")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)
        cm.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)

        AbrirConexion(cn)
        ConsultaEstadoDeLaCaja = cm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Takes the same Almacen and Caja pair as ConsultaCajasPorAlmacenYCaja but runs
    ''' sp_DatosDeLaCaja.
    ''' </summary>
    Function ConsultaDatosCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_DatosDeLaCaja")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)

        AbrirConexion(cn)
        ConsultaDatosCaja = cm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Saves the printing settings for one Almacen through sp_GrabarCotizador, binding 18
    ''' parameters; Booleans and Strings are bound as given, while every Object argument passes
    ''' through an oProcGenerales helper first.
    ''' </summary>
    Public Function GrabarDatosCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal ImprimirTicket As Boolean, ByVal Membrete As Object, ByVal Leyenda As Object, ByVal SeleccionarImpresoraDeTickets As Boolean, ByVal NombreImpresoraDeTickets As Object, ByVal RutaImpresoraDeTickets As Object, ByVal SeleccionarImpresoraDeNotas As Boolean, ByVal NombreImpresoraDeNotas As Object, ByVal RutaImpresoraDeNotas As Object, ByVal SeleccionarImpresoraDeFacturas As Boolean, ByVal NombreImpresoraDeFacturas As Object, ByVal RutaImpresoraDeFacturas As Object, ByVal MostrarCodigoDeProducto As Boolean, ByVal ImpresionPPLB As Boolean, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String, ByVal UsarConsecutivoGeneral As Boolean) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_GrabarCotizador")

        'Pasamos parámetros

        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@ImprimirTicket", ImprimirTicket)
        ' Membrete and Leyenda go through ValidaNulosCampoN, and the printer names and paths below
        ' go through ValidaNulosCampoA; RegrabarDatosCaja uses the same helper for each of these
        ' fields, so keep the two functions consistent when editing either.
        cm.Parameters.AddWithValue("@Membrete", oProcGenerales.ValidaNulosCampoN(Membrete, 1))
        cm.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoN(Leyenda, 1))
        cm.Parameters.AddWithValue("@SeleccionarImpresoraDeTickets", SeleccionarImpresoraDeTickets)
        cm.Parameters.AddWithValue("@NombreImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeTickets, 1))
        cm.Parameters.AddWithValue("@RutaImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeTickets, 1))
        cm.Parameters.AddWithValue("@SeleccionarImpresoraDeNotas", SeleccionarImpresoraDeNotas)
        cm.Parameters.AddWithValue("@NombreImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeNotas, 1))
        cm.Parameters.AddWithValue("@RutaImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeNotas, 1))
        cm.Parameters.AddWithValue("@SeleccionarImpresoraDeFacturas", SeleccionarImpresoraDeFacturas)
        cm.Parameters.AddWithValue("@NombreImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeFacturas, 1))
        cm.Parameters.AddWithValue("@RutaImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeFacturas, 1))
        cm.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
        cm.Parameters.AddWithValue("@ImpresionPPLB", ImpresionPPLB)
        ' UsuarioAGrabar and FechaDeActualizacion are Strings bound without any null handling, and
        ' FechaDeActualizacion travels as text, not as a Date.
        cm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        cm.Parameters.AddWithValue("@UsarConsecutivoGeneral", UsarConsecutivoGeneral)

        AbrirConexion(cn)

        ' Even this write returns a reader, so whatever the procedure selects reaches the caller,
        ' who must still close it to free the connection.
        GrabarDatosCotizador = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function RegrabarDatosCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal ImprimirTicket As Integer, ByVal Membrete As Object, ByVal Leyenda As Object, ByVal MembreteDeNotaDeCredito As Object, ByVal LeyendaDeNotaDeCredito As Object, ByVal MembreteDeValeDeCaja As Object, ByVal LeyendaDeValeDeCaja As Object, ByVal MembreteDeCotizacion As Object, ByVal LeyendaDeCotizacion As Object, ByVal SeleccionarImpresoraDeTickets As Boolean, ByVal NombreImpresoraDeTickets As Object, ByVal RutaImpresoraDeTickets As Object, ByVal SeleccionarImpresoraDeNotas As Boolean, ByVal NombreImpresoraDeNotas As Object, ByVal RutaImpresoraDeNotas As Object, ByVal SeleccionarImpresoraDeFacturas As Boolean, ByVal NombreImpresoraDeFacturas As Object, ByVal RutaImpresoraDeFacturas As Object, ByVal MostrarCodigoDeProducto As Boolean, ByVal ImpresionPPLB As Boolean, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As String, ByVal LetraDeFacturas As Object, ByVal ConsecutivoDeFacturas As Integer, ByVal UsarConsecutivoGeneral As Boolean) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_RegrabarCaja")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)
        ' ImprimirTicket is an Integer here but a Boolean in GrabarDatosCotizador, so AddWithValue
        ' infers an integer parameter in this call and a boolean one there.
        cm.Parameters.AddWithValue("@ImprimirTicket", ImprimirTicket)
        ' All eight Membrete and Leyenda Objects take the ValidaNulosCampoN path with the same
        ' second argument of 1.
        cm.Parameters.AddWithValue("@Membrete", oProcGenerales.ValidaNulosCampoN(Membrete, 1))
        cm.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoN(Leyenda, 1))
        cm.Parameters.AddWithValue("@MembreteDeNotaDeCredito", oProcGenerales.ValidaNulosCampoN(MembreteDeNotaDeCredito, 1))
        cm.Parameters.AddWithValue("@LeyendaDeNotaDeCredito", oProcGenerales.ValidaNulosCampoN(LeyendaDeNotaDeCredito, 1))
        cm.Parameters.AddWithValue("@MembreteDeValeDeCaja", oProcGenerales.ValidaNulosCampoN(MembreteDeValeDeCaja, 1))
        cm.Parameters.AddWithValue("@LeyendaDeValeDeCaja", oProcGenerales.ValidaNulosCampoN(LeyendaDeValeDeCaja, 1))
        cm.Parameters.AddWithValue("@MembreteDeCotizacion", oProcGenerales.ValidaNulosCampoN(MembreteDeCotizacion, 1))
        cm.Parameters.AddWithValue("@LeyendaDeCotizacion", oProcGenerales.ValidaNulosCampoN(LeyendaDeCotizacion, 1))
        cm.Parameters.AddWithValue("@SeleccionarImpresoraDeTickets", SeleccionarImpresoraDeTickets)
        cm.Parameters.AddWithValue("@NombreImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeTickets, 1))
        cm.Parameters.AddWithValue("@RutaImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeTickets, 1))
        cm.Parameters.AddWithValue("@SeleccionarImpresoraDeNotas", SeleccionarImpresoraDeNotas)
        cm.Parameters.AddWithValue("@NombreImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeNotas, 1))
        cm.Parameters.AddWithValue("@RutaImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeNotas, 1))
        cm.Parameters.AddWithValue("@SeleccionarImpresoraDeFacturas", SeleccionarImpresoraDeFacturas)
        cm.Parameters.AddWithValue("@NombreImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeFacturas, 1))
        cm.Parameters.AddWithValue("@RutaImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeFacturas, 1))
        cm.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
        cm.Parameters.AddWithValue("@ImpresionPPLB", ImpresionPPLB)
        cm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        ' LetraDeFacturas is an Object and is filtered through ValidaNulosCampoA, while
        ' ConsecutivoDeFacturas is an Integer and cannot be Nothing, so it always sends a number,
        ' such as 0.
        cm.Parameters.AddWithValue("@LetraDeFacturas", oProcGenerales.ValidaNulosCampoA(LetraDeFacturas, 1))
        cm.Parameters.AddWithValue("@ConsecutivoDeFacturas", ConsecutivoDeFacturas)
        cm.Parameters.AddWithValue("@UsarConsecutivoGeneral", UsarConsecutivoGeneral)

        AbrirConexion(cn)

        RegrabarDatosCaja = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Opens a Caja for a FechaDeOperacion through sp_AbrirCaja, sending the opening cash, six
    ''' HoraDeIncremento and ImporteDeIncremento slots, and the CajaCerrada flag with FechaDeCierre
    ''' and HoraDeCierre, all in a single call of 21 parameters.
    ''' </summary>
    Public Function AbrirCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Object, ByVal HoraDeOperacion As Object, ByVal EfectivoAlIniciarElDia As Decimal, ByVal HoraDeIncremento1 As Object, ByVal ImporteDeIncremento1 As Decimal, ByVal HoraDeIncremento2 As Object, ByVal ImporteDeIncremento2 As Decimal, ByVal HoraDeIncremento3 As Object, ByVal ImporteDeIncremento3 As Decimal, ByVal HoraDeIncremento4 As Object, ByVal ImporteDeIncremento4 As Decimal, ByVal HoraDeIncremento5 As Object, ByVal ImporteDeIncremento5 As Decimal, ByVal HoraDeIncremento6 As Object, ByVal ImporteDeIncremento6 As Decimal, ByVal CajaCerrada As Boolean, ByVal FechaDeCierre As Object, ByVal HoraDeCierre As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_AbrirCaja")

        'Pasamos parámetros

        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)
        ' The date and time Objects are bound exactly as passed, with none of the oProcGenerales
        ' helpers, so each parameter's type is inferred from the runtime value the caller
        ' supplies, for example a Date or a String.
        cm.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        cm.Parameters.AddWithValue("@HoraDeOperacion", HoraDeOperacion)
        cm.Parameters.AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
        ' The six slots are fixed and always all sent; the Decimal amounts cannot be Nothing, so
        ' an unused slot still sends a Decimal, such as 0, and its Hora carries whatever the
        ' caller gave.
        cm.Parameters.AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
        cm.Parameters.AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
        cm.Parameters.AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
        cm.Parameters.AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
        cm.Parameters.AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
        cm.Parameters.AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
        cm.Parameters.AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
        cm.Parameters.AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
        cm.Parameters.AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
        cm.Parameters.AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
        cm.Parameters.AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
        cm.Parameters.AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)
        ' Sending CajaCerrada with FechaDeCierre and HoraDeCierre lets the opening record carry a
        ' closing state in the same write.
        cm.Parameters.AddWithValue("@CajaCerrada", CajaCerrada)
        cm.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        cm.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)

        AbrirConexion(cn)

        AbrirCaja = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Closes a Caja through sp_CerrarCaja; FechaDeOperacion names the day, and FechaDeCierre and
    ''' HoraDeCierre are separate values, bound as passed.
    ''' </summary>
    Public Function CerrarCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Object, ByVal FechaDeCierre As Object, ByVal HoraDeCierre As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_CerrarCaja")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)
        cm.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        cm.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        cm.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)

        AbrirConexion(cn)

        CerrarCaja = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Sends only the Almacen, Caja and FechaDeOperacion that identify the day to sp_ReabrirCaja;
    ''' unlike CerrarCaja, no time values are passed.
    ''' </summary>
    Public Function ReabrirCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_ReabrirCaja")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)
        cm.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)

        AbrirConexion(cn)

        ReabrirCaja = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' Rewrites three printer selections of one Cotizador through
    ''' sp_RegrabarDispositivoDeImpresionC; each printer Object goes through ValidaNulosCampoN, not
    ''' the ValidaNulosCampoA used for printer names in the Grabar and Regrabar functions.
    ''' </summary>
    Public Function RegrabarDispositivoDeImpresion(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cotizador As Integer, ByVal ImpresoraTermicaTickets As Object, ByVal ImpresoraMatrizTickets As Object, ByVal ImpresoraDocumentos As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_RegrabarDispositivoDeImpresionC")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Cotizador", Cotizador)

        cm.Parameters.AddWithValue("@ImpresoraTermicaTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraTermicaTickets, 1))
        cm.Parameters.AddWithValue("@ImpresoraMatrizTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraMatrizTickets, 1))
        cm.Parameters.AddWithValue("@ImpresoraDocumentos", oProcGenerales.ValidaNulosCampoN(ImpresoraDocumentos, 1))
        AbrirConexion(cn)
        RegrabarDispositivoDeImpresion = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Saves the full device setup of a Cotizador through sp_GrabarDispositivosDeUnCotizador: two
    ''' ticket printers, a document printer, the scale and its serial settings, 31 parameters in
    ''' all. It returns an Integer result rather than a reader.
    ''' </summary>
    Public Function RegistraDispositivosParaUnCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cotizador As Integer, ByVal Impresora1 As Object, ByVal TipoDeImpresoraTT As Object, ByVal EAITT As Boolean, ByVal ITT48 As Boolean, ByVal ITT58 As Boolean, ByVal ITT80 As Boolean, ByVal ITTMAC As Object, ByVal Impresora2 As Object, ByVal TipoDeImpresoraMT As Object, ByVal IEIMT As Boolean, ByVal EAIMT As Boolean, ByVal IMT48 As Boolean, ByVal IMT58 As Boolean, ByVal IMT80 As Boolean, ByVal IMTMAC As Object, ByVal Impresora3 As Object, ByVal TipoDeImpresoraD As Object, ByVal IDMAC As Object, ByVal UsarBascula As Boolean, ByVal VendorId As Integer, ByVal ProductId As Integer, ByVal Puerto As Object, ByVal BaudRate As Integer, ByVal Datos As Object, ByVal StopBits As Integer, ByVal Paridad As Object, ByVal Handshake As Object) As Integer

        ' Success is the default: Resultado stays 1 when the procedure returns no rows, or when
        ' its first row's Resultado column holds anything other than NOK.
        Dim Resultado As Integer = 1

        Dim dtrReader As OleDb.OleDbDataReader = Nothing

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_GrabarDispositivosDeUnCotizador")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        cm.Parameters.AddWithValue("@Cotizador", SqlDbType.Int).Value = Cotizador

        'Impresora de tickets #1
        cm.Parameters.AddWithValue("@ImpresoraT1", Impresora1.ToString.Trim)
        ' The printer type, the width flags and the MAC Objects are bound as passed, without
        ' oProcGenerales, so their types are inferred from the runtime values.
        cm.Parameters.AddWithValue("@TipoDeImpresoraTT", TipoDeImpresoraTT)
        cm.Parameters.AddWithValue("@EspecificarAnchoITT", EAITT)
        ' The three widths are separate Booleans rather than one value, so the procedure receives
        ' all three, including combinations in which more than one is True.
        cm.Parameters.AddWithValue("@ITT48", ITT48)
        cm.Parameters.AddWithValue("@ITT58", ITT58)
        cm.Parameters.AddWithValue("@ITT80", ITT80)
        cm.Parameters.AddWithValue("@ITTMAC", ITTMAC)

        'Impresora de tickets #2
        cm.Parameters.AddWithValue("@ImpresoraT2", Impresora2.ToString.Trim)
        cm.Parameters.AddWithValue("@TipoDeImpresoraMT", TipoDeImpresoraMT)
        cm.Parameters.AddWithValue("@ImprimirEtiquetasIMT", IEIMT)
        cm.Parameters.AddWithValue("@EspecificarAnchoIMT", EAIMT)
        cm.Parameters.AddWithValue("@IMT48", IMT48)
        cm.Parameters.AddWithValue("@IMT58", IMT58)
        cm.Parameters.AddWithValue("@IMT80", IMT80)
        cm.Parameters.AddWithValue("@IMTMAC", IMTMAC)

        'Impresora de documentos
        cm.Parameters.AddWithValue("@ImpresoraD", Impresora3.ToString.Trim)
        cm.Parameters.AddWithValue("@TipoDeImpresoraD", TipoDeImpresoraD)
        cm.Parameters.AddWithValue("@IDMAC", IDMAC)

        'Balanza electrónica
        cm.Parameters.AddWithValue("@UsarBascula", UsarBascula)
        ' VendorId and ProductId are Integers and are sent even when UsarBascula is False.
        cm.Parameters.AddWithValue("@VendorId", VendorId)
        cm.Parameters.AddWithValue("@ProductId", ProductId)

        'Puerto de comunicación
        If IsNothing(Puerto) Then
            Puerto = DBNull.Value
        End If
        cm.Parameters.AddWithValue("@Puerto", oProcGenerales.ValidaNulosCampoA(Puerto.ToString.Trim, 1))

        'Velocidad de transmisión
        cm.Parameters.AddWithValue("@BaudRate", BaudRate)

        'Bits de datos
        If IsNothing(Datos) Then
            Datos = DBNull.Value
        End If
        cm.Parameters.AddWithValue("@Datos", oProcGenerales.ValidaNulosCampoA(Datos.ToString.Trim, 1))
        ' StopBits is an Integer and is bound directly, unlike the Object serial settings around
        ' it.
        cm.Parameters.AddWithValue("@StopBits", StopBits)

        'Paridad
        If IsNothing(Paridad) Then
            Paridad = DBNull.Value
        End If
        cm.Parameters.AddWithValue("@Paridad", oProcGenerales.ValidaNulosCampoA(Paridad.ToString.Trim, 1))

        'Bits de parada
        If IsNothing(Handshake) Then
            Handshake = DBNull.Value
        End If
        cm.Parameters.AddWithValue("@Handshake", oProcGenerales.ValidaNulosCampoA(Handshake.ToString.Trim, 1))

        ' This function closes the connection itself further down, which is why the reader below
        ' is created without CommandBehavior.CloseConnection.
        AbrirConexion(cn)

        dtrReader = cm.ExecuteReader
        ' Only the first row is examined; any further rows are ignored.
        If dtrReader.HasRows Then
            dtrReader.Read()
            ' The first row must carry a Resultado column, and an Error column when Resultado is
            ' NOK, since both are read by name; a row with Resultado NOK and Error " X1 " shows a
            ' message ending in Error[X1] and makes the function return 0.
            If dtrReader("Resultado") = "NOK" Then
                ' MsgBox is modal, so the call waits here until the user dismisses the message,
                ' with the reader and the connection still open.
                MsgBox("No se actualizaron los dispositivos para la caja. Notifique a su administrador de sistemas. Error[" & dtrReader("Error").ToString.Trim & "]")
                Resultado = 0
            End If
        End If
        ' On this path the reader and then the connection are closed here, so the caller receives
        ' only the Integer and has nothing to close.
        dtrReader.Close()
        cn.Close()

        RegistraDispositivosParaUnCotizador = Resultado

    End Function

    ''' <summary>
    ''' Changes only the six increment slots of a Caja's day through sp_ModificarFondoDeCaja,
    ''' leaving out the opening cash and closing fields that AbrirCaja also sends; the slots keep
    ''' the same order as in AbrirCaja.
    ''' </summary>
    Function ModificarFondoDeCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Object, ByVal HoraDeIncremento1 As Object, ByVal ImporteDeIncremento1 As Decimal, ByVal HoraDeIncremento2 As Object, ByVal ImporteDeIncremento2 As Decimal, ByVal HoraDeIncremento3 As Object, ByVal ImporteDeIncremento3 As Decimal, ByVal HoraDeIncremento4 As Object, ByVal ImporteDeIncremento4 As Decimal, ByVal HoraDeIncremento5 As Object, ByVal ImporteDeIncremento5 As Decimal, ByVal HoraDeIncremento6 As Object, ByVal ImporteDeIncremento6 As Decimal) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_ModificarFondoDeCaja")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)
        cm.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        cm.Parameters.AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
        cm.Parameters.AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
        cm.Parameters.AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
        cm.Parameters.AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
        cm.Parameters.AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
        cm.Parameters.AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
        cm.Parameters.AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
        cm.Parameters.AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
        cm.Parameters.AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
        cm.Parameters.AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
        cm.Parameters.AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
        cm.Parameters.AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)

        AbrirConexion(cn)

        ModificarFondoDeCaja = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Runs sp_BorrarCotizador for one Almacen and Cotizador pair and returns its reader, so the
    ''' caller must still read and close it to release the connection.
    ''' </summary>
    Function BorrarCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cotizador As Integer) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_BorrarCotizador")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Cotizador", Cotizador)
        AbrirConexion(cn)

        BorrarCotizador = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Counts through sp_NumeroDeVentas over a span of cajas and a span of dates; the four bounds
    ''' are sent as given, with no check here that CajaDesde is at most CajaHasta or that FechaDesde
    ''' comes before FechaHasta.
    ''' </summary>
    Function DatosNumeroVentasNormales(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_NumeroDeVentas")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cm.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        ' FechaDesde and FechaHasta are Objects bound as passed, so a Date and a String produce
        ' parameters of different inferred types.
        cm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cm.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(cn)

        DatosNumeroVentasNormales = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes the same five values in the same order as DatosNumeroVentasNormales but runs
    ''' sp_NumeroDeVentasCanceladas, so both can be called with identical arguments.
    ''' </summary>
    Function DatosNumeroVentasCanceladas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_NumeroDeVentasCanceladas")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cm.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        cm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cm.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(cn)

        DatosNumeroVentasCanceladas = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes a single Caja rather than a CajaDesde and CajaHasta range, and takes the same
    ''' arguments as VentaFinal, which runs sp_VentaFinal instead of sp_VentaInicial.
    ''' </summary>
    Function VentaInicial(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_VentaInicial")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)
        cm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cm.Parameters.AddWithValue("@FechaHasta", FechaHasta)


        AbrirConexion(cn)

        VentaInicial = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same four parameters in the same order as VentaInicial, sent to sp_VentaFinal.
    ''' </summary>
    Function VentaFinal(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_VentaFinal")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@Caja", Caja)
        cm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cm.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(cn)

        VentaFinal = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same five-parameter shape as the count functions, sent to sp_VentasGrabadas.
    ''' </summary>
    Function DatosVentasGrabadas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_VentasGrabadas")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cm.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        cm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cm.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(cn)

        DatosVentasGrabadas = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same caja range and date range as DatosVentasGrabadas, sent to sp_VentasExcentas.
    ''' </summary>
    Function DatosVentasExcentas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_VentasExcentas")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cm.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        cm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cm.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(cn)

        DatosVentasExcentas = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Uses the same arguments as DatosNumeroVentasCanceladas but runs sp_VentasCanceladas rather
    ''' than sp_NumeroDeVentasCanceladas, so the two functions reach different procedures.
    ''' </summary>
    Function VentasCanceladas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader

        'Preparamos el objeto de conexión a la base de datos 
        Dim cn As New OleDb.OleDbConnection
        cn = Nothing

        'Preparamos el objeto comando
        Dim cm As New OleDb.OleDbCommand
        cm = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_VentasCanceladas")

        'Pasamos parámetros
        cm.Parameters.AddWithValue("@Almacen", Almacen)
        cm.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cm.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        cm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cm.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(cn)

        VentasCanceladas = cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
