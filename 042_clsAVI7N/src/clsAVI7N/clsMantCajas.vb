' Wraps the stored procedures behind cash-register ("caja") handling: lookups by warehouse and
' register, saving and re-saving register print settings, opening, adjusting, closing, reopening
' and deleting a register day, recording a register's devices, and sales reports over ranges of
' registers and dates. Every method takes the same path: write the database and server into the
' outer gBDD and gSVR, let PrepararConexion and PrepararComandoPA fill in the connection and the
' command for the named procedure, add the parameters, open with AbrirConexion and execute. All
' methods but RegistraDispositivosParaUnaCaja return an open OleDbDataReader created with
' CommandBehavior.CloseConnection, so the caller owns that reader and its connection.
' RegistraDispositivosParaUnaCaja reads one result row itself, closes everything and returns 1 or
' 0. Because gBDD and gSVR live outside the methods and every call rewrites them, they always hold
' the values of the most recent call.
Imports System.Data.OleDb
Namespace clsAVI7N
Public Class clsMantCajas
    ''' <summary>
    ''' Returns the rows of sp_ImpresorasAsignadasPorCaja for one warehouse and register. Its steps
    ''' are the template that every reader-returning method in the class repeats, so the notes on
    ''' them hold for the others too.
    ''' </summary>
    Public Function BuscarImpresorasPorCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer) As OleDb.OleDbDataReader
        ' Both variables are set to Nothing right below, so the connection and command that get
        ' used are whatever PrepararConexion and PrepararComandoPA leave in them. The Parameters
        ' and ExecuteReader calls further down only work if those helpers fill both variables in.
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        ' gBDD and gSVR are not locals. They are overwritten by each call and assigned before
        ' PrepararConexion runs, so the server and database passed in are the ones in place when
        ' the connection is prepared.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        ' The command is tied to the prepared connection and to the procedure name before any
        ' parameter is added. Parameters therefore go onto the command that will actually run.
        PrepararComandoPA(gConexion, gComando, "sp_ImpresorasAsignadasPorCaja")
        ' OleDb binds parameters by position rather than by name. The order of the AddWithValue
        ' calls must follow the procedure's parameter list, and this holds in every method here.
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        ' Opening comes last, after the command is complete. The connection is held only from here
        ' until the caller closes the reader.
        AbrirConexion(gConexion)
        ' The connection stays open while the caller reads; closing the reader, which also closes
        ' the connection, is left to the caller.
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same steps and the same two keys as BuscarImpresorasPorCaja, but aimed at
    ''' sp_ConfiguracionDispositivosPorCaja. The shape of the returned columns is set by that
    ''' procedure, not by this code.
    ''' </summary>
    Public Function BuscarDispositivosPorCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_ConfiguracionDispositivosPorCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(gConexion)
        ' As in every reader-returning method here, a caller that forgets to close this reader
        ' leaves the connection open.
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Filters by warehouse only. Every row the procedure returns for that Almacen comes back in
    ''' one reader, whatever the register.
    ''' </summary>
    Public Function ConsultaCajasPorAlmacen(BDD As String, SVR As String, Almacen As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_CajasPorAlmacen")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function ConsultaCajasPorAlmacenYCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_CajasPorAlmacenYCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' The reverse filter of ConsultaCajasPorAlmacen: only the register number is sent, with no
    ''' warehouse. The procedure receives one value and decides how to match it across warehouses.
    ''' </summary>
    Public Function ConsultaCajaTodosLosAlmacenes(BDD As String, SVR As String, Caja As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_CajaTodosLosAlmacenes")
        gComando.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' FechaDeOperacion is typed Date here, while the other methods take their dates as Object. A
    ''' value is therefore always sent. In VB, Nothing passed for a Date becomes #1/1/0001#, so a
    ''' caller that omits the date queries that day rather than sending no value.
    ''' </summary>
    Public Function ConsultaEstadoDeLaCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As Date) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_ConsultaEstadoDeLaCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        gComando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes the same single Almacen input as ConsultaCajasPorAlmacen but calls a different
    ''' procedure, sp_SoloCajasPorAlmacen. Any difference in the returned rows lives in the two
    ''' procedures.
    ''' </summary>
    Public Function ConsultaSoloCajasPorAlmacen(BDD As String, SVR As String, Almacen As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_SoloCajasPorAlmacen")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Reads one register's stored settings through sp_DatosDeLaCaja using warehouse and register.
    ''' It is the natural source for a form that later calls RegrabarDatosCaja.
    ''' </summary>
    Public Function ConsultaDatosCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_DatosDeLaCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function GrabarDatosCaja(BDD As String, SVR As String, Almacen As Integer, ImprimirTicket As Boolean, Membrete As Object, Leyenda As Object, MembreteDeNotaDeCredito As Object, LeyendaDeNotaDeCredito As Object, MembreteDeValeDeCaja As Object, LeyendaDeValeDeCaja As Object, MembreteDeCotizacion As Object, LeyendaDeCotizacion As Object, SeleccionarImpresoraDeTickets As Boolean, NombreImpresoraDeTickets As Object, RutaImpresoraDeTickets As Object, SeleccionarImpresoraDeNotas As Boolean, NombreImpresoraDeNotas As Object, RutaImpresoraDeNotas As Object, SeleccionarImpresoraDeFacturas As Boolean, NombreImpresoraDeFacturas As Object, RutaImpresoraDeFacturas As Object, MostrarCodigoDeProducto As Boolean, ImpresionPPLB As Boolean, UsuarioAGrabar As String, FechaDeActualizacion As String, LetraDeFacturas As Object, ConsecutivoDeFacturas As Integer, UsarConsecutivoGeneral As Boolean) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_GrabarCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@ImprimirTicket", ImprimirTicket)
        ' Each of the eight header and legend texts goes through oProcGenerales.ValidaNulosCampoN
        ' with True. The printer names, printer paths and LetraDeFacturas go through
        ' ValidaNulosCampoA instead. Flags, numbers, user and date are passed as received.
        gComando.Parameters.AddWithValue("@Membrete", oProcGenerales.ValidaNulosCampoN(Membrete, True))
        gComando.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoN(Leyenda, True))
        gComando.Parameters.AddWithValue("@MembreteDeNotaDeCredito", oProcGenerales.ValidaNulosCampoN(MembreteDeNotaDeCredito, True))
        gComando.Parameters.AddWithValue("@LeyendaDeNotaDeCredito", oProcGenerales.ValidaNulosCampoN(LeyendaDeNotaDeCredito, True))
        gComando.Parameters.AddWithValue("@MembreteDeValeDeCaja", oProcGenerales.ValidaNulosCampoN(MembreteDeValeDeCaja, True))
        gComando.Parameters.AddWithValue("@LeyendaDeValeDeCaja", oProcGenerales.ValidaNulosCampoN(LeyendaDeValeDeCaja, True))
        gComando.Parameters.AddWithValue("@MembreteDeCotizacion", oProcGenerales.ValidaNulosCampoN(MembreteDeCotizacion, True))
        gComando.Parameters.AddWithValue("@LeyendaDeCotizacion", oProcGenerales.ValidaNulosCampoN(LeyendaDeCotizacion, True))
        ' The three printer groups (tickets, notes, invoices) each send a selection flag followed
        ' by a name and a path, always in that order.
        gComando.Parameters.AddWithValue("@SeleccionarImpresoraDeTickets", SeleccionarImpresoraDeTickets)
        gComando.Parameters.AddWithValue("@NombreImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeTickets, True))
        gComando.Parameters.AddWithValue("@RutaImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeTickets, True))
        gComando.Parameters.AddWithValue("@SeleccionarImpresoraDeNotas", SeleccionarImpresoraDeNotas)
        gComando.Parameters.AddWithValue("@NombreImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeNotas, True))
        gComando.Parameters.AddWithValue("@RutaImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeNotas, True))
        gComando.Parameters.AddWithValue("@SeleccionarImpresoraDeFacturas", SeleccionarImpresoraDeFacturas)
        gComando.Parameters.AddWithValue("@NombreImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeFacturas, True))
        gComando.Parameters.AddWithValue("@RutaImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeFacturas, True))
        gComando.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
        gComando.Parameters.AddWithValue("@ImpresionPPLB", ImpresionPPLB)
        ' The argument UsuarioAGrabar is sent as @Usuario. FechaDeActualizacion is a String, so
        ' its format is whatever the caller built; nothing here converts or checks it.
        gComando.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        gComando.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        gComando.Parameters.AddWithValue("@LetraDeFacturas", oProcGenerales.ValidaNulosCampoA(LetraDeFacturas, True))
        ' The invoice numbering values close the list. A new procedure parameter added here must
        ' also be added at the same position in RegrabarDatosCaja to keep the two calls aligned.
        gComando.Parameters.AddWithValue("@ConsecutivoDeFacturas", ConsecutivoDeFacturas)
        gComando.Parameters.AddWithValue("@UsarConsecutivoGeneral", UsarConsecutivoGeneral)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function RegrabarDatosCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, ImprimirTicket As Integer, Membrete As Object, Leyenda As Object, MembreteDeNotaDeCredito As Object, LeyendaDeNotaDeCredito As Object, MembreteDeValeDeCaja As Object, LeyendaDeValeDeCaja As Object, MembreteDeCotizacion As Object, LeyendaDeCotizacion As Object, SeleccionarImpresoraDeTickets As Boolean, NombreImpresoraDeTickets As Object, RutaImpresoraDeTickets As Object, SeleccionarImpresoraDeNotas As Boolean, NombreImpresoraDeNotas As Object, RutaImpresoraDeNotas As Object, SeleccionarImpresoraDeFacturas As Boolean, NombreImpresoraDeFacturas As Object, RutaImpresoraDeFacturas As Object, MostrarCodigoDeProducto As Boolean, ImpresionPPLB As Boolean, UsuarioAGrabar As String, FechaDeActualizacion As String, LetraDeFacturas As Object, ConsecutivoDeFacturas As Integer, UsarConsecutivoGeneral As Boolean) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_RegrabarCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        ' AddWithValue takes its type from the runtime value, so this sends an integer for
        ' @ImprimirTicket where GrabarDatosCaja sends a Boolean.
        gComando.Parameters.AddWithValue("@ImprimirTicket", ImprimirTicket)
        gComando.Parameters.AddWithValue("@Membrete", oProcGenerales.ValidaNulosCampoN(Membrete, True))
        gComando.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoN(Leyenda, True))
        gComando.Parameters.AddWithValue("@MembreteDeNotaDeCredito", oProcGenerales.ValidaNulosCampoN(MembreteDeNotaDeCredito, True))
        gComando.Parameters.AddWithValue("@LeyendaDeNotaDeCredito", oProcGenerales.ValidaNulosCampoN(LeyendaDeNotaDeCredito, True))
        gComando.Parameters.AddWithValue("@MembreteDeValeDeCaja", oProcGenerales.ValidaNulosCampoN(MembreteDeValeDeCaja, True))
        gComando.Parameters.AddWithValue("@LeyendaDeValeDeCaja", oProcGenerales.ValidaNulosCampoN(LeyendaDeValeDeCaja, True))
        gComando.Parameters.AddWithValue("@MembreteDeCotizacion", oProcGenerales.ValidaNulosCampoN(MembreteDeCotizacion, True))
        gComando.Parameters.AddWithValue("@LeyendaDeCotizacion", oProcGenerales.ValidaNulosCampoN(LeyendaDeCotizacion, True))
        gComando.Parameters.AddWithValue("@SeleccionarImpresoraDeTickets", SeleccionarImpresoraDeTickets)
        gComando.Parameters.AddWithValue("@NombreImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeTickets, True))
        gComando.Parameters.AddWithValue("@RutaImpresoraDeTickets", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeTickets, True))
        gComando.Parameters.AddWithValue("@SeleccionarImpresoraDeNotas", SeleccionarImpresoraDeNotas)
        gComando.Parameters.AddWithValue("@NombreImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeNotas, True))
        gComando.Parameters.AddWithValue("@RutaImpresoraDeNotas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeNotas, True))
        gComando.Parameters.AddWithValue("@SeleccionarImpresoraDeFacturas", SeleccionarImpresoraDeFacturas)
        gComando.Parameters.AddWithValue("@NombreImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(NombreImpresoraDeFacturas, True))
        gComando.Parameters.AddWithValue("@RutaImpresoraDeFacturas", oProcGenerales.ValidaNulosCampoA(RutaImpresoraDeFacturas, True))
        gComando.Parameters.AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
        gComando.Parameters.AddWithValue("@ImpresionPPLB", ImpresionPPLB)
        gComando.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        gComando.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        gComando.Parameters.AddWithValue("@LetraDeFacturas", oProcGenerales.ValidaNulosCampoA(LetraDeFacturas, True))
        gComando.Parameters.AddWithValue("@ConsecutivoDeFacturas", ConsecutivoDeFacturas)
        gComando.Parameters.AddWithValue("@UsarConsecutivoGeneral", UsarConsecutivoGeneral)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Creates a register day through sp_AbrirCaja. The record holds the operation date and time,
    ''' the opening cash, six fixed pairs of increment time and amount, and a closed flag with
    ''' closing date and time.
    ''' </summary>
    Public Function AbrirCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As Object, HoraDeOperacion As Object, EfectivoAlIniciarElDia As Decimal, HoraDeIncremento1 As Object, ImporteDeIncremento1 As Decimal, HoraDeIncremento2 As Object, ImporteDeIncremento2 As Decimal, HoraDeIncremento3 As Object, ImporteDeIncremento3 As Decimal, HoraDeIncremento4 As Object, ImporteDeIncremento4 As Decimal, HoraDeIncremento5 As Object, ImporteDeIncremento5 As Decimal, HoraDeIncremento6 As Object, ImporteDeIncremento6 As Decimal, CajaCerrada As Boolean, FechaDeCierre As Object, HoraDeCierre As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_AbrirCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        ' The date and time arguments are Object and go to AddWithValue unchanged. Unlike the text
        ' fields of GrabarDatosCaja, nothing here passes them through oProcGenerales, so whatever
        ' the caller supplies is what the procedure receives.
        gComando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        gComando.Parameters.AddWithValue("@HoraDeOperacion", HoraDeOperacion)
        gComando.Parameters.AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
        ' Six increment slots are always sent, even when fewer are used. Each amount is a Decimal,
        ' so Nothing from the caller arrives as 0. For example, passing Nothing for
        ' ImporteDeIncremento4 sends 0D for @ImporteDeIncremento4.
        gComando.Parameters.AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
        gComando.Parameters.AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
        gComando.Parameters.AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
        gComando.Parameters.AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
        gComando.Parameters.AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
        gComando.Parameters.AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)
        ' Sending CajaCerrada together with FechaDeCierre and HoraDeCierre lets the opening call
        ' write the closing fields in the same record.
        gComando.Parameters.AddWithValue("@CajaCerrada", CajaCerrada)
        gComando.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        gComando.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Closes a register day. The day is identified by warehouse, register and FechaDeOperacion,
    ''' and the closing date and time are sent separately, so the closing day may differ from the
    ''' operation day.
    ''' </summary>
    Public Function CerrarCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As Object, FechaDeCierre As Object, HoraDeCierre As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_CerrarCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        gComando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        gComando.Parameters.AddWithValue("@FechaDeCierre", FechaDeCierre)
        gComando.Parameters.AddWithValue("@HoraDeCierre", HoraDeCierre)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Reopens a day identified by the same three keys as CerrarCaja. No closing values are sent,
    ''' so any clearing of them is left to sp_ReabrirCaja.
    ''' </summary>
    Public Function ReabrirCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_ReabrirCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        gComando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Records the printers, widths and scale settings of one register and reports success as an
    ''' Integer instead of returning a reader. The result is 1 on success or when no result row
    ''' comes back, and 0 when the procedure's first row says "NOK".
    ''' </summary>
    Public Function RegistraDispositivosParaUnaCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, Impresora1 As Object, EAITT As Boolean, ITT48 As Boolean, ITT58 As Boolean, ITT80 As Boolean, ITTMAC As Object, Impresora2 As Object, IEIMT As Boolean, EAIMT As Boolean, IMT48 As Boolean, IMT58 As Boolean, IMT80 As Boolean, IMTMAC As Object, Impresora3 As Object, IDMAC As Object, UsarBascula As Boolean, Puerto As Object, BaudRate As Integer, Datos As Object, Paridad As Object, Handshake As Object) As Integer
        ' The result is preset to 1 through the function name. Every path that does not reach the
        ' "NOK" branch returns 1.
        RegistraDispositivosParaUnaCaja = 1
        ' The reader stays local because this method closes it itself instead of handing it to the
        ' caller.
        Dim gDR As OleDb.OleDbDataReader = Nothing
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_GrabarDispositivosDeUnaCaja")
        ' AddWithValue first stores SqlDbType.Int as the value, and the .Value assignment then
        ' replaces it. The number actually sent is Almacen, and on the next line Caja.
        gComando.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        gComando.Parameters.AddWithValue("@Caja", SqlDbType.Int).Value = Caja
        ' ToString.Trim is called on Impresora1, Impresora2 and Impresora3, so none of them may be
        ' Nothing. The names are sent without surrounding spaces, while the MAC arguments are sent
        ' as given.
        gComando.Parameters.AddWithValue("@ImpresoraT1", Impresora1.ToString.Trim)
        ' EAITT is sent as @EspecificarAnchoITT, followed by the three width flags and ITTMAC. The
        ' second printer group below follows the same layout, with IEIMT sent first as
        ' @ImprimirEtiquetasIMT.
        gComando.Parameters.AddWithValue("@EspecificarAnchoITT", EAITT)
        gComando.Parameters.AddWithValue("@ITT48", ITT48)
        gComando.Parameters.AddWithValue("@ITT58", ITT58)
        gComando.Parameters.AddWithValue("@ITT80", ITT80)
        gComando.Parameters.AddWithValue("@ITTMAC", ITTMAC)
        gComando.Parameters.AddWithValue("@ImpresoraT2", Impresora2.ToString.Trim)
        gComando.Parameters.AddWithValue("@ImprimirEtiquetasIMT", IEIMT)
        gComando.Parameters.AddWithValue("@EspecificarAnchoIMT", EAIMT)
        gComando.Parameters.AddWithValue("@IMT48", IMT48)
        gComando.Parameters.AddWithValue("@IMT58", IMT58)
        gComando.Parameters.AddWithValue("@IMT80", IMT80)
        gComando.Parameters.AddWithValue("@IMTMAC", IMTMAC)
        gComando.Parameters.AddWithValue("@ImpresoraD", Impresora3.ToString.Trim)
        gComando.Parameters.AddWithValue("@IDMAC", IDMAC)
        ' The scale settings come last. Puerto, Datos, Paridad and Handshake are Objects passed
        ' unchanged, and BaudRate is an Integer.
        gComando.Parameters.AddWithValue("@UsarBascula", UsarBascula)
        gComando.Parameters.AddWithValue("@Puerto", Puerto)
        gComando.Parameters.AddWithValue("@BaudRate", BaudRate)
        gComando.Parameters.AddWithValue("@Datos", Datos)
        gComando.Parameters.AddWithValue("@Paridad", Paridad)
        gComando.Parameters.AddWithValue("@Handshake", Handshake)
        AbrirConexion(gConexion)
        ' No CloseConnection behavior is used here, because the method closes the reader and the
        ' connection itself further down.
        gDR = gComando.ExecuteReader
        ' Only the first row is examined. An empty result skips the check and leaves the return
        ' value at 1.
        If gDR.HasRows Then
            gDR.Read()
            ' The comparison with "NOK" is late-bound on the column value. Any other text, such as
            ' an OK marker, leaves the result at 1.
            If gDR.Item("Resultado") = "NOK" Then
                ' MsgBox is modal, so the method does not return until the user dismisses it. The
                ' message includes the trimmed Error column of the same row.
                MsgBox("No se actualizaron los dispositivos para la caja. Notifique a su administrador de sistemas. Error[" & gDR.Item("Error").ToString.Trim & "]")
                RegistraDispositivosParaUnaCaja = 0
            End If
        End If
        ' The reader is closed before its connection. On this path both are released before
        ' returning, and the caller receives only the number.
        gDR.Close()
        gConexion.Close()
    End Function
    ''' <summary>
    ''' Changes only the six increment time and amount pairs of an existing day, located by
    ''' warehouse, register and FechaDeOperacion. The opening cash and closing fields that AbrirCaja
    ''' sends are absent. As in AbrirCaja, Nothing given for an amount arrives as 0.
    ''' </summary>
    Public Function ModificarFondoDeCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDeOperacion As Object, HoraDeIncremento1 As Object, ImporteDeIncremento1 As Decimal, HoraDeIncremento2 As Object, ImporteDeIncremento2 As Decimal, HoraDeIncremento3 As Object, ImporteDeIncremento3 As Decimal, HoraDeIncremento4 As Object, ImporteDeIncremento4 As Decimal, HoraDeIncremento5 As Object, ImporteDeIncremento5 As Decimal, HoraDeIncremento6 As Object, ImporteDeIncremento6 As Decimal) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_ModificarFondoDeCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        gComando.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        gComando.Parameters.AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
        gComando.Parameters.AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
        gComando.Parameters.AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
        gComando.Parameters.AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
        gComando.Parameters.AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
        gComando.Parameters.AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
        gComando.Parameters.AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Deletes by warehouse and register only, with no date. Any effect on dependent rows is up to
    ''' sp_BorrarCaja.
    ''' </summary>
    Public Function BorrarCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_BorrarCaja")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' The first of seven range reports that all take the same five values in the same order:
    ''' Almacen, CajaDesde, CajaHasta, FechaDesde, FechaHasta. One set of report filters can feed
    ''' each of them. For example, registers 1 to 3 send 1 and 3 as two separate bounds; the code
    ''' does not check that Desde is less than or equal to Hasta.
    ''' </summary>
    Public Function DatosNumeroVentasNormales(BDD As String, SVR As String, Almacen As Integer, CajaDesde As Integer, CajaHasta As Integer, FechaDesde As Object, FechaHasta As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_NumeroDeVentas")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        gComando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        gComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        gComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same range parameters as DatosNumeroVentasNormales. It calls the procedure for canceled
    ''' sales counts, not sp_VentasCanceladas, which VentasCanceladas uses.
    ''' </summary>
    Public Function DatosNumeroVentasCanceladas(BDD As String, SVR As String, Almacen As Integer, CajaDesde As Integer, CajaHasta As Integer, FechaDesde As Object, FechaHasta As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_NumeroDeVentasCanceladas")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        gComando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        gComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        gComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Unlike the range reports, this one takes a single Caja with a date range. It shares its
    ''' four-value list with VentaFinal.
    ''' </summary>
    Public Function VentaInicial(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDesde As Object, FechaHasta As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_VentaInicial")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        gComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        gComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same parameters as VentaInicial, sent to sp_VentaFinal. The two readers can be read as a
    ''' pair for one register and period.
    ''' </summary>
    Public Function VentaFinal(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, FechaDesde As Object, FechaHasta As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_VentaFinal")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@Caja", Caja)
        gComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        gComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Range report through sp_VentasGrabadas, with the shared five-value filter.
    ''' </summary>
    Public Function DatosVentasGrabadas(BDD As String, SVR As String, Almacen As Integer, CajaDesde As Integer, CajaHasta As Integer, FechaDesde As Object, FechaHasta As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_VentasGrabadas")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        gComando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        gComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        gComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Range report through sp_VentasExcentas, with the shared five-value filter.
    ''' </summary>
    Public Function DatosVentasExcentas(BDD As String, SVR As String, Almacen As Integer, CajaDesde As Integer, CajaHasta As Integer, FechaDesde As Object, FechaHasta As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_VentasExcentas")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        gComando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        gComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        gComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns the canceled sale rows from sp_VentasCanceladas for the same filter that
    ''' DatosNumeroVentasCanceladas sends to its count procedure.
    ''' </summary>
    Public Function VentasCanceladas(BDD As String, SVR As String, Almacen As Integer, CajaDesde As Integer, CajaHasta As Integer, FechaDesde As Object, FechaHasta As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_VentasCanceladas")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        gComando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        gComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        gComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Range report through sp_DatosDesgloceConsolidado, with the shared five-value filter.
    ''' </summary>
    Public Function DatosDesgloceConsolidado(BDD As String, SVR As String, Almacen As Integer, CajaDesde As Integer, CajaHasta As Integer, FechaDesde As Object, FechaHasta As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_DatosDesgloceConsolidado")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        gComando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        gComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        gComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' The method name and the procedure name put their words in different orders: this one calls
    ''' sp_SumasConsolidadoDesgloce. Searching for the procedure by the method name will not find
    ''' it.
    ''' </summary>
    Public Function DatosSumasConsolidado(BDD As String, SVR As String, Almacen As Integer, CajaDesde As Integer, CajaHasta As Integer, FechaDesde As Object, FechaHasta As Object) As OleDb.OleDbDataReader
        Dim gConexion As New OleDbConnection
        Dim gComando As New OleDbCommand
        gConexion = Nothing
        gComando = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(gConexion)
        PrepararComandoPA(gConexion, gComando, "sp_SumasConsolidadoDesgloce")
        gComando.Parameters.AddWithValue("@Almacen", Almacen)
        gComando.Parameters.AddWithValue("@CajaDesde", CajaDesde)
        gComando.Parameters.AddWithValue("@CajaHasta", CajaHasta)
        gComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        gComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(gConexion)
        Return gComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
