' Wraps the kardex stored procedures behind one public function each: read a product's entries,
' write, rewrite or delete an entry, and post movements from single operations, inventory counts
' or a whole sale. Every function follows the same order. It stores the database and server names
' in the shared gBDD and gSVR fields, then prepares a connection and a stored-procedure command
' through the shared helpers. It then binds its arguments, opens the connection and hands back the
' data reader from EjecutarLector. The caller owns that reader, and nothing in this class closes
' it. No function keeps state of its own, but each one overwrites gBDD and gSVR for whatever runs
' next.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Common


Namespace clsAVI7N
Public Class clsMantKardex


    ''' <summary>
    ''' Returns what sp_DatosKardexPorProductoYConsecutivo yields for one warehouse, product and
    ''' consecutive number. ConsultaDatosKardexPorProducto makes the same call without the
    ''' consecutive. The reader comes back open and unread, so the caller has to read it and close
    ''' it.
    ''' </summary>
    Public Function ConsultaDatosKardexPorProductoYConsecutivo(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Producto As String, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader

        ' The objects made by the New clauses are dropped here. The connection and command used
        ' from here on are whatever PrepararConexion and PrepararComandoPA leave in these
        ' variables, and the parameter lines below fail if ConsultaCom is still Nothing.
        Conn = Nothing
        ConsultaCom = Nothing


        ' The names go into shared fields rather than being passed on, so they must be set before
        ' PrepararConexion runs. Each call replaces the values left by the previous one, including
        ' calls made from clsMantLeyendas.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_DatosKardexPorProductoYConsecutivo")

        ' OLE DB binds stored-procedure parameters by position, so the order of these calls must
        ' match the procedure's parameter list. The names act only as labels, and a change in
        ' order sends values to the wrong parameters.
        ConsultaCom.Parameters.AddWithValue("@Almacen", Almacen)
        ConsultaCom.Parameters.AddWithValue("@Producto", Producto)
        ConsultaCom.Parameters.AddWithValue("@Consecutivo", Consecutivo)


        ' Every argument is bound before the connection is opened, so an exception while binding
        ' happens before any connection exists.
        AbrirConexion(Conn)

        ' The procedure runs inside ExecuteReader. A failure there closes the connection and is
        ' rethrown, so any exception from opening the connection or from the procedure reaches
        ' the caller.
        Consulta = EjecutarLector(Conn, ConsultaCom)

        ' Assigning to the function name sets the return value, so the caller receives the reader
        ' positioned before its first row.
        ConsultaDatosKardexPorProductoYConsecutivo = Consulta

    End Function


    ''' <summary>
    ''' Takes the same path as the consecutive lookup but binds only warehouse and product, so it
    ''' returns whatever sp_DatosKardexPorProducto yields for that product in that warehouse, which
    ''' may be many rows or none.
    ''' </summary>
    Public Function ConsultaDatosKardexPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Producto As String) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader

        Conn = Nothing
        ConsultaCom = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_DatosKardexPorProducto")

        ConsultaCom.Parameters.AddWithValue("@Almacen", Almacen)
        ConsultaCom.Parameters.AddWithValue("@Producto", Producto)

        AbrirConexion(Conn)

        ' An empty result still produces a reader; its first Read call simply returns False.
        Consulta = EjecutarLector(Conn, ConsultaCom)

        ConsultaDatosKardexPorProducto = Consulta

    End Function


    ''' <summary>
    ''' Sends a complete kardex entry to sp_RegrabarDatosKardex: keys, sequence, type, date and
    ''' time, detail, the entry, exit and stock groups, adjustment and the document fields. Unlike
    ''' GrabarDatosKardex it has no ExistenciasE argument, so its positional list is one value
    ''' shorter.
    ''' </summary>
    Public Function RegrabarDatosKardex(ByVal BDD As String,
                                        ByVal SVR As String,
                                        ByVal Almacen As Integer,
                                        ByVal Producto As String,
                                        ByVal Consecutivo As Integer,
                                        ByVal Secuencia As Integer,
                                        ByVal TipoDeRegistro As Object,
                                        ByVal Fecha As Object,
                                        ByVal Hora As Object,
                                        ByVal Detalle As String,
                                        ByVal EntradasCantidad As Decimal,
                                        ByVal EntradasVU As Decimal,
                                        ByVal EntradasVT As Decimal,
                                        ByVal SalidasCantidad As Decimal,
                                        ByVal SalidasVU As Decimal,
                                        ByVal SalidasVT As Decimal,
                                        ByVal ExistenciasCantidad As Decimal,
                                        ByVal ExistenciasVU As Decimal,
                                        ByVal ExistenciasVT As Decimal,
                                        ByVal Ajuste As Decimal,
                                        ByVal Proveedor As Object,
                                        ByVal Cliente As Object,
                                        ByVal FacturaC As Object,
                                        ByVal LetraFoNC As Object,
                                        ByVal FacturaV As Object,
                                        ByVal LetraFoNV As Object,
                                        ByVal AlmacenV As Object,
                                        ByVal CajaV As Object,
                                        ByVal OperacionV As Object) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader

        Conn = Nothing
        ConsultaCom = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_RegrabarDatosKardex")

        ConsultaCom.Parameters.AddWithValue("@Almacen", Almacen)
        ConsultaCom.Parameters.AddWithValue("@Producto", Producto)
        ConsultaCom.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ConsultaCom.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' The Object arguments are bound as given, with no null handling here. AddWithValue takes
        ' each parameter's type from the runtime value.
        ConsultaCom.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
        ConsultaCom.Parameters.AddWithValue("@Fecha", Fecha)
        ConsultaCom.Parameters.AddWithValue("@Hora", Hora)
        ConsultaCom.Parameters.AddWithValue("@Detalle", Detalle)
        ' Each of the entry, exit and stock groups carries a quantity, a unit value and a total,
        ' all passed through unchanged. Any arithmetic between them, for example quantity 4 at
        ' unit value 2.50 giving total 10.00, is left to the caller or the procedure.
        ConsultaCom.Parameters.AddWithValue("@EntradasCantidad", EntradasCantidad)
        ConsultaCom.Parameters.AddWithValue("@EntradasVU", EntradasVU)
        ConsultaCom.Parameters.AddWithValue("@EntradasVT", EntradasVT)
        ConsultaCom.Parameters.AddWithValue("@SalidasCantidad", SalidasCantidad)
        ConsultaCom.Parameters.AddWithValue("@SalidasVU", SalidasVU)
        ConsultaCom.Parameters.AddWithValue("@SalidasVT", SalidasVT)
        ConsultaCom.Parameters.AddWithValue("@ExistenciasCantidad", ExistenciasCantidad)
        ConsultaCom.Parameters.AddWithValue("@ExistenciasVU", ExistenciasVU)
        ConsultaCom.Parameters.AddWithValue("@ExistenciasVT", ExistenciasVT)
        ConsultaCom.Parameters.AddWithValue("@Ajuste", Ajuste)
        ConsultaCom.Parameters.AddWithValue("@Proveedor", Proveedor)
        ConsultaCom.Parameters.AddWithValue("@Cliente", Cliente)
        ConsultaCom.Parameters.AddWithValue("@FacturaC", FacturaC)
        ConsultaCom.Parameters.AddWithValue("@LetraFoNC", LetraFoNC)
        ConsultaCom.Parameters.AddWithValue("@FacturaV", FacturaV)
        ConsultaCom.Parameters.AddWithValue("@LetraFoNV", LetraFoNV)
        ConsultaCom.Parameters.AddWithValue("@AlmacenV", AlmacenV)
        ConsultaCom.Parameters.AddWithValue("@CajaV", CajaV)
        ConsultaCom.Parameters.AddWithValue("@OperacionV", OperacionV)

        AbrirConexion(Conn)

        ' The write happens when the procedure runs inside this call. The reader is the only
        ' channel back for whatever the procedure selects.
        Consulta = EjecutarLector(Conn, ConsultaCom)

        RegrabarDatosKardex = Consulta

    End Function
    ''' <summary>
    ''' Calls sp_BorrarDatosKardex with the same three keys as the consecutive lookup. The returned
    ''' reader should be closed even when the procedure returns no rows, because it keeps the
    ''' connection busy.
    ''' </summary>
    Public Function BorrarDatosKardex(ByVal BDD As String,
                                      ByVal SVR As String,
                                      ByVal Almacen As Integer,
                                      ByVal Producto As String,
                                      ByVal Consecutivo As Integer) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader

        Conn = Nothing
        ConsultaCom = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_BorrarDatosKardex")

        ConsultaCom.Parameters.AddWithValue("@Almacen", Almacen)
        ConsultaCom.Parameters.AddWithValue("@Producto", Producto)
        ConsultaCom.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(Conn)

        Consulta = EjecutarLector(Conn, ConsultaCom)

        BorrarDatosKardex = Consulta

    End Function


    ''' <summary>
    ''' Writes a kardex entry through sp_GrabarDatosKardex. Its argument list matches
    ''' RegrabarDatosKardex except for ExistenciasE, which sits between ExistenciasCantidad and
    ''' ExistenciasVU.
    ''' </summary>
    Public Function GrabarDatosKardex(ByVal BDD As String,
                                   ByVal SVR As String,
                                   ByVal Almacen As Integer,
                                   ByVal Producto As String,
                                   ByVal Consecutivo As Integer,
                                   ByVal Secuencia As Integer,
                                   ByVal TipoDeRegistro As Object,
                                   ByVal Fecha As Object,
                                   ByVal Hora As Object,
                                   ByVal Detalle As String,
                                   ByVal EntradasCantidad As Decimal,
                                   ByVal EntradasVU As Decimal,
                                   ByVal EntradasVT As Decimal,
                                   ByVal SalidasCantidad As Decimal,
                                   ByVal SalidasVU As Decimal,
                                   ByVal SalidasVT As Decimal,
                                   ByVal ExistenciasCantidad As Decimal,
                                   ByVal ExistenciasE As Decimal,
                                   ByVal ExistenciasVU As Decimal,
                                   ByVal ExistenciasVT As Decimal,
                                   ByVal Ajuste As Decimal,
                                   ByVal Proveedor As Object,
                                   ByVal Cliente As Object,
                                   ByVal FacturaC As Object,
                                   ByVal LetraFoNC As Object,
                                   ByVal FacturaV As Object,
                                   ByVal LetraFoNV As Object,
                                   ByVal AlmacenV As Object,
                                   ByVal CajaV As Object,
                                   ByVal OperacionV As Object) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader


        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_GrabarDatosKardex")

        ConsultaCom.Parameters.AddWithValue("@Almacen", Almacen)
        ConsultaCom.Parameters.AddWithValue("@Producto", Producto)
        ConsultaCom.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ConsultaCom.Parameters.AddWithValue("@Secuencia", Secuencia)
        ConsultaCom.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
        ConsultaCom.Parameters.AddWithValue("@Fecha", Fecha)
        ConsultaCom.Parameters.AddWithValue("@Hora", Hora)
        ConsultaCom.Parameters.AddWithValue("@Detalle", Detalle)
        ConsultaCom.Parameters.AddWithValue("@EntradasCantidad", EntradasCantidad)
        ConsultaCom.Parameters.AddWithValue("@EntradasVU", EntradasVU)
        ConsultaCom.Parameters.AddWithValue("@EntradasVT", EntradasVT)
        ConsultaCom.Parameters.AddWithValue("@SalidasCantidad", SalidasCantidad)
        ConsultaCom.Parameters.AddWithValue("@SalidasVU", SalidasVU)
        ConsultaCom.Parameters.AddWithValue("@SalidasVT", SalidasVT)
        ConsultaCom.Parameters.AddWithValue("@ExistenciasCantidad", ExistenciasCantidad)
        ' ExistenciasE is bound between the stock quantity and the stock unit value. Because
        ' binding is positional, moving this line shifts every later value onto the wrong
        ' procedure parameter.
        ConsultaCom.Parameters.AddWithValue("@ExistenciasE", ExistenciasE)
        ConsultaCom.Parameters.AddWithValue("@ExistenciasVU", ExistenciasVU)
        ConsultaCom.Parameters.AddWithValue("@ExistenciasVT", ExistenciasVT)
        ConsultaCom.Parameters.AddWithValue("@Ajuste", Ajuste)
        ConsultaCom.Parameters.AddWithValue("@Proveedor", Proveedor)
        ConsultaCom.Parameters.AddWithValue("@Cliente", Cliente)
        ConsultaCom.Parameters.AddWithValue("@FacturaC", FacturaC)
        ConsultaCom.Parameters.AddWithValue("@LetraFoNC", LetraFoNC)
        ConsultaCom.Parameters.AddWithValue("@FacturaV", FacturaV)
        ConsultaCom.Parameters.AddWithValue("@LetraFoNV", LetraFoNV)
        ConsultaCom.Parameters.AddWithValue("@AlmacenV", AlmacenV)
        ConsultaCom.Parameters.AddWithValue("@CajaV", CajaV)
        ConsultaCom.Parameters.AddWithValue("@OperacionV", OperacionV)


        AbrirConexion(Conn)

        Consulta = EjecutarLector(Conn, ConsultaCom)

        GrabarDatosKardex = Consulta

    End Function

    ''' <summary>
    ''' Posts one movement with a single quantity, unit value and total plus a movement type string,
    ''' rather than the separate entry, exit and stock groups that GrabarDatosKardex sends.
    ''' </summary>
    Public Function GrabarMovimientoDeKardex(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Producto As String, ByVal TipoDeRegistro As Object, ByVal FechaDeMovimiento As Object, ByVal HoraDeMovimiento As Object, ByVal Detalle As String, ByVal Cantidad As Decimal, ByVal ValorUnitario As Decimal, ByVal ValorTotal As Decimal, ByVal TipoDeMovimiento As String, ByVal Proveedor As Object, ByVal Cliente As Object, ByVal Factura As Object, ByVal LetraFoN As Object, ByVal AlmacenV As Object, ByVal CajaV As Object, ByVal OperacionV As Object) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader

        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_GrabarMovimientoDeKardex")

        ConsultaCom.Parameters.AddWithValue("@Almacen", Almacen)
        ConsultaCom.Parameters.AddWithValue("@Producto", Producto)
        ConsultaCom.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
        ConsultaCom.Parameters.AddWithValue("@FechaDeMovimiento", FechaDeMovimiento)
        ConsultaCom.Parameters.AddWithValue("@HoraDeMovimiento", HoraDeMovimiento)
        ConsultaCom.Parameters.AddWithValue("@Detalle", Detalle)
        ConsultaCom.Parameters.AddWithValue("@Cantidad", Cantidad)
        ConsultaCom.Parameters.AddWithValue("@ValorUnitario", ValorUnitario)
        ConsultaCom.Parameters.AddWithValue("@ValorTotal", ValorTotal)
        ConsultaCom.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)
        ' Unlike the other write methods, the optional supplier, customer, invoice and sale fields
        ' pass through oProcGenerales before binding. ValidaNulosCampoN is used for six of them
        ' and ValidaNulosCampoA for LetraFoN, each called with True.
        ConsultaCom.Parameters.AddWithValue("@Proveedor", oProcGenerales.ValidaNulosCampoN(Proveedor, True))
        ConsultaCom.Parameters.AddWithValue("@Cliente", oProcGenerales.ValidaNulosCampoN(Cliente, True))
        ConsultaCom.Parameters.AddWithValue("@Factura", oProcGenerales.ValidaNulosCampoN(Factura, True))
        ConsultaCom.Parameters.AddWithValue("@LetraFoN", oProcGenerales.ValidaNulosCampoA(LetraFoN, True))
        ConsultaCom.Parameters.AddWithValue("@AlmacenV", oProcGenerales.ValidaNulosCampoN(AlmacenV, True))
        ConsultaCom.Parameters.AddWithValue("@CajaV", oProcGenerales.ValidaNulosCampoN(CajaV, True))
        ConsultaCom.Parameters.AddWithValue("@OperacionV", oProcGenerales.ValidaNulosCampoN(OperacionV, True))


        AbrirConexion(Conn)

        Consulta = EjecutarLector(Conn, ConsultaCom)

        GrabarMovimientoDeKardex = Consulta

    End Function

    ''' <summary>
    ''' Calls sp_GrabarMovimientoDeKardexPorInventario with the same first ten parameters as
    ''' GrabarMovimientoDeKardex and none of the supplier, customer, invoice or sale fields.
    ''' </summary>
    Public Function GrabarMovimientoDeKardexPorInventario(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Producto As String, ByVal TipoDeRegistro As Object, ByVal Fecha As Object, ByVal Hora As Object, ByVal Detalle As String, ByVal Cantidad As Decimal, ByVal ValorUnitario As Decimal, ByVal ValorTotal As Decimal, ByVal TipoDeMovimiento As String) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader

        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_GrabarMovimientoDeKardexPorInventario")

        ConsultaCom.Parameters.AddWithValue("@Almacen", Almacen)
        ConsultaCom.Parameters.AddWithValue("@Producto", Producto)
        ConsultaCom.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
        ' Fecha and Hora are bound under @FechaDeMovimiento and @HoraDeMovimiento; what reaches
        ' the procedure is decided by binding order, not by these names.
        ConsultaCom.Parameters.AddWithValue("@FechaDeMovimiento", Fecha)
        ConsultaCom.Parameters.AddWithValue("@HoraDeMovimiento", Hora)
        ConsultaCom.Parameters.AddWithValue("@Detalle", Detalle)
        ConsultaCom.Parameters.AddWithValue("@Cantidad", Cantidad)
        ConsultaCom.Parameters.AddWithValue("@ValorUnitario", ValorUnitario)
        ConsultaCom.Parameters.AddWithValue("@ValorTotal", ValorTotal)
        ConsultaCom.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)


        AbrirConexion(Conn)

        Consulta = EjecutarLector(Conn, ConsultaCom)

        GrabarMovimientoDeKardexPorInventario = Consulta

    End Function

    ''' <summary>
    ''' Passes only the sale id and the two type values. Which products receive movements, and with
    ''' what quantities, is decided inside sp_GrabarMovimientosAKardexProductosPorVenta, not here.
    ''' </summary>
    Public Function GrabarMovimientosAKardexProductosPorVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal TipoDeRegistro As Object, ByVal TipoDeMovimiento As String) As OleDb.OleDbDataReader

        Dim Conn As New OleDb.OleDbConnection
        Dim ConsultaCom As New OleDb.OleDbCommand
        Dim Consulta As OleDb.OleDbDataReader


        Conn = Nothing
        ConsultaCom = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Conn)
        PrepararComandoPA(Conn, ConsultaCom, "sp_GrabarMovimientosAKardexProductosPorVenta")

        ConsultaCom.Parameters.AddWithValue("@IdVenta", IdVenta)
        ConsultaCom.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
        ConsultaCom.Parameters.AddWithValue("@TipoDeMovimiento", TipoDeMovimiento)

        AbrirConexion(Conn)

        Consulta = EjecutarLector(Conn, ConsultaCom)

        GrabarMovimientosAKardexProductosPorVenta = Consulta

    End Function




End Class
End Namespace
