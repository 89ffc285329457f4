' Runs accounts-payable stored procedures against a server and database chosen on each call. Every
' method first copies its server and database arguments into the shared gSVR and gBDD values, then
' calls PrepararConexion. The data-changing methods and the single-record lookups then follow one
' fixed path: PrepararComandoPA names the procedure, the parameters are added, AbrirConexion opens
' the connection, and EjecutarLector returns an OleDbDataReader. The list and summary methods
' instead open a new OleDbConnection from the prepared connection string and fill a DataSet
' through an OleDbDataAdapter.
Imports System.Data
Imports System.Data.OleDb
Namespace clsALVIVIO
Public Class clsMantCXP
    ''' <summary>
    ''' Helper instance used only by RegrabarCalendarioDePagosParaProveedor and
    ''' RegrabarPagoRealizado, which pass their optional Object arguments through its
    ''' ValidaNulosCampoA and ValidaNulosCampoN calls before binding them.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Updates the payment terms of a purchase through sp_ModificarCuentaPorPagar. A period of 0
    ''' and a start date in year 1 are sent as database nulls rather than as literal values.
    ''' </summary>
    Public Function ModificarCuentaPorPagar(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer, _
                                            ByVal MetodoDePago As Object, ByVal FormaDePago As Object, ByVal Anticipo As Decimal, _
                                            ByVal TotalAPagar As Decimal, ByVal CantidadDePagos As Integer, _
                                            ByVal PeriodoDeTiempo As Integer, ByVal APartirDe As Object, ByVal Usuario As String, _
                                            ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing

        ' gBDD and gSVR are shared and are overwritten on every call. They are set before
        ' PrepararConexion so that the connection is prepared for this call's server and database
        ' and not for the previous caller's.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_ModificarCuentaPorPagar")
        ' OleDbCommand binds stored-procedure parameters by position, not by name. The order of
        ' these AddWithValue calls must therefore match the order declared in
        ' sp_ModificarCuentaPorPagar.
        CM.Parameters.AddWithValue("@IdCompra", IdCompra)
        CM.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        CM.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        CM.Parameters.AddWithValue("@Anticipo", Anticipo)
        CM.Parameters.AddWithValue("@TotalAPagar", TotalAPagar)
        CM.Parameters.AddWithValue("@CantidadDePagos", CantidadDePagos)
        ' Zero means no period was given. For example, 0 is sent as DBNull.Value, while 15 is sent
        ' as 15.
        CM.Parameters.AddWithValue("@PeriodoDeTiempo", _
                                   IIf(PeriodoDeTiempo = 0, DBNull.Value, PeriodoDeTiempo))
        ' CDate sits in the condition, so it always runs. Nothing, or a default Date, converts to
        ' year 1 and is sent as DBNull.Value. A year of 2 or later passes the original object
        ' through, and a value CDate cannot convert throws before any database work.
        CM.Parameters.AddWithValue("@APartirDe", _
               IIf(Year(CDate(APartirDe)) = 1, DBNull.Value, APartirDe))
        CM.Parameters.AddWithValue("@Usuario", Usuario)
        CM.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        ' The connection is opened only after every parameter is in place, and the reader from
        ' EjecutarLector is returned directly to the caller.
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function

    ''' <summary>
    ''' Changes one scheduled payment, identified by IdCXP and NumeroDePago, through
    ''' sp_ModificarPagosPorRealizar. Every argument is bound exactly as received, with no null
    ''' mapping.
    ''' </summary>
    Public Function ModificarPagosPorRealizar(ByVal BDD As String, ByVal SVR As String, ByVal IdCXP As Integer, ByVal NumeroDePago As Integer, _
                                              ByVal FechaDePago As Date, ByVal ImporteDelPago As Decimal, _
                                              ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_ModificarPagosPorRealizar")
        CM.Parameters.AddWithValue("@IdCXP", IdCXP)
        CM.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        CM.Parameters.AddWithValue("@FechaDePago", FechaDePago)
        CM.Parameters.AddWithValue("@ImporteDelPago", ImporteDelPago)
        CM.Parameters.AddWithValue("@Usuario", Usuario)
        CM.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function

    ''' <summary>
    ''' Creates the payable for a purchase through sp_GrabarCuentasPorPagar. The binding order below
    ''' differs from the signature: Moneda and TipoCambio follow IdCompraE directly, and TotalAPagar
    ''' goes last. Because binding is positional, that order must match the procedure's declaration.
    ''' </summary>
    Public Function GrabarCuentaPorPagar(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal Anticipo As Decimal, _
                                         ByVal CantidadDeAbonos As Integer, ByVal PeriodoDeTiempo As Integer, _
                                         ByVal APartirDe As Object, ByVal TotalAPagar As Decimal, ByVal TotalAPagarMN As Decimal, _
                                         ByVal Moneda As Object, ByVal TipoCambio As Decimal) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_GrabarCuentasPorPagar")
        CM.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        CM.Parameters.AddWithValue("@Moneda", Moneda)
        CM.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        CM.Parameters.AddWithValue("@Anticipo", Anticipo)
        CM.Parameters.AddWithValue("@CantidadDeAbonos", CantidadDeAbonos)
        ' Same null rule as in ModificarCuentaPorPagar: a period of 0 becomes DBNull.Value.
        CM.Parameters.AddWithValue("@PeriodoDeTiempo", _
                                    IIf(PeriodoDeTiempo = 0, DBNull.Value, PeriodoDeTiempo))
        ' A start date whose year is 1 is stored as null. A value CDate cannot convert raises an
        ' exception here.
        CM.Parameters.AddWithValue("@APartirDe", _
               IIf(Year(CDate(APartirDe)) = 1, DBNull.Value, APartirDe))
        CM.Parameters.AddWithValue("@TotalAPagar", TotalAPagar)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function

    ''' <summary>
    ''' Records the bank and transfer details of a payment, identified by IdPAG, through
    ''' sp_RegistrarPagoEnDocumento. Apart from the typed FormaDePago, Valor, FechaDeOperacion and
    ''' TipoDeCambio, every field is an Object bound as received, so the caller decides whether to
    ''' pass a value or DBNull.Value.
    ''' </summary>
    Public Function RegistrarPagoEnDocumento(ByVal BDD As String, ByVal SVR As String, _
                                            ByVal IdPAG As Integer, _
                                            ByVal FormaDePago As String, ByVal Institucion As Object, _
                                            ByVal RFCEmisorCuentaOrdenante As Object, _
                                            ByVal CtaOrdenante As Object, _
                                            ByVal Documento As Object, _
                                            ByVal Valor As Decimal, _
                                            ByVal InstitucionReceptora As Object, _
                                            ByVal RFCEmisorCtaBen As Object, _
                                            ByVal CtaBeneficiario As Object, _
                                            ByVal TipoCadenaPago As Object, _
                                            ByVal CertPago As Object, _
                                            ByVal CadPago As Object, _
                                            ByVal SelloPago As Object, _
                                            ByVal Terminacion As Object, _
                                            ByVal ClaveSPEI As Object, _
                                            ByVal ConceptoReceptor As Object, _
                                            ByVal EmisorTipoCuenta As Object, _
                                            ByVal FechaDeOperacion As Date, _
                                            ByVal NomBancoOrdExt As Object, _
                                            ByVal NombreEmisor As Object, _
                                            ByVal NombreReceptor As Object, _
                                            ByVal ReceptorTipoDeCuenta As Object, _
                                            ByVal RFCEmisor As Object, _
                                            ByVal RFCReceptor As Object, _
                                            ByVal Moneda As Object, _
                                            ByVal TipoDeCambio As Decimal) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_RegistrarPagoEnDocumento")
        ' Twenty-seven parameters are bound positionally. Adding, removing or reordering one here
        ' needs the same change in the procedure's declaration.
        CM.Parameters.AddWithValue("@IdPAG", IdPAG)
        CM.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        CM.Parameters.AddWithValue("@Institucion", Institucion)
        CM.Parameters.AddWithValue("@RFCEmisorCuentaOrdenante", RFCEmisorCuentaOrdenante)
        CM.Parameters.AddWithValue("@CtaOrdenante", CtaOrdenante)
        CM.Parameters.AddWithValue("@Documento", Documento)
        CM.Parameters.AddWithValue("@Valor", Valor)
        CM.Parameters.AddWithValue("@InstitucionReceptora", InstitucionReceptora)
        CM.Parameters.AddWithValue("@RfcEmisorCtaBen", RFCEmisorCtaBen)
        CM.Parameters.AddWithValue("@CtaBeneficiario", CtaBeneficiario)
        CM.Parameters.AddWithValue("@TipoCadenaPago", TipoCadenaPago)
        CM.Parameters.AddWithValue("@CertPago", CertPago)
        CM.Parameters.AddWithValue("@CadPago", CadPago)
        CM.Parameters.AddWithValue("@SelloPago", SelloPago)
        CM.Parameters.AddWithValue("@Terminacion", Terminacion)
        CM.Parameters.AddWithValue("@ClaveSPEI", ClaveSPEI)
        CM.Parameters.AddWithValue("@ConceptoReceptor", ConceptoReceptor)
        CM.Parameters.AddWithValue("@EmisorTipoCuenta", EmisorTipoCuenta)
        CM.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        CM.Parameters.AddWithValue("@NomBancoOrdExt", NomBancoOrdExt)
        CM.Parameters.AddWithValue("@NombreEmisor", NombreEmisor)
        CM.Parameters.AddWithValue("@NombreReceptor", NombreReceptor)
        CM.Parameters.AddWithValue("@ReceptorTipoDeCuenta", ReceptorTipoDeCuenta)
        CM.Parameters.AddWithValue("@RFCEmisor", RFCEmisor)
        CM.Parameters.AddWithValue("@RFCReceptor", RFCReceptor)
        CM.Parameters.AddWithValue("@Moneda", Moneda)
        CM.Parameters.AddWithValue("@TipoDeCambio", TipoDeCambio)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function

    ''' <summary>
    ''' Stores the currency, amount and exchange rate of payment IdPAG through
    ''' sp_RegistrarPagoEnMonedaExtranjera, binding all four values unchanged.
    ''' </summary>
    Public Function RegistraPagoEnMonedaExtranjera(ByVal BDD As String, ByVal SVR As String, ByVal IdPAG As Integer, _
                                                   ByVal Moneda As Object, ByVal Importe As Decimal, ByVal TipoDeCambio As Decimal) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_RegistrarPagoEnMonedaExtranjera")
        CM.Parameters.AddWithValue("@IdPAG", IdPAG)
        CM.Parameters.AddWithValue("@Moneda", Moneda)
        CM.Parameters.AddWithValue("@Importe", Importe)
        CM.Parameters.AddWithValue("@TipoDeCambio", TipoDeCambio)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function

    ''' <summary>
    ''' Returns one page of payables for a numeric supplier id in table "Registros" and writes the
    ''' total page count back through the ByRef PageCount. Unlike the other methods, it takes the
    ''' server argument before the database argument.
    ''' </summary>
    Public Function ConsultaCuentasPorPagarNumerico(ByVal SRV As String, ByVal BDD As String, ByVal PageNumber As Object, _
                                                    ByVal PageSize As Object, _
                                                    ByRef PageCount As Integer, _
                                                    ByVal Proveedor As Integer, _
                                                    ByVal TipoDeRegistro As Object, _
                                                    ByVal MetodoDePago As Object) As Dataset
        Dim DS As New DataSet
        Dim CN As New OleDbConnection
        ' These defaults apply when PageNumber or PageSize is Nothing or not numeric. For example,
        ' PageNumber "abc" leaves page 1 with 50 rows.
        Dim iPageNum As Integer = 1, iPageSize As Integer = 50

        ' IsNumeric accepts values that Integer.TryParse rejects. TryParse then sets the target to
        ' 0, so "2.5" yields page 0 rather than the default of 1.
        If IsNumeric(PageNumber) Then Integer.TryParse(PageNumber, iPageNum)

        If IsNumeric(PageSize) Then Integer.TryParse(PageSize, iPageSize)

        gSVR = SRV
        gBDD = BDD
        PrepararConexion(CN)
        ' CN serves only as a source of the connection string. CV is a separate connection that
        ' Fill opens and closes by itself, and the Using block disposes it even when Fill throws.
        Using CV As OleDbConnection = New OleDbConnection(CN.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCommand As New OleDbCommand
            oCommand.Connection = CV
            oCommand.CommandType = CommandType.StoredProcedure
            oCommand.CommandText = "sp_ConsultaCuentasPorPagarNumerico"
            oCommand.Parameters.AddWithValue("@PageSize", iPageSize)
            oCommand.Parameters.AddWithValue("@PageNum", iPageNum)
            ' The incoming PageCount is only a seed value. Marking the parameter as Output lets
            ' the procedure return the page count through it.
            oCommand.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            oCommand.Parameters.AddWithValue("@Proveedor", Proveedor)
            oCommand.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
            oCommand.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
            oDA.SelectCommand = oCommand
            oDA.Fill(DS, "Registros")
            ' The output value can be read only after Fill has consumed the results. It is then
            ' converted to Integer and stored in the caller's variable.
            PageCount = oDA.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return DS
    End Function

    ''' <summary>
    ''' Same paging flow and "Registros" table as ConsultaCuentasPorPagarNumerico. Here Proveedor is
    ''' an Object bound as received and is sent to sp_ConsultaCuentasPorPagarAlfanumerico.
    ''' </summary>
    Public Function ConsultaCuentasPorPagarAlfanumerico(ByVal SRV As String, ByVal BDD As String, ByVal PageNumber As Object, _
                                                        ByVal PageSize As Object, _
                                                        ByRef PageCount As Integer, _
                                                        ByVal Proveedor As Object, _
                                                        ByVal TipoDeRegistro As Object, _
                                                        ByVal MetodoDePago As Object) As Dataset

        Dim DS As New DataSet
        Dim CN As New OleDbConnection
        Dim iPageNum As Integer = 1, iPageSize As Integer = 50

        If IsNumeric(PageNumber) Then Integer.TryParse(PageNumber, iPageNum)

        If IsNumeric(PageSize) Then Integer.TryParse(PageSize, iPageSize)
        gSVR = SRV
        gBDD = BDD
        PrepararConexion(CN)
        Using CV As OleDbConnection = New OleDbConnection(CN.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCommand As New OleDbCommand
            oCommand.Connection = CV
            oCommand.CommandType = CommandType.StoredProcedure
            oCommand.CommandText = "sp_ConsultaCuentasPorPagarAlfanumerico"
            oCommand.Parameters.AddWithValue("@PageSize", iPageSize)
            oCommand.Parameters.AddWithValue("@PageNum", iPageNum)
            oCommand.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            oCommand.Parameters.AddWithValue("@Proveedor", Proveedor)
            oCommand.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
            oCommand.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
            oDA.SelectCommand = oCommand
            oDA.Fill(DS, "Registros")
            PageCount = oDA.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return DS
    End Function

    ''' <summary>
    ''' Returns a reader over payable Cuenta from sp_ConsultaCuentaPorPagar.
    ''' </summary>
    Public Function ConsultaCuentaPorPagar(ByVal BDD As String, ByVal SVR As String, _
                                           ByVal Cuenta As Integer) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_ConsultaCuentaPorPagar")
        CM.Parameters.AddWithValue("@Cuenta", Cuenta)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function
    ''' <summary>
    ''' Returns a reader over the products tied to account Cuenta of supplier Proveedor, in the
    ''' order sp_ConsultaProductosCXP yields them.
    ''' </summary>
    Public Function ConsultaProductosPorCuenta(ByVal BDD As String, ByVal SVR As String, _
                                               ByVal Proveedor As Integer, ByVal Cuenta As Integer) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_ConsultaProductosCXP")
        CM.Parameters.AddWithValue("@Proveedor", Proveedor)
        CM.Parameters.AddWithValue("@Cuenta", Cuenta)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function
    ''' <summary>
    ''' Rewrites one installment of a supplier's payment schedule through
    ''' sp_RegrabarCalendarioDePagosParaProveedor. FechaDeActualizacion is a String here, while the
    ''' Modificar methods take a Date.
    ''' </summary>
    Public Function RegrabarCalendarioDePagosParaProveedor(ByVal BDD As String, ByVal SVR As String, ByVal Proveedor As Integer, _
                                                           ByVal NumeroDePago As Integer, ByVal FechaProgramada As Object, _
                                                           ByVal ImporteProgramado As Decimal, _
                                                           ByVal FormaDePago As Object, ByVal Banco As Object, _
                                                           ByVal NumeroDeOperacion As Object, ByVal ImporteDeAbono As Decimal, _
                                                           ByVal FechaDeAbono As Object, ByVal HoraDeAbono As Object, _
                                                           ByVal Observaciones As Object, ByVal Usuario As String, _
                                                           ByVal FechaDeActualizacion As String) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_RegrabarCalendarioDePagosParaProveedor")
        CM.Parameters.AddWithValue("@Proveedor", Proveedor)
        CM.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        ' Every optional Object argument goes through ValidaNulosCampoA or ValidaNulosCampoN
        ' before binding. Proveedor, NumeroDePago, the amounts, Usuario and FechaDeActualizacion
        ' are bound directly.
        CM.Parameters.AddWithValue("@FechaProgramada", oProcGenerales.ValidaNulosCampoA(FechaProgramada, True))
        CM.Parameters.AddWithValue("@ImporteProgramado", ImporteProgramado)
        CM.Parameters.AddWithValue("@FormaDePago", oProcGenerales.ValidaNulosCampoN(FormaDePago, True))
        CM.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoN(Banco, True))
        CM.Parameters.AddWithValue("@NumeroDeOperacion", oProcGenerales.ValidaNulosCampoA(NumeroDeOperacion, True))
        CM.Parameters.AddWithValue("@ImporteDeAbono", ImporteDeAbono)
        CM.Parameters.AddWithValue("@FechaDeAbono", oProcGenerales.ValidaNulosCampoA(FechaDeAbono, True))
        CM.Parameters.AddWithValue("@HoraDeAbono", oProcGenerales.ValidaNulosCampoA(HoraDeAbono, True))
        CM.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, True))
        CM.Parameters.AddWithValue("@Usuario", Usuario)
        CM.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function
    ''' <summary>
    ''' Rewrites a payment already made on account Cuenta through sp_RegrabarPagoRealizado. It uses
    ''' the same helper wrapping of the optional fields as RegrabarCalendarioDePagosParaProveedor
    ''' but has no scheduled date or amount.
    ''' </summary>
    Public Function RegrabarPagoRealizado(ByVal BDD As String, ByVal SVR As String, ByVal Proveedor As Integer, _
                                          ByVal Cuenta As Integer, ByVal NumeroDePago As Integer, _
                                          ByVal FormaDePago As Object, ByVal Banco As Object, _
                                          ByVal NumeroDeOperacion As Object, ByVal ImporteDeAbono As Decimal, _
                                          ByVal FechaDeAbono As Object, ByVal HoraDeAbono As Object, _
                                          ByVal Observaciones As Object, ByVal Usuario As String, _
                                          ByVal FechaDeActualizacion As String) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand


        CN = Nothing
        CM = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_RegrabarPagoRealizado")
        CM.Parameters.AddWithValue("@Proveedor", Proveedor)
        CM.Parameters.AddWithValue("@Cuenta", Cuenta)
        CM.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        CM.Parameters.AddWithValue("@FormaDePago", oProcGenerales.ValidaNulosCampoN(FormaDePago, True))
        CM.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoN(Banco, True))
        CM.Parameters.AddWithValue("@NumeroDeOperacion", oProcGenerales.ValidaNulosCampoA(NumeroDeOperacion, True))
        CM.Parameters.AddWithValue("@ImporteDeAbono", ImporteDeAbono)
        CM.Parameters.AddWithValue("@FechaDeAbono", oProcGenerales.ValidaNulosCampoA(FechaDeAbono, True))
        CM.Parameters.AddWithValue("@HoraDeAbono", oProcGenerales.ValidaNulosCampoA(HoraDeAbono, True))
        CM.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, True))
        CM.Parameters.AddWithValue("@Usuario", Usuario)
        CM.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function
    ''' <summary>
    ''' Runs sp_BorrarCalendarioDePagosParaProveedor for one supplier and account, and returns a
    ''' reader over whatever rows the procedure yields.
    ''' </summary>
    Public Function BorrarCalendarioDePagosParaProveedor(ByVal BDD As String, ByVal SVR As String, _
                                                         ByVal Proveedor As Integer, ByVal Cuenta As Integer) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_BorrarCalendarioDePagosParaProveedor")
        CM.Parameters.AddWithValue("@Proveedor", Proveedor)
        CM.Parameters.AddWithValue("@Cuenta", Cuenta)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function
    ''' <summary>
    ''' Returns only the payables summary, table "ResumenCXP" (overdue, due today, due later).
    ''' </summary>
    Public Function ConsultaAdeudosRHF(ByVal BDD As String, ByVal SVR As String, ByVal Fecha As String) As DataSet
        Dim DS As New DataSet
        Dim CN As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        Using CV As OleDbConnection = New OleDbConnection(CN.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim CM As New OleDbCommand
            CM.Connection = CV
            CM.CommandType = CommandType.StoredProcedure
            ' Allows the summary procedure 60 seconds instead of the provider default before the
            ' command times out.
            CM.CommandTimeout = 60
            CM.CommandText = "sp_ObtieneCXPRetActFut"
            CM.Parameters.AddWithValue("@Fecha", Fecha)
            oDA.SelectCommand = CM
            oDA.Fill(DS, "ResumenCXP")
        End Using
        Return DS
    End Function
    ''' <summary>
    ''' Fills two tables from one open-and-close cycle each: "Resumen" from sp_ObtieneCXPRetActFut,
    ''' and then "Matriz" from sp_ObtieneMatrizDeCXP.
    ''' </summary>
    Public Function DSInformacionDeCXP(ByVal BDD As String, ByVal SVR As String, ByVal FechaDeProceso As Object) As DataSet
        Dim DS As New DataSet
        Dim CN As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        Using CV As OleDbConnection = New OleDbConnection(CN.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim CM As New OleDbCommand
            CM.Connection = CV
            CM.CommandType = CommandType.StoredProcedure
            CM.CommandTimeout = 60
            CM.CommandText = "sp_ObtieneCXPRetActFut"
            CM.Parameters.AddWithValue("@Fecha", FechaDeProceso)
            oDA.SelectCommand = CM
            oDA.Fill(DS, "Resumen")
            ' The same command object is reused. Its Parameters collection is not cleared, so
            ' sp_ObtieneMatrizDeCXP also receives @Fecha with FechaDeProceso. Only CommandText
            ' changes between the two fills.
            CM.CommandText = "sp_ObtieneMatrizDeCXP"
            oDA.SelectCommand = CM
            oDA.Fill(DS, "Matriz")
        End Using
        Return DS
    End Function

    ''' <summary>
    ''' Returns a reader over the payments of purchase IdCompra from sp_ConsultaPagosPorCompra.
    ''' </summary>
    Public Function ConsultaPagosXCompra(ByVal BDD As String, ByVal SVR As String, _
                                         ByVal IdCompra As Integer) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_ConsultaPagosPorCompra")
        CM.Parameters.AddWithValue("@IdCompra", IdCompra)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function

    ''' <summary>
    ''' Runs sp_RestaurarPagoDeUnaCuentaDeUnProveedor for one installment. The installment is
    ''' identified by supplier, account and payment number, bound in that order.
    ''' </summary>
    Public Function RestaurarPagoDeUnaCuentaDeUnProveedor(ByVal BDD As String, ByVal SVR As String, ByVal Proveedor As Integer, _
                                                          ByVal Cuenta As Integer, ByVal NumeroDePago As Integer) As OleDbDataReader
        Dim CN As New OleDbConnection
        Dim CM As New OleDbCommand

        CN = Nothing
        CM = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CN)
        PrepararComandoPA(CN, CM, "sp_RestaurarPagoDeUnaCuentaDeUnProveedor")
        CM.Parameters.AddWithValue("@Proveedor", Proveedor)
        CM.Parameters.AddWithValue("@Cuenta", Cuenta)
        CM.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        AbrirConexion(CN)
        Return EjecutarLector(CN, CM)
    End Function
End Class
End Namespace
