' Wraps database stored procedures behind one method each. The procedures cover queries on Caja
' and Cotizador records, saving, re-saving and deleting Cotizador settings, opening, closing,
' reopening and changing a Caja's cash fund, and report data over a Caja range and a date range.
' Every method follows the same sequence: it copies BDD and SVR into the shared gBDD and gSVR,
' builds the connection with PrepararConexion and the stored-procedure command with
' PrepararComandoPA, binds its arguments in a fixed order, opens the connection with AbrirConexion
' and returns the reader from ExecuteReader. The class keeps no state of its own apart from one
' clsProcGenerales instance, which prepares optional Object values. The target database and server
' reach the connection only through the shared fields, so they must be set before the connection
' is prepared.
Namespace clsAVI7N
Public Class clsCotizadores

    ''' <summary>
    ''' Created once per instance of this class. Only GrabarDatosCotizador, RegrabarDatosCotizador
    ''' and RegrabarDispositivoDeImpresion use it, to pass Object arguments through
    ''' ValidaNulosCampoN before binding them.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales()

    ''' <summary>
    ''' Runs sp_CajasPorAlmacenYCaja filtered by the Almacen number only; this is the single
    ''' parameter taken and bound.
    ''' </summary>
    Public Function ConsultaCotizadoresPorAlmacenYCotizador(BDD As String, SVR As String, Almacen As Integer) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        ' The New objects are discarded at once, so both variables are Nothing when they reach
        ' PrepararConexion and PrepararComandoPA. Those helpers must assign them, or the
        ' Parameters call below throws a NullReferenceException.
        Conexion = Nothing : Comando = Nothing

        ' gBDD and gSVR are shared fields outside this class. PrepararConexion takes no database
        ' or server argument, so they must be set first, and each call overwrites whatever an
        ' earlier call left in them.
        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        ' Connection first, then command: the command is built on the connection that
        ' PrepararConexion produced, and every method in the class repeats this order.
        PrepararComandoPA(Conexion, Comando, "sp_CajasPorAlmacenYCaja")

        ' AddWithValue first stores SqlDbType.Int as the parameter value, then the Value
        ' assignment replaces it with Almacen. The procedure therefore receives the Almacen
        ' number; for example, Almacen = 3 binds 3.
        Comando.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen

        ' Opened only after the command and all its parameters are ready, because ExecuteReader
        ' needs an open connection.
        AbrirConexion(Conexion)
        ' The reader is returned with its connection still open, because the rows are read through
        ' that connection. CommandBehavior.CloseConnection is passed, so closing the reader also
        ' closes the connection.
        ConsultaCotizadoresPorAlmacenYCotizador = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Same steps as the method above, against sp_CajasPorNumero, with Almacen bound through the
    ''' same SqlDbType.Int-then-Value pattern.
    ''' </summary>
    Public Function ConsultaCajasPorNumero(BDD As String, SVR As String, Almacen As Integer) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_CajasPorNumero")

        Comando.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen

        AbrirConexion(Conexion)
        ConsultaCajasPorNumero = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Here Almacen is bound by plain AddWithValue, so the parameter type is inferred from the
    ''' Integer value rather than set through the enum pattern.
    ''' </summary>
    Public Function ConsultaCajasPorNombre(BDD As String, SVR As String, Almacen As Integer) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_CajasPorNombre")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(Conexion)
        ConsultaCajasPorNombre = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Binds Almacen the same way as ConsultaCajasPorNombre and differs only in calling
    ''' sp_CajasPorNombreCorto.
    ''' </summary>
    Public Function ConsultaCajasPorNombreCorto(BDD As String, SVR As String, Almacen As Integer) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_CajasPorNombreCorto")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(Conexion)
        ConsultaCajasPorNombreCorto = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Almacen is a Long here, so AddWithValue infers a 64-bit integer parameter instead of the
    ''' 32-bit one produced by the Integer-typed methods.
    ''' </summary>
    Public Function ConsultaCajasPorAlmacenYNombreDelCajero(BDD As String, SVR As String, Almacen As Long) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_CajasPorAlmacenYNombreDelCajero")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(Conexion)
        ConsultaCajasPorAlmacenYNombreDelCajero = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' FechaDeOperacion arrives as a String and is bound unparsed. Its format must be one that the
    ''' procedure or server can convert to a date.
    ''' </summary>
    Public Function ConsultaEstadoDeLaCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As String) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_ConsultaEstadoDeLaCaja")

        ' The OleDb provider binds stored-procedure parameters by position, not by name. These
        ' three must stay in the order the procedure declares, which holds for every method in
        ' this class.
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)

        AbrirConexion(Conexion)
        ConsultaEstadoDeLaCaja = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Returns the rows of sp_DatosDelCotizador for one Cotizador within one Almacen; both keys are
    ''' bound as plain Integers.
    ''' </summary>
    Public Function ConsultaDatosCotizador(BDD As String, SVR As String, Almacen As Integer, Cotizador As Integer) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_DatosDelCotizador")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Cotizador", Cotizador)

        AbrirConexion(Conexion)
        ConsultaDatosCotizador = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    '***
    '*** GRABAR COTIZADOR
    '***
    Public Function GrabarDatosCotizador(BDD As String, SVR As String, Almacen As Integer, Cotizador As Integer, _
                                                 ImprimirTicket As Boolean, TipoDeImpresora As Object, Membrete As Object, Leyenda As Object, _
                                                 MostrarCodigoDeProducto As Boolean, UtilizarConsecutivoGeneral As Boolean, _
                                                 UsuarioAGrabar As String, FechaDeActualizacion As Date) As OleDb.OleDbDataReader
        ' Sends a Cotizador's settings to sp_GrabarCotizador. Although it writes, it returns a
        ' reader like the queries, and the procedure runs at the moment ExecuteReader is called.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_GrabarCotizador")

        ' Ten parameters are bound in the procedure's order. TipoDeImpresora is bound exactly as
        ' the caller's Object, while Membrete and Leyenda first pass through ValidaNulosCampoN
        ' with True.
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Cotizador", Cotizador)
        Comando.Parameters.AddWithValue("@ImprimirTicket", ImprimirTicket)
        Comando.Parameters.AddWithValue("@TipoDeImpresora", TipoDeImpresora)
        ' The value returned by ValidaNulosCampoN, not the raw Object, is what gets bound. How a
        ' missing Membrete or Leyenda is sent is therefore decided by that routine.
        Comando.Parameters.AddWithValue("@Membrete", oProcGenerales.ValidaNulosCampoN(Membrete, True))
        Comando.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoN(Leyenda, True))
        Comando.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
        Comando.Parameters.AddWithValue("@UsarConsecutivoGeneral", UtilizarConsecutivoGeneral)
        Comando.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        ' FechaDeActualizacion is a Date, so it is bound as a date/time value including its time
        ' part, unlike the String dates in the report methods.
        Comando.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(Conexion)
        ' The caller owns the returned reader. The write happens when it executes, but the reader
        ' must still be closed even if no rows are read.
        GrabarDatosCotizador = Comando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    '***
    '*** REGRABAR COTIZADOR
    '***
    Public Function RegrabarDatosCotizador(BDD As String, SVR As String, Almacen As Integer, Cotizador As Integer, _
                                                 ImprimirTicket As Boolean, TipoDeImpresora As Object, Membrete As Object, Leyenda As Object, _
                                                 MostrarCodigoDeProducto As Boolean, UtilizarConsecutivoGeneral As Boolean, _
                                                 UsuarioAGrabar As String, FechaDeActualizacion As DateTime) As OleDb.OleDbDataReader
        ' Takes the same arguments and uses the same binding order as GrabarDatosCotizador, but
        ' calls sp_RegrabarCotizador. Date and DateTime are the same type in Visual Basic, so
        ' FechaDeActualizacion binds identically in both methods.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing
        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_RegrabarCotizador")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Cotizador", Cotizador)
        Comando.Parameters.AddWithValue("@ImprimirTicket", ImprimirTicket)
        Comando.Parameters.AddWithValue("@TipoDeImpresora", TipoDeImpresora)
        ' Membrete and Leyenda go through ValidaNulosCampoN here as well, so both save methods
        ' prepare them the same way. Keep the two methods matched when changing either one.
        Comando.Parameters.AddWithValue("@Membrete", oProcGenerales.ValidaNulosCampoN(Membrete, True))
        Comando.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoN(Leyenda, True))
        Comando.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
        Comando.Parameters.AddWithValue("@UsarConsecutivoGeneral", UtilizarConsecutivoGeneral)
        Comando.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        Comando.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(Conexion)
        RegrabarDatosCotizador = Comando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Sends three printer settings for one Cotizador to sp_RegrabarDispositivoDeImpresionC. Each
    ''' printer argument is an Object passed through ValidaNulosCampoN, while the Almacen and
    ''' Cotizador keys are bound as plain Integers.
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
        Comando.Parameters.AddWithValue("@ImpresoraTermicaTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraTermicaTickets, True))
        Comando.Parameters.AddWithValue("@ImpresoraMatrizTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraMatrizTickets, True))
        Comando.Parameters.AddWithValue("@ImpresoraDocumentos", oProcGenerales.ValidaNulosCampoN(ImpresoraDocumentos, True))

        AbrirConexion(Conexion)
        RegrabarDispositivoDeImpresion = Comando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Sends a full record for one Caja on one operating day to sp_AbrirCaja. The record holds the
    ''' start-of-day cash, six fixed hour-and-amount increment slots, and the closed flag with its
    ''' closing date and hour. All six slots are always sent, so a caller with fewer increments must
    ''' still supply values for the unused ones.
    ''' </summary>
    Public Function AbrirCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As Object, _
                              HoraDeOperacion As Object, EfectivoAlIniciarElDia As Decimal, _
                              HoraDeIncremento1 As Object, ImporteDeIncremento1 As Decimal, _
                              HoraDeIncremento2 As Object, ImporteDeIncremento2 As Decimal, _
                              HoraDeIncremento3 As Object, ImporteDeIncremento3 As Decimal, _
                              HoraDeIncremento4 As Object, ImporteDeIncremento4 As Decimal, _
                              HoraDeIncremento5 As Object, ImporteDeIncremento5 As Decimal, _
                              HoraDeIncremento6 As Object, ImporteDeIncremento6 As Decimal, _
                              CajaCerrada As Boolean, FechaDeCierre As Object, HoraDeCierre As Object) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_AbrirCaja")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        ' The date and hour arguments are Object, so each is bound with whatever runtime type the
        ' caller passes, and the parameter type is inferred from that value.
        Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        Comando.Parameters.AddWithValue("@HoraDeOperacion", HoraDeOperacion)
        ' Amounts are Decimal, so exact decimal digits are kept; for example, 1500.50 is sent as
        ' exactly 1500.50, not a binary floating-point approximation.
        Comando.Parameters.AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
        ' Hours and amounts alternate for slots 1 through 6 to match the procedure's positional
        ' order. Swapping any two lines would pair an hour with the wrong slot.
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
        ' The closed flag, closing date and closing hour are bound last and are part of every
        ' sp_AbrirCaja call.
        Comando.Parameters.AddWithValue("@CajaCerrada", CajaCerrada)
        Comando.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        Comando.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)

        AbrirConexion(Conexion)
        AbrirCaja = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Sends the closing date and hour to sp_CerrarCaja for the Caja identified by Almacen, Caja
    ''' and FechaDeOperacion. All three date and hour values are bound exactly as the caller passes
    ''' them.
    ''' </summary>
    Public Function CerrarCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As Object, _
                               FechaDeCierre As Object, HoraDeCierre As Object) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_CerrarCaja")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        Comando.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        Comando.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)

        AbrirConexion(Conexion)
        CerrarCaja = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Binds only the three keys that identify one Caja's operating day; no reopening date or hour
    ''' is sent.
    ''' </summary>
    Public Function ReabrirCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As Object) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_ReabrirCaja")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)

        AbrirConexion(Conexion)
        ReabrirCaja = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Takes the same fund and increment arguments as AbrirCaja, in the same order, but leaves out
    ''' CajaCerrada, FechaDeCierre and HoraDeCierre. sp_ModificarFondoDeCaja therefore receives 17
    ''' parameters, against 20 for AbrirCaja.
    ''' </summary>
    Public Function ModificarFondoDeCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As Object, _
                              HoraDeOperacion As Object, EfectivoAlIniciarElDia As Decimal, _
                              HoraDeIncremento1 As Object, ImporteDeIncremento1 As Decimal, _
                              HoraDeIncremento2 As Object, ImporteDeIncremento2 As Decimal, _
                              HoraDeIncremento3 As Object, ImporteDeIncremento3 As Decimal, _
                              HoraDeIncremento4 As Object, ImporteDeIncremento4 As Decimal, _
                              HoraDeIncremento5 As Object, ImporteDeIncremento5 As Decimal, _
                              HoraDeIncremento6 As Object, ImporteDeIncremento6 As Decimal) As OleDb.OleDbDataReader
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_ModificarFondoDeCaja")

        ' The binding order mirrors AbrirCaja up to ImporteDeIncremento6, so any change to the
        ' slot layout must be made in both methods.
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

        AbrirConexion(Conexion)
        ModificarFondoDeCaja = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    '***
    '*** BORRAR COTIZADOR
    '***
    Public Function BorrarCotizador(BDD As String, SVR As String, Almacen As Integer, Cotizador As Integer) As OleDb.OleDbDataReader
        ' Calls sp_BorrarCotizador with both keys bound through the SqlDbType.Int-then-Value
        ' pattern. For Almacen = 2 and Cotizador = 7, the procedure receives 2 and 7.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_BorrarCotizador")

        Comando.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        Comando.Parameters.AddWithValue("@Cotizador", SqlDbType.Int).Value = Cotizador

        AbrirConexion(Conexion)
        BorrarCotizador = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function DatosNumeroVentasNormales(BDD As String, SVR As String, Almacen As Integer, _
                                        CajaDesde As Integer, CajaHasta As Integer, FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        ' The report methods from here on share one shape: an Almacen, a Caja range from CajaDesde
        ' to CajaHasta, and a date range from FechaDesde to FechaHasta sent as Strings. How the
        ' bounds are compared is left to each procedure.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_NumeroDeVentas")

        ' Five parameters in this fixed order: Almacen, CajaDesde, CajaHasta, FechaDesde,
        ' FechaHasta. Every range report below uses the same order.
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conexion)
        DatosNumeroVentasNormales = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function DatosNumeroVentasCanceladas(BDD As String, SVR As String, Almacen As Integer, _
                                        CajaDesde As Integer, CajaHasta As Integer, FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        ' Identical to DatosNumeroVentasNormales except for the procedure,
        ' sp_NumeroDeVentasCanceladas. Passing the same arguments to both gives results over the
        ' same Almacen, Caja range and dates.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_NumeroDeVentasCanceladas")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conexion)
        DatosNumeroVentasCanceladas = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function VentaInicial(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, _
                                 FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        ' Takes a single Caja instead of a Caja range, so only four parameters are bound: Almacen,
        ' Caja, FechaDesde and FechaHasta.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_VentaInicial")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conexion)
        VentaInicial = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function VentaFinal(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, _
                                 FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        ' Uses the same four parameters as VentaInicial but sends them to sp_VentaFinal. Calling
        ' both with equal arguments queries the two procedures over the same Caja and dates.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_VentaFinal")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Caja", Caja)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conexion)
        VentaFinal = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function DatosVentasGrabadas(BDD As String, SVR As String, Almacen As Integer, _
                                        CajaDesde As Integer, CajaHasta As Integer, FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        ' Calls sp_VentasGrabadas with the five-parameter range layout and the same String dates.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_VentasGrabadas")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conexion)
        DatosVentasGrabadas = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function DatosVentasExcentas(BDD As String, SVR As String, Almacen As Integer, _
                                        CajaDesde As Integer, CajaHasta As Integer, FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        ' The procedure name string must match the stored procedure exactly, spelling included, or
        ' the call fails at execution.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_VentasExcentas")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conexion)
        DatosVentasExcentas = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function VentasCanceladas(BDD As String, SVR As String, Almacen As Integer, _
                                     CajaDesde As Integer, CajaHasta As Integer, FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        ' Calls sp_VentasCanceladas, a different procedure from the sp_NumeroDeVentasCanceladas
        ' used by DatosNumeroVentasCanceladas, although both take the same five arguments.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_VentasCanceladas")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conexion)
        VentasCanceladas = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function DatosDesgloceConsolidado(BDD As String, SVR As String, Almacen As Integer, _
                                        CajaDesde As Integer, CajaHasta As Integer, FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        ' Calls sp_DatosDesgloceConsolidado with the shared range layout; the Caja bounds are sent
        ' as given, with no check that CajaDesde is not above CajaHasta.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_DatosDesgloceConsolidado")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conexion)
        DatosDesgloceConsolidado = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function DatosSumasConsolidado(BDD As String, SVR As String, Almacen As Integer, _
                                        CajaDesde As Integer, CajaHasta As Integer, FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        ' Calls sp_SumasConsolidadoDesgloce, whose word order differs from this method's name.
        ' Calling this method and DatosDesgloceConsolidado with equal values gives both results
        ' over the same range.
        Dim Conexion As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Conexion = Nothing : Comando = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(Conexion)
        PrepararComandoPA(Conexion, Comando, "sp_SumasConsolidadoDesgloce")

        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        Comando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        Comando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comando.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conexion)
        ' As with every method here, the reader and its open connection pass to the caller, who
        ' must close the reader after reading.
        DatosSumasConsolidado = Comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
