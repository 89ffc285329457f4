Imports clsProcGenerales.clsProcGenerales
Imports System.Data.OleDb
Imports clsAVI7N.mdlDefinicionesGlobales

Namespace clsAVI7N
''' <summary>
''' Each public method wraps one stored procedure, or a fixed series of them, and returns either an
''' open OleDbDataReader or a filled DataSet. Apart from oProcGenerales and the names gSVR and gBDD,
''' no state is kept between calls, and every method overwrites gSVR and gBDD with its own BDD and
''' SVR arguments before PrepararConexion. OLE DB binds stored-procedure parameters by position, not
''' by name. The order of the AddWithValue calls in each method must therefore follow the
''' procedure's declared parameter order, and the "@" names are only labels.
''' </summary>
Public Class clsMantOpCaja

    ''' <summary>
    ''' This helper instance is created with each clsMantOpCaja and is used only to pass nullable
    ''' arguments through ValidaNulosCampoN and ValidaNulosCampoA. The parameters built that way
    ''' carry whatever those helpers return, not the raw argument, and the True or False flag passed
    ''' with them varies from method to method.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Runs sp_AsignaNumeroDeFactura33G for one series and folio and hands back its result rows.
    ''' Both values are Object and go in unchanged, so AddWithValue picks the OLE DB type from the
    ''' runtime type the caller passes. A String folio and an Integer folio therefore reach the
    ''' server as different types.
    ''' </summary>
    Public Function AsignaNumeroDeFactura33G(ByVal BDD As String, ByVal SVR As String, ByVal Serie As Object, ByVal Folio As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        ' The objects created by New above are discarded here. From this point the method depends
        ' on PrepararConexion and PrepararComandoPA to supply the connection and the command,
        ' because the Parameters and ExecuteReader calls below would otherwise act on Nothing.
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        ' gSVR and gBDD are not declared in this class, so the values written here outlive the
        ' call until the next method overwrites them. Every method assigns both just before
        ' PrepararConexion; keep that order in any new method.
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        ' The command returned here is bound to the connection and names the procedure. Parameters
        ' can be added only after this call, since the command does not exist before it.
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_AsignaNumeroDeFactura33G")
        cmmOperacion.Parameters.AddWithValue("@Serie", Serie)
        cmmOperacion.Parameters.AddWithValue("@Folio", Folio)
        ' The connection is opened only after every parameter has been added, and ExecuteReader
        ' requires an open connection. Moving this call after ExecuteReader would make the execute
        ' fail.
        AbrirConexion(cnnOperacion)
        ' Any side effect of the procedure happens during this call. An error raised by the server
        ' closes the connection and surfaces here as an OleDbException, which this method does not
        ' catch.
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        ' The reader is still open when it returns. The caller reads the rows from it and is the
        ' one left to close it, which closes its connection too.
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Sends Fecha first and then Almacen and Caja, which is not the order of the method's own
    ''' arguments. Because binding is positional, the order of the AddWithValue calls is what the
    ''' procedure receives. Fecha is a typed Date, so it is bound as a date value, not as text.
    ''' </summary>
    Public Function DatosVentaMovimientosGlobal(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Date) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVentaMovimientosGlobal")
        ' This call must stay first among the three. Swapping it with the Almacen line would shift
        ' every value into the wrong procedure parameter without any error as long as the types
        ' convert.
        cmmOperacion.Parameters.AddWithValue("@Fecha", Fecha)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Sends seven values in this order: SeleccionarPor, ProcesarPor, the two range dates, AñoMes,
    ''' Almacen and Caja. FechaDesde and FechaHasta are Object and pass through untouched, so a
    ''' Date, a date string or DBNull each reach the server as that runtime type. AñoMes is sent as
    ''' plain text.
    ''' </summary>
    Public Function DatosRevisionMovimientosGlobal(ByVal BDD As String, ByVal SVR As String, ByVal SeleccionarPor As String, ByVal ProcesarPor As String, ByVal FechaDesde As Object,
                                            ByVal FechaHasta As Object, ByVal AñoMes As String, ByVal Almacen As Integer, ByVal Caja As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosRevisionMovimientosGlobal")
        cmmOperacion.Parameters.AddWithValue("@SeleccionarPor", SeleccionarPor)
        cmmOperacion.Parameters.AddWithValue("@ProcesarPor", ProcesarPor)
        ' The arguments named FechaDesde and FechaHasta are labeled @FechaInicial and @FechaFinal.
        ' Only their position, third and fourth, decides which procedure parameters receive them.
        cmmOperacion.Parameters.AddWithValue("@FechaInicial", FechaDesde)
        cmmOperacion.Parameters.AddWithValue("@FechaFinal", FechaHasta)
        cmmOperacion.Parameters.AddWithValue("@AñoMes", AñoMes)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Takes the same Almacen, Caja and Fecha triple, in the same Fecha-first parameter order, as
    ''' DatosVentaMovimientosGlobal and DatosVentaDetalleGlobal. One set of values can therefore
    ''' drive all three global-sale queries for the same register and day.
    ''' </summary>
    Public Function DatosVentaGlobal(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Date) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVentaGlobal")
        cmmOperacion.Parameters.AddWithValue("@Fecha", Fecha)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Same three arguments and the same parameter order as DatosVentaGlobal, but it runs the
    ''' detail procedure. Its reader is independent, so a caller holding both readers holds two open
    ''' connections.
    ''' </summary>
    Public Function DatosVentaDetalleGlobal(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Date) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVentaDetalleGlobal")
        cmmOperacion.Parameters.AddWithValue("@Fecha", Fecha)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' This range query works per warehouse and has no Caja argument, so it covers every register
    ''' of the warehouse. Almacen goes first, then FechaDesde and FechaHasta as Object values passed
    ''' unchanged.
    ''' </summary>
    Public Function DatosVentaDetallePSP(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVentaDetallePSP")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmmOperacion.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Sends six values to sp_DatosVentaImpuestosGlobal, in this order: SeleccionarPor, the two
    ''' range dates, AñoMes, Almacen and Caja.
    ''' </summary>
    Public Function DatosVentaImpuestosGlobal(ByVal BDD As String, ByVal SVR As String, ByVal SeleccionarPor As String, ByVal ProcesarPor As String, ByVal FechaDesde As Object,
                                              ByVal FechaHasta As Object, ByVal AñoMes As String, ByVal Almacen As Integer, ByVal Caja As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVentaImpuestosGlobal")
        cmmOperacion.Parameters.AddWithValue("@SeleccionarPor", SeleccionarPor)
        cmmOperacion.Parameters.AddWithValue("@FechaInicial", FechaDesde)
        cmmOperacion.Parameters.AddWithValue("@FechaFinal", FechaHasta)
        cmmOperacion.Parameters.AddWithValue("@AñoMes", AñoMes)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Builds exactly the same six-value list as DatosVentaImpuestosGlobal and differs from it only
    ''' in the procedure name. A change to one of the two parameter lists usually has to be made in
    ''' the other as well.
    ''' </summary>
    Public Function DatosVentaImpuestosDetalleGlobal(ByVal BDD As String, ByVal SVR As String, ByVal SeleccionarPor As String, ByVal ProcesarPor As String, ByVal FechaDesde As Object,
                                              ByVal FechaHasta As Object, ByVal AñoMes As String, ByVal Almacen As Integer, ByVal Caja As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVentaImpuestosDetalleGlobal")
        cmmOperacion.Parameters.AddWithValue("@SeleccionarPor", SeleccionarPor)
        cmmOperacion.Parameters.AddWithValue("@FechaInicial", FechaDesde)
        cmmOperacion.Parameters.AddWithValue("@FechaFinal", FechaHasta)
        cmmOperacion.Parameters.AddWithValue("@AñoMes", AñoMes)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Identifies the sale by the composite key Almacen, Caja and Operacion, a Long, not by an
    ''' IdVentaE. Producto is Object and is bound with its runtime type. The deletion happens inside
    ''' ExecuteReader, and the reader carries only whatever rows the procedure selects afterwards.
    ''' </summary>
    Public Function EliminarElProductoDeLaVenta(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Producto As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_EliminarElProductoDeLaVenta")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@Operacion", Operacion)
        cmmOperacion.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Uses the same three-part Almacen, Caja and Operacion key as EliminarElProductoDeLaVenta,
    ''' without a product. BorrarVenta sends the identical key in the identical order to a different
    ''' procedure.
    ''' </summary>
    Public Function EliminarElRegistroDeVenta(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_EliminarElRegistroDeVenta")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' IdFacturaE is Object here but Integer in the two tax methods that follow. A caller passing a
    ''' String identifier therefore gets text binding in this method only. The date range and
    ''' FormaDePago also pass through as Object.
    ''' </summary>
    Public Function GrabarMovimientosDeVentaFactura40G(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Object, ByVal Almacen As Integer, ByVal FechaInicial As Object, ByVal FechaFinal As Object, ByVal FormaDePago As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_GrabarMovimientosDeVentaFactura40G")
        cmmOperacion.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@FechaInicial", FechaInicial)
        cmmOperacion.Parameters.AddWithValue("@FechaFinal", FechaFinal)
        cmmOperacion.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Takes only the invoice identifier and sends it as an Integer, so this step works on data
    ''' already tied to that IdFacturaE.
    ''' </summary>
    Public Function GrabarMovimientosDeImpuestosFactura40G(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_GrabarMovimientosDeImpuestosFactura40G")
        cmmOperacion.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Same single Integer parameter as GrabarMovimientosDeImpuestosFactura40G, sent to a different
    ''' procedure.
    ''' </summary>
    Public Function GrabarImpuestosDeVentaFactura40G(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_GrabarImpuestosDeVentaFactura40G")
        cmmOperacion.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' FechaDesde and FechaHasta are typed as String here, so AddWithValue binds them as text. The
    ''' server converts them, and the text format the caller chooses decides how they are read.
    ''' </summary>
    Public Function MovimientosParaFacturaGlobal40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String, ByVal FormaDePago As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_MovimientosParaFacturaGlobal40")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@FechaInicial", FechaDesde)
        cmmOperacion.Parameters.AddWithValue("@FechaFinal", FechaHasta)
        cmmOperacion.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    Public Function MovimientosImpuestosFacturaGlobal40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String, ByVal FormaDePago As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_MovimientosImpuestosFacturaGlobal40")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@FechaInicial", FechaDesde)
        cmmOperacion.Parameters.AddWithValue("@FechaFinal", FechaHasta)
        cmmOperacion.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Third method with the same Almacen, date-string and FormaDePago list. Keeping the three
    ''' parameter lists in step lets one set of arguments select the same movements for the detail,
    ''' tax and accumulated-tax queries.
    ''' </summary>
    Public Function AcumuladoImpuestosFacturaGlobal40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal FechaDesde As String, ByVal FechaHasta As String, ByVal FormaDePago As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_AcumuladoImpuestosFacturaGlobal40")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@FechaInicial", FechaDesde)
        cmmOperacion.Parameters.AddWithValue("@FechaFinal", FechaHasta)
        cmmOperacion.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Sends Fecha, Almacen and Caja in that order, followed by the invoice number and letter. The
    ''' number passes through ValidaNulosCampoN and the letter through ValidaNulosCampoA, both with
    ''' the flag True, so the procedure sees the helpers' results instead of the raw Object
    ''' arguments.
    ''' </summary>
    Public Function RegrabarVentaFacturadaGlobal(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Object, ByVal NumeroDeFactura As Object, ByVal LetraDeFactura As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarVentaFacturadaGlobal")
        cmmOperacion.Parameters.AddWithValue("@Fecha", Fecha)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@NumeroDeFactura", oProcGenerales.ValidaNulosCampoN(NumeroDeFactura, True))
        cmmOperacion.Parameters.AddWithValue("@LetraDeFactura", oProcGenerales.ValidaNulosCampoA(LetraDeFactura, True))
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Eight values go out in this order: Almacen, Caja, SeleccionarPor, the two range dates,
    ''' MetodoDePago, Facturado and Cliente. Facturado is a String here, while the other sales
    ''' queries take an Integer Facturadas.
    ''' </summary>
    Public Function VentasParaNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal SeleccionarPor As String, ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal MetodoDePago As String, ByVal Facturado As String, ByVal Cliente As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_VentasParaNotaDeCredito")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@SeleccionarPor", SeleccionarPor)
        cmmOperacion.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmmOperacion.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        cmmOperacion.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        cmmOperacion.Parameters.AddWithValue("@Facturado", Facturado)
        cmmOperacion.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Returns the quote header as a reader. DSDatosCotizacionYCotizacionDetalle runs the same
    ''' procedure as the first of its four queries.
    ''' </summary>
    Public Function DatosCotizacion(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosCotizacion")
        cmmOperacion.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    Public Function DSDatosCotizacionYCotizacionDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer) As DataSet
        Dim dtsResultado As New DataSet
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        ' cnnOperacion is used only to obtain a connection string. A fresh connection is created
        ' here so that Using disposes it when the block ends, including when one of the Fill calls
        ' throws.
        Using cnnDatos As New System.Data.OleDb.OleDbConnection(cnnOperacion.ConnectionString)
            Dim daTabla As New System.Data.OleDb.OleDbDataAdapter
            Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
            cmmOperacion.Connection = cnnDatos
            cmmOperacion.CommandType = CommandType.StoredProcedure
            ' Each Fill may run up to 60 seconds before the command times out. The paging methods
            ' below set no timeout and use the command default.
            cmmOperacion.CommandTimeout = 60
            cmmOperacion.CommandText = "sp_DatosCotizacion"
            cmmOperacion.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
            daTabla.SelectCommand = cmmOperacion
            ' Fill opens the closed connection, runs the procedure, loads the rows and closes it
            ' again. The four queries are therefore four separate open and close round trips on
            ' the same connection object.
            daTabla.Fill(dtsResultado, "CotizacionE")
            ' Only CommandText changes between queries, so the parameter collection, holding just
            ' @IdCotizacionE, is sent unchanged to each following procedure.
            cmmOperacion.CommandText = "sp_DatosCotizacionDetalle"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "CotizacionD")
            cmmOperacion.CommandText = "sp_ImpuestosPorCotizacion"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "ImpuestosRT")
            cmmOperacion.CommandText = "sp_SubProductosPorCotizacion"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "SubProductos")
        End Using
        Return dtsResultado
    End Function

    ''' <summary>
    ''' Takes a sale by IdVentaE and lets the procedure update it. Any rows it selects afterwards
    ''' come back through the reader.
    ''' </summary>
    Public Function ActualizarVentaParaReimpresion(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_ActualizarVentaParaReimpresion")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    Public Function UUIDsRelacionados(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer, ByVal TipoDeRelacion As String, ByVal IdVentaR As Integer, ByVal UUID As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_UUIDsRelacionados")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@Consecutivo", IdAbonoE)
        cmmOperacion.Parameters.AddWithValue("@TipoDeRelacion", TipoDeRelacion)
        cmmOperacion.Parameters.AddWithValue("@IdVentaR", IdVentaR)
        cmmOperacion.Parameters.AddWithValue("@UUID", UUID)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Changes a customer's points by a Decimal amount. TipoDeMovimiento is passed through as text
    ''' and the procedure applies it. RestarPuntosAcumulados uses the same customer and amount with
    ''' no movement type.
    ''' </summary>
    Public Function ActualizaPuntosAcumulados(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal PuntosPorVentaC As Decimal, ByVal TipoDeMovimiento As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_ActualizaPuntosAcumulados")
        cmmOperacion.Parameters.AddWithValue("@Cliente", Cliente)
        cmmOperacion.Parameters.AddWithValue("@PuntosPorVentaC", PuntosPorVentaC)
        cmmOperacion.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Ties the points to a sale identified by Almacen, Caja and Operacion instead of by customer.
    ''' PuntosPorVentaC stays Decimal, so fractional points reach the server unrounded.
    ''' </summary>
    Public Function ActualizaPuntosAcumuladosPorVenta(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal PuntosPorVentaC As Decimal) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_ActualizaPuntosAcumuladosPorVenta")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@Operacion", Operacion)
        cmmOperacion.Parameters.AddWithValue("@PuntosPorVentaC", PuntosPorVentaC)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Same Almacen, Caja and Operacion key, in the same order, as EliminarElRegistroDeVenta, but
    ''' sent to sp_BorrarVenta.
    ''' </summary>
    Public Function BorrarVenta(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_BorrarVenta")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Identifies one line by the header id and the detail id, in that order.
    ''' </summary>
    Public Function BorrarVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_BorrarVentaDetalle")
        cmmOperacion.Parameters.AddWithValue("@IdEncabezado", IdEncabezado)
        cmmOperacion.Parameters.AddWithValue("@IdDetalle", IdDetalle)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Takes the same header and line pair as BorrarVentaDetalle. The two methods are separate
    ''' calls, so each runs on its own connection and the code does not coordinate them.
    ''' </summary>
    Public Function BorrarImpuestosVentaPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_BorrarImpuestosVentaPorProducto")
        cmmOperacion.Parameters.AddWithValue("@IdEncabezado", IdEncabezado)
        cmmOperacion.Parameters.AddWithValue("@IdDetalle", IdDetalle)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Runs sp_CancelarVenta with the sale id and the acting user. The method name suggests
    ''' toggling, but this code only passes the two values and does not choose between cancelling
    ''' and restoring.
    ''' </summary>
    Public Function CancelarDescancelarVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Usuario As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_CancelarVenta")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    Public Function CancelarDescancelarPagoPOS(ByVal BDD As String, ByVal SVR As String, ByVal IdPOSE As Integer, ByVal Usuario As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_CancelarPagoPOS")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdPOSE)
        cmmOperacion.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Returns the sale header for one IdVentaE. DSDatosVentaYVentaDetalle runs the same procedure
    ''' as its first query.
    ''' </summary>
    Public Function DatosVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVenta")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' The argument and label are IdVenta rather than IdVentaE, but it is still the single first
    ''' parameter of sp_DatosVentaDetalle.
    ''' </summary>
    Public Function DatosVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVentaDetalle")
        cmmOperacion.Parameters.AddWithValue("@IdVenta", IdVenta)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    Public Function DSDatosVentaYVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As DataSet
        Dim dtsResultado As New DataSet
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        ' As in the quote method, the Using connection is disposed at the end of the block, so the
        ' returned DataSet holds no connection.
        Using cnnDatos As New System.Data.OleDb.OleDbConnection(cnnOperacion.ConnectionString)
            Dim daTabla As New System.Data.OleDb.OleDbDataAdapter
            Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
            cmmOperacion.Connection = cnnDatos
            cmmOperacion.CommandType = CommandType.StoredProcedure
            cmmOperacion.CommandTimeout = 60
            cmmOperacion.CommandText = "sp_DatosVenta"
            cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "VentaE")
            cmmOperacion.CommandText = "sp_DatosVentaDetalle"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "VentaD")
            ' The tax table keeps the name ImpuestosRT, the same name used in the quote DataSet.
            ' Code that reads taxes can therefore address both DataSets the same way.
            cmmOperacion.CommandText = "sp_ImpuestosPorVenta"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "ImpuestosRT")
            cmmOperacion.CommandText = "sp_SubProductosPorVenta"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "SubProductos")
        End Using
        Return dtsResultado
    End Function

    ''' <summary>
    ''' Looks a sale up by invoice letter and number instead of by id. Factura is a Long, and Letra
    ''' is Object bound with its runtime type.
    ''' </summary>
    Public Function DatosVentaPorFactura(ByVal BDD As String, ByVal SVR As String, ByVal Letra As Object, ByVal Factura As Long) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVentaPorFactura")
        cmmOperacion.Parameters.AddWithValue("@Letra", Letra)
        cmmOperacion.Parameters.AddWithValue("@Factura", Factura)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Calls sp_VentasPorAlmacenCajaYFecha with Almacen, Caja and a typed Date. Unlike the
    ''' global-sale queries, the date goes last here.
    ''' </summary>
    Public Function DatosVentasDiariasXAlmacenCajaFecha(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Date) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_VentasPorAlmacenCajaYFecha")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@Fecha", Fecha)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Selects the taxes of one line, identified by the sale key Almacen, Caja and Operacion plus a
    ''' Secuencia number, not by IdVentaE and IdVentaD.
    ''' </summary>
    Public Function DatosVentaImpuestosDetalle(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Secuencia As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_DatosVentaImpuestosDetalle")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@Operacion", Operacion)
        cmmOperacion.Parameters.AddWithValue("@Secuencia", Secuencia)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Both arguments are Integers. Facturadas is sent as a number, so the meaning of each value is
    ''' decided by the procedure.
    ''' </summary>
    Public Function DatosVentasDiariasXClienteFacturadas(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal Facturadas As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_VentasPorClienteConOSinFactura")
        cmmOperacion.Parameters.AddWithValue("@Cliente", Cliente)
        cmmOperacion.Parameters.AddWithValue("@Facturadas", Facturadas)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Six values in this order: Almacen, Caja, the two Object range dates passed unchanged,
    ''' Cliente and Facturadas.
    ''' </summary>
    Public Function DatosVentasDiariasXFechaClienteFacturadas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal Cliente As Integer, ByVal Facturadas As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_VentasPorFechaClienteConOSinFactura")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmmOperacion.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        cmmOperacion.Parameters.AddWithValue("@Cliente", Cliente)
        cmmOperacion.Parameters.AddWithValue("@Facturadas", Facturadas)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Creates a sale header from the date, warehouse, register, currency, exchange rate and user.
    ''' The date is the only value turned into text before binding.
    ''' </summary>
    Public Function GrabarVenta(ByVal BDD As String, ByVal SVR As String, ByVal FechaDeVenta As Date, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Usuario As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_GrabarVenta")
        ' The date is sent as day-first text with a 24-hour clock, not as a typed date. For
        ' example, 3:07:09 PM on day 5 of month 3 becomes "05-03-" plus the four-digit year, then
        ' " 15:07:09". The server must read this text as day-first for the date to land correctly.
        cmmOperacion.Parameters.AddWithValue("@FechaDeVenta", Format(FechaDeVenta, "dd-MM-yyyy") & " " & Format(FechaDeVenta, "HH:mm:ss"))
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@Moneda", Moneda)
        cmmOperacion.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmmOperacion.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Writes one sub-product row under an existing sale line, so both IdVentaE and IdVentaD are
    ''' required. Cost is sent both in the sale currency and as CostoMN.
    ''' </summary>
    Public Function GrabarSubProductosVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal Producto As Object, ByVal Descripcion As Object, ByVal Cantidad As Decimal, ByVal Costo As Decimal, ByVal CostoMN As Decimal) As System.Data.OleDb.OleDbDataReader
        'Esta rutina me agrega los subproductos que no traen precio para los paquetes
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        ' gBDD is assigned before gSVR here, the reverse of the other methods. Only the fact that
        ' both are set before PrepararConexion matters.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_GrabarSubProductosVenta")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmmOperacion.Parameters.AddWithValue("@Producto", Producto)
        cmmOperacion.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmmOperacion.Parameters.AddWithValue("@Cantidad", Cantidad)
        cmmOperacion.Parameters.AddWithValue("@Costo", Costo)
        cmmOperacion.Parameters.AddWithValue("@CostoMN", CostoMN)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Records a POS payment header with the same kind of values as GrabarVenta. FechaDePago stays
    ''' a typed Date here instead of day-first text, so it is bound without the string conversion
    ''' GrabarVenta performs.
    ''' </summary>
    Public Function GrabarConsecutivoPOS(ByVal BDD As String, ByVal SVR As String, ByVal FechaDePago As Date, ByVal Almacen As Integer, ByVal Caja As Integer,
                                          ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Usuario As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_ConsecutivoPagoEncabezadoPOS")
        cmmOperacion.Parameters.AddWithValue("@FechaDePago", FechaDePago)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@Moneda", Moneda)
        cmmOperacion.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmmOperacion.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Takes the sale id and a product code as text. Any consecutive number the procedure produces
    ''' comes back through the reader.
    ''' </summary>
    Public Function ConsecutivoVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Producto As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_ConsecutivoVentaDetalle")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    Public Function ConsecutivoPagoDetallePOS(ByVal BDD As String, ByVal SVR As String, ByVal IdPOSE As Integer, ByVal Codigo As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_ConsecutivoPagoDetallePOS")
        cmmOperacion.Parameters.AddWithValue("@IdEncabezado", IdPOSE)
        cmmOperacion.Parameters.AddWithValue("@Codigo", Codigo)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Returns the tax rows of one sale by id. It is the same procedure DSDatosVentaYVentaDetalle
    ''' loads into its ImpuestosRT table.
    ''' </summary>
    Public Function ImpuestosVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_ImpuestosPorVenta")
        cmmOperacion.Parameters.AddWithValue("@IdVenta", IdVenta)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Writes one tax row for one sale line with eleven values in a fixed order. Tasa is Decimal
    ''' while Porcentaje is an Integer. Base and Importe each come in a sale-currency value and an
    ''' MN value, and all four are passed as given without being derived from each other.
    ''' </summary>
    Public Function GrabarVentaDetalleDeImpuestosPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal TipoDeImpuesto As String,
                                                                ByVal Impuesto As String, ByVal Tasa As Decimal, ByVal ClaveImpuesto As String, ByVal Porcentaje As Integer,
                                                                ByVal Base As Decimal, ByVal BaseMN As Decimal, ByVal Importe As Decimal, ByVal ImporteMN As Decimal) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_GrabarDetalleImpuestosPorProducto")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmmOperacion.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmmOperacion.Parameters.AddWithValue("@Impuesto", Impuesto)
        cmmOperacion.Parameters.AddWithValue("@Tasa", Tasa)
        cmmOperacion.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        cmmOperacion.Parameters.AddWithValue("@Porcentaje", Porcentaje)
        cmmOperacion.Parameters.AddWithValue("@Base", Base)
        cmmOperacion.Parameters.AddWithValue("@BaseMN", BaseMN)
        cmmOperacion.Parameters.AddWithValue("@Importe", Importe)
        cmmOperacion.Parameters.AddWithValue("@ImporteMN", ImporteMN)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Creates a sale from a quote for the given warehouse, register and operation date. Usuario is
    ''' Object and is passed unchanged. Any new sale id the procedure produces comes back through
    ''' the reader.
    ''' </summary>
    Public Function MoverCotizacionAVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDeOperacion As Date, ByVal Usuario As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_MoverCotizacionAVenta")
        cmmOperacion.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
        cmmOperacion.Parameters.AddWithValue("@FechaDeOperacion", FechaDeOperacion)
        cmmOperacion.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Needs both the quote ids and the sale ids, so the caller must already hold IdVentaE and
    ''' IdVentaD. This code takes them from its arguments and does not look them up.
    ''' </summary>
    Public Function MoverCotizacionDetalleAVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacionE As Integer, ByVal IdCotizacionD As Integer,
                                                   ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal Usuario As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_MoverCotizacionDetalleAVenta")
        cmmOperacion.Parameters.AddWithValue("@IdCotizacionE", IdCotizacionE)
        cmmOperacion.Parameters.AddWithValue("@IdCotizacionD", IdCotizacionD)
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmmOperacion.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    Public Function ObtenerACOXCredito(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_ObtenerACOXCredito")
        cmmOperacion.Parameters.AddWithValue("@Credito", Credito)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Loads one page of quotes into a DataSet table named Registros. It returns the total page
    ''' count through the ByRef PageCount argument.
    ''' </summary>
    Public Function PaginarCotizacionesParaReimpresion(ByVal BDD As String, ByVal SVR As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Almacen As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal Cliente As Integer, ByVal Moneda As Object) As DataSet
        Dim dtsResultado As New DataSet
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        ' Page 1 and size 50 are the defaults that apply when PageNumber or PageSize is Nothing,
        ' empty or not numeric.
        Dim numPageNumber As Integer = 1
        Dim numPageSize As Integer = 50
        ' A numeric text that is not a whole number, such as "2.5", passes IsNumeric but fails
        ' Integer.TryParse. TryParse then sets the target to 0, so 0 is sent instead of the
        ' default. "3" parses to 3.
        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, numPageNumber)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, numPageSize)
        End If

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        Using cnnDatos As New System.Data.OleDb.OleDbConnection(cnnOperacion.ConnectionString)
            Dim daTabla As New System.Data.OleDb.OleDbDataAdapter
            Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
            cmmOperacion.Connection = cnnDatos
            cmmOperacion.CommandType = CommandType.StoredProcedure
            cmmOperacion.CommandText = "sp_PaginarCotizacionesParaReimpresion"
            cmmOperacion.Parameters.AddWithValue("@PageSize", numPageSize)
            cmmOperacion.Parameters.AddWithValue("@PageNum", numPageNumber)
            ' The incoming PageCount value only sets the parameter's initial value and type.
            ' Direction is Output, so the procedure's value replaces it, and it is readable only
            ' after Fill has finished with the results.
            cmmOperacion.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
            ' Date values are sent as day-first text without a time. Anything else, such as
            ' Nothing, DBNull or a non-date string, is passed as given.
            If IsDate(FechaDesde) Then
                cmmOperacion.Parameters.AddWithValue("@FechaDesde", Format(FechaDesde, "dd-MM-yyyy"))
            Else
                cmmOperacion.Parameters.AddWithValue("@FechaDesde", FechaDesde)
            End If
            If IsDate(FechaHasta) Then
                cmmOperacion.Parameters.AddWithValue("@FechaHasta", Format(FechaHasta, "dd-MM-yyyy"))
            Else
                cmmOperacion.Parameters.AddWithValue("@FechaHasta", FechaHasta)
            End If
            cmmOperacion.Parameters.AddWithValue("@Cliente", Cliente)
            cmmOperacion.Parameters.AddWithValue("@Moneda", Moneda)
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "Registros")
            ' Reads the output value after Fill has consumed and closed the results. A DBNull here
            ' cannot convert to the Integer PageCount and raises an exception.
            PageCount = daTabla.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return dtsResultado
    End Function

    ''' <summary>
    ''' Same paging scheme, defaults and day-first date handling as
    ''' PaginarCotizacionesParaReimpresion. It adds Caja after Almacen and Facturadas after Cliente,
    ''' for nine values in total.
    ''' </summary>
    Public Function PaginarVentasParaReimpresion(ByVal BDD As String, ByVal SVR As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal Cliente As Integer, ByVal Facturadas As Integer, ByVal Moneda As Object) As DataSet
        Dim dtsResultado As New DataSet
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim numPageNumber As Integer = 1
        Dim numPageSize As Integer = 50
        ' Same rule as the quote paging: a non-numeric value keeps 1 or 50, and a numeric
        ' non-integer ends up as 0.
        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, numPageNumber)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, numPageSize)
        End If
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        Using cnnDatos As New System.Data.OleDb.OleDbConnection(cnnOperacion.ConnectionString)
            Dim daTabla As New System.Data.OleDb.OleDbDataAdapter
            Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
            cmmOperacion.Connection = cnnDatos
            cmmOperacion.CommandType = CommandType.StoredProcedure
            cmmOperacion.CommandText = "sp_PaginarVentasParaReimpresion"
            cmmOperacion.Parameters.AddWithValue("@PageSize", numPageSize)
            cmmOperacion.Parameters.AddWithValue("@PageNum", numPageNumber)
            cmmOperacion.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
            cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
            If IsDate(FechaDesde) Then
                cmmOperacion.Parameters.AddWithValue("@FechaDesde", Format(FechaDesde, "dd-MM-yyyy"))
            Else
                cmmOperacion.Parameters.AddWithValue("@FechaDesde", FechaDesde)
            End If
            If IsDate(FechaHasta) Then
                cmmOperacion.Parameters.AddWithValue("@FechaHasta", Format(FechaHasta, "dd-MM-yyyy"))
            Else
                cmmOperacion.Parameters.AddWithValue("@FechaHasta", FechaHasta)
            End If
            cmmOperacion.Parameters.AddWithValue("@Cliente", Cliente)
            cmmOperacion.Parameters.AddWithValue("@Facturadas", Facturadas)
            cmmOperacion.Parameters.AddWithValue("@Moneda", Moneda)
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "Registros")
            ' The page count is copied back only when Fill returns normally. If Fill throws,
            ' PageCount keeps the value the caller passed in.
            PageCount = daTabla.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return dtsResultado
    End Function

    ''' <summary>
    ''' Has exactly the same parameter list and flow as PaginarVentasParaReimpresion and differs
    ''' only in the procedure it pages. Changes to one usually belong in the other.
    ''' </summary>
    Public Function PaginarVentasParaCancelacion(ByVal BDD As String, ByVal SVR As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal Cliente As Integer, ByVal Facturadas As Integer, ByVal Moneda As Object) As DataSet
        Dim dtsResultado As New DataSet
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim numPageNumber As Integer = 1
        Dim numPageSize As Integer = 50
        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, numPageNumber)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, numPageSize)
        End If
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        Using cnnDatos As New System.Data.OleDb.OleDbConnection(cnnOperacion.ConnectionString)
            Dim daTabla As New System.Data.OleDb.OleDbDataAdapter
            Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
            cmmOperacion.Connection = cnnDatos
            cmmOperacion.CommandType = CommandType.StoredProcedure
            cmmOperacion.CommandText = "sp_PaginarVentasParaCancelacion"
            cmmOperacion.Parameters.AddWithValue("@PageSize", numPageSize)
            cmmOperacion.Parameters.AddWithValue("@PageNum", numPageNumber)
            cmmOperacion.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
            cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
            ' Day-first text applies only when IsDate succeeds. An empty string stays an empty
            ' string, not a null.
            If IsDate(FechaDesde) Then
                cmmOperacion.Parameters.AddWithValue("@FechaDesde", Format(FechaDesde, "dd-MM-yyyy"))
            Else
                cmmOperacion.Parameters.AddWithValue("@FechaDesde", FechaDesde)
            End If
            If IsDate(FechaHasta) Then
                cmmOperacion.Parameters.AddWithValue("@FechaHasta", Format(FechaHasta, "dd-MM-yyyy"))
            Else
                cmmOperacion.Parameters.AddWithValue("@FechaHasta", FechaHasta)
            End If
            cmmOperacion.Parameters.AddWithValue("@Cliente", Cliente)
            cmmOperacion.Parameters.AddWithValue("@Facturadas", Facturadas)
            cmmOperacion.Parameters.AddWithValue("@Moneda", Moneda)
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "Registros")
            ' Written back to the caller's variable through ByRef once the results are loaded.
            PageCount = daTabla.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return dtsResultado
    End Function

    ''' <summary>
    ''' Sends five values: the sale id, then Cliente and Vendedor through ValidaNulosCampoN with
    ''' True, the commission as a Decimal, and Observaciones through ValidaNulosCampoA with False.
    ''' </summary>
    Public Function RegrabarGeneralesVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal Cliente As Object, ByVal Vendedor As Object, ByVal PorcentajeDeComision As Decimal, ByVal VentaACredito As Boolean, ByVal ImporteDeAnticipo As Decimal, ByVal NumeroDePagos As Integer, ByVal Observaciones As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarGeneralesVenta")
        cmmOperacion.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmmOperacion.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        cmmOperacion.Parameters.AddWithValue("@Vendedor", oProcGenerales.ValidaNulosCampoN(Vendedor, True))
        cmmOperacion.Parameters.AddWithValue("@PorcentajeDeComision", PorcentajeDeComision)
        cmmOperacion.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, False))
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Observaciones goes through ValidaNulosCampoA with the flag False, the same flag
    ''' RegrabarGeneralesVenta uses for it.
    ''' </summary>
    Public Function RegrabarObservacionesVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal Observaciones As String) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarObservacionesVenta")
        cmmOperacion.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmmOperacion.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, False))
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Cliente is already an Integer, yet it still goes through ValidaNulosCampoN with False, so
    ''' the procedure receives that helper's result.
    ''' </summary>
    Public Function RegrabarClienteDeVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Cliente As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarClienteDeVenta")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, False))
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Changes the seller and the commission of one sale, identified here as IdEncabezado. Both
    ''' numbers pass through ValidaNulosCampoN with False.
    ''' </summary>
    Public Function RegrabarVendedorDeVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdEncabezado As Integer, ByVal Vendedor As Integer, ByVal PorcentajeDeComision As Decimal) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarVendedorDeVenta")
        cmmOperacion.Parameters.AddWithValue("@IdEncabezado", IdEncabezado)
        cmmOperacion.Parameters.AddWithValue("@Vendedor", oProcGenerales.ValidaNulosCampoN(Vendedor, False))
        cmmOperacion.Parameters.AddWithValue("@PorcentajeDeComision", oProcGenerales.ValidaNulosCampoN(PorcentajeDeComision, False))
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Sends the sale id and four text fields, each through ValidaNulosCampoA with False.
    ''' Exportacion is a String, while Periodicidad, Meses and Año are Object.
    ''' </summary>
    Public Function RegrabarEPMA(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal Exportacion As String, ByVal Periodicidad As Object, ByVal Meses As Object, ByVal Año As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarEPMA")
        cmmOperacion.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmmOperacion.Parameters.AddWithValue("@Exportacion", oProcGenerales.ValidaNulosCampoA(Exportacion, False))
        cmmOperacion.Parameters.AddWithValue("@Periodicidad", oProcGenerales.ValidaNulosCampoA(Periodicidad, False))
        cmmOperacion.Parameters.AddWithValue("@Meses", oProcGenerales.ValidaNulosCampoA(Meses, False))
        cmmOperacion.Parameters.AddWithValue("@Año", oProcGenerales.ValidaNulosCampoA(Año, False))
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    Public Function RegrabarVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal Descripcion As Object,
                                         ByVal Cantidad As Decimal, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal PrecioUnitario As Decimal,
                                         ByVal PrecioUnitarioMN As Decimal, ByVal PorcentajeDeDescuento As Decimal, ByVal ListaDePrecios As Integer,
                                         ByVal NumeroDeSerie As Object, ByVal ProductoSobrePedido As Boolean, ByVal IdCompraE As Object, ByVal IdCompraD As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarVentaDetalle")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmmOperacion.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmmOperacion.Parameters.AddWithValue("@Cantidad", Cantidad)
        cmmOperacion.Parameters.AddWithValue("@Moneda", Moneda)
        cmmOperacion.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmmOperacion.Parameters.AddWithValue("@PrecioUnitario", PrecioUnitario)
        cmmOperacion.Parameters.AddWithValue("@PrecioUnitarioMN", PrecioUnitarioMN)
        cmmOperacion.Parameters.AddWithValue("@PorcentajeDescuento", PorcentajeDeDescuento)
        cmmOperacion.Parameters.AddWithValue("@ListaDePrecios", ListaDePrecios)
        cmmOperacion.Parameters.AddWithValue("@NumeroDeSerie", oProcGenerales.ValidaNulosCampoA(NumeroDeSerie, True))
        cmmOperacion.Parameters.AddWithValue("@ProductoSobrePedido", ProductoSobrePedido)
        cmmOperacion.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        cmmOperacion.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Has exactly the same fourteen-value list as RegrabarVentaDetalle and targets
    ''' sp_SustituirVentaDetalle instead. Keep the two lists identical when one changes.
    ''' </summary>
    Public Function SustituirVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal Descripcion As Object,
                                         ByVal Cantidad As Decimal, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal PrecioUnitario As Decimal,
                                         ByVal PrecioUnitarioMN As Decimal, ByVal PorcentajeDeDescuento As Decimal, ByVal ListaDePrecios As Integer,
                                         ByVal NumeroDeSerie As Object, ByVal ProductoSobrePedido As Boolean, ByVal IdCompraE As Object, ByVal IdCompraD As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_SustituirVentaDetalle")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmmOperacion.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmmOperacion.Parameters.AddWithValue("@Cantidad", Cantidad)
        cmmOperacion.Parameters.AddWithValue("@Moneda", Moneda)
        cmmOperacion.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmmOperacion.Parameters.AddWithValue("@PrecioUnitario", PrecioUnitario)
        cmmOperacion.Parameters.AddWithValue("@PrecioUnitarioMN", PrecioUnitarioMN)
        cmmOperacion.Parameters.AddWithValue("@PorcentajeDescuento", PorcentajeDeDescuento)
        cmmOperacion.Parameters.AddWithValue("@ListaDePrecios", ListaDePrecios)
        cmmOperacion.Parameters.AddWithValue("@NumeroDeSerie", oProcGenerales.ValidaNulosCampoA(NumeroDeSerie, True))
        cmmOperacion.Parameters.AddWithValue("@ProductoSobrePedido", ProductoSobrePedido)
        cmmOperacion.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        cmmOperacion.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Rewrites the totals of one tax type for one sale line. Base and Importe are sent as given,
    ''' in both the sale currency and MN, and none of the four is derived here.
    ''' </summary>
    Public Function RegrabarImpuestosTVentaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal TipoDeImpuesto As String, ByVal Base As Decimal, ByVal BaseMN As Decimal, ByVal Importe As Decimal, ByVal ImporteMN As Decimal) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarImpuestosTVentaDetalle")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@IdVentaD", IdVentaD)
        cmmOperacion.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmmOperacion.Parameters.AddWithValue("@Base", Base)
        cmmOperacion.Parameters.AddWithValue("@BaseMN", BaseMN)
        cmmOperacion.Parameters.AddWithValue("@Importe", Importe)
        cmmOperacion.Parameters.AddWithValue("@ImporteMN", ImporteMN)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Stamps invoice data on one sale using eleven values. Every nullable argument except IdVenta
    ''' passes through ValidaNulosCampoN or ValidaNulosCampoA with the flag True. Only the number
    ''' uses the numeric helper; the date, version, use and period fields all go through the text
    ''' one.
    ''' </summary>
    Public Function RegrabarVentaFacturada(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal NumeroDeFactura As Object, ByVal LetraDeFactura As Object, ByVal FechaDeFactura As Object,
                                            ByVal Observaciones As Object, ByVal Version As Object, ByVal UsoCFDI As Object, ByVal Exportacion As Object, ByVal Periodicidad As Object, ByVal Meses As Object, ByVal Año As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarVentaFacturada")
        cmmOperacion.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmmOperacion.Parameters.AddWithValue("@NumeroDeFactura", oProcGenerales.ValidaNulosCampoN(NumeroDeFactura, True))
        cmmOperacion.Parameters.AddWithValue("@LetraDeFactura", oProcGenerales.ValidaNulosCampoA(LetraDeFactura, True))
        ' FechaDeFactura is handled as text by ValidaNulosCampoA, not as a date, so its form
        ' depends on the caller and on that helper.
        cmmOperacion.Parameters.AddWithValue("@FechaDeFactura", oProcGenerales.ValidaNulosCampoA(FechaDeFactura, True))
        cmmOperacion.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, True))
        cmmOperacion.Parameters.AddWithValue("@Version", oProcGenerales.ValidaNulosCampoA(Version, True))
        cmmOperacion.Parameters.AddWithValue("@UsoCFDI", oProcGenerales.ValidaNulosCampoA(UsoCFDI, True))
        cmmOperacion.Parameters.AddWithValue("@Exportacion", oProcGenerales.ValidaNulosCampoA(Exportacion, True))
        cmmOperacion.Parameters.AddWithValue("@Periodicidad", oProcGenerales.ValidaNulosCampoA(Periodicidad, True))
        cmmOperacion.Parameters.AddWithValue("@Meses", oProcGenerales.ValidaNulosCampoA(Meses, True))
        cmmOperacion.Parameters.AddWithValue("@Año", oProcGenerales.ValidaNulosCampoA(Año, True))
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Serie goes through the text helper and Folio through the numeric one, both with True. Only
    ''' these two reach the procedure.
    ''' </summary>
    Public Function RegrabarVentasFacturadas33G(ByVal BDD As String, ByVal SVR As String, ByVal Serie As Object, ByVal Folio As Object, ByVal Version As Object) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RegrabarVentasFacturadas33G")
        cmmOperacion.Parameters.AddWithValue("@Serie", oProcGenerales.ValidaNulosCampoA(Serie, True))
        cmmOperacion.Parameters.AddWithValue("@Folio", oProcGenerales.ValidaNulosCampoN(Folio, True))
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Decreases a customer's points by a Decimal amount, without the TipoDeMovimiento that
    ''' ActualizaPuntosAcumulados sends.
    ''' </summary>
    Public Function RestarPuntosAcumulados(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal PuntosPorVentaC As Decimal) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_RestarPuntosAcumulados")
        cmmOperacion.Parameters.AddWithValue("@Cliente", Cliente)
        cmmOperacion.Parameters.AddWithValue("@PuntosPorVentaC", PuntosPorVentaC)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Returns whatever the procedure reports for one sale id.
    ''' </summary>
    Public Function VerificaVentaEnProceso(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_VerificaVentaEnProceso")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Builds the cash-cut report as seven tables, from Caratula through DocumentosCT, each filled
    ''' by its own procedure. The command carries Almacen, Caja and Fecha into every one of them, in
    ''' that order, even though the method's own argument order is Almacen, Fecha, Caja.
    ''' </summary>
    Public Function DSMovimientosDeCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Fecha As Date, ByVal Caja As Integer) As DataSet
        Dim dtsResultado As New DataSet
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        Using cnnDatos As New System.Data.OleDb.OleDbConnection(cnnOperacion.ConnectionString)
            Dim daTabla As New System.Data.OleDb.OleDbDataAdapter
            Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
            cmmOperacion.Connection = cnnDatos
            cmmOperacion.CommandType = CommandType.StoredProcedure
            cmmOperacion.CommandTimeout = 60
            cmmOperacion.CommandText = "sp_CorteUnicoCaratula"
            ' These three parameters are added once and reused by all seven queries, so every cut
            ' procedure must accept Almacen, Caja and Fecha in this position.
            cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
            cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
            cmmOperacion.Parameters.AddWithValue("@Fecha", Fecha)
            ' Each Fill opens and closes the connection for its own query, and a failure in any of
            ' them stops the remaining tables from loading. The exception leaves the method after
            ' Using disposes the connection.
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "Caratula")
            cmmOperacion.CommandText = "sp_CorteUnicoDetalleDeMovimientos"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "Movimientos")
            cmmOperacion.CommandText = "sp_CorteUnicoTDetalleDeMovimientos"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "TMovimientos")
            cmmOperacion.CommandText = "sp_CorteUnicoDetalleDeMovimientosC"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "MovimientosC")
            cmmOperacion.CommandText = "sp_CorteUnicoTDetalleDeMovimientosC"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "MovimientosCT")
            cmmOperacion.CommandText = "sp_CorteUnicoDocumentosDeAbonosC"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "DocumentosC")
            cmmOperacion.CommandText = "sp_CorteUnicoTDocumentosDeAbonosC"
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "DocumentosCT")
        End Using
        Return dtsResultado
    End Function

    ''' <summary>
    ''' Has no access modifier, which makes it Public as a VB class member. It calls
    ''' spObtenerDomicilioDeEntrega, a name with no underscore after "sp", unlike most procedures
    ''' here.
    ''' </summary>
    Function ObtenerDomicilioDeEntrega(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "spObtenerDomicilioDeEntrega")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Looks the address up per warehouse instead of per sale and returns the procedure's rows.
    ''' </summary>
    Function ObtenerDomicilioDeEntregaAlmacen(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_ObtenerDomicilioDeEntregaAlmacen")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Sends the sale id and ten address and contact values. None of them passes through
    ''' ValidaNulosCampoA, so the procedure receives exactly what the caller passes, whether that is
    ''' Nothing, DBNull or text.
    ''' </summary>
    Function RegrabarDomicilioDeEntrega(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal Domicilio As Object, ByVal EntreCalles As Object, ByVal Colonia As Object,
                                           ByVal Municipio As Object, ByVal Estado As Object, ByVal Referencia As Object, ByVal Recibe As Object, ByVal Telefono As Object, ByVal Celular As Object,
                                           ByVal Observaciones As Object) As OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "spRegrabarDomicilioDeEntrega")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        cmmOperacion.Parameters.AddWithValue("@Domicilio", Domicilio)
        cmmOperacion.Parameters.AddWithValue("@EntreCalles", EntreCalles)
        cmmOperacion.Parameters.AddWithValue("@Colonia", Colonia)
        cmmOperacion.Parameters.AddWithValue("@Municipio", Municipio)
        cmmOperacion.Parameters.AddWithValue("@Estado", Estado)
        cmmOperacion.Parameters.AddWithValue("@Referencia", Referencia)
        cmmOperacion.Parameters.AddWithValue("@Recibe", Recibe)
        cmmOperacion.Parameters.AddWithValue("@Telefono", Telefono)
        cmmOperacion.Parameters.AddWithValue("@Celular", Celular)
        cmmOperacion.Parameters.AddWithValue("@Observaciones", Observaciones)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Takes only the sale id and calls spBorrarDomicilioDeEntrega.
    ''' </summary>
    Function BorrarDomicilioDeEntrega(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "spBorrarDomicilioDeEntrega")
        cmmOperacion.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Sends Almacen and a typed Date to the products-sold statistics procedure. Any time part of
    ''' Fecha is bound along with the date.
    ''' </summary>
    Public Function EstadisticaProductosPorFecha(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Fecha As Date) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_EstadisticaProductosVendidosPorFecha")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Fecha", Fecha)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Same two arguments in the same order as EstadisticaProductosPorFecha, sent to the
    ''' revenue-per-product statistics procedure.
    ''' </summary>
    Public Function EstadisticaIngresosProductosPorFecha(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Fecha As Date) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_EstadisticaIngresosPorProductosPorFecha")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Fecha", Fecha)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Selects a month by two separate Integers, Año and then Mes, instead of by a date.
    ''' </summary>
    Public Function EstadisticaProductosPorMes(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Año As Integer, ByVal Mes As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_EstadisticaProductosVendidosPorAlmacenMes")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Año", Año)
        cmmOperacion.Parameters.AddWithValue("@Mes", Mes)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Same Almacen, Año and Mes list as EstadisticaProductosPorMes, sent to the revenue procedure.
    ''' </summary>
    Public Function EstadisticaIngresosProductosPorMes(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Año As Integer, ByVal Mes As Integer) As System.Data.OleDb.OleDbDataReader
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
        Dim rdrResultados As System.Data.OleDb.OleDbDataReader = Nothing
        cnnOperacion = Nothing
        cmmOperacion = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        PrepararComandoPA(cnnOperacion, cmmOperacion, "sp_EstadisticaIngresosPorProductosPorAlmacenMes")
        cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
        cmmOperacion.Parameters.AddWithValue("@Año", Año)
        cmmOperacion.Parameters.AddWithValue("@Mes", Mes)
        AbrirConexion(cnnOperacion)
        rdrResultados = EjecutarLector(cnnOperacion, cmmOperacion)
        Return rdrResultados
    End Function

    ''' <summary>
    ''' Fills an Encabezado table and a Detalle table. The parameter list grows between the two
    ''' queries instead of staying fixed as in the other DataSet methods.
    ''' </summary>
    Public Function DSCompraVentaUtilidadXDiaDetalle(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Fecha As Date, ByVal Caja As Integer) As DataSet
        Dim dtsResultado As New DataSet
        Dim cnnOperacion As New System.Data.OleDb.OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnOperacion)
        Using cnnDatos As New System.Data.OleDb.OleDbConnection(cnnOperacion.ConnectionString)
            Dim daTabla As New System.Data.OleDb.OleDbDataAdapter
            Dim cmmOperacion As New System.Data.OleDb.OleDbCommand
            cmmOperacion.Connection = cnnDatos
            cmmOperacion.CommandType = CommandType.StoredProcedure
            cmmOperacion.CommandTimeout = 60
            cmmOperacion.CommandText = "sp_EncabezadoDeReportes"
            cmmOperacion.Parameters.AddWithValue("@Almacen", Almacen)
            daTabla.SelectCommand = cmmOperacion
            ' At this point only @Almacen is in the collection, so sp_EncabezadoDeReportes
            ' receives a single value.
            daTabla.Fill(dtsResultado, "Encabezado")
            cmmOperacion.CommandText = "sp_CompraVentaUtilidadXDiaDetalle"
            ' Fecha and Caja are appended after the first Fill, so
            ' sp_CompraVentaUtilidadXDiaDetalle receives Almacen, Fecha and Caja in that order.
            ' Adding these two before the first Fill would also send them to
            ' sp_EncabezadoDeReportes.
            cmmOperacion.Parameters.AddWithValue("@Fecha", Fecha)
            cmmOperacion.Parameters.AddWithValue("@Caja", Caja)
            daTabla.SelectCommand = cmmOperacion
            daTabla.Fill(dtsResultado, "Detalle")
        End Using
        Return dtsResultado
    End Function

End Class
End Namespace
