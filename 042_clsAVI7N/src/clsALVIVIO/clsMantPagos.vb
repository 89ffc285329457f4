' Wraps a set of stored procedures that record and query payments, instalments and their related
' documents, and each one is exposed as a method that returns an open OleDbDataReader. Every
' method follows the same order of steps. It copies the server and database names into the shared
' gSVR and gBDD values, then lets PrepararConexion and PrepararComandoPA build the connection and
' a stored-procedure command. It then binds the arguments with AddWithValue, opens the connection
' with AbrirConexion and hands the command to EjecutarLector. OleDb binds parameters by position,
' so the order of the AddWithValue calls, not their names, must match each procedure's declared
' parameter list. Only GrabarPagoPorAbonoDocumentos passes its values through the shared
' oProcGenerales helper before binding.
Imports System.Data.OleDb

Namespace clsALVIVIO
''' <summary>
''' Keeps nothing between calls except oProcGenerales. Connections, commands and readers are locals
''' created on each call, and the target server and database travel through the shared gSVR and gBDD
''' values.
''' </summary>
Public Class clsMantPagos

    ''' <summary>
    ''' Created once with each clsMantPagos instance. Only GrabarPagoPorAbonoDocumentos uses it, to
    ''' run optional values through ValidaNulosCampoA and ValidaNulosCampoN before binding them.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Runs sp_ActualizaMetodoDePago for one payment, keyed by Almacen, Caja, Operacion and
    ''' Consecutivo, and returns the rows the procedure produces as an open reader. MetodoDePago is
    ''' typed Object, so AddWithValue picks the OleDb type from its runtime value, and a Nothing
    ''' argument is added as a parameter whose value is Nothing.
    ''' </summary>
    Public Function ActualizarMetodoDePago(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer, ByVal MetodoDePago As Object) As OleDbDataReader

        ' The connection and command created by New here are replaced with Nothing a few lines
        ' below, so the declared types only fix what PrepararConexion and PrepararComandoPA
        ' receive.
        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        ' The code below relies on PrepararConexion and PrepararComandoPA replacing these Nothing
        ' references. If sqlCmd were still Nothing, the first Parameters access would throw
        ' NullReferenceException.
        sqlConn = Nothing
        sqlCmd = Nothing

        ' These are set before PrepararConexion because that call receives only the connection
        ' variable, so within this method the shared values are the only route for the caller's
        ' server and database to reach it.
        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_ActualizaMetodoDePago")

        ' Parameters are added after the command exists and before the connection opens. OleDb
        ' matches them to the procedure by position, so these five must stay in this order.
        sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
        sqlCmd.Parameters.AddWithValue("@Caja", Caja)
        ' Operacion is a Long, so it is bound as a 64-bit integer, while Almacen, Caja and
        ' Consecutivo go as 32-bit integers.
        sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
        sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        sqlCmd.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)

        ' Opening comes last, after all binding, so an exception raised while binding happens
        ' before AbrirConexion is reached.
        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        ' Nothing in this method closes sqlConn or the reader. The caller receives the reader open
        ' and must read and release it.
        Return lector

    End Function

    ''' <summary>
    ''' Queries one payment through sp_DatosPago. It takes the same four key arguments as
    ''' ActualizarMetodoDePago and SumaDocumentosDeUnPago and binds them in the same order, but it
    ''' has no method value.
    ''' </summary>
    Public Function DatosPago(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_DatosPago")

        ' The order here is Almacen, Caja, Operacion, Consecutivo. OleDb ignores the names when
        ' binding, so the procedure's parameters must be declared in this sequence.
        sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
        sqlCmd.Parameters.AddWithValue("@Caja", Caja)
        sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
        sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        Call AbrirConexion(sqlConn)

        ' Whatever EjecutarLector returns, including Nothing, is passed straight back without any
        ' check.
        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Reads sale documents through sp_DatosDocumentosDeVenta. Unlike DatosPago it has no
    ''' Consecutivo, so its key stops at store, register and operation.
    ''' </summary>
    Public Function DatosDocumentosDeVenta(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_DatosDocumentosDeVenta")

        ' These are the first three of the four key values used by DatosPago, bound in the same
        ' relative order.
        sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
        sqlCmd.Parameters.AddWithValue("@Caja", Caja)
        sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Lists payment forms by the two internal ids instead of by store, register and operation.
    ''' </summary>
    Public Function FormasDePagoPorIdVentaEeIdAbonoE(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_FormasDePagoPorIdVentaEeIdAbonoE")

        ' The ids are bound IdVentaE first and IdAbonoE second, so
        ' sp_FormasDePagoPorIdVentaEeIdAbonoE must declare them in that order. Both go as 32-bit
        ' integers.
        sqlCmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        sqlCmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Runs sp_SumaDocumentosDeUnPago with the same four-value key and binding order as DatosPago.
    ''' Any total is produced by the procedure and read back from the returned reader, not
    ''' calculated here.
    ''' </summary>
    Public Function SumaDocumentosDeUnPago(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_SumaDocumentosDeUnPago")

        sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
        sqlCmd.Parameters.AddWithValue("@Caja", Caja)
        sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
        sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Records a foreign-currency payment against IdVenta through sp_GrabarPagoMonedaExtranjera.
    ''' Moneda is an Object, so its OleDb type depends on what the caller passes.
    ''' </summary>
    Public Function GrabarPagoMonedaExtranjera(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal Moneda As Object, ByVal TipoDeCambio As Decimal, ByVal Importe As Decimal) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPagoMonedaExtranjera")

        sqlCmd.Parameters.AddWithValue("@IdVenta", IdVenta)
        sqlCmd.Parameters.AddWithValue("@Moneda", Moneda)
        ' TipoDeCambio is bound before Importe, the reverse of GrabarPagoPorAbonoME, and both keep
        ' their decimal scale. For example, 17.25 and 100.00 reach the procedure exactly as given,
        ' with no conversion or rounding here.
        sqlCmd.Parameters.AddWithValue("@TipoDeCambio", TipoDeCambio)
        sqlCmd.Parameters.AddWithValue("@Importe", Importe)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Sends IdVenta with a credit-note id and a UUID to sp_GrabarPagoNotasDeCredito. Both note
    ''' arguments are Object and are bound as they arrive, without the ValidaNulos helpers used in
    ''' GrabarPagoPorAbonoDocumentos.
    ''' </summary>
    Public Function GrabarPagoNotasDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal IdNDC As Object, ByVal UUID As Object) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPagoNotasDeCredito")

        sqlCmd.Parameters.AddWithValue("@IdVenta", IdVenta)
        sqlCmd.Parameters.AddWithValue("@IdNDC", IdNDC)
        sqlCmd.Parameters.AddWithValue("@UUID", UUID)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Sends a recorded collection for one instalment of Credito to
    ''' sp_RegrabarCobroPorAbonoAlCredito. The arguments carry Pago names but are bound under Abono
    ''' names. With OleDb only position counts, so NumeroDePago fills the procedure's second
    ''' parameter whatever that parameter is called.
    ''' </summary>
    Public Function RegrabarCobroPorAbonoAlCredito(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDePago As Integer, ByVal FechaDelPago As Object, ByVal HoraDelPago As Object, ByVal Usuario As String, ByVal FechaDeActualizacion As String) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_RegrabarCobroPorAbonoAlCredito")

        sqlCmd.Parameters.AddWithValue("@Credito", Credito)
        sqlCmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDePago)
        sqlCmd.Parameters.AddWithValue("@FechaDeAbono", FechaDelPago)
        sqlCmd.Parameters.AddWithValue("@HoraDeAbono", HoraDelPago)
        ' Usuario and FechaDeActualizacion are both Strings, so the update date reaches the
        ' procedure as text in whatever format the caller built, not as a Date value.
        sqlCmd.Parameters.AddWithValue("@Usuario", Usuario)
        sqlCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Stores an instalment payment on Credito through sp_GrabarPagoPorAbonoAlCredito, sending
    ''' TotalAPagar, Importe and ImporteEnVales as three separate decimals. No relation between them
    ''' is checked here. For example, 500, 300 and 200 are sent unchanged, and any comparison is
    ''' left to the procedure.
    ''' </summary>
    Public Function GrabarPagoPorAbonoAlCredito(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal TotalAPagar As Decimal, ByVal Importe As Decimal, ByVal ImporteEnVales As Decimal, ByVal FechaDelPago As Object, ByVal HoraDelPago As Object, ByVal MetodoDePago As Object) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPagoPorAbonoAlCredito")

        sqlCmd.Parameters.AddWithValue("@Credito", Credito)
        sqlCmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        sqlCmd.Parameters.AddWithValue("@TotalAPagar", TotalAPagar)
        sqlCmd.Parameters.AddWithValue("@Importe", Importe)
        sqlCmd.Parameters.AddWithValue("@ImporteEnVales", ImporteEnVales)
        ' FechaDelPago and HoraDelPago are Object, so a Date, a String or Nothing is each bound
        ' with the type of its runtime value. The procedure receives a date only if the caller
        ' passes one.
        sqlCmd.Parameters.AddWithValue("@FechaDelPago", FechaDelPago)
        sqlCmd.Parameters.AddWithValue("@HoraDelPago", HoraDelPago)
        sqlCmd.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Stores the foreign-currency part of an instalment on Credito through
    ''' sp_GrabarPagoPorAbonoME. ValorMXN is not derived from Importe and TipoDeCambio here: with
    ''' Importe 50 and TipoDeCambio 18, the procedure receives whatever ValorMXN the caller passed,
    ''' whether 900 or not.
    ''' </summary>
    Public Function GrabarPagoPorAbonoME(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Moneda As Object, ByVal Importe As Decimal, ByVal TipoDeCambio As Decimal, ByVal ValorMXN As Decimal) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPagoPorAbonoME")

        sqlCmd.Parameters.AddWithValue("@Credito", Credito)
        sqlCmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        sqlCmd.Parameters.AddWithValue("@Moneda", Moneda)
        ' Importe is bound before TipoDeCambio here, the reverse of GrabarPagoMonedaExtranjera.
        ' Because binding is positional, each procedure must declare its own order.
        sqlCmd.Parameters.AddWithValue("@Importe", Importe)
        sqlCmd.Parameters.AddWithValue("@TipoDeCambio", TipoDeCambio)
        sqlCmd.Parameters.AddWithValue("@ValorMXN", ValorMXN)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Sends the bank and stamping details of one instalment payment to
    ''' sp_GrabarPagoPorAbonoDocumentos as 27 bound values. Credito, NumeroDeAbono and Valor are
    ''' bound directly. The other 24 go through oProcGenerales, and the helpers' results, not the
    ''' raw arguments, are what get bound.
    ''' </summary>
    Public Function GrabarPagoPorAbonoDocumentos(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal FechaOperacion As Object, ByVal HoraOperacion As Object, ByVal ClaveSPEI As Object, ByVal CertPago As Object, ByVal CadPago As Object, ByVal SelloPago As Object, ByVal FormaDePago As Object, ByVal Documento As Object, ByVal Valor As Decimal, ByVal Institucion As Object, ByVal ERFC As Object, ByVal ENombre As Object, ByVal RFCEmisorCuentaOrdenante As Object, ByVal ETipoDeCuenta As Object, ByVal CtaOrdenante As Object, ByVal TipoCadenaPago As Object, ByVal NomBancoOrdExt As Object, ByVal InstitucionReceptora As Object, ByVal RRFC As Object, ByVal RNombre As Object, ByVal RFCReceptorCtaBen As Object, ByVal RTipoDeCuenta As Object, ByVal CtaBeneficiario As Object, ByVal RConcepto As Object, ByVal IVA As Decimal) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPagoPorAbonoDocumentos")

        sqlCmd.Parameters.AddWithValue("@Credito", Credito)
        sqlCmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ' All 23 Object arguments pass through ValidaNulosCampoA with the same True flag, so they
        ' are all handled alike.
        sqlCmd.Parameters.AddWithValue("@FechaOperacion", oProcGenerales.ValidaNulosCampoA(FechaOperacion, True))
        sqlCmd.Parameters.AddWithValue("@HoraOperacion", oProcGenerales.ValidaNulosCampoA(HoraOperacion, True))
        sqlCmd.Parameters.AddWithValue("@ClaveSPEI", oProcGenerales.ValidaNulosCampoA(ClaveSPEI, True))
        sqlCmd.Parameters.AddWithValue("@CertPago", oProcGenerales.ValidaNulosCampoA(CertPago, True))
        sqlCmd.Parameters.AddWithValue("@CadPago", oProcGenerales.ValidaNulosCampoA(CadPago, True))
        sqlCmd.Parameters.AddWithValue("@SelloPago", oProcGenerales.ValidaNulosCampoA(SelloPago, True))
        sqlCmd.Parameters.AddWithValue("@FormaDePago", oProcGenerales.ValidaNulosCampoA(FormaDePago, True))
        sqlCmd.Parameters.AddWithValue("@Documento", oProcGenerales.ValidaNulosCampoA(Documento, True))
        ' Valor is bound directly without a helper. As a Decimal it cannot be Nothing.
        sqlCmd.Parameters.AddWithValue("@Valor", Valor)
        sqlCmd.Parameters.AddWithValue("@Institucion", oProcGenerales.ValidaNulosCampoA(Institucion, True))
        ' Several names differ from their arguments here, such as ERFC as @RFCEmisor and ENombre
        ' as @NombreEmisor, along with the R-prefixed receptor values below. This has no effect on
        ' OleDb binding, where only positions count.
        sqlCmd.Parameters.AddWithValue("@RFCEmisor", oProcGenerales.ValidaNulosCampoA(ERFC, True))
        sqlCmd.Parameters.AddWithValue("@NombreEmisor", oProcGenerales.ValidaNulosCampoA(ENombre, True))
        sqlCmd.Parameters.AddWithValue("@RFCEmisorCuentaOrdenante", oProcGenerales.ValidaNulosCampoA(RFCEmisorCuentaOrdenante, True))
        sqlCmd.Parameters.AddWithValue("@EmisorTipoDeCuenta", oProcGenerales.ValidaNulosCampoA(ETipoDeCuenta, True))
        sqlCmd.Parameters.AddWithValue("@CtaOrdenante", oProcGenerales.ValidaNulosCampoA(CtaOrdenante, True))
        sqlCmd.Parameters.AddWithValue("@TipoCadenaPago", oProcGenerales.ValidaNulosCampoA(TipoCadenaPago, True))
        sqlCmd.Parameters.AddWithValue("@NomBancoOrdExt", oProcGenerales.ValidaNulosCampoA(NomBancoOrdExt, True))
        sqlCmd.Parameters.AddWithValue("@InstitucionReceptora", oProcGenerales.ValidaNulosCampoA(InstitucionReceptora, True))
        sqlCmd.Parameters.AddWithValue("@RFCReceptor", oProcGenerales.ValidaNulosCampoA(RRFC, True))
        sqlCmd.Parameters.AddWithValue("@NombreReceptor", oProcGenerales.ValidaNulosCampoA(RNombre, True))
        sqlCmd.Parameters.AddWithValue("@RFCReceptorCtaBen", oProcGenerales.ValidaNulosCampoA(RFCReceptorCtaBen, True))
        sqlCmd.Parameters.AddWithValue("@ReceptorTipoDeCuenta", oProcGenerales.ValidaNulosCampoA(RTipoDeCuenta, True))
        sqlCmd.Parameters.AddWithValue("@CtaBeneficiario", oProcGenerales.ValidaNulosCampoA(CtaBeneficiario, True))
        sqlCmd.Parameters.AddWithValue("@ReceptorConcepto", oProcGenerales.ValidaNulosCampoA(RConcepto, True))
        ' IVA goes through the numeric helper ValidaNulosCampoN with False, unlike the text
        ' values. It is bound last, so it fills the procedure's final parameter.
        sqlCmd.Parameters.AddWithValue("@IVA", oProcGenerales.ValidaNulosCampoN(IVA, False))

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Asks sp_AjusteDeAbonosPorImporteDiferente to act on one instalment of Credito. No amounts
    ''' are passed, so any difference it works on comes from the procedure itself. Usuario is an
    ''' Object here but a String in RegrabarCobroPorAbonoAlCredito, so its bound type follows the
    ''' runtime value.
    ''' </summary>
    Public Function AjusteDeAbonosPorImporteDiferente(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Usuario As Object) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_AjusteDeAbonosPorImporteDiferente")

        sqlCmd.Parameters.AddWithValue("@Credito", Credito)
        sqlCmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        sqlCmd.Parameters.AddWithValue("@Usuario", Usuario)

        Call AbrirConexion(sqlConn)

        ' As in every method here, the reader is returned open along with the connection behind
        ' it.
        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Writes one payment for IdVentaE and IdAbonoE through sp_GrabarPago, with amounts in pairs
    ''' with and without the MN suffix. Both members of each pair come from the caller: with
    ''' TipoCambioP 20 and TotalAPagar 10, TotalAPagarMN is sent as given and is not recomputed as
    ''' 200.
    ''' </summary>
    Public Function GrabarPago(ByVal BDD As String,
                               ByVal SVR As String,
                               ByVal IdVentaE As Integer,
                               ByVal IdAbonoE As Integer,
                               ByVal Almacen As Integer,
                               ByVal Caja As Integer,
                               ByVal FechaDelPago As Date,
                               ByVal MetodoDePago As String,
                               ByVal FormaDePagoP As String,
                               ByVal MonedaP As String,
                               ByVal TipoCambioP As Decimal,
                               ByVal TotalAPagar As Decimal,
                               ByVal TotalAPagarMN As Decimal,
                               ByVal Pagado As Decimal,
                               ByVal PagadoMN As Decimal,
                               Optional ByVal NumOperacion As Object = Nothing,
                               Optional ByVal RFCEmisorCtaOrd As Object = Nothing,
                               Optional ByVal NomBancoOrdExt As Object = Nothing,
                               Optional ByVal CtaOrdenante As Object = Nothing,
                               Optional ByVal RFCEmisorCtaBen As Object = Nothing,
                               Optional ByVal CtaBeneficiario As Object = Nothing,
                               Optional ByVal TipoCadPago As Object = Nothing,
                               Optional ByVal CertPago As Object = Nothing,
                               Optional ByVal CadPago As Object = Nothing,
                               Optional ByVal SelloPago As Object = Nothing) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPago")

        sqlCmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        sqlCmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
        sqlCmd.Parameters.AddWithValue("@Caja", Caja)
        ' FechaDelPago is a Date, so AddWithValue gives it a timestamp type, not the
        ' runtime-dependent type of the Object dates used by the credit methods.
        sqlCmd.Parameters.AddWithValue("@FechaPago", FechaDelPago)
        sqlCmd.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        sqlCmd.Parameters.AddWithValue("@FormaDePagoP", FormaDePagoP)
        sqlCmd.Parameters.AddWithValue("@MonedaP", MonedaP)
        sqlCmd.Parameters.AddWithValue("@TipoCambioP", TipoCambioP)
        ' TotalAPagar and TotalAPagarMN are bound as @Monto and @MontoMN.
        sqlCmd.Parameters.AddWithValue("@Monto", TotalAPagar)
        sqlCmd.Parameters.AddWithValue("@MontoMN", TotalAPagarMN)
        sqlCmd.Parameters.AddWithValue("@Pagado", Pagado)
        sqlCmd.Parameters.AddWithValue("@PagadoMN", PagadoMN)
        ' The ten optional arguments default to Nothing and are still added. An omitted one
        ' therefore keeps its position, and every later value stays aligned with the procedure.
        sqlCmd.Parameters.AddWithValue("@NumOperacion", NumOperacion)
        sqlCmd.Parameters.AddWithValue("@RFCEmisorCtaOrd", RFCEmisorCtaOrd)
        sqlCmd.Parameters.AddWithValue("@NomBancoOrdExt", NomBancoOrdExt)
        sqlCmd.Parameters.AddWithValue("@CtaOrdenante", CtaOrdenante)
        sqlCmd.Parameters.AddWithValue("@RFCEmisorCtaBen", RFCEmisorCtaBen)
        sqlCmd.Parameters.AddWithValue("@CtaBeneficiario", CtaBeneficiario)
        sqlCmd.Parameters.AddWithValue("@TipoCadPago", TipoCadPago)
        sqlCmd.Parameters.AddWithValue("@CertPago", CertPago)
        sqlCmd.Parameters.AddWithValue("@CadPago", CadPago)
        sqlCmd.Parameters.AddWithValue("@SelloPago", SelloPago)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Records an instalment payment through sp_GrabarPagoAbono. Besides the basic payment values,
    ''' it sends Interes, InteresMoratorio, GastosCobranza and three Bonificacion amounts, each with
    ''' an MN counterpart. It has no MetodoDePago and no MontoMN, so its positions differ from
    ''' GrabarPago's after the fifth value.
    ''' </summary>
    Public Function GrabarPagoAbono(ByVal BDD As String,
                               ByVal SVR As String,
                               ByVal IdVentaE As Integer,
                               ByVal IdAbonoE As Integer,
                               ByVal Almacen As Integer,
                               ByVal Caja As Integer,
                               ByVal FechaDelPago As Date,
                               ByVal FormaDePagoP As String,
                               ByVal MonedaP As String,
                               ByVal TipoCambioP As Decimal,
                               ByVal Monto As Decimal,
                               ByVal Pagado As Decimal,
                               ByVal PagadoMN As Decimal,
                               ByVal Interes As Decimal,
                               ByVal InteresMN As Decimal,
                               ByVal InteresMoratorio As Decimal,
                               ByVal InteresMoratorioMN As Decimal,
                               ByVal GastosCobranza As Decimal,
                               ByVal GastosCobranzaMN As Decimal,
                               ByVal BonificacionInteres As Decimal,
                               ByVal BonificacionInteresMN As Decimal,
                               ByVal BonificacionInteresMoratorio As Decimal,
                               ByVal BonificacionInteresMoratorioMN As Decimal,
                               ByVal BonificacionGastosCobranza As Decimal,
                               ByVal BonificacionGastosCobranzaMN As Decimal,
                               Optional ByVal NumOperacion As Object = Nothing,
                               Optional ByVal RFCEmisorCtaOrd As Object = Nothing,
                               Optional ByVal NomBancoOrdExt As Object = Nothing,
                               Optional ByVal CtaOrdenante As Object = Nothing,
                               Optional ByVal RFCEmisorCtaBen As Object = Nothing,
                               Optional ByVal CtaBeneficiario As Object = Nothing,
                               Optional ByVal TipoCadPago As Object = Nothing,
                               Optional ByVal CertPago As Object = Nothing,
                               Optional ByVal CadPago As Object = Nothing,
                               Optional ByVal SelloPago As Object = Nothing) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPagoAbono")

        sqlCmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        sqlCmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
        sqlCmd.Parameters.AddWithValue("@Caja", Caja)
        sqlCmd.Parameters.AddWithValue("@FechaPago", FechaDelPago)
        sqlCmd.Parameters.AddWithValue("@FormaDePagoP", FormaDePagoP)
        sqlCmd.Parameters.AddWithValue("@MonedaP", MonedaP)
        sqlCmd.Parameters.AddWithValue("@TipoCambioP", TipoCambioP)
        sqlCmd.Parameters.AddWithValue("@Monto", Monto)
        sqlCmd.Parameters.AddWithValue("@Pagado", Pagado)
        sqlCmd.Parameters.AddWithValue("@PagadoMN", PagadoMN)

        ' The twelve amounts are bound as six pairs, each value followed by its MN counterpart.
        ' None is derived here, so Interes 30 with TipoCambioP 20 still sends whatever InteresMN
        ' the caller passed.
        sqlCmd.Parameters.AddWithValue("@Interes", Interes)
        sqlCmd.Parameters.AddWithValue("@InteresMN", InteresMN)
        sqlCmd.Parameters.AddWithValue("@InteresMoratorio", InteresMoratorio)
        sqlCmd.Parameters.AddWithValue("@InteresMoratorioMN", InteresMoratorioMN)
        sqlCmd.Parameters.AddWithValue("@GastosCobranza", GastosCobranza)
        sqlCmd.Parameters.AddWithValue("@GastosCobranzaMN", GastosCobranzaMN)
        sqlCmd.Parameters.AddWithValue("@BonificacionInteres", BonificacionInteres)
        sqlCmd.Parameters.AddWithValue("@BonificacionInteresMN", BonificacionInteresMN)
        sqlCmd.Parameters.AddWithValue("@BonificacionInteresMoratorio", BonificacionInteresMoratorio)
        sqlCmd.Parameters.AddWithValue("@BonificacionInteresMoratorioMN", BonificacionInteresMoratorioMN)
        sqlCmd.Parameters.AddWithValue("@BonificacionGastosCobranza", BonificacionGastosCobranza)
        sqlCmd.Parameters.AddWithValue("@BonificacionGastosCobranzaMN", BonificacionGastosCobranzaMN)

        ' These optional values come last, so leaving them at Nothing never shifts the positions
        ' of the required amounts above.
        sqlCmd.Parameters.AddWithValue("@NumOperacion", NumOperacion)
        sqlCmd.Parameters.AddWithValue("@RFCEmisorCtaOrd", RFCEmisorCtaOrd)
        sqlCmd.Parameters.AddWithValue("@NomBancoOrdExt", NomBancoOrdExt)
        sqlCmd.Parameters.AddWithValue("@CtaOrdenante", CtaOrdenante)
        sqlCmd.Parameters.AddWithValue("@RFCEmisorCtaBen", RFCEmisorCtaBen)
        sqlCmd.Parameters.AddWithValue("@CtaBeneficiario", CtaBeneficiario)
        sqlCmd.Parameters.AddWithValue("@TipoCadPago", TipoCadPago)
        sqlCmd.Parameters.AddWithValue("@CertPago", CertPago)
        sqlCmd.Parameters.AddWithValue("@CadPago", CadPago)
        sqlCmd.Parameters.AddWithValue("@SelloPago", SelloPago)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Records one related document of a payment, identified by IdVentaE, IdAbonoE and IdPagoE,
    ''' through sp_GrabarPagoAbonoDocumentoRelacionado. The balances are passed independently: with
    ''' ImpSaldoAnterior 1000 and ImpPagado 400, the method sends whatever ImpSaldoInsoluto it
    ''' receives and does not compute 600 itself. ObjetoImpDR is declared Decimal, so it is bound as
    ''' a number.
    ''' </summary>
    Public Function GrabarPagoAbonoDocumentoRelacionado(ByVal BDD As String,
                               ByVal SVR As String,
                               ByVal IdVentaE As Integer,
                               ByVal IdAbonoE As Integer,
                               ByVal IdPagoE As Integer,
                               ByVal IdDocumento As Object,
                               ByVal Serie As Object,
                               ByVal Folio As Object,
                               ByVal MonedaDR As Object,
                               ByVal EquivalenciaDR As Decimal,
                               ByVal NumParcialidad As Integer,
                               ByVal ImpSaldoAnterior As Decimal,
                               ByVal ImpPagado As Decimal,
                               ByVal ImpSaldoInsoluto As Decimal,
                               ByVal ObjetoImpDR As Decimal) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPagoAbonoDocumentoRelacionado")

        sqlCmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        sqlCmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        sqlCmd.Parameters.AddWithValue("@IdPagoE", IdPagoE)
        sqlCmd.Parameters.AddWithValue("@IdDocumento", IdDocumento)
        sqlCmd.Parameters.AddWithValue("@Serie", Serie)
        sqlCmd.Parameters.AddWithValue("@Folio", Folio)
        sqlCmd.Parameters.AddWithValue("@MonedaDR", MonedaDR)
        sqlCmd.Parameters.AddWithValue("@EquivalenciaDR", EquivalenciaDR)
        sqlCmd.Parameters.AddWithValue("@NumParcialidad", NumParcialidad)
        ' ImpSaldoAnterior is bound under the shorter name @ImpSaldoAnt. With OleDb the name does
        ' not affect which procedure parameter it fills.
        sqlCmd.Parameters.AddWithValue("@ImpSaldoAnt", ImpSaldoAnterior)
        sqlCmd.Parameters.AddWithValue("@ImpPagado", ImpPagado)
        sqlCmd.Parameters.AddWithValue("@ImpSaldoInsoluto", ImpSaldoInsoluto)
        sqlCmd.Parameters.AddWithValue("@ObjetoImpDR", ObjetoImpDR)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Sends a payment to sp_RegistrarPagoAbono with the same arguments as GrabarPagoAbono plus
    ''' MetodoDePagoP and MontoMN. These are bound at the sixth and eleventh positions, which shifts
    ''' every later value relative to GrabarPagoAbono.
    ''' </summary>
    Public Function RegistrarPagoAbono(ByVal BDD As String,
                               ByVal SVR As String,
                               ByVal IdVentaE As Integer,
                               ByVal IdAbonoE As Integer,
                               ByVal Almacen As Integer,
                               ByVal Caja As Integer,
                               ByVal FechaDelPago As Date,
                               ByVal MetodoDePagoP As String,
                               ByVal FormaDePagoP As String,
                               ByVal MonedaP As String,
                               ByVal TipoCambioP As Decimal,
                               ByVal Monto As Decimal,
                               ByVal MontoMN As Decimal,
                               ByVal Pagado As Decimal,
                               ByVal PagadoMN As Decimal,
                               ByVal Interes As Decimal,
                               ByVal InteresMN As Decimal,
                               ByVal InteresMoratorio As Decimal,
                               ByVal InteresMoratorioMN As Decimal,
                               ByVal GastosCobranza As Decimal,
                               ByVal GastosCobranzaMN As Decimal,
                               ByVal BonificacionInteres As Decimal,
                               ByVal BonificacionInteresMN As Decimal,
                               ByVal BonificacionInteresMoratorio As Decimal,
                               ByVal BonificacionInteresMoratorioMN As Decimal,
                               ByVal BonificacionGastosCobranza As Decimal,
                               ByVal BonificacionGastosCobranzaMN As Decimal,
                               Optional ByVal NumOperacion As Object = Nothing,
                               Optional ByVal RFCEmisorCtaOrd As Object = Nothing,
                               Optional ByVal NomBancoOrdExt As Object = Nothing,
                               Optional ByVal CtaOrdenante As Object = Nothing,
                               Optional ByVal RFCEmisorCtaBen As Object = Nothing,
                               Optional ByVal CtaBeneficiario As Object = Nothing,
                               Optional ByVal TipoCadPago As Object = Nothing,
                               Optional ByVal CertPago As Object = Nothing,
                               Optional ByVal CadPago As Object = Nothing,
                               Optional ByVal SelloPago As Object = Nothing) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_RegistrarPagoAbono")

        sqlCmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        sqlCmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
        sqlCmd.Parameters.AddWithValue("@Caja", Caja)
        sqlCmd.Parameters.AddWithValue("@FechaPago", FechaDelPago)
        ' This is the sixth value. Inserting or moving a line in this block changes the parameter
        ' that every following value fills.
        sqlCmd.Parameters.AddWithValue("@MetodoDePagoP", MetodoDePagoP)
        sqlCmd.Parameters.AddWithValue("@FormaDePagoP", FormaDePagoP)
        sqlCmd.Parameters.AddWithValue("@MonedaP", MonedaP)
        sqlCmd.Parameters.AddWithValue("@TipoCambioP", TipoCambioP)
        sqlCmd.Parameters.AddWithValue("@Monto", Monto)
        sqlCmd.Parameters.AddWithValue("@MontoMN", MontoMN)
        sqlCmd.Parameters.AddWithValue("@Pagado", Pagado)
        sqlCmd.Parameters.AddWithValue("@PagadoMN", PagadoMN)

        sqlCmd.Parameters.AddWithValue("@Interes", Interes)
        sqlCmd.Parameters.AddWithValue("@InteresMN", InteresMN)
        sqlCmd.Parameters.AddWithValue("@InteresMoratorio", InteresMoratorio)
        sqlCmd.Parameters.AddWithValue("@InteresMoratorioMN", InteresMoratorioMN)
        sqlCmd.Parameters.AddWithValue("@GastosCobranza", GastosCobranza)
        sqlCmd.Parameters.AddWithValue("@GastosCobranzaMN", GastosCobranzaMN)
        sqlCmd.Parameters.AddWithValue("@BonificacionInteres", BonificacionInteres)
        sqlCmd.Parameters.AddWithValue("@BonificacionInteresMN", BonificacionInteresMN)
        sqlCmd.Parameters.AddWithValue("@BonificacionInteresMoratorio", BonificacionInteresMoratorio)
        sqlCmd.Parameters.AddWithValue("@BonificacionInteresMoratorioMN", BonificacionInteresMoratorioMN)
        sqlCmd.Parameters.AddWithValue("@BonificacionGastosCobranza", BonificacionGastosCobranza)
        sqlCmd.Parameters.AddWithValue("@BonificacionGastosCobranzaMN", BonificacionGastosCobranzaMN)

        ' Optional arguments left at Nothing are still added, so the 35 bound values stay fixed in
        ' count and order whatever the caller omits.
        sqlCmd.Parameters.AddWithValue("@NumOperacion", NumOperacion)
        sqlCmd.Parameters.AddWithValue("@RFCEmisorCtaOrd", RFCEmisorCtaOrd)
        sqlCmd.Parameters.AddWithValue("@NomBancoOrdExt", NomBancoOrdExt)
        sqlCmd.Parameters.AddWithValue("@CtaOrdenante", CtaOrdenante)
        sqlCmd.Parameters.AddWithValue("@RFCEmisorCtaBen", RFCEmisorCtaBen)
        sqlCmd.Parameters.AddWithValue("@CtaBeneficiario", CtaBeneficiario)
        sqlCmd.Parameters.AddWithValue("@TipoCadPago", TipoCadPago)
        sqlCmd.Parameters.AddWithValue("@CertPago", CertPago)
        sqlCmd.Parameters.AddWithValue("@CadPago", CadPago)
        sqlCmd.Parameters.AddWithValue("@SelloPago", SelloPago)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    ''' <summary>
    ''' Runs sp_VentaACompra for IdVentaE alone. All of the work is done by the procedure, and this
    ''' method binds only the one id.
    ''' </summary>
    Public Function VentaACompra(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_VentaACompra")

        sqlCmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        ' The caller gets back an open reader for whatever rows sp_VentaACompra returns, possibly
        ' none.
        Return lector

    End Function

    Public Function GrabarPagoAProveedor(ByVal BDD As String,
                               ByVal SVR As String,
                               ByVal IdCompraE As Integer,
                               ByVal IdAbonoE As Integer,
                               ByVal Almacen As Integer,
                               ByVal FechaDelPago As Date,
                               ByVal MetodoDePago As String,
                               ByVal FormaDePago As String,
                               ByVal Moneda As String,
                               ByVal TipoCambio As Decimal,
                               ByVal TotalAPagar As Decimal,
                               ByVal Pagado As Decimal,
                               ByVal PagadoMN As Decimal,
                               Optional ByVal NumOperacion As Object = Nothing,
                               Optional ByVal RFCEmisorCtaOrd As Object = Nothing,
                               Optional ByVal NomBancoOrdExt As Object = Nothing,
                               Optional ByVal CtaOrdenante As Object = Nothing,
                               Optional ByVal RFCEmisorCtaBen As Object = Nothing,
                               Optional ByVal CtaBeneficiario As Object = Nothing,
                               Optional ByVal TipoCadPago As Object = Nothing,
                               Optional ByVal CertPago As Object = Nothing,
                               Optional ByVal CadPago As Object = Nothing,
                               Optional ByVal SelloPago As Object = Nothing) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPagoAProveedor")

        sqlCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        sqlCmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
        sqlCmd.Parameters.AddWithValue("@FechaPago", FechaDelPago)
        sqlCmd.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        sqlCmd.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        sqlCmd.Parameters.AddWithValue("@Moneda", Moneda)
        sqlCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        sqlCmd.Parameters.AddWithValue("@Monto", TotalAPagar)
        sqlCmd.Parameters.AddWithValue("@Pagado", Pagado)
        sqlCmd.Parameters.AddWithValue("@PagadoMN", PagadoMN)
        ' The optional values start at position twelve here, one earlier than in GrabarPago,
        ' because there is no Caja and no MN total.
        sqlCmd.Parameters.AddWithValue("@NumOperacion", NumOperacion)
        sqlCmd.Parameters.AddWithValue("@RFCEmisorCtaOrd", RFCEmisorCtaOrd)
        sqlCmd.Parameters.AddWithValue("@NomBancoOrdExt", NomBancoOrdExt)
        sqlCmd.Parameters.AddWithValue("@CtaOrdenante", CtaOrdenante)
        sqlCmd.Parameters.AddWithValue("@RFCEmisorCtaBen", RFCEmisorCtaBen)
        sqlCmd.Parameters.AddWithValue("@CtaBeneficiario", CtaBeneficiario)
        sqlCmd.Parameters.AddWithValue("@TipoCadPago", TipoCadPago)
        sqlCmd.Parameters.AddWithValue("@CertPago", CertPago)
        sqlCmd.Parameters.AddWithValue("@CadPago", CadPago)
        sqlCmd.Parameters.AddWithValue("@SelloPago", SelloPago)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        Return lector

    End Function

    Public Function GrabarPagoPOS(ByVal BDD As String,
                                  ByVal SVR As String,
                                  ByVal IdPOSE As Integer,
                                  ByVal Almacen As Integer,
                                  ByVal Caja As Integer,
                                  ByVal FechaDelPago As Date,
                                  ByVal MetodoDePago As String,
                                  ByVal FormaDePagoP As String,
                                  ByVal MonedaP As String,
                                  ByVal TipoCambioP As Decimal,
                                  ByVal TotalAPagar As Decimal,
                                  ByVal Pagado As Decimal) As OleDbDataReader

        Dim sqlConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim sqlCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim lector As OleDb.OleDbDataReader

        sqlConn = Nothing
        sqlCmd = Nothing

        gBDD = BDD
        gSVR = SVR

        Call PrepararConexion(sqlConn)

        Call PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarPagoPOS")

        sqlCmd.Parameters.AddWithValue("@IdPOSE", IdPOSE)
        sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
        sqlCmd.Parameters.AddWithValue("@Caja", Caja)
        ' As in GrabarPago, the payment date is a Date and is bound with a timestamp type.
        sqlCmd.Parameters.AddWithValue("@FechaPago", FechaDelPago)
        sqlCmd.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        sqlCmd.Parameters.AddWithValue("@FormaDePago", FormaDePagoP)
        sqlCmd.Parameters.AddWithValue("@Moneda", MonedaP)
        sqlCmd.Parameters.AddWithValue("@TipoCambio", TipoCambioP)
        sqlCmd.Parameters.AddWithValue("@Monto", TotalAPagar)
        sqlCmd.Parameters.AddWithValue("@Pagado", Pagado)

        Call AbrirConexion(sqlConn)

        lector = EjecutarLector(sqlConn, sqlCmd)

        ' The reader is returned open, so the caller must close it to release the connection.
        Return lector

    End Function

End Class
End Namespace
