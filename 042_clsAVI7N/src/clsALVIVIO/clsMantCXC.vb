' Runs the accounts-receivable stored procedures, one public method per operation, translating
' typed .NET arguments into OLE DB command parameters. Reader methods all follow the same helper
' chain: PrepararConexion builds the connection, PrepararComandoPA attaches a command naming the
' procedure, the parameters are added, AbrirConexion opens, and EjecutarLector executes. DataSet
' methods instead copy the prepared connection string into a new OleDbConnection scoped by Using
' and fill one or more named tables from a single reused command. Throughout, the OLE DB provider
' binds parameters by position rather than by name, so the order of the Add calls must follow the
' procedure's declared parameter order.
Imports System.Data.OleDb
Namespace clsALVIVIO
''' <summary>
''' Data access for accounts receivable. Every public method sets the module-level gBDD and gSVR
''' before calling PrepararConexion, so the connection it builds points at the database and server
''' passed in. Methods that return an OleDbDataReader leave their connection open, and the caller
''' owns the reader and must read and close it, which closes the connection. Methods that return a DataSet open and close their
''' own connection through the adapter.
''' </summary>
Public Class clsMantCXC
    ''' <summary>
    ''' Helper instance used only by RegrabarAbonoFacturado, to screen the invoice letter and number
    ''' before they are bound.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Sends one credit key to sp_ActualizaSaldoAnteriorEnCadaCobro. As an Integer, AddWithValue
    ''' binds it as OleDbType.Integer.
    ''' </summary>
    Public Function ActualizaSaldoAnteriorEnCadaCobro(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal Credito As Integer _
                                        ) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        ' Both New instances are discarded here, so the connection and command used afterwards are
        ' whatever the helper calls leave in these variables.
        cnConsultas = Nothing
        cmdConsultas = Nothing

        ' These assignments outlive the call: after it returns, gBDD and gSVR still name this
        ' database and server for any other code that reads them.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        ' cmdConsultas is Nothing until this call, so parameters can only be added after it and
        ' before AbrirConexion.
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_ActualizaSaldoAnteriorEnCadaCobro")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Credito", Credito)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        ' The reader comes back with its connection still open, so cnConsultas must not be closed
        ' here before the caller has read the rows; closing the reader closes it.
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Creates the receivable record for one sale, identified by IdVentaE, through
    ''' sp_CrearRegistroCuentasPorCobrar.
    ''' </summary>
    Public Function CrearRegistro(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal IdVentaE As Integer _
                                        ) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_CrearRegistroCuentasPorCobrar")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' The Object-typed arguments go to the procedure untyped, and AddWithValue infers the OLE DB
    ''' type from each runtime value.
    ''' </summary>
    Public Function GrabaCuentasPorCobrar(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal IdVentaE As Integer, ByVal CodigoDeEstado As Object, _
                                        ByVal FormaDePago As Object, ByVal MetodoDePago As Object, _
                                        ByVal Anticipo As Decimal, ByVal AnticipoMN As Decimal, ByVal CvePagoAp As Object, _
                                        ByVal CantidadDeAbonos As Integer, ByVal PeriodoDeTiempo As Object, _
                                        ByVal APartirDe As Object _
                                        ) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_GrabarCuentasPorCobrar")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        ' Ten parameters follow IdVentaE, and because binding is positional their order must match
        ' sp_GrabarCuentasPorCobrar exactly, whatever names are used.
        cmdConsultas.Parameters.AddWithValue("@CodigoDeEstado", CodigoDeEstado)
        cmdConsultas.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        cmdConsultas.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        ' Anticipo and AnticipoMN are typed Decimal, so they always arrive as OleDbType.Decimal,
        ' unlike the Object-typed values around them.
        cmdConsultas.Parameters.AddWithValue("@Anticipo", Anticipo)
        cmdConsultas.Parameters.AddWithValue("@AnticipoMN", AnticipoMN)
        cmdConsultas.Parameters.AddWithValue("@CvePagoAp", CvePagoAp)
        cmdConsultas.Parameters.AddWithValue("@CantidadDeAbonos", CantidadDeAbonos)
        cmdConsultas.Parameters.AddWithValue("@PeriodoDeTiempo", PeriodoDeTiempo)
        cmdConsultas.Parameters.AddWithValue("@APartirDe", APartirDe)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Records one collection against a credit through sp_GrabarCobros, sending twelve values. The
    ''' Decimal amounts bind as Decimal, and the dates, time, series, invoice and user bind
    ''' according to whatever runtime type the caller passes.
    ''' </summary>
    Public Function GrabarCobros(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, _
                                        ByVal IdVenta As Integer, ByVal FechaDeCobro As Object, _
                                        ByVal ImporteDelCobro As Decimal, ByVal ImporteDelAbono As Decimal, _
                                        ByVal FechaDeAbono As Object, ByVal HoraDeAbono As Object, _
                                        ByVal Serie As Object, ByVal Factura As Object, _
                                        ByVal Usuario As Object, ByVal FechaDeActualizacion As Object _
                                        ) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_GrabarCobros")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Credito", Credito)
        cmdConsultas.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        cmdConsultas.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmdConsultas.Parameters.AddWithValue("@FechaDeCobro", FechaDeCobro)
        cmdConsultas.Parameters.AddWithValue("@ImporteDelCobro", ImporteDelCobro)
        ' The argument ImporteDelAbono goes out under the name @ImporteDeAbono. Only its position
        ' counts for binding, so it must stay sixth.
        cmdConsultas.Parameters.AddWithValue("@ImporteDeAbono", ImporteDelAbono)
        cmdConsultas.Parameters.AddWithValue("@FechaDeAbono", FechaDeAbono)
        cmdConsultas.Parameters.AddWithValue("@HoraDeAbono", HoraDeAbono)
        cmdConsultas.Parameters.AddWithValue("@Serie", Serie)
        cmdConsultas.Parameters.AddWithValue("@Factura", Factura)
        cmdConsultas.Parameters.AddWithValue("@Usuario", Usuario)
        cmdConsultas.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    Public Function RegrabarCobroRealizado(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal Almacen As Integer, ByVal Caja As Integer, _
                                        ByVal Operacion As Long, ByVal NumeroDePago As Integer, _
                                        ByVal CajaDeRegistro As Integer, ByVal Pagare As Object, _
                                        ByVal FechaDeCobro As Object, ByVal ImporteDelCobro As Decimal, _
                                        ByVal ImporteDeAbono As Decimal, ByVal FechaDeAbono As Object, _
                                        ByVal HoraDeAbono As Object, ByVal Usuario As Object, _
                                        ByVal FechaDeActualizacion As Object _
                                        ) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_RegrabarCobroRealizado")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsultas.Parameters.AddWithValue("@Caja", Caja)
        ' Operacion is a Long, so AddWithValue binds it as OleDbType.BigInt. A value above
        ' Int32.MaxValue therefore passes through without narrowing on this side.
        cmdConsultas.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsultas.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        cmdConsultas.Parameters.AddWithValue("@CajaDeRegistro", CajaDeRegistro)
        cmdConsultas.Parameters.AddWithValue("@Pagare", Pagare)
        cmdConsultas.Parameters.AddWithValue("@FechaDeCobro", FechaDeCobro)
        cmdConsultas.Parameters.AddWithValue("@ImporteDelCobro", ImporteDelCobro)
        cmdConsultas.Parameters.AddWithValue("@ImporteDeAbono", ImporteDeAbono)
        cmdConsultas.Parameters.AddWithValue("@FechaDeAbono", FechaDeAbono)
        cmdConsultas.Parameters.AddWithValue("@HoraDeAbono", HoraDeAbono)
        cmdConsultas.Parameters.AddWithValue("@Usuario", Usuario)
        cmdConsultas.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    Public Function ConsultaCuentasPorCobrar(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal Almacen As Integer, ByVal Cliente As Integer, _
                                        ByVal TipoDeRegistro As String) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_ConsultaCuentasPorCobrar")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Cliente", Cliente)
        cmdConsultas.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Looks up the collections for one operation, keyed by the triple Almacen, Caja and Operacion,
    ''' with Operacion bound as BigInt.
    ''' </summary>
    Public Function ConsultaCobros(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal Almacen As Integer, ByVal Caja As Integer, _
                                        ByVal Operacion As Long) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_ConsultaCobros")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsultas.Parameters.AddWithValue("@Caja", Caja)
        cmdConsultas.Parameters.AddWithValue("@Operacion", Operacion)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' FechaDesde and FechaHasta are sent as the caller's strings without reformatting. Whatever
    ''' format the caller uses is the one the procedure must parse, unlike PaginarCuentasPorCobrar,
    ''' which formats real dates itself.
    ''' </summary>
    Public Function ConsultaCuentasPorCobrarPorFecha(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal Almacen As Integer, ByVal Cliente As Integer, _
                                        ByVal FechaDesde As String, ByVal FechaHasta As String) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_ConsultaCuentasPorCobrarPorFecha")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsultas.Parameters.AddWithValue("@Cliente", Cliente)
        cmdConsultas.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmdConsultas.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Returns one page of receivables in table "CXC" and hands the total page count back through
    ''' the ByRef PageCount. Unlike the reader methods, this one builds its own command directly
    ''' instead of going through PrepararComandoPA.
    ''' </summary>
    Public Function PaginarCuentasPorCobrar(ByVal BDD As String, ByVal SVR As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, _
                                                ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal Cliente As Integer, _
                                                ByVal Moneda As Object, ByVal TipoDeRegistro As String) As DataSet
        Dim dtsPag As New DataSet
        Dim cnPag As New OleDbConnection
        ' Defaults used when the caller's values are not numeric: page 1 with 50 rows per page.
        Dim RegistroInicio As Integer = 1
        Dim RegistrosPorPagina As Integer = 50

        '...Este bloque evitara que truene el sistema si el campo PageNumber o PageSize viene vacio o nulo desde la
        '...aplicacion que invoca esta funcion.
        If IsNumeric(PageNumber) Then Integer.TryParse(CStr(PageNumber), RegistroInicio)
        ' For example, Nothing, an empty string or "abc" all fail IsNumeric and keep the defaults,
        ' while PageSize = "20" yields RegistrosPorPagina = 20.
        If IsNumeric(PageSize) Then Integer.TryParse(CStr(PageSize), RegistrosPorPagina)
        '....................................................................................
        gSVR = SVR 'No mover esta linea, ya que se necesita leer en el modulo la definicion de la base de datos remota
        gBDD = BDD
        PrepararConexion(cnPag)
        ' cnPag supplies only its connection string. The fresh connection built here is the one
        ' Using disposes when the block ends, even if Fill throws.
        Using cnPagina As New OleDbConnection(cnPag.ConnectionString)
            Dim adpPag As New OleDbDataAdapter
            Dim cmdPag As New OleDbCommand

            cmdPag.Connection = cnPagina
            cmdPag.CommandType = CommandType.StoredProcedure
            cmdPag.CommandText = "sp_PaginarCuentasPorCobrar"
            '...Parametros del procedimiento almacenado
            cmdPag.Parameters.AddWithValue("@PageSize", RegistrosPorPagina)
            cmdPag.Parameters.AddWithValue("@PageNum", RegistroInicio)
            ' AddWithValue returns the new parameter, so Direction is set on it inline. The
            ' caller's current PageCount is only its initial value, and the procedure is expected
            ' to overwrite it.
            cmdPag.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            ' A value that IsDate accepts is sent as text in day-month-year form, with two-digit
            ' day and month and a four-digit year separated by dashes. Any other value, including
            ' Nothing, goes through untouched.
            If IsDate(FechaDesde) Then
                cmdPag.Parameters.AddWithValue("@FechaDesde", Format(FechaDesde, "dd-MM-yyyy"))
            Else
                cmdPag.Parameters.AddWithValue("@FechaDesde", FechaDesde)
            End If
            If IsDate(FechaHasta) Then
                cmdPag.Parameters.AddWithValue("@FechaHasta", Format(FechaHasta, "dd-MM-yyyy"))
            Else
                cmdPag.Parameters.AddWithValue("@FechaHasta", FechaHasta)
            End If
            cmdPag.Parameters.AddWithValue("@Cliente", Cliente)
            cmdPag.Parameters.AddWithValue("@Moneda", Moneda)
            cmdPag.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
            '...Fin de parametros del procedimiento almacenado
            adpPag.SelectCommand = cmdPag
            ' Fill opens and closes cnPagina itself. Output parameter values become readable only
            ' once the result set has been consumed, which Fill has done by the time it returns.
            adpPag.Fill(dtsPag, "CXC")
            ' CInt requires the procedure to leave a number in @PageCount. A DBNull left there
            ' would make CInt throw InvalidCastException.
            PageCount = CInt(adpPag.SelectCommand.Parameters("@PageCount").Value)
        End Using
        Return dtsPag
    End Function


    ''' <summary>
    ''' Same thirteen arguments as RegrabarCobroRealizado, sent in the same order, but to
    ''' sp_RegrabarCobros.
    ''' </summary>
    Public Function RegrabarCobros(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal Almacen As Integer, ByVal Caja As Integer, _
                                        ByVal Operacion As Long, ByVal NumeroDePago As Integer, _
                                        ByVal CajaDeRegistro As Integer, ByVal Pagare As Object, _
                                        ByVal FechaDeCobro As Object, ByVal ImporteDelCobro As Decimal, _
                                        ByVal ImporteDelAbono As Decimal, ByVal FechaDeAbono As Object, _
                                        ByVal HoraDeAbono As Object, ByVal Usuario As Object, _
                                        ByVal FechaDeActualizacion As Object _
                                        ) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_RegrabarCobros")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsultas.Parameters.AddWithValue("@Caja", Caja)
        cmdConsultas.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsultas.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        cmdConsultas.Parameters.AddWithValue("@CajaDeRegistro", CajaDeRegistro)
        cmdConsultas.Parameters.AddWithValue("@Pagare", Pagare)
        cmdConsultas.Parameters.AddWithValue("@FechaDeCobro", FechaDeCobro)
        cmdConsultas.Parameters.AddWithValue("@ImporteDelCobro", ImporteDelCobro)
        cmdConsultas.Parameters.AddWithValue("@ImporteDelAbono", ImporteDelAbono)
        cmdConsultas.Parameters.AddWithValue("@FechaDeAbono", FechaDeAbono)
        cmdConsultas.Parameters.AddWithValue("@HoraDeAbono", HoraDeAbono)
        cmdConsultas.Parameters.AddWithValue("@Usuario", Usuario)
        cmdConsultas.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Deletes the collection for one instalment of a sale through sp_BorrarCobros.
    ''' </summary>
    Public Function BorrarCobros(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal IdVenta As Integer, ByVal NumeroDePago As Integer _
                                        ) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_BorrarCobros")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@IdVentaE", IdVenta)
        cmdConsultas.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    Public Function ConsultaAbonosXCredito(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_ConsultaAbonosXCredito")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@IdVentaE", Credito)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>The invoice of one instalment of a credit sale (044 ucCancelarFacturas).</summary>
    Public Function ConsultaAbonoParaFacturar(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        ' Here the New connection and command are handed to the helpers as they are, rather than
        ' being reset to Nothing first as in the other reader methods.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_ConsultaAbonoParaFacturar")
        cmdConsultas.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmdConsultas.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Fetches a single instalment, keyed by the pair of credit and instalment number.
    ''' </summary>
    Public Function ConsultaAbonoXCreditoYNumeroDeAbono(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_ConsultaAbonoXCreditoYNumeroDeAbono")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Credito", Credito)
        cmdConsultas.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Takes the credit key and calls sp_ConsultaComplementoPagosXCredito, a procedure whose name
    ''' differs from the method name.
    ''' </summary>
    Public Function ConsultaComplementoDePagoXCredito(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_ConsultaComplementoPagosXCredito")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Credito", Credito)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Looks up receivables by four keys, with Operacion bound as BigInt and Pago last.
    ''' </summary>
    Public Function ConsultaCuentasPorCobrarXACOP(ByVal BDD As String, ByVal SVR As String, _
                                               ByVal Almacen As Integer, ByVal Caja As Integer, _
                                               ByVal Operacion As Long, ByVal Pago As Integer) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_ConsultaCuentasPorCobrarXACOP")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsultas.Parameters.AddWithValue("@Caja", Caja)
        cmdConsultas.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsultas.Parameters.AddWithValue("@Pago", Pago)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Builds a DataSet with two tables, "Credito" and "Pagos", both loaded through one reused
    ''' command and adapter.
    ''' </summary>
    Public Function DSComprobanteP(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As DataSet
        Dim ds As New DataSet
        Dim cnDS As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnDS)
        ' Each Fill below opens and closes this connection on its own. The two procedures
        ' therefore run in separate openings and share no session state or transaction.
        Using cnJALRENOR As New OleDbConnection(cnDS.ConnectionString)
            Dim adp As New OleDbDataAdapter
            Dim cmd As New OleDbCommand

            cmd.Connection = cnJALRENOR
            cmd.CommandType = CommandType.StoredProcedure
            ' Sixty seconds per procedure, twice the OleDbCommand default of 30, which
            ' PaginarCuentasPorCobrar keeps.
            cmd.CommandTimeout = 60

            '1. Tabla de Informacion del Credito
            cmd.CommandText = "sp_ConsultaCuentasPorCobrarXCredito"
            cmd.Parameters.AddWithValue("@Credito", Credito)
            adp.SelectCommand = cmd
            adp.Fill(ds, "Credito")

            ' The Parameters collection is not cleared between procedures, so
            ' sp_ConsultaPagosXCredito receives the same @Credito value in the same first
            ' position.
            cmd.CommandText = "sp_ConsultaPagosXCredito"
            adp.SelectCommand = cmd
            adp.Fill(ds, "Pagos")

            ' Returning inside Using still disposes cnJALRENOR. The DataSet stays usable because its
            ' rows are already loaded.
            Return ds
        End Using
    End Function
    ''' <summary>
    ''' Fills "BaseCXC" with the client's base data, then "AbonosCXC" with instalments, from one
    ''' reused command.
    ''' </summary>
    Public Function DSConsultaInformacionBaseXClienteCXC(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, _
                                                  ByVal FechaDeProceso As Date, ByVal IdVentaE As Integer) As DataSet
        Dim ds As New DataSet
        Dim cnDS As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnDS)
        Using cnJALRENOR As New OleDbConnection(cnDS.ConnectionString)
            Dim adp As New OleDbDataAdapter
            Dim cmd As New OleDbCommand

            cmd.Connection = cnJALRENOR
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            '1. Tabla Base
            cmd.CommandText = "sp_InformacionBaseXClienteCXC"
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            adp.SelectCommand = cmd
            adp.Fill(ds, "BaseCXC")

            '2. Tabla Abonos con saldo
            cmd.CommandText = "sp_ConsultaAbonosConSaldoXCliente"
            ' Parameters accumulate on the shared command, so sp_ConsultaAbonosConSaldoXCliente
            ' receives @Cliente first, then @FechaDeProceso (a Date, bound as DBTimeStamp), then
            ' @IdVentaE. Its declared parameters must follow that order.
            cmd.Parameters.AddWithValue("@FechaDeProceso", FechaDeProceso)
            cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            adp.SelectCommand = cmd
            adp.Fill(ds, "AbonosCXC")
        End Using
        Return ds
    End Function
    ''' <summary>
    ''' As DSConsultaInformacionBaseXClienteCXC, with "AbonosCXC" holding the one instalment IdAbonoE
    ''' of the sale (009's daily collections).
    ''' </summary>
    Public Function DSConsultaInformacionBaseXClienteCXCVyA(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer,
                                                  ByVal FechaDeProceso As Date, ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer) As DataSet
        Dim ds As New DataSet
        Dim cnDS As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnDS)
        Using cnJALRENOR As New OleDbConnection(cnDS.ConnectionString)
            Dim adp As New OleDbDataAdapter
            Dim cmd As New OleDbCommand

            cmd.Connection = cnJALRENOR
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_InformacionBaseXClienteCXC"
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            adp.SelectCommand = cmd
            adp.Fill(ds, "BaseCXC")

            ' The second procedure receives four accumulated parameters, in the order @Cliente,
            ' @FechaDeProceso, @IdVentaE and @IdAbonoE.
            cmd.CommandText = "sp_ConsultaAbonosConSaldoXClienteVyA"
            cmd.Parameters.AddWithValue("@FechaDeProceso", FechaDeProceso)
            cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            cmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
            adp.SelectCommand = cmd
            adp.Fill(ds, "AbonosCXC")
        End Using
        Return ds
    End Function
    ''' <summary>
    ''' Returns the client's outstanding balance on credits through sp_SaldoEnCreditoPorCliente.
    ''' </summary>
    Public Function SaldoEnCreditosPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_SaldoEnCreditoPorCliente")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Cliente", Cliente)
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Stamps an instalment with the invoice issued for it, through sp_RegrabarCobroPorFacturacion.
    ''' </summary>
    Public Function RegrabarAbonoFacturado(ByVal BDD As String, ByVal SVR As String, _
                                        ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, _
                                        ByVal LetraDeFactura As Object, ByVal NumeroDeFactura As Object _
                                        ) As OleDbDataReader
        Dim cnConsultas As New OleDbConnection
        Dim cmdConsultas As New OleDbCommand
        cnConsultas = Nothing
        cmdConsultas = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnConsultas)
        PrepararComandoPA(cnConsultas, cmdConsultas, "sp_RegrabarCobroPorFacturacion")
        '...Parametros del procedimiento almacenado
        cmdConsultas.Parameters.AddWithValue("@Credito", Credito)
        cmdConsultas.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ' The letter passes through ValidaNulosCampoA and the number through ValidaNulosCampoN,
        ' both with True, before binding. The number is sent under the name @Factura.
        cmdConsultas.Parameters.AddWithValue("@LetraDeFactura", oProcGenerales.ValidaNulosCampoA(LetraDeFactura, True))
        cmdConsultas.Parameters.AddWithValue("@Factura", oProcGenerales.ValidaNulosCampoN(NumeroDeFactura, True))
        '...Fin de paametros del procedimiento almacenado
        AbrirConexion(cnConsultas)
        Return EjecutarLector(cnConsultas, cmdConsultas)
    End Function
    ''' <summary>
    ''' Fills the single table "Resumen" from sp_ObtieneCobranzaRetActFut. Fecha is bound as text,
    ''' so the procedure must parse the caller's string.
    ''' </summary>
    Public Function ConsultaCobranzaRHF(ByVal BDD As String, ByVal SVR As String, ByVal Fecha As String) As DataSet
        Dim ds As New DataSet
        Dim cnDS As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnDS)
        Using cnJALRENOR As New OleDbConnection(cnDS.ConnectionString)
            Dim adp As New OleDbDataAdapter
            Dim cmd As New OleDbCommand

            cmd.Connection = cnJALRENOR
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            '2. Resumen
            cmd.CommandText = "sp_ObtieneCobranzaRetActFut"
            cmd.Parameters.AddWithValue("@Fecha", Fecha)
            adp.SelectCommand = cmd
            adp.Fill(ds, "Resumen")

            Return ds
        End Using
    End Function
    ''' <summary>
    ''' Loads "Resumen" and "Matriz" for one processing date. FechaDeProceso is an Object, so its
    ''' OLE DB type follows the runtime value, for example DBTimeStamp for a Date or VarWChar for a
    ''' String.
    ''' </summary>
    Public Function DSInformacionDeCobranza(ByVal BDD As String, ByVal SVR As String, ByVal FechaDeProceso As Object) As DataSet
        Dim ds As New DataSet
        Dim cnDS As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnDS)
        Using cnJALRENOR As New OleDbConnection(cnDS.ConnectionString)
            Dim adp As New OleDbDataAdapter
            Dim cmd As New OleDbCommand

            cmd.Connection = cnJALRENOR
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            '2. Resumen
            cmd.CommandText = "sp_ObtieneCobranzaRetActFut"
            cmd.Parameters.AddWithValue("@Fecha", FechaDeProceso)
            adp.SelectCommand = cmd
            adp.Fill(ds, "Resumen")

            '3. Matriz
            cmd.CommandText = "sp_ObtieneMatrizDeCXC"
            ' The @Fecha parameter left on the command is reused, so sp_ObtieneMatrizDeCXC
            ' receives the same date as the summary.
            adp.SelectCommand = cmd
            adp.Fill(ds, "Matriz")

            Return ds
        End Using
    End Function
End Class
End Namespace
