' Runs the stored procedures about cajas, each through one public function that returns an
' OleDbDataReader: listings per almacen, one caja's settings and daily state, saving settings and
' printer devices, opening, closing, reopening and cash-fund changes, deletion, and sales reports
' over caja and date ranges. The functions are independent and can be called in any order. Each
' one writes its database and server names to gBDD and gSVR, then passes cnn and cmm through
' PrepararConexion, PrepararComandoPA, AbrirConexion and EjecutarLector. gBDD and gSVR are not
' locals, so each call's values stay in them afterward. No function catches exceptions, so a
' failure in preparing, opening or executing reaches the caller unchanged.
Imports System.Data.SqlClient
Imports clsProcGenerales

Namespace clsALVIVIO
''' <summary>
''' Every public function here follows one sequence: store BDD and SVR in gBDD and gSVR, prepare the
''' connection and the stored-procedure command, bind the parameters, open the connection and return
''' the reader from ExecuteReader. The reader comes back open and the caller owns it. The connection
''' must stay open while rows are read. The reader is opened with CommandBehavior.CloseConnection, so
''' closing the reader closes cnn.
''' </summary>
Public Class clsCajas

    ''' <summary>
    ''' Made once per clsCajas instance. It is used only by GrabarDatosCaja, RegrabarDatosCaja and
    ''' RegrabarDispositivoDeImpresion, which pass some Object arguments through its
    ''' ValidaNulosCampoN with True before binding them.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    Public Function ConsultaCajasPorAlmacenYCaja(ByVal BDD As String, ByVal SVR As String,
                                                 ByVal Almacen As Integer) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        ' From here both variables are Nothing, and the objects made on the Dim lines are dropped.
        ' The cmm.Parameters access below works only if PrepararComandoPA leaves a command object
        ' in cmm, and every function in the class depends on the same thing.
        cnn = Nothing
        cmm = Nothing

        ' BDD and SVR reach the helpers only through these shared variables, because they are
        ' never passed as arguments. They are assigned before PrepararConexion runs, and every
        ' function keeps that order.
        gBDD = BDD
        gSVR = SVR

        ' PrepararConexion must run before PrepararComandoPA, because the command helper receives
        ' this same cnn. If the two calls were swapped, it would get cnn before PrepararConexion
        ' had acted on it.
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_CajasPorAlmacenYCaja")

        With cmm.Parameters
            ' SqlDbType.Int is passed here as the initial value, not as a type, and Value is then
            ' overwritten with the argument. For example, with Almacen = 3 the parameter first
            ' holds SqlDbType.Int and then holds 3, which is what is sent.
            .AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        End With

        ' The connection is opened only after every parameter is bound, so an exception while
        ' binding happens before anything is opened.
        AbrirConexion(cnn)

        ' No row is read here. If the procedure returns nothing, the caller learns it only when
        ' its first Read returns False.
        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Identical to ConsultaCajasPorAlmacenYCaja apart from the procedure, sp_CajasPorNumero. Any
    ''' difference in the rows or their order comes from that procedure, not from this code.
    ''' </summary>
    Public Function ConsultaCajasPorNumero(ByVal BDD As String, ByVal SVR As String,
                                                 ByVal Almacen As Integer) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_CajasPorNumero")

        With cmm.Parameters
            ' Uses the same SqlDbType.Int-then-Value pattern as above, so the final value is the
            ' caller's Almacen.
            .AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Calls sp_CajasPorNombre with the same single almacen key as the two listings above.
    ''' </summary>
    Public Function ConsultaCajasPorNombre(ByVal BDD As String, ByVal SVR As String,
                                                 ByVal Almacen As Integer) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_CajasPorNombre")

        ' Here the value goes straight into AddWithValue, so OleDb infers the parameter type from
        ' the Integer argument rather than from a value set afterward.
        cmm.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Mirrors ConsultaCajasPorNombre against sp_CajasPorNombreCorto, binding its one parameter in
    ''' the same direct way.
    ''' </summary>
    Public Function ConsultaCajasPorNombreCorto(ByVal BDD As String, ByVal SVR As String,
                                                 ByVal Almacen As Integer) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_CajasPorNombreCorto")

        cmm.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Almacen is a Long in this function only, so AddWithValue infers a 64-bit integer parameter
    ''' instead of a 32-bit one. An Integer almacen passed by a caller widens without loss.
    ''' </summary>
    Public Function ConsultaCajasPorAlmacenYNombreDelCajero(ByVal BDD As String, ByVal SVR As String,
                                                            ByVal Almacen As Long) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_CajasPorAlmacenYNombreDelCajero")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Looks up the state of one caja on one operating day, keyed by Almacen, Caja and
    ''' FechaDeOperacion.
    ''' </summary>
    Public Function ConsultaEstadoDeLaCaja(ByVal BDD As String, ByVal SVR As String,
                                                ByVal Almacen As Integer,
                                                ByVal Caja As Integer, ByVal FechaDeOperacion As String) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_ConsultaEstadoDeLaCaja")

        ' OleDb binds stored-procedure parameters by their position in the collection, not by
        ' these names. The order here must therefore match the procedure's declared order, and the
        ' same holds in every function below.
        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            ' FechaDeOperacion is bound as a String, so it travels as text. This code does not
            ' check its format, so the procedure or server must be able to convert whatever form
            ' the caller sends.
            .AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Reads one caja by the (Almacen, Caja) pair through sp_DatosDeLaCaja, binding the two keys in
    ''' that order.
    ''' </summary>
    Public Function ConsultaDatosCaja(ByVal BDD As String, ByVal SVR As String,
                                                ByVal Almacen As Integer,
                                                ByVal Caja As Integer) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosDeLaCaja")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Sends a full caja configuration to sp_GrabarCaja. RegrabarDatosCaja takes the same arguments
    ''' in the same order for sp_RegrabarCaja, so a new setting has to be added to both functions at
    ''' the same position.
    ''' </summary>
    Public Function GrabarDatosCaja(ByVal BDD As String, ByVal SVR As String,
                                    ByVal Almacen As Integer,
                                    ByVal Caja As Integer,
                                    ByVal ImprimirTicket As Boolean,
                                    ByVal TipoDeImpresora As Object,
                                    ByVal Membrete As Object,
                                    ByVal Leyenda As Object,
                                    ByVal Politica As Object,
                                    ByVal MostrarCodigoDeProducto As Boolean,
                                    ByVal UtilizarConsecutivoGeneral As Boolean,
                                    ByVal LetraDeFacturas As Object,
                                    ByVal ConsecutivoDeFacturas As Integer,
                                    ByVal LetraDeComplementosDePago As Object,
                                    ByVal ConsecutivoDeComplementosDePago As Integer,
                                    ByVal LetraDeNotasDeCredito As Object,
                                    ByVal ConsecutivoDeNotasDeCredito As Integer,
                                    ByVal LetraDeTraslados As Object,
                                    ByVal ConsecutivoDeTraslados As Integer,
                                    ByVal LetraDeRetenciones As Object,
                                    ByVal ConsecutivoDeRetenciones As Integer,
                                    ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarCaja")

        ' These twenty-one parameters are bound in signature order. Because OleDb matches them to
        ' the procedure by position, inserting or reordering one line shifts every value after it.
        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@ImprimirTicket", ImprimirTicket)
            ' TipoDeImpresora and the Letra arguments are Object and are bound as given, so each
            ' parameter's OleDb type follows the runtime type of whatever the caller passes.
            .AddWithValue("@TipoDeImpresora", TipoDeImpresora)
            ' Membrete, Leyenda and Politica go through ValidaNulosCampoN with True first. Its
            ' result, not the raw argument, is what gets bound.
            .AddWithValue("@Membrete", oProcGenerales.ValidaNulosCampoN(Membrete, True))
            .AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoN(Leyenda, True))
            .AddWithValue("@Poliica", oProcGenerales.ValidaNulosCampoN(Politica, True))
            .AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
            .AddWithValue("@UsarConsecutivoGeneral", UtilizarConsecutivoGeneral)
            .AddWithValue("@LetraDeFacturas", LetraDeFacturas)
            ' Each document series pairs an Object letter with an Integer consecutive. The pairs
            ' are bound in the fixed order facturas, complementos de pago, notas de crédito,
            ' traslados and retenciones.
            .AddWithValue("@ConsecutivoDeFacturas", ConsecutivoDeFacturas)
            .AddWithValue("@LetraDeComplementosDePago", LetraDeComplementosDePago)
            .AddWithValue("@ConsecutivoDeComplementosDePago", ConsecutivoDeComplementosDePago)
            .AddWithValue("@LetraDeNotasDeCredito", LetraDeNotasDeCredito)
            .AddWithValue("@ConsecutivoDeNotasDeCredito", ConsecutivoDeNotasDeCredito)
            .AddWithValue("@LetraDeTraslados", LetraDeTraslados)
            .AddWithValue("@ConsecutivoDeTraslados", ConsecutivoDeTraslados)
            .AddWithValue("@LetraDeRetenciones", LetraDeRetenciones)
            .AddWithValue("@ConsecutivoDeRetenciones", ConsecutivoDeRetenciones)
            ' The user and the update date both come from the caller. This class does not fill in
            ' the current user or the current time itself.
            .AddWithValue("@Usuario", UsuarioAGrabar)
            .AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        End With

        AbrirConexion(cnn)

        ' Even for a save, the result is an open reader, and the caller must still close it.
        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Takes exactly the same argument list as GrabarDatosCaja and binds it in the same order, but
    ''' calls sp_RegrabarCaja.
    ''' </summary>
    Public Function RegrabarDatosCaja(ByVal BDD As String, ByVal SVR As String,
                                    ByVal Almacen As Integer,
                                    ByVal Caja As Integer,
                                    ByVal ImprimirTicket As Boolean,
                                    ByVal TipoDeImpresora As Object,
                                    ByVal Membrete As Object,
                                    ByVal Leyenda As Object,
                                    ByVal Politica As Object,
                                    ByVal MostrarCodigoDeProducto As Boolean,
                                    ByVal UtilizarConsecutivoGeneral As Boolean,
                                    ByVal LetraDeFacturas As Object,
                                    ByVal ConsecutivoDeFacturas As Integer,
                                    ByVal LetraDeComplementosDePago As Object,
                                    ByVal ConsecutivoDeComplementosDePago As Integer,
                                    ByVal LetraDeNotasDeCredito As Object,
                                    ByVal ConsecutivoDeNotasDeCredito As Integer,
                                    ByVal LetraDeTraslados As Object,
                                    ByVal ConsecutivoDeTraslados As Integer,
                                    ByVal LetraDeRetenciones As Object,
                                    ByVal ConsecutivoDeRetenciones As Integer,
                                    ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegrabarCaja")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@ImprimirTicket", ImprimirTicket)
            .AddWithValue("@TipoDeImpresora", TipoDeImpresora)
            ' As in GrabarDatosCaja, only these three fields go through ValidaNulosCampoN; the
            ' other Object arguments are bound as received.
            .AddWithValue("@Membrete", oProcGenerales.ValidaNulosCampoN(Membrete, True))
            .AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoN(Leyenda, True))
            .AddWithValue("@Politica", oProcGenerales.ValidaNulosCampoN(Politica, True))
            .AddWithValue("@MostrarCodigoDeProducto", MostrarCodigoDeProducto)
            .AddWithValue("@UsarConsecutivoGeneral", UtilizarConsecutivoGeneral)
            .AddWithValue("@LetraDeFacturas", LetraDeFacturas)
            .AddWithValue("@ConsecutivoDeFacturas", ConsecutivoDeFacturas)
            .AddWithValue("@LetraDeComplementosDePago", LetraDeComplementosDePago)
            .AddWithValue("@ConsecutivoDeComplementosDePago", ConsecutivoDeComplementosDePago)
            .AddWithValue("@LetraDeNotasDeCredito", LetraDeNotasDeCredito)
            .AddWithValue("@ConsecutivoDeNotasDeCredito", ConsecutivoDeNotasDeCredito)
            .AddWithValue("@LetraDeTraslados", LetraDeTraslados)
            .AddWithValue("@ConsecutivoDeTraslados", ConsecutivoDeTraslados)
            .AddWithValue("@LetraDeRetenciones", LetraDeRetenciones)
            .AddWithValue("@ConsecutivoDeRetenciones", ConsecutivoDeRetenciones)
            .AddWithValue("@Usuario", UsuarioAGrabar)
            ' FechaDeActualizacion is a Date, so it is bound as a date value, not as text like the
            ' report dates further down.
            .AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Changes only the three printer-device fields of one caja, identified by Almacen and Caja.
    ''' </summary>
    Public Function RegrabarDispositivoDeImpresion(ByVal BDD As String, ByVal SVR As String,
                                                   ByVal Almacen As Integer,
                                                   ByVal Caja As Integer,
                                                   ByVal ImpresoraTermicaTickets As Object,
                                                   ByVal ImpresoraMatrizTickets As Object,
                                                   ByVal ImpresoraDocumentos As Object) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegrabarDispositivoDeImpresion")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            ' All three device values pass through ValidaNulosCampoN with True before binding,
            ' unlike TipoDeImpresora in the full save, which is bound raw.
            .AddWithValue("@ImpresoraTermicaTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraTermicaTickets, True))
            .AddWithValue("@ImpresoraMatrizTickets", oProcGenerales.ValidaNulosCampoN(ImpresoraMatrizTickets, True))
            .AddWithValue("@ImpresoraDocumentos", oProcGenerales.ValidaNulosCampoN(ImpresoraDocumentos, True))
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Sends a caja's opening record to sp_AbrirCaja: operating date and hour, starting cash, six
    ''' (hour, amount) increment pairs, the closed flag and the closing date and hour.
    ''' </summary>
    Public Function AbrirCaja(ByVal BDD As String, ByVal SVR As String,
                              ByVal Almacen As Integer,
                              ByVal Caja As Integer,
                              ByVal FechaDeOperacion As Object, ByVal HoraDeOperacion As Object,
                              ByVal EfectivoAlIniciarElDia As Decimal,
                              ByVal HoraDeIncremento1 As Object, ByVal ImporteDeIncremento1 As Decimal,
                              ByVal HoraDeIncremento2 As Object, ByVal ImporteDeIncremento2 As Decimal,
                              ByVal HoraDeIncremento3 As Object, ByVal ImporteDeIncremento3 As Decimal,
                              ByVal HoraDeIncremento4 As Object, ByVal ImporteDeIncremento4 As Decimal,
                              ByVal HoraDeIncremento5 As Object, ByVal ImporteDeIncremento5 As Decimal,
                              ByVal HoraDeIncremento6 As Object, ByVal ImporteDeIncremento6 As Decimal,
                              ByVal CajaCerrada As Boolean, ByVal FechaDeCierre As Object, ByVal HoraDeCierre As Object) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_AbrirCaja")


        ' All six increment pairs are always bound. A caller that uses fewer increments must still
        ' supply hours and amounts for the unused slots.
        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@FechaDeOperacion", FechaDeOperacion)
            .AddWithValue("@HoraDeOperacion", HoraDeOperacion)
            ' The amounts are Decimal, so they infer Decimal parameters and keep cents exact. The
            ' dates and hours are Object and take the type of the caller's runtime value.
            .AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
            .AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
            .AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
            .AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
            .AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
            .AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
            .AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
            .AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
            .AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
            .AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
            .AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
            .AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
            .AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)
            ' CajaCerrada, FechaDeCierre and HoraDeCierre are sent even when opening. The caller
            ' decides their values, and this function does not force the flag to False.
            .AddWithValue("@CajaCerrada", CajaCerrada)
            .AddWithValue("@FechaDeCierre", FechaDeCierre)
            .AddWithValue("@HoraDeCierre", HoraDeCierre)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Closes the caja for the day keyed by Almacen, Caja and FechaDeOperacion.
    ''' </summary>
    Public Function CerrarCaja(ByVal BDD As String, ByVal SVR As String,
                              ByVal Almacen As Integer,
                              ByVal Caja As Integer,
                              ByVal FechaDeOperacion As Object,
                              ByVal FechaDeCierre As Object, ByVal HoraDeCierre As Object) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_CerrarCaja")


        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            ' The operating date and the closing date are separate parameters, and this code does
            ' not compare them.
            .AddWithValue("@FechaDeOperacion", FechaDeOperacion)
            .AddWithValue("@FechaDeCierre", FechaDeCierre)
            .AddWithValue("@HoraDeCierre", HoraDeCierre)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Reopens a caja using only the (Almacen, Caja, FechaDeOperacion) key. No time or user is sent
    ''' from here.
    ''' </summary>
    Public Function ReabrirCaja(ByVal BDD As String, ByVal SVR As String,
                              ByVal Almacen As Integer,
                              ByVal Caja As Integer,
                              ByVal FechaDeOperacion As Object) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_ReabrirCaja")


        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Takes the same fund fields as AbrirCaja but leaves out CajaCerrada, FechaDeCierre and
    ''' HoraDeCierre, so none of the closing fields are sent from this call.
    ''' </summary>
    Public Function ModificarFondoDeCaja(ByVal BDD As String, ByVal SVR As String,
                              ByVal Almacen As Integer,
                              ByVal Caja As Integer,
                              ByVal FechaDeOperacion As Object, ByVal HoraDeOperacion As Object,
                              ByVal EfectivoAlIniciarElDia As Decimal,
                              ByVal HoraDeIncremento1 As Object, ByVal ImporteDeIncremento1 As Decimal,
                              ByVal HoraDeIncremento2 As Object, ByVal ImporteDeIncremento2 As Decimal,
                              ByVal HoraDeIncremento3 As Object, ByVal ImporteDeIncremento3 As Decimal,
                              ByVal HoraDeIncremento4 As Object, ByVal ImporteDeIncremento4 As Decimal,
                              ByVal HoraDeIncremento5 As Object, ByVal ImporteDeIncremento5 As Decimal,
                              ByVal HoraDeIncremento6 As Object, ByVal ImporteDeIncremento6 As Decimal) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_ModificarFondoDeCaja")


        ' The binding order matches AbrirCaja up to @ImporteDeIncremento6. If an increment slot is
        ' ever added, both lists must stay aligned.
        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@FechaDeOperacion", FechaDeOperacion)
            .AddWithValue("@HoraDeOperacion", HoraDeOperacion)
            .AddWithValue("@EfectivoAlIniciarElDia", EfectivoAlIniciarElDia)
            .AddWithValue("@HoraDeIncremento1", HoraDeIncremento1)
            .AddWithValue("@ImporteDeIncremento1", ImporteDeIncremento1)
            .AddWithValue("@HoraDeIncremento2", HoraDeIncremento2)
            .AddWithValue("@ImporteDeIncremento2", ImporteDeIncremento2)
            .AddWithValue("@HoraDeIncremento3", HoraDeIncremento3)
            .AddWithValue("@ImporteDeIncremento3", ImporteDeIncremento3)
            .AddWithValue("@HoraDeIncremento4", HoraDeIncremento4)
            .AddWithValue("@ImporteDeIncremento4", ImporteDeIncremento4)
            .AddWithValue("@HoraDeIncremento5", HoraDeIncremento5)
            .AddWithValue("@ImporteDeIncremento5", ImporteDeIncremento5)
            .AddWithValue("@HoraDeIncremento6", HoraDeIncremento6)
            .AddWithValue("@ImporteDeIncremento6", ImporteDeIncremento6)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Deletes by the (Almacen, Caja) pair through sp_BorrarCaja.
    ''' </summary>
    Public Function BorrarCaja(ByVal BDD As String, ByVal SVR As String,
                                 ByVal Almacen As Integer, ByVal Caja As Integer) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_BorrarCaja")

        With cmm.Parameters
            ' Both keys use the SqlDbType.Int-then-Value pattern. For example, Almacen = 2 and
            ' Caja = 5 end up as parameter values 2 and 5.
            .AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
            .AddWithValue("@Caja", SqlDbType.Int).Value = Caja
        End With


        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)
    End Function

    ''' <summary>
    ''' The report functions from here on share one shape: an almacen, a caja range from CajaDesde
    ''' to CajaHasta, and a date range given as text. None of them checks that Desde is not after
    ''' Hasta, so an inverted range goes to the procedure unchanged.
    ''' </summary>
    Public Function DatosNumeroVentasNormales(ByVal BDD As String, ByVal SVR As String,
                                       ByVal Almacen As Integer,
                                       ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                       ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_NumeroDeVentas")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@CajaDesde", CajaDesde)
            .AddWithValue("@CajaHasta", CajaHasta)
            ' The date bounds are Strings, so they are sent as text. How they are parsed, and
            ' whether the bounds are inclusive, is decided by the procedure.
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)
    End Function

    ''' <summary>
    ''' Uses the same five parameters in the same order as DatosNumeroVentasNormales, but calls
    ''' sp_NumeroDeVentasCanceladas.
    ''' </summary>
    Public Function DatosNumeroVentasCanceladas(ByVal BDD As String, ByVal SVR As String,
                                       ByVal Almacen As Integer,
                                       ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                       ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_NumeroDeVentasCanceladas")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@CajaDesde", CajaDesde)
            .AddWithValue("@CajaHasta", CajaHasta)
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)
    End Function

    Public Function VentaInicial(ByVal BDD As String, ByVal SVR As String,
                           ByVal Almacen As Integer,
                           ByVal Caja As Integer,
                           ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_VentaInicial")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Takes the same parameters as VentaInicial but calls sp_VentaFinal. Each function prepares
    ''' its own connection, so a caller that needs both values makes two separate calls.
    ''' </summary>
    Public Function VentaFinal(ByVal BDD As String, ByVal SVR As String,
                          ByVal Almacen As Integer,
                          ByVal Caja As Integer,
                          ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_VentaFinal")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)

    End Function

    ''' <summary>
    ''' Reports over the caja and date range through sp_VentasGrabadas, with the same five
    ''' parameters as the count reports.
    ''' </summary>
    Public Function DatosVentasGrabadas(ByVal BDD As String, ByVal SVR As String,
                                       ByVal Almacen As Integer,
                                       ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                       ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_VentasGrabadas")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@CajaDesde", CajaDesde)
            .AddWithValue("@CajaHasta", CajaHasta)
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)
    End Function

    ''' <summary>
    ''' Takes the same five range parameters as DatosVentasGrabadas, in the same order; only the
    ''' procedure called differs.
    ''' </summary>
    Public Function DatosVentasExcentas(ByVal BDD As String, ByVal SVR As String,
                                       ByVal Almacen As Integer,
                                       ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                       ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_VentasExcentas")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@CajaDesde", CajaDesde)
            .AddWithValue("@CajaHasta", CajaHasta)
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)
    End Function

    ''' <summary>
    ''' Has the same parameter list as DatosNumeroVentasCanceladas but calls a different procedure,
    ''' sp_VentasCanceladas.
    ''' </summary>
    Public Function VentasCanceladas(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Almacen As Integer,
                                        ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                        ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_VentasCanceladas")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@CajaDesde", CajaDesde)
            .AddWithValue("@CajaHasta", CajaHasta)
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)
    End Function


    ''' <summary>
    ''' Forms a pair with DatosSumasConsolidado: both take the same range, this one calling
    ''' sp_DatosDesgloceConsolidado. Each returns its own reader on its own connection.
    ''' </summary>
    Public Function DatosDesgloceConsolidado(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Almacen As Integer, ByVal CajaDesde As Integer,
                                        ByVal CajaHasta As Integer,
                                        ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosDesgloceConsolidado")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@CajaDesde", CajaDesde)
            .AddWithValue("@CajaHasta", CajaHasta)
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(cnn)

        Return EjecutarLector(cnn, cmm)
    End Function


    ''' <summary>
    ''' Sends the same range as DatosDesgloceConsolidado to sp_SumasConsolidadoDesgloce, with the
    ''' parameters bound in the same order.
    ''' </summary>
    Public Function DatosSumasConsolidado(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Almacen As Integer, ByVal CajaDesde As Integer, ByVal CajaHasta As Integer,
                                        ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDb.OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_SumasConsolidadoDesgloce")

        With cmm.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@CajaDesde", CajaDesde)
            .AddWithValue("@CajaHasta", CajaHasta)
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(cnn)

        ' Like every function here, it returns the reader without reading any rows and without a
        ' Close or Dispose on cnn or cmm.
        Return EjecutarLector(cnn, cmm)
    End Function

End Class
End Namespace
