Namespace clsAVI7N
Public Class clsMantCotizadores
    ''' <summary>
    ''' Runs sp_ConfiguracionDispositivosPorCotizador for one store and one quotation station and
    ''' returns the open reader. Every reader-returning method in this class takes the same path:
    ''' copy BDD and SVR into the shared globals, call PrepararConexion, call PrepararComandoPA with
    ''' the procedure name, add parameters, call AbrirConexion and then ExecuteReader. The caller
    ''' gets the live reader and has to read it and close it. Nothing here closes the reader or the
    ''' connection.
    ''' </summary>
    Function BuscarDispositivosPorCotizador(ByVal BDD As String, ByVal SVR As String, _
                               ByVal Almacen As Integer, _
                               ByVal Cotizador As Integer) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        ' BDD and SVR reach the connection only through the shared gBDD and gSVR, so they are
        ' assigned before PrepararConexion runs. Every method here overwrites them, so the most
        ' recent call decides what later code sees.
        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_ConfiguracionDispositivosPorCotizador")
        ' OleDb binds parameters by position, not by name. The order of these AddWithValue calls
        ' must match the parameter order of the stored procedure, whatever the names say.
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Cotizador", Cotizador)
        ' ExecuteReader needs an open connection, so this call has to stay after the parameters
        ' and before the execute.
        AbrirConexion(Conex)

        ' The result is assigned to the function name rather than returned with Return. The reader
        ' is handed back still open, with its connection busy until the caller closes it.
        BuscarDispositivosPorCotizador = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Lists the quotation stations of one store through sp_CotizadoresPorAlmacen. Almacen is its
    ''' only filter, and the same open-reader ownership applies.
    ''' </summary>
    Function ConsultaCotizadoresPorAlmacen(ByVal BDD As String, ByVal SVR As String, _
                               ByVal Almacen As Integer) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_CotizadoresPorAlmacen")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(Conex)

        ConsultaCotizadoresPorAlmacen = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Looks up a single register by the pair store and register through sp_CajasPorAlmacenYCaja.
    ''' For example, Almacen 2 with Caja 4 binds 2 and then 4, in that order.
    ''' </summary>
    Function ConsultaCajasPorAlmacenYCaja(ByVal BDD As String, ByVal SVR As String, _
                              ByVal Almacen As Integer, _
                              ByVal Caja As Integer) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_CajasPorAlmacenYCaja")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)

        AbrirConexion(Conex)

        ConsultaCajasPorAlmacenYCaja = cmd.ExecuteReader

    End Function

    Function ConsultaCajaTodosLosAlmacenes(ByVal BDD As String, ByVal SVR As String, ByVal Caja As Integer) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_CajaTodosLosAlmacenes")
        cmd.Parameters.AddWithValue("@Caja", Caja)

        AbrirConexion(Conex)

        ConsultaCajaTodosLosAlmacenes = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Asks sp_ConsultaEstadoDeLaCaja for a register's status on one operating date.
    ''' FechaDeOperacion is typed DateTime here, so it always carries a value, unlike the Object
    ''' dates that AbrirCaja, CerrarCaja and ReabrirCaja accept.
    ''' </summary>
    Function ConsultaEstadoDeLaCaja(ByVal BDD As String, ByVal SVR As String, _
                              ByVal Almacen As Integer, _
                              ByVal Caja As Integer, _
                              ByVal FechaDeOperacion As DateTime) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_ConsultaEstadoDeLaCaja")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)
        ' AddWithValue sends the whole DateTime, including its time of day. A value taken from Now
        ' carries hours and minutes along with the date.
        cmd.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)

        AbrirConexion(Conex)

        ConsultaEstadoDeLaCaja = cmd.ExecuteReader

    End Function

    'Editada/mantenimiento 190918
    Function ConsultaDatosCaja(ByVal BDD As String, ByVal SVR As String, _
                              ByVal Almacen As Integer, _
                              ByVal Caja As Integer) As OleDb.OleDbDataReader
        ' Takes the same store and register pair as ConsultaCajasPorAlmacenYCaja but runs
        ' sp_DatosDeLaCaja. The two share parameters, not the procedure.
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_DatosDeLaCaja")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)

        AbrirConexion(Conex)

        ConsultaDatosCaja = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Saves a quotation station's print settings with sp_GrabarCotizador. These cover ticket
    ''' printing, three printer choices with name and path each, product-code display, the PPLB
    ''' flag, user, update date and the general-consecutive flag. It returns the procedure's reader,
    ''' and any status rows in it are left for the caller to check.
    ''' </summary>
    Function GrabarDatosCotizador(ByVal BDD As String, ByVal SVR As String, _
                              ByVal Almacen As Integer, _
                              ByVal ImprimirTicket As Boolean, _
                              ByVal Membrete As Object, _
                              ByVal Leyenda As Object, _
                              ByVal SeleccionarImpresoraDeTickets As Boolean, _
                              ByVal NombreImpresoraDeTickets As Object, _
                              ByVal RutaImpresoraDeTickets As Object, _
                              ByVal SeleccionarImpresoraDeNotas As Boolean, _
                              ByVal NombreImpresoraDeNotas As Object, _
                              ByVal RutaImpresoraDeNotas As Object, _
                              ByVal SeleccionarImpresoraDeFacturas As Boolean, _
                              ByVal NombreImpresoraDeFacturas As Object, _
                              ByVal RutaImpresoraDeFacturas As Object, _
                              ByVal MostrarCodigoDeProducto As Boolean, _
                              ByVal ImpresionPPLB As Boolean, _
                              ByVal UsuarioAGrabar As String, _
                              ByVal FechaDeActualizacion As String, ByVal UsarConsecutivoGeneral As Boolean) As OleDb.OleDbDataReader

        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_GrabarCotizador")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@ImprimirTicket", ImprimirTicket)
        ' Only the Object arguments pass through the oProcGenerales helpers before binding.
        ' Membrete and Leyenda go through ValidaNulosCampoN, and the printer names and paths go
        ' through ValidaNulosCampoA, all with True. The Boolean flags are bound as given, since a
        ' Boolean cannot hold Nothing or DBNull.
        cmd.Parameters.AddWithValue("@Membrete", oProcGenerales.ValidaNulosCampoN(Membrete, True))

        cmd.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoN(Leyenda, True))
        cmd.Parameters.AddWithValue("@SeleccionarImpresoraDeTickets", SeleccionarImpresoraDeTickets)
        cmd.Parameters.AddWithValue("@NombreImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeTickets, True))

        cmd.Parameters.AddWithValue("@RutaImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeTickets, True))

        cmd.Parameters.AddWithValue("@SeleccionarImpresoraDeNotas", SeleccionarImpresoraDeNotas)
        cmd.Parameters.AddWithValue("@NombreImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeNotas, True))

        cmd.Parameters.AddWithValue("@RutaImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeNotas, True))

        cmd.Parameters.AddWithValue("@SeleccionarImpresoraDeFacturas", SeleccionarImpresoraDeFacturas)
        cmd.Parameters.AddWithValue("@NombreImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeFacturas, True))

        cmd.Parameters.AddWithValue("@RutaImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeFacturas, True))

        cmd.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
        cmd.Parameters.AddWithValue("@ImpresionPPLB", ImpresionPPLB)
        ' UsuarioAGrabar is bound under @Usuario. Binding is positional, so the differing name
        ' does not matter, but this call's place in the sequence does.
        cmd.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        ' FechaDeActualizacion is a String and is sent as text without parsing. Its format must be
        ' one the database side can convert.
        cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        ' UsarConsecutivoGeneral is the last parameter in the signature and is added last, keeping
        ' its position in the procedure call.
        cmd.Parameters.AddWithValue("@UsarConsecutivoGeneral", UsarConsecutivoGeneral)
        AbrirConexion(Conex)

        GrabarDatosCotizador = cmd.ExecuteReader

    End Function


    'llave 120918
    Function AbrirCaja(ByVal BDD As String, ByVal SVR As String, _
                            ByVal Almacen As Integer, _
                            ByVal Caja As Integer, _
                            ByVal FechaDeOperacion As Object, _
                            ByVal HoraDeOperacion As Object, _
                            ByVal EfectivoAlIniciarElDia As Decimal, _
                            ByVal HoraDeIncremento1 As Object, _
                            ByVal ImporteDeIncremento1 As Decimal, _
                            ByVal HoraDeIncremento2 As Object, _
                            ByVal ImporteDeIncremento2 As Decimal, _
                            ByVal HoraDeIncremento3 As Object, _
                            ByVal ImporteDeIncremento3 As Decimal, _
                            ByVal HoraDeIncremento4 As Object, _
                            ByVal ImporteDeIncremento4 As Decimal, _
                            ByVal HoraDeIncremento5 As Object, _
                            ByVal ImporteDeIncremento5 As Decimal, _
                            ByVal HoraDeIncremento6 As Object, _
                            ByVal ImporteDeIncremento6 As Decimal, _
                            ByVal CajaCerrada As Boolean, _
                            ByVal FechaDeCierre As Object, _
                            ByVal HoraDeCierre As Object) As OleDb.OleDbDataReader
        ' Opens a register for a day through sp_AbrirCaja. It sends the store, register, operating
        ' date and time, opening cash, six time-and-amount top-up pairs, and the closing flag,
        ' date and time. The Object date and time arguments are bound exactly as passed, so
        ' AddWithValue infers their database type from whatever runtime value the caller supplies.
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_AbrirCaja")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)
        ' In ADO.NET a parameter whose value is Nothing is treated as not supplied, while
        ' DBNull.Value sends a database NULL. Callers wanting an empty date or time should pass
        ' DBNull.Value.
        cmd.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        cmd.Parameters.AddWithValue("@HoraDeOperacion", HoraDeOperacion)
        cmd.Parameters.AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
        ' All six slots are always sent, used or not. An amount is a Decimal and cannot be empty,
        ' so it goes as passed, for example 0. Its hour is an Object and can carry DBNull.Value.
        cmd.Parameters.AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
        cmd.Parameters.AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
        cmd.Parameters.AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
        cmd.Parameters.AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
        cmd.Parameters.AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
        cmd.Parameters.AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
        cmd.Parameters.AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
        cmd.Parameters.AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
        cmd.Parameters.AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
        cmd.Parameters.AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
        cmd.Parameters.AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
        cmd.Parameters.AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)
        ' The closing flag, date and time are bound even when opening, with whatever values the
        ' caller gives.
        cmd.Parameters.AddWithValue("@CajaCerrada", CajaCerrada)
        cmd.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        cmd.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)
        AbrirConexion(Conex)

        AbrirCaja = cmd.ExecuteReader

    End Function

    'llave 120918
    Function CerrarCaja(ByVal BDD As String, ByVal SVR As String, _
                              ByVal Almacen As Integer, _
                              ByVal Caja As Integer, _
                              ByVal FechaDeOperacion As Object, _
                              ByVal FechaDeCierre As Object, _
                              ByVal HoraDeCierre As Object) As OleDb.OleDbDataReader
        ' Closes a register's day through sp_CerrarCaja. Store, register and FechaDeOperacion
        ' identify the day, and FechaDeCierre and HoraDeCierre are the moment of closing. Each is
        ' an Object, bound as passed.
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_CerrarCaja")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)
        cmd.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        cmd.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        cmd.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)

        AbrirConexion(Conex)

        CerrarCaja = cmd.ExecuteReader

    End Function

    'llave 120918
    Function ReabrirCaja(ByVal BDD As String, ByVal SVR As String, _
                         ByVal Almacen As Integer, _
                         ByVal Caja As Integer, _
                         ByVal FechaDeOperacion As Object) As OleDb.OleDbDataReader
        ' Reopens a register through sp_ReabrirCaja, identified only by store, register and
        ' operating date. No time values are sent.
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar variables para hacer adjudicación
        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_ReabrirCaja")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)
        cmd.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)

        AbrirConexion(Conex)

        ReabrirCaja = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Saves the devices of one quotation station with sp_GrabarDispositivosDeUnCotizador. There
    ''' are three printers (T1, T2 and D), each with a type and MAC value; T1 and T2 also have width
    ''' flags, and T2 has a label flag. Scale and serial settings follow. Unlike the other methods,
    ''' it reads the result itself and returns an Integer: 1 unless the procedure's first row
    ''' reports NOK, in which case it shows a message box and returns 0.
    ''' </summary>
    Function RegistraDispositivosParaUnCotizador(ByVal BDD As String, ByVal SVR As String,
                                   ByVal Almacen As Integer, ByVal Cotizador As Integer,
                                   ByVal Impresora1 As Object, ByVal TipoDeImpresoraTT As Object,
                                   ByVal EAITT As Boolean, ByVal ITT48 As Boolean, ByVal ITT58 As Boolean, ByVal ITT80 As Boolean,
                                   ByVal ITTMAC As Object,
                                   ByVal Impresora2 As Object, ByVal TipoDeImpresoraMT As Object,
                                   ByVal IEIMT As Boolean, ByVal EAIMT As Boolean, ByVal IMT48 As Boolean, ByVal IMT58 As Boolean, ByVal IMT80 As Boolean,
                                   ByVal IMTMAC As Object,
                                   ByVal Impresora3 As Object, ByVal TipoDeImpresoraD As Object,
                                   ByVal IDMAC As Object,
                                   ByVal UsarBascula As Boolean,
                                   ByVal VendorId As Integer, ByVal ProductId As Integer, ByVal Puerto As Object, ByVal BaudRate As Integer, ByVal Datos As Object, ByVal StopBits As Integer, ByVal Paridad As Object, ByVal Handshake As Object) As Integer

        ' Resultado starts at 1, so a procedure that returns no rows, or a first row other than
        ' NOK, counts as success.
        Dim Resultado As Integer = 1
        ' The reader stays local and is not returned. This method closes it and its connection
        ' once the first row has been checked.
        Dim RegDispositivosDeUnCotizador As OleDb.OleDbDataReader = Nothing

        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_GrabarDispositivosDeUnCotizador")
        ' The Value assignment replaces what AddWithValue was given, so @Almacen and @Cotizador
        ' end up carrying Almacen and Cotizador.
        cmd.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        cmd.Parameters.AddWithValue("@Cotizador", SqlDbType.Int).Value = Cotizador
        ' The printer and type arguments are trimmed with no Nothing check. Passing Nothing raises
        ' a NullReferenceException here. A DBNull is accepted and turns into text through
        ' ToString.
        cmd.Parameters.AddWithValue("@ImpresoraT1", Impresora1.ToString.Trim)
        cmd.Parameters.AddWithValue("@TipoDeImpresoraTT", TipoDeImpresoraTT.ToString.Trim)
        ' The three width flags per printer (48, 58, 80) and the EspecificarAncho flag are sent
        ' independently. Nothing here checks that only one width is set.
        cmd.Parameters.AddWithValue("@EspecificarAnchoITT", EAITT)
        cmd.Parameters.AddWithValue("@ITT48", ITT48)
        cmd.Parameters.AddWithValue("@ITT58", ITT58)
        cmd.Parameters.AddWithValue("@ITT80", ITT80)
        ' The MAC values are bound untrimmed as Objects, unlike the printer names.
        cmd.Parameters.AddWithValue("@ITTMAC", ITTMAC)
        cmd.Parameters.AddWithValue("@ImpresoraT2", Impresora2.ToString.Trim)
        cmd.Parameters.AddWithValue("@TipoDeImpresoraMT", TipoDeImpresoraMT.ToString.Trim)
        cmd.Parameters.AddWithValue("@ImprimirEtiquetasIMT", IEIMT)
        cmd.Parameters.AddWithValue("@EspecificarAnchoIMT", EAIMT)
        cmd.Parameters.AddWithValue("@IMT48", IMT48)
        cmd.Parameters.AddWithValue("@IMT58", IMT58)
        cmd.Parameters.AddWithValue("@IMT80", IMT80)
        cmd.Parameters.AddWithValue("@IMTMAC", IMTMAC)
        cmd.Parameters.AddWithValue("@ImpresoraD", Impresora3.ToString.Trim)
        cmd.Parameters.AddWithValue("@TipoDeImpresoraD", TipoDeImpresoraD.ToString.Trim)
        cmd.Parameters.AddWithValue("@IDMAC", IDMAC)
        cmd.Parameters.AddWithValue("@UsarBascula", UsarBascula)

        If Not IsNumeric(VendorId) Then VendorId = 0
        If Not IsNumeric(ProductId) Then ProductId = 0
        cmd.Parameters.AddWithValue("@VendorId", VendorId)
        cmd.Parameters.AddWithValue("@ProductId", ProductId)

        ' Replacing Nothing with DBNull.Value lets the following .ToString.Trim run without a
        ' NullReferenceException. The same guard precedes Datos, Paridad and Handshake.
        If IsNothing(Puerto) Then Puerto = DBNull.Value
        cmd.Parameters.AddWithValue("@Puerto", oProcGenerales.ValidaNulosCampoA(Puerto.ToString.Trim, True))
        ' BaudRate and StopBits are Integers, so they go through ValidaNulosCampoN with False. The
        ' text serial settings go through ValidaNulosCampoA with True.
        cmd.Parameters.AddWithValue("@BaudRate", oProcGenerales.ValidaNulosCampoN(BaudRate, False))
        If IsNothing(Datos) Then Datos = DBNull.Value
        cmd.Parameters.AddWithValue("@Datos", oProcGenerales.ValidaNulosCampoA(Datos.ToString.Trim, True))
        cmd.Parameters.AddWithValue("@StopBits", oProcGenerales.ValidaNulosCampoN(StopBits, False))
        If IsNothing(Paridad) Then Paridad = DBNull.Value
        cmd.Parameters.AddWithValue("@Paridad", oProcGenerales.ValidaNulosCampoA(Paridad.ToString.Trim, True))
        If IsNothing(Handshake) Then Handshake = DBNull.Value
        cmd.Parameters.AddWithValue("@Handshake", oProcGenerales.ValidaNulosCampoA(Handshake.ToString.Trim, True))

        AbrirConexion(Conex)
        RegDispositivosDeUnCotizador = cmd.ExecuteReader

        ' HasRows keeps Read and the column lookups off an empty result. That case leaves
        ' Resultado at 1.
        If RegDispositivosDeUnCotizador.HasRows Then
            ' Only the first row is read. Any further rows the procedure returns are ignored.
            RegDispositivosDeUnCotizador.Read()

            ' Two examples: a first row with Resultado NOK and Error " sin red " shows Error[sin
            ' red] and returns 0, while a first row with OK returns 1. The comparison is made on
            ' the column value as returned.
            If RegDispositivosDeUnCotizador("Resultado") = "NOK" Then
                ' The message box is raised here inside the data-access call and blocks until
                ' dismissed. Callers only see the 0 and need not report the failure again.
                MsgBox("No se actualizaron los dispositivos para el cotizador. Notifique a su administrador de sistemas. Error[" & RegDispositivosDeUnCotizador("Error").ToString().Trim() & "]", MsgBoxStyle.Critical, "ERROR")
                Resultado = 0
            End If
        End If

        RegDispositivosDeUnCotizador.Close()
        Conex.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' Deletes one quotation station by store and station number through sp_BorrarCotizador. It
    ''' returns the procedure's reader so the caller can read whatever status it produces.
    ''' </summary>
    Function BorrarCotizador(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cotizador As Integer) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_BorrarCotizador")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Cotizador", Cotizador)
        AbrirConexion(Conex)

        BorrarCotizador = cmd.ExecuteReader
    End Function

    ''' <summary>
    ''' Counts normal sales for one store across a register range, CajaDesde to CajaHasta, and a
    ''' date range, via sp_NumeroDeVentas. For example, Almacen 3 with registers 1 to 5 covers those
    ''' five registers. Whether the bounds are inclusive is decided by the procedure.
    ''' </summary>
    Function DatosNumeroVentasNormales(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                      ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_NumeroDeVentas")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cmd.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        ' FechaDesde and FechaHasta are Objects bound as passed. DBNull.Value sends NULL, while
        ' Nothing leaves the parameter unsupplied.
        cmd.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmd.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conex)

        DatosNumeroVentasNormales = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Same store, register-range and date-range parameters as DatosNumeroVentasNormales, in the
    ''' same order, but counts cancelled sales via sp_NumeroDeVentasCanceladas.
    ''' </summary>
    Function DatosNumeroVentasCanceladas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                      ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_NumeroDeVentasCanceladas")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cmd.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        cmd.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmd.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conex)

        DatosNumeroVentasCanceladas = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Unlike the range queries, this takes a single register. It asks sp_VentaInicial for the
    ''' first sale of that register within the dates.
    ''' </summary>
    Function VentaInicial(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                      ByVal Caja As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_VentaInicial")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)
        cmd.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmd.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conex)

        VentaInicial = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Mirror of VentaInicial with the same four parameters in the same order, asking sp_VentaFinal
    ''' for the last sale.
    ''' </summary>
    Function VentaFinal(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                      ByVal Caja As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_VentaFinal")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)
        cmd.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmd.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conex)

        VentaFinal = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Taxed sales for a store, register range and date range via sp_VentasGrabadas. The parameter
    ''' order matches the other range queries.
    ''' </summary>
    Function DatosVentasGrabadas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                      ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_VentasGrabadas")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cmd.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        cmd.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmd.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conex)

        DatosVentasGrabadas = cmd.ExecuteReader

    End Function

    'Editada/mantenimiento 241018
    Function DatosVentasExcentas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                      ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader
        ' Exempt sales via sp_VentasExcentas, with the same five parameters in the same order as
        ' DatosVentasGrabadas. Callers can pair the two readers range for range.
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_VentasExcentas")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cmd.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        cmd.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmd.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conex)

        DatosVentasExcentas = cmd.ExecuteReader

    End Function

    ''' <summary>
    ''' Declared Public and runs sp_VentasCanceladas, a different procedure from the
    ''' sp_NumeroDeVentasCanceladas used by DatosNumeroVentasCanceladas, though both take identical
    ''' parameters. The returned reader is left open for the caller.
    ''' </summary>
    Public Function VentasCanceladas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                    ByVal CajaDesde As Integer, ByVal CajaHasta As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader
        Dim Conex As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Conex = Nothing
        cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conex)
        PrepararComandoPA(Conex, cmd, "sp_VentasCanceladas")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        cmd.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        cmd.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmd.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(Conex)

        VentasCanceladas = cmd.ExecuteReader

    End Function
End Class
End Namespace
