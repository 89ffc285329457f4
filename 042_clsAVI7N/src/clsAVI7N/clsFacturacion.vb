Imports System.Data.SqlClient
Imports System.Data.OleDb

Namespace clsAVI7N
''' <summary>
''' Gathers everything one invoicing operation needs into a single DataSet with named tables. It
''' calls stored procedures in sequence and feeds values read from earlier tables into later calls.
''' There is no instance state: every method sets the shared gSVR and gBDD and builds its own
''' connections, which each Fill opens and closes.
''' </summary>
Public Class clsFacturacion
#Region "Datasets para facturación"

    ''' <summary>
    ''' Returns the tables Factura, DatosVenta and Almacen for cancelling a document. The chain runs
    ''' in order: the invoice found by IdFacturaE and IdAbonoE gives IdVentaE, that sale gives the
    ''' warehouse, and the warehouse gives its data. When an earlier table is empty, the next lookup
    ''' is sent with 0 instead of failing, so callers should check row counts rather than whether a
    ''' table exists.
    ''' </summary>
    Public Function DSDatosParaCancelar(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer,
                                        ByVal IdAbonoE As Integer) As DataSet

        DSDatosParaCancelar = New DataSet
        ' This connection is never opened; only the ConnectionString that PrepararConexion sets on
        ' it is used, to create a fresh connection for each query below.
        Dim mConexion As New OleDb.OleDbConnection
        Dim IdVenta As Integer = 0
        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0
        Dim FechaDeVenta As Date = Nothing
        Dim HoraDeVenta As Date = Nothing
        Dim Moneda As String

        ' The server and database are written to the shared gSVR and gBDD before PrepararConexion
        ' runs, and every entry point does this, so each call overwrites the values the previous
        ' call left there.
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(mConexion)

        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaFacturaOrigenXIdFacturaE"
            ' OLE DB matches stored procedure parameters by position, not by name, so the order in
            ' which they are added must follow the procedure's parameter order.
            cmd.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
            cmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
            da.SelectCommand = cmd
            ' Fill opens the closed connection, reads the result into a table named Factura and
            ' closes the connection again; the Using block then disposes it.
            da.Fill(DSDatosParaCancelar, "Factura")

        End Using

        ' Only the first row counts. With no matching invoice, IdVenta stays 0 and sp_DatosVenta
        ' is still called with 0.
        If DSDatosParaCancelar.Tables("Factura").Rows.Count > 0 Then
            ' The column value goes through ToString.Trim and then an implicit conversion back to
            ' Integer; text that is not a whole number throws an InvalidCastException here.
            IdVenta = DSDatosParaCancelar.Tables("Factura").Rows(0)("IdVentaE").ToString.Trim
        End If

        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosVenta"
            cmd.Parameters.AddWithValue("@IdVentaE", IdVenta)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaCancelar, "DatosVenta")

        End Using

        ' The same first-row rule applies: if the sale is not found, Almacen stays 0 and the
        ' warehouse query below runs with 0.
        If DSDatosParaCancelar.Tables("DatosVenta").Rows.Count > 0 Then

            Almacen = DSDatosParaCancelar.Tables("DatosVenta").Rows(0)("Almacen").ToString.Trim
            Cliente = DSDatosParaCancelar.Tables("DatosVenta").Rows(0)("Cliente").ToString.Trim
            FechaDeVenta = DSDatosParaCancelar.Tables("DatosVenta").Rows(0)("Fecha de venta")
            HoraDeVenta = DSDatosParaCancelar.Tables("DatosVenta").Rows(0)("Hora de venta")
            Moneda = DSDatosParaCancelar.Tables("DatosVenta").Rows(0)("Moneda")

        End If

        ' Depends on the Almacen value read just above, so it must run after DatosVenta is filled.
        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosAlmacen"
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaCancelar, "Almacen")

        End Using

        ' The sale's customer, whose data the cancellation checks (059 ValidaInformacionDeCliente).
        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)
            Dim cmd As New OleDb.OleDbCommand("sp_DatosCliente", dbconex) With {.CommandType = CommandType.StoredProcedure, .CommandTimeout = 60}
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            Call New OleDb.OleDbDataAdapter(cmd).Fill(DSDatosParaCancelar, "Cliente")
        End Using

        Return DSDatosParaCancelar

    End Function

    ''' <summary>
    ''' Returns one page of invoices for customer Receptor in the table UUIDs and writes the total
    ''' page count back through the ByRef PageCount. The procedure does the paging, with PageSize
    ''' rows per page and PageNumber choosing the page.
    ''' </summary>
    Public Function DSFacturasEmitidasPorReceptorV(ByVal BDD As String, ByVal SVR As String, ByVal PageSize As Integer, ByVal PageNumber As Integer,
                                                ByRef PageCount As Integer, ByVal Receptor As Integer) As DataSet

        DSFacturasEmitidasPorReceptorV = New DataSet
        Dim mConexion As New OleDb.OleDbConnection

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(mConexion)

        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_FacturasEmitidasPorReceptorV"
            cmd.Parameters.AddWithValue("@PageSize", PageSize)
            cmd.Parameters.AddWithValue("@PageNumber", PageNumber)
            ' Direction is set on the parameter that AddWithValue returns, so the value passed in
            ' only stands as a placeholder; the procedure supplies the real count.
            cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmd.Parameters.AddWithValue("@Receptor", Receptor)
            da.SelectCommand = cmd
            da.Fill(DSFacturasEmitidasPorReceptorV, "UUIDs")
            ' This is read after Fill on purpose: output parameters are populated only once the
            ' result set has been read and the reader closed, which Fill does before it returns.
            PageCount = da.SelectCommand.Parameters("@PageCount").Value

        End Using

        Return DSFacturasEmitidasPorReceptorV

    End Function

    ''' <summary>
    ''' Same paging contract as DSFacturasEmitidasPorReceptorV, but against
    ''' sp_FacturasEmitidasPorReceptorC; the page still lands in a table named UUIDs.
    ''' </summary>
    Public Function DSFacturasEmitidasPorReceptorC(ByVal BDD As String, ByVal SVR As String, ByVal PageSize As Integer, ByVal PageNumber As Integer,
                                                ByRef PageCount As Integer, ByVal Receptor As Integer) As DataSet

        DSFacturasEmitidasPorReceptorC = New DataSet
        Dim mConexion As New OleDb.OleDbConnection

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(mConexion)

        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_FacturasEmitidasPorReceptorC"
            cmd.Parameters.AddWithValue("@PageSize", PageSize)
            cmd.Parameters.AddWithValue("@PageNumber", PageNumber)
            cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmd.Parameters.AddWithValue("@Receptor", Receptor)
            da.SelectCommand = cmd
            da.Fill(DSFacturasEmitidasPorReceptorC, "UUIDs")
            PageCount = da.SelectCommand.Parameters("@PageCount").Value

        End Using

        Return DSFacturasEmitidasPorReceptorC

    End Function

    ''' <summary>
    ''' Same paging contract again, against sp_FacturasPorEmisorYReceptorPPD; PageCount is
    ''' overwritten by the output value after the fill.
    ''' </summary>
    Public Function DSFacturasPorEmisorYReceptorPPD(ByVal BDD As String, ByVal SVR As String, ByVal PageSize As Integer, ByVal PageNumber As Integer,
                                                ByRef PageCount As Integer, ByVal Receptor As Integer) As DataSet

        DSFacturasPorEmisorYReceptorPPD = New DataSet
        Dim mConexion As New OleDb.OleDbConnection

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(mConexion)

        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_FacturasPorEmisorYReceptorPPD"
            cmd.Parameters.AddWithValue("@PageSize", PageSize)
            cmd.Parameters.AddWithValue("@PageNumber", PageNumber)
            cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmd.Parameters.AddWithValue("@Receptor", Receptor)
            da.SelectCommand = cmd
            da.Fill(DSFacturasPorEmisorYReceptorPPD, "UUIDs")
            PageCount = da.SelectCommand.Parameters("@PageCount").Value

        End Using

        Return DSFacturasPorEmisorYReceptorPPD

    End Function

    ''' <summary>
    ''' Returns the quotation header, detail and taxes plus the customer and warehouse of that
    ''' quotation. The three quotation tables must be filled first, because the customer and
    ''' warehouse lookups read their keys from the first Cotizacion row.
    ''' </summary>
    Public Function DSDatosParaTraslado(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacion As Integer,
                                        ByVal Consecutivo As Integer) As DataSet

        DSDatosParaTraslado = New DataSet
        Dim mConexion As New OleDb.OleDbConnection
        Dim Almacen As Integer

        Dim cnSAT As New OleDb.OleDbConnection

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(mConexion)
        PrepararConexionSAT(cnSAT)

        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosCotizacion"
            ' This single parameter stays on the command while CommandText changes, so all three
            ' procedures receive the same @IdCotizacion.
            cmd.Parameters.AddWithValue("@IdCotizacion", IdCotizacion)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaTraslado, "Cotizacion")
            cmd.CommandText = "sp_DatosCotizacionDetalle"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaTraslado, "CotizacionDetalle")
            cmd.CommandText = "sp_DatosCotizacionDetalleImpuestos"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaTraslado, "CotizacionImpuestos")

        End Using

        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosCliente"
            ' Requires at least one Cotizacion row; when the quotation is not found, Rows(0)
            ' throws IndexOutOfRangeException before any further query runs.
            cmd.Parameters.AddWithValue("@Cliente", DSDatosParaTraslado.Tables("Cotizacion").Rows(0)("Cliente"))
            da.SelectCommand = cmd
            da.Fill(DSDatosParaTraslado, "Cliente")

        End Using

        Using dbconex As OleDbConnection = New OleDbConnection(mConexion.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosAlmacen"
            ' Reads the warehouse from the same first Cotizacion row, with the same need for at
            ' least one row.
            cmd.Parameters.AddWithValue("@Almacen", DSDatosParaTraslado.Tables("Cotizacion").Rows(0)("Almacen"))
            da.SelectCommand = cmd
            da.Fill(DSDatosParaTraslado, "Almacen")

        End Using

        Return DSDatosParaTraslado

    End Function

    ''' <summary>
    ''' Returns what a sale invoice needs: sale header and detail, taxes, related UUIDs, customs and
    ''' part data per concept, payment data, warehouse, customer and exchange rate. Seven tables
    ''' come from one command keyed by IdVentaE. Warehouse, customer and currency are then taken
    ''' from the first DatosVenta row and drive the remaining lookups. If the sale is not found,
    ''' those lookups still run with 0 and an empty currency.
    ''' </summary>
    Public Function DSDatosParaFacturar40(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As DataSet

        DSDatosParaFacturar40 = New DataSet
        Dim cnAdmin As New OleDb.OleDbConnection
        Dim cnSAT As New OleDb.OleDbConnection
        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0
        Dim FechaDeVenta As Date = Nothing
        Dim HoraDeVenta As Date = Nothing
        Dim Moneda As String = ""

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnAdmin)
        PrepararConexionSAT(cnSAT)

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            ' The @IdVentaE parameter added here stays on the command and is reused by every
            ' procedure filled in this block.
            cmd.CommandText = "sp_DatosVenta"
            cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "DatosVenta")

            cmd.CommandText = "sp_DatosVentaDetalle"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "VentaDetalle")

            cmd.CommandText = "sp_ImpuestosPorVenta"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "VentaImpuestos")

            cmd.CommandText = "sp_DatosUUIDRelacionados"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "UUIDRelacionados")

            cmd.CommandText = "sp_DatosAduanaPorConcepto"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "AduanaXConcepto")

            cmd.CommandText = "sp_DatosPartePorConcepto"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "ParteXConcepto")

            cmd.CommandText = "sp_DatosInformacionAduanaPorParte"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "AduanaXParte")

        End Using

        ' Values come from the first row only. Almacen and Cliente pass through ToString.Trim and
        ' an implicit Integer conversion, while the date and time columns are assigned directly,
        ' so a DBNull in them throws.
        If DSDatosParaFacturar40.Tables("DatosVenta").Rows.Count > 0 Then

            Almacen = DSDatosParaFacturar40.Tables("DatosVenta").Rows(0)("Almacen").ToString.Trim
            Cliente = DSDatosParaFacturar40.Tables("DatosVenta").Rows(0)("Cliente").ToString.Trim
            FechaDeVenta = DSDatosParaFacturar40.Tables("DatosVenta").Rows(0)("Fecha de venta")
            HoraDeVenta = DSDatosParaFacturar40.Tables("DatosVenta").Rows(0)("Hora de venta")
            Moneda = DSDatosParaFacturar40.Tables("DatosVenta").Rows(0)("Moneda")

        End If

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            ' Payment data for the sale is read with @IdAbonoE fixed at 0, and the rows land in
            ' DatosPago.
            cmd.CommandText = "sp_DatosPago40PPD"
            cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            cmd.Parameters.AddWithValue("@IdAbonoE", 0)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "DatosPago")
        End Using

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosAlmacen"
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "Almacen")
        End Using

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosCliente"
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "Cliente")

        End Using

        ' The exchange rate is looked up for the sale's currency at the sale's date and time, so
        ' this must run after DatosVenta has supplied Moneda, FechaDeVenta and HoraDeVenta.
        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaHistorialTipoDeCambioTDM"

            cmd.Parameters.AddWithValue("@Moneda", Moneda)
            ' The date is passed as text in day-month-year order and the time in 24-hour form, as
            ' Format renders them.
            cmd.Parameters.AddWithValue("@Fecha", Format(FechaDeVenta, "dd-MM-yyyy"))
            cmd.Parameters.AddWithValue("@Hora", Format(HoraDeVenta, "HH:mm:ss"))
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40, "TipoDeCambio")

        End Using

        Return DSDatosParaFacturar40

    End Function

    ''' <summary>
    ''' Returns what a payment complement needs for payment IdAbonoE of sale IdVentaE. Rows for the
    ''' previous payment land in PAGDR0 and PAGIRT0, and rows for this payment land in PAGO, PAGDR
    ''' and PAGIRT. Warehouse, customer, sale date and time come from DatosVenta. The currency for
    ''' the exchange rate comes from the payment's MonedaP, so the rate follows the payment currency
    ''' rather than the sale currency.
    ''' </summary>
    Public Function DSDatosParaFacturar40PPD(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer, ByVal IdAbonoE As Integer) As DataSet

        DSDatosParaFacturar40PPD = New DataSet
        Dim cnAdmin As New OleDb.OleDbConnection
        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0
        Dim FechaDeVenta As Date = Nothing
        Dim HoraDeVenta As Date = Nothing
        Dim Moneda As String = ""

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAdmin)

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_DatosVenta"
            cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40PPD, "DatosVenta")
        End Using

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaPAGDRPorIdVentaEeIdAbonoE"
            cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            ' This asks for the previous payment: with IdAbonoE 3, this block fills PAGDR0 and
            ' PAGIRT0 for payment 2, while the block below fills PAGDR and PAGIRT for payment 3.
            ' With IdAbonoE 1 or 0 the value sent is 0 or -1.
            cmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE - 1)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40PPD, "PAGDR0")

            ' The same two parameters stay on the command, so PAGIRT0 uses the same IdAbonoE - 1
            ' as PAGDR0.
            cmd.CommandText = "sp_ConsultaPAGIRTPorIdVentaEeIdAbonoE"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40PPD, "PAGIRT0")
        End Using

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            ' A new command is needed here because the parameters above carry IdAbonoE - 1; this
            ' one carries IdAbonoE itself for all three payment tables.
            cmd.CommandText = "sp_ConsultaPAGOPorIdVentaEeIdAbonoE"
            cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            cmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40PPD, "PAGO")

            cmd.CommandText = "sp_ConsultaPAGDRPorIdVentaEeIdAbonoE"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40PPD, "PAGDR")

            cmd.CommandText = "sp_ConsultaPAGIRTPorIdVentaEeIdAbonoE"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40PPD, "PAGIRT")
        End Using


        ' Unlike the sale invoice, Moneda is not read from DatosVenta here.
        If DSDatosParaFacturar40PPD.Tables("DatosVenta").Rows.Count > 0 Then
            Almacen = DSDatosParaFacturar40PPD.Tables("DatosVenta").Rows(0)("Almacen").ToString.Trim
            Cliente = DSDatosParaFacturar40PPD.Tables("DatosVenta").Rows(0)("Cliente").ToString.Trim
            FechaDeVenta = DSDatosParaFacturar40PPD.Tables("DatosVenta").Rows(0)("Fecha de venta")
            HoraDeVenta = DSDatosParaFacturar40PPD.Tables("DatosVenta").Rows(0)("Hora de venta")
        End If

        ' If no PAGO row exists, Moneda stays empty and the exchange-rate query runs with an empty
        ' currency.
        If DSDatosParaFacturar40PPD.Tables("PAGO").Rows.Count > 0 Then
            Moneda = DSDatosParaFacturar40PPD.Tables("PAGO").Rows(0)("MonedaP")
        End If

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosAlmacen"
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40PPD, "Almacen")
        End Using

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosCliente"
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40PPD, "Cliente")
        End Using

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaHistorialTipoDeCambioTDM"
            cmd.Parameters.AddWithValue("@Moneda", Moneda)
            ' Here the date is passed as text in year-month-day order, with the time in 24-hour
            ' form.
            cmd.Parameters.AddWithValue("@Fecha", Format(FechaDeVenta, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@Hora", Format(HoraDeVenta, "HH:mm:ss"))
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40PPD, "TipoDeCambio")
        End Using

        Return DSDatosParaFacturar40PPD

    End Function

    ''' <summary>
    ''' Returns data for a global invoice: the header DatosF40G by IdFacturaE, then movements, taxes
    ''' and payment data keyed by both IdFacturaE and IdAbonoE. The customer is always
    ''' ClienteGenerico and never one read from the data. The warehouse comes from the first
    ''' movement row.
    ''' </summary>
    Public Function DSDatosParaFacturar40G(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer, ByVal IdAbonoE As Integer,
                                           ByVal ClienteGenerico As Integer) As DataSet

        DSDatosParaFacturar40G = New DataSet
        Dim cnAdmin As New OleDb.OleDbConnection

        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnAdmin)

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosFactura40G"
            cmd.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40G, "DatosF40G")

            cmd.CommandText = "sp_DatosMovimientosFactura40G"
            ' This is added after the first fill, so sp_DatosFactura40G received only @IdFacturaE,
            ' while the three procedures that follow receive both parameters, with @IdAbonoE in
            ' second position.
            cmd.Parameters.AddWithValue("@IdAbonoE", IdAbonoE)
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40G, "DatosMovimientos")

            cmd.CommandText = "sp_DatosImpuestosFactura40G"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40G, "DatosImpuestos")

            cmd.CommandText = "sp_DatosPago40G"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40G, "DatosPago")

        End Using

        ' The Almacen table is only queried, and so only exists, when movements were returned;
        ' callers must check Tables.Contains("Almacen").
        If DSDatosParaFacturar40G.Tables.Contains("DatosMovimientos") Then
            If DSDatosParaFacturar40G.Tables("DatosMovimientos").Rows.Count > 0 Then
                Almacen = DSDatosParaFacturar40G.Tables("DatosMovimientos").Rows(0)("Almacen").ToString.Trim

                Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)

                    Dim da As New OleDb.OleDbDataAdapter

                    Dim cmd As New OleDb.OleDbCommand

                    cmd.Connection = dbconex
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandTimeout = 60
                    cmd.CommandText = "sp_DatosAlmacen"
                    ' AddWithValue first creates the parameter, and the Value assignment on the
                    ' returned parameter then replaces its value, so Almacen is what gets sent.
                    cmd.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
                    da.SelectCommand = cmd
                    da.Fill(DSDatosParaFacturar40G, "Almacen")

                End Using
            End If
        End If

        Using dbconex As OleDbConnection = New OleDbConnection(cnAdmin.ConnectionString)

            Dim da As New OleDb.OleDbDataAdapter

            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosCliente"
            ' Same pattern: the parameter ends up carrying ClienteGenerico.
            cmd.Parameters.AddWithValue("@Cliente", SqlDbType.Int).Value = ClienteGenerico
            da.SelectCommand = cmd
            da.Fill(DSDatosParaFacturar40G, "Cliente")

        End Using

        Return DSDatosParaFacturar40G

    End Function

    ''' <summary>
    ''' Returns a credit note (NDC), its complement, the source invoices it relates to and its
    ''' taxes, all by IdNDCE, and then its warehouse and customer. Unlike the other methods, it
    ''' queries through SqlClient using the connection string that PrepararConexion set on an OleDb
    ''' connection. The warehouse and customer tables are only added when the credit note supplied a
    ''' positive id.
    ''' </summary>
    Public Function DSDatosParaNotaDeCredito40(ByVal BDD As String, ByVal SVR As String, ByVal IdNDCE As Integer) As DataSet

        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0

        DSDatosParaNotaDeCredito40 = New DataSet

        Dim cnAdmin As New OleDb.OleDbConnection
        Dim cnSAT As New OleDb.OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnAdmin)
        PrepararConexionSAT(cnSAT)

        ' SqlCommand passes parameters by name, so the names used here must match the procedures'
        ' parameter names.
        Using dbconex As SqlConnection = New SqlConnection(cnAdmin.ConnectionString.Replace("Provider=SqlOleDB;", ""))

            Dim da As New SqlDataAdapter
            Dim cmd As New SqlCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_DatosNotaDeCredito"
            ' One parameter is shared by all four procedures in this block, since only CommandText
            ' changes between fills.
            cmd.Parameters.AddWithValue("@NotaDeCredito", SqlDbType.Int).Value = IdNDCE
            da.SelectCommand = cmd
            da.Fill(DSDatosParaNotaDeCredito40, "NDC")

            cmd.CommandText = "sp_DatosComplementoNotaDeCredito"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaNotaDeCredito40, "NdCComplemento")

            cmd.CommandText = "sp_InformacionFacturasOrigenTipoI"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaNotaDeCredito40, "FOrigenI")

            cmd.CommandText = "sp_DatosNotaDeCreditoImpuestos"
            da.SelectCommand = cmd
            da.Fill(DSDatosParaNotaDeCredito40, "NdCImpuestos")

        End Using

        If DSDatosParaNotaDeCredito40.Tables.Contains("NDC") Then
            If DSDatosParaNotaDeCredito40.Tables("NDC").Rows.Count > 0 Then
                ' These values are read without ToString, so the columns are converted to Integer
                ' directly, and a DBNull in either throws.
                Almacen = DSDatosParaNotaDeCredito40.Tables("NDC").Rows(0)("Almacen")
                Cliente = DSDatosParaNotaDeCredito40.Tables("NDC").Rows(0)("Cliente")
            End If
        End If

        ' With no credit note row, Almacen stays 0 and no Almacen table is created, rather than
        ' querying with 0 as the sale methods do.
        If Almacen > 0 Then
            Using dbconex As SqlConnection = New SqlConnection(cnAdmin.ConnectionString.Replace("Provider=SqlOleDB;", ""))

                Dim da As New SqlDataAdapter
                Dim cmd As New SqlCommand

                cmd.Connection = dbconex
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 60
                cmd.CommandText = "sp_DatosAlmacen"
                cmd.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
                da.SelectCommand = cmd
                da.Fill(DSDatosParaNotaDeCredito40, "Almacen")

            End Using
        End If

        ' The same rule applies to the customer: the Cliente table exists only when a positive
        ' customer id was found.
        If Cliente > 0 Then

            Using dbconex As SqlConnection = New SqlConnection(cnAdmin.ConnectionString.Replace("Provider=SqlOleDB;", ""))

                Dim da As New SqlDataAdapter
                Dim cmd As New SqlCommand

                cmd.Connection = dbconex
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 60
                cmd.CommandText = "sp_DatosCliente"
                cmd.Parameters.AddWithValue("@Cliente", SqlDbType.Int).Value = Cliente
                da.SelectCommand = cmd
                da.Fill(DSDatosParaNotaDeCredito40, "Cliente")

            End Using

        End If

        Return DSDatosParaNotaDeCredito40

    End Function


    ''' <summary>
    ''' Runs sp_RollBackNotaDeCredito40 for IdNDCE through a data adapter and returns whatever
    ''' result set it yields in the table RBNdC. Fill executes the procedure in full, so calling
    ''' this carries all of the procedure's effects, not only a read. If the procedure returns no
    ''' result set, no RBNdC table is added.
    ''' </summary>
    Public Function DSReversarNotaDeCredito40(ByVal BDD As String, ByVal SVR As String, ByVal IdNDCE As Integer) As DataSet

        DSReversarNotaDeCredito40 = New DataSet
        Dim cnAdmin As New OleDb.OleDbConnection
        Dim cnSAT As New OleDb.OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAdmin)
        PrepararConexionSAT(cnSAT)

        Using dbconex As SqlConnection = New SqlConnection(cnAdmin.ConnectionString.Replace("Provider=SqlOleDB;", ""))

            Dim da As New SqlDataAdapter
            Dim cmd As New SqlCommand

            cmd.Connection = dbconex
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_RollBackNotaDeCredito40"
            cmd.Parameters.AddWithValue("@NotaDeCredito", IdNDCE)
            da.SelectCommand = cmd
            da.Fill(DSReversarNotaDeCredito40, "RBNdC")

        End Using

        Return DSReversarNotaDeCredito40

    End Function


#End Region

End Class
End Namespace
