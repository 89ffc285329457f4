Imports System.Data.OleDb
Namespace teldeLin
''' <summary>
''' Holds one public function per database procedure, and every function runs the same steps in the
''' same order. It copies BDD and SVR into the shared gSVR and gBDD, builds the connection and
''' command, adds the parameters, opens the connection, runs ExecuteReader and hands the reader to
''' the caller. The class keeps no fields of its own, so any instance can serve any call. The only
''' state that outlives a call is gSVR and gBDD, which each call overwrites with its own arguments.
''' </summary>
Public Class clsMantInventarios
    ''' <summary>
    ''' Runs sp_TiposDeinventarioN with no parameters and returns the open reader over its rows. It
    ''' differs from ConsultaTiposDeInventarioA only in the procedure name.
    ''' </summary>
    Public Function ConsultaTiposDeInventarioN(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        ' The objects created by New are dropped here. dtcProcedimiento is Nothing at this point
        ' and is used right after PrepararComandoPA, so PrepararConexion and PrepararComandoPA
        ' must assign these variables through ByRef arguments, or the next use would throw
        ' NullReferenceException.
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        ' These globals are overwritten on every call in this class. The last BDD and SVR passed
        ' to any method stay in effect for any later code that reads gSVR or gBDD.
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_TiposDeinventarioN")
        ' Parameters are only sent when the command runs, so it does not matter that they are
        ' added before the connection is opened.
        AbrirConexion(dtcCnn)
        ' ExecuteReader is called with CommandBehavior.CloseConnection, so closing the returned
        ' reader also closes the connection. Any exception from the procedure reaches the caller
        ' unhandled.
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function
    ''' <summary>
    ''' Same steps as ConsultaTiposDeInventarioN, but it runs sp_TiposDeinventarioA and returns that
    ''' reader.
    ''' </summary>
    Public Function ConsultaTiposDeInventarioA(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_TiposDeinventarioA")
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function
    ''' <summary>
    ''' Returns the shelves of one warehouse within one count, from
    ''' sp_AnaquelesPorInventarioConTotales, keyed by Almacen and IdInventarioE.
    ''' </summary>
    Public Function ConsultaAnaquelesPorInventario(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdInventarioE As Integer) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_AnaquelesPorInventarioConTotales")
        ' OleDbCommand binds parameters by position and ignores their names, so the order of these
        ' AddWithValue calls must match the order in which the procedure declares its parameters.
        ' Swapping two lines silently swaps their values.
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function
    ''' <summary>
    ''' Returns the products on one shelf, located by warehouse, count, nave, zone and shelf
    ''' (Anaquel), all sent as Integer to sp_ProductosPorAINZA.
    ''' </summary>
    Public Function ConsultaProductosPorAINZA(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdInventarioE As Integer, ByVal Nave As Integer, ByVal Zona As Integer, ByVal Anaquel As Integer) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_ProductosPorAINZA")
        ' The five keys go in the order Almacen, IdInventarioE, Nave, Zona, Anaquel.
        ' ProductosPorAnaquelInventario calls the same procedure with this same order.
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@Nave", Nave)
        dtcProcedimiento.Parameters.AddWithValue("@Zona", Zona)
        dtcProcedimiento.Parameters.AddWithValue("@Anaquel", Anaquel)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function
    ''' <summary>
    ''' No return type is declared, so the function returns Object. The caller gets the
    ''' OleDbDataReader typed as Object and must cast it to use it under Option Strict On.
    ''' </summary>
    Public Function NavesPorAlmacenInventario(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdInventarioE As Integer)
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        ' Lists the naves of a warehouse for one count. Both keys are passed in the order Almacen,
        ' IdInventarioE.
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_NavesPorAI")
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function
    ''' <summary>
    ''' Narrows the list of NavesPorAlmacenInventario to the zones of one nave. Like that function,
    ''' it returns Object holding the reader.
    ''' </summary>
    Public Function ZonasPorAlmacenInventarioNave(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdInventarioE As Integer, ByVal Nave As Integer)
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_ZonasPorAIN")
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@Nave", Nave)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function
    Public Function AnaquelesPorInventarioNaveZona(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdInventarioE As Integer, ByVal Nave As Integer, ByVal Zona As Integer)
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_AnaquelesPorAINZ")
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@Inventario", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@Nave", Nave)
        dtcProcedimiento.Parameters.AddWithValue("@Zona", Zona)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function
    ''' <summary>
    ''' Runs the same sp_ProductosPorAINZA as ConsultaProductosPorAINZA with the values in the same
    ''' positions, so both return the same rows for the same arguments. This one is typed Object
    ''' instead of OleDbDataReader.
    ''' </summary>
    Public Function ProductosPorAnaquelInventario(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdInventarioE As Integer, ByVal Nave As Integer, ByVal Zona As Integer, ByVal Anaquel As Integer)
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_ProductosPorAINZA")
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@Inventario", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@Nave", Nave)
        dtcProcedimiento.Parameters.AddWithValue("@Zona", Zona)
        dtcProcedimiento.Parameters.AddWithValue("@Anaquel", Anaquel)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function
    ''' <summary>
    ''' Adds a counted product with its quantity and user to a shelf of a count. Here IdInventarioE
    ''' comes before Almacen, the reverse of the read functions, so the argument order must follow
    ''' spAgregarProductoAInventarioANZA and not the other functions.
    ''' </summary>
    Public Function AgregarProductoAInventario(ByVal BDD As String, ByVal SVR As String, ByVal IdInventarioE As Integer, ByVal Almacen As Integer, ByVal Nave As Integer, ByVal Zona As Integer, ByVal Anaquel As Integer, ByVal Producto As Object, ByVal Cantidad As Decimal, ByVal Usuario As String) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "spAgregarProductoAInventarioANZA")
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@Nave", Nave)
        dtcProcedimiento.Parameters.AddWithValue("@Zona", Zona)
        dtcProcedimiento.Parameters.AddWithValue("@Anaquel", Anaquel)
        ' Producto is Object, so AddWithValue takes the parameter type from the runtime value. For
        ' example, a String code is sent as text and an Integer as an integer, so the caller must
        ' pass the type the procedure expects.
        dtcProcedimiento.Parameters.AddWithValue("@Producto", Producto)
        ' Cantidad is Decimal, so fractional quantities such as 2.5 are sent exactly rather than
        ' as a floating-point value.
        dtcProcedimiento.Parameters.AddWithValue("@Cantidad", Cantidad)
        dtcProcedimiento.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Reads the data of one count. Inventario is Long, so AddWithValue sends it as a 64-bit
    ''' BigInt, while the other functions send the count key as a 32-bit Integer.
    ''' </summary>
    Public Function ConsultaDatosInventario(ByVal BDD As String, ByVal SVR As String, ByVal Inventario As Long) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_DatosInventario")
        dtcProcedimiento.Parameters.AddWithValue("@Inventario", Inventario)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Reads the detail lines of one count, keyed by IdInventarioE as an Integer.
    ''' </summary>
    Public Function ConsultaDatosInventarioDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdInventarioE As Integer) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_DatosInventarioDetalle")
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function
    
    ''' <summary>
    ''' Opens a new count by running sp_GrabaInventarioE with warehouse, date, description, type and
    ''' the opening user. The result of the procedure comes back through the returned reader.
    ''' </summary>
    Public Function GrabarDatosInventario(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Fecha As Object, ByVal Descripcion As String, ByVal TipoDeInventario As String, ByVal Usuario As String) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection

        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        ' Same global assignment as the other functions, written on two lines. It has the same
        ' effect as the colon form.
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_GrabaInventarioE")
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        ' Fecha is Object, so its parameter type follows the value. A Date is sent as a date-time
        ' value, while a String is sent as text and left to the server to convert.
        dtcProcedimiento.Parameters.AddWithValue("@Fecha", Fecha)
        dtcProcedimiento.Parameters.AddWithValue("@Descripcion", Descripcion)
        dtcProcedimiento.Parameters.AddWithValue("@TipoDeInventario", TipoDeInventario)
        ' Usuario is sent as @UsuarioApertura, the fifth position of the procedure.
        dtcProcedimiento.Parameters.AddWithValue("@UsuarioApertura", Usuario)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Adds one shelf to a count. The order here is Almacen then IdInventarioE, while
    ''' BorrarDatosInventarioA, which takes the same five keys, sends IdInventarioE first.
    ''' </summary>
    Public Function GrabarInventarioAnaquel(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdInventarioE As Integer, ByVal Nave As Integer, ByVal Zona As Integer, ByVal Anaquel As Integer) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection

        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_GrabaAnaquelInventarioE")
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@Nave", Nave)
        dtcProcedimiento.Parameters.AddWithValue("@Zona", Zona)
        dtcProcedimiento.Parameters.AddWithValue("@Anaquel", Anaquel)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Records a stock adjustment for one detail line of a count, linked to a purchase by IdCompraE
    ''' and IdCompraD. It sends both the quantity added and the quantity subtracted, each with its
    ''' own reason, next to the system stock. Unlike the other functions, it catches errors from the
    ''' procedure itself.
    ''' </summary>
    Public Function GrabarMovimientoPorInventario(ByVal BDD As String, ByVal SVR As String, ByVal IdInventarioE As Integer, ByVal IdInventarioD As Integer, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Fecha As Object, ByVal ExistenciaSistema As Decimal, ByVal CantidadAgregada As Decimal, ByVal MotivoAgregar As Object, ByVal CantidadRestada As Decimal, ByVal MotivoRestar As Object, ByVal Usuario As String) As OleDbDataReader
        ' Starts as Nothing so that the failure path in the Catch block returns Nothing instead of
        ' an unassigned reader.
        Dim dtrDatos As OleDbDataReader = Nothing
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection

        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_GrabarMovimientoPorInventario")
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioD", IdInventarioD)
        dtcProcedimiento.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        dtcProcedimiento.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        dtcProcedimiento.Parameters.AddWithValue("@Fecha", Fecha)
        dtcProcedimiento.Parameters.AddWithValue("@ExistenciaSistema", ExistenciaSistema)
        dtcProcedimiento.Parameters.AddWithValue("@CantidadAgregada", CantidadAgregada)
        ' MotivoAgregar and MotivoRestar are Object, so each reason goes out with the type of
        ' whatever value the caller passes, in the same way as Fecha.
        dtcProcedimiento.Parameters.AddWithValue("@MotivoDeAgregar", MotivoAgregar)
        dtcProcedimiento.Parameters.AddWithValue("@CantidadRestada", CantidadRestada)
        dtcProcedimiento.Parameters.AddWithValue("@MotivoDeRestar", MotivoRestar)
        dtcProcedimiento.Parameters.AddWithValue("@Usuario", Usuario)
        ' AbrirConexion lies outside the Try, so a failure to open the connection still propagates
        ' to the caller. Only errors raised by ExecuteReader are caught.
        AbrirConexion(dtcCnn)
        Try
            dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Catch exc As Exception
            ' The message box blocks the calling thread until the user closes it. The function
            ' then returns Nothing, so callers must test the result for Nothing before reading
            ' from it.
            dtcCnn.Close()
            MsgBox("Error al registrar movimiento por inventario. " & exc.Message, MsgBoxStyle.Critical, "ERROR AL REGISTRAR MOVIMIENTO POR INVENTARIO")
        End Try
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Sends the same fields as GrabarDatosInventario, with IdInventarioE first, to
    ''' sp_RegrabaInventarioE, and returns its reader. The position of each value depends on that
    ''' procedure's parameter list.
    ''' </summary>
    Public Function RegrabarDatosInventario(ByVal BDD As String, ByVal SVR As String, ByVal IdInventarioE As Integer, ByVal Almacen As Integer, ByVal Fecha As Object, ByVal Descripcion As String, ByVal TipoDeInventario As String, ByVal Usuario As String) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection

        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_RegrabaInventarioE")
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@Fecha", Fecha)
        dtcProcedimiento.Parameters.AddWithValue("@Descripcion", Descripcion)
        dtcProcedimiento.Parameters.AddWithValue("@TipoDeInventario", TipoDeInventario)
        dtcProcedimiento.Parameters.AddWithValue("@UsuarioApertura", Usuario)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Runs sp_BorrarInventario for a whole count, identified only by IdInventarioE.
    ''' </summary>
    Public Function BorrarDatosInventario(ByVal BDD As String, ByVal SVR As String, ByVal IdInventarioE As Integer) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection

        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_BorrarInventario")
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Targets a single detail line, identified by the pair IdInventarioE and IdInventarioD.
    ''' </summary>
    Public Function BorrarDatosInventarioD(ByVal BDD As String, ByVal SVR As String, ByVal IdInventarioE As Integer, ByVal IdInventarioD As Integer) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection

        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_BorrarInventarioD")
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioD", IdInventarioD)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Targets one shelf of a count, sending IdInventarioE first and then Almacen, Nave, Zona and
    ''' Anaquel.
    ''' </summary>
    Public Function BorrarDatosInventarioA(ByVal BDD As String, ByVal SVR As String, ByVal IdInventarioE As Integer, ByVal Almacen As Integer, ByVal Nave As Integer, ByVal Zona As Integer, ByVal Anaquel As Integer) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection

        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_BorrarInventarioA")
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@Almacen", Almacen)
        dtcProcedimiento.Parameters.AddWithValue("@Nave", Nave)
        dtcProcedimiento.Parameters.AddWithValue("@Zona", Zona)
        dtcProcedimiento.Parameters.AddWithValue("@Anaquel", Anaquel)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Takes the same key pair as BorrarDatosInventarioD but runs sp_BorrarMovimientoInventario, so
    ''' the two calls act through different procedures.
    ''' </summary>
    Public Function BorrarMovimientoInventario(ByVal BDD As String, ByVal SVR As String, ByVal IdInventarioE As Integer, ByVal IdInventarioD As Integer) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection

        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "sp_BorrarMovimientoInventario")
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioD", IdInventarioD)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function

    ''' <summary>
    ''' Sends a product, quantity and user against one existing detail line, given by IdInventarioE
    ''' and IdInventarioD, to spVerificaProductoAInventarioANZA. As in AgregarProductoAInventario,
    ''' Producto takes its type from its runtime value.
    ''' </summary>
    Public Function VerificaProductoAInventario(ByVal BDD As String, ByVal SVR As String, ByVal IdInventarioE As Integer, ByVal IdInventarioD As Integer, ByVal Producto As Object, ByVal Cantidad As Decimal, ByVal Usuario As String) As OleDbDataReader
        Dim dtrDatos As OleDbDataReader
        Dim dtcProcedimiento As New OleDbCommand
        Dim dtcCnn As New OleDbConnection
        dtcCnn = Nothing
        dtcProcedimiento = Nothing
        gSVR = SVR : gBDD = BDD
        PrepararConexion(dtcCnn)
        PrepararComandoPA(dtcCnn, dtcProcedimiento, "spVerificaProductoAInventarioANZA")
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)
        dtcProcedimiento.Parameters.AddWithValue("@IdInventarioD", IdInventarioD)
        dtcProcedimiento.Parameters.AddWithValue("@Producto", Producto)
        dtcProcedimiento.Parameters.AddWithValue("@Cantidad", Cantidad)
        dtcProcedimiento.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(dtcCnn)
        dtrDatos = dtcProcedimiento.ExecuteReader(CommandBehavior.CloseConnection)
        Return dtrDatos
    End Function


End Class
End Namespace
