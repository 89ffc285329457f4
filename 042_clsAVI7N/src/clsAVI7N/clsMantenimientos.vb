' Wraps stored procedures for serial-number records and for offers. Every method follows one
' sequence: copy the database and server names into the shared gBDD and gSVR values, prepare the
' connection and a procedure command through the helpers imported from clsProcGenerales, add the
' arguments as parameters, then open the connection and run the procedure. gBDD and gSVR are
' written on every call and stay set afterwards, so they hold the arguments of the most recent
' call from either class. Most methods return an open OleDbDataReader and leave the reader and its
' connection to the caller. BorrarNumerosDeSeriePorPPFL instead runs without a reader, closes its
' own connection and returns the procedure's return value.
Imports System.Data.OleDb
Imports clsProcGenerales
Namespace clsAVI7N
''' <summary>
''' Groups the serial-number procedures. Each method takes the database name (BDD) and server name
''' (SVR) first and prepares its own connection, so no two calls share one.
''' </summary>
Public Class clsMantNumDeSerie
    Sub New()

    End Sub
    ''' <summary>
    ''' Sends one serial-number record to sp_GrabarNumeroDeSerie: product, serial, invoice series
    ''' and folio, delivery note, supplier and the three status flags. OleDbCommand binds parameters
    ''' by position rather than by name, so moving any of the AddWithValue lines below changes which
    ''' procedure argument receives which value.
    ''' </summary>
    Public Function GrabaNumeroDeSerie(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object, ByVal Serie As Object, ByVal SerieDeFactura As Object, ByVal FolioDeFactura As Object, ByVal Remision As Object, ByVal Proveedor As Object, ByVal Vendido As Boolean, ByVal Devuelto As Boolean, ByVal Cancelado As Boolean) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        ' The objects created in the declarations are dropped here. cmd.Parameters below can only
        ' be used because PrepararConexion and PrepararComandoPA leave usable objects in cnn and
        ' cmd.
        cnn = Nothing : cmd = Nothing

        ' These are assigned before the connection is prepared. They remain set after the method
        ' returns and are shared with every other method in both classes that assigns them.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_GrabarNumeroDeSerie")

        ' AddWithValue infers each parameter's type from the runtime value, so an Object argument
        ' takes whatever type the caller passes. A product code passed as a String and one passed
        ' as an Integer produce differently typed parameters.
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@Serie", Serie)
        cmd.Parameters.AddWithValue("@SerieDeFactura", SerieDeFactura)
        cmd.Parameters.AddWithValue("@FolioDeFactura", FolioDeFactura)
        cmd.Parameters.AddWithValue("@Remision", Remision)
        cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        ' The three flags are declared Boolean, so AddWithValue always types these parameters as
        ' OleDbType.Boolean whatever the caller's source data was.
        cmd.Parameters.AddWithValue("@Vendido", Vendido)
        cmd.Parameters.AddWithValue("@Devuelto", Devuelto)
        cmd.Parameters.AddWithValue("@Cancelado", Cancelado)

        ' The connection is opened only after every parameter is in place, so an exception while
        ' building the command leaves no connection open.
        AbrirConexion(cnn)

        ' The caller owns this reader and must close it. The connection stays open after the
        ' method returns, until the reader is closed.
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes the same arguments in the same positional order as GrabaNumeroDeSerie but runs
    ''' sp_RegrabarNumeroDeSerie.
    ''' </summary>
    Public Function RegrabaNumeroDeSerie(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object, ByVal Serie As Object, ByVal SerieDeFactura As Object, ByVal FolioDeFactura As Object, ByVal Remision As Object, ByVal Proveedor As Object, ByVal Vendido As Boolean, ByVal Devuelto As Boolean, ByVal Cancelado As Boolean) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_RegrabarNumeroDeSerie")

        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@Serie", Serie)
        cmd.Parameters.AddWithValue("@SerieDeFactura", SerieDeFactura)
        cmd.Parameters.AddWithValue("@FolioDeFactura", FolioDeFactura)
        cmd.Parameters.AddWithValue("@Remision", Remision)
        cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmd.Parameters.AddWithValue("@Vendido", Vendido)
        cmd.Parameters.AddWithValue("@Devuelto", Devuelto)
        cmd.Parameters.AddWithValue("@Cancelado", Cancelado)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    Public Function ObtenerNumerosDeSerie(ByVal BDD As String, ByVal SVR As String, ByVal Proveedor As Object, ByVal Producto As Object, ByVal TipoDeRegistro As String) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ObtenerNumerosDeSeriePorProveedorYProducto")

        cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    Public Function ObtenerNumerosDeSerie(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String, ByVal TipoDeRegistro As String) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ObtenerNumerosDeSeriePorProducto")

        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Sends only supplier then product to the procedure that the five-argument
    ''' ObtenerNumerosDeSerie also calls.
    ''' </summary>
    Public Function ObtenerNumerosDeSeriePorProveedorYProducto(ByVal BDD As String, ByVal SVR As String, ByVal Proveedor As Object, ByVal Producto As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ObtenerNumerosDeSeriePorProveedorYProducto")

        cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmd.Parameters.AddWithValue("@Producto", Producto)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Looks up one record by its key. Registro is typed Integer, so the parameter is always sent
    ''' as a 32-bit integer.
    ''' </summary>
    Public Function ObtenerNumeroDeSeriePorLlave(ByVal BDD As String, ByVal SVR As String, ByVal Registro As Integer) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ObtenerNumeroDeSeriePorLlave")

        cmd.Parameters.AddWithValue("@Registro", Registro)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Sends only the product to sp_ObtenerNumerosDeSeriePorProducto. The four-argument
    ''' ObtenerNumerosDeSerie calls the same procedure with one more value.
    ''' </summary>
    Public Function ObtenerNumerosDeSeriePorProducto(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ObtenerNumerosDeSeriePorProducto")

        cmd.Parameters.AddWithValue("@Producto", Producto)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' This method and the next two have the same single-argument shape as
    ''' ObtenerNumerosDeSeriePorProducto and differ only in the procedure they call. Any difference
    ''' in the rows returned therefore comes from the procedure, not from this code.
    ''' </summary>
    Public Function ObtenerNumerosDeSeriePorProductoActivos(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ObtenerNumerosDeSeriePorProductoActivos")

        cmd.Parameters.AddWithValue("@Producto", Producto)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    Public Function ObtenerNumerosDeSeriePorProductoC(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ObtenerNumerosDeSeriePorProductoC")

        cmd.Parameters.AddWithValue("@Producto", Producto)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    Public Function ObtenerNumerosDeSeriePorProductoSC(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ObtenerNumerosDeSeriePorProductoSC")

        cmd.Parameters.AddWithValue("@Producto", Producto)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Filters by product, supplier, invoice number and invoice letter, in that positional order.
    ''' That order differs from the supplier-then-product order used by the PorProveedorYProducto
    ''' methods, so arguments copied from one call to the other must be reordered.
    ''' </summary>
    Public Function ObtenerNumerosDeSeriePorPPFL(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object, ByVal Proveedor As Object, ByVal Factura As Object, ByVal LetraDeFactura As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ObtenerNumerosDeSeriePorPPFL")

        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmd.Parameters.AddWithValue("@Factura", Factura)
        cmd.Parameters.AddWithValue("@LetraDeFactura", LetraDeFactura)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Deletion runs through ExecuteReader like the lookups. The caller gets back whatever rows the
    ''' procedure selects and must still close the reader even when none come back.
    ''' </summary>
    Public Function BorrarNumeroDeSerie(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object, ByVal NumeroDeSerie As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_BorrarNumeroDeSerie")

        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@NumeroDeSerie", NumeroDeSerie)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Runs without a reader and closes its own connection, so the caller only receives a count.
    ''' </summary>
    Public Function BorrarNumerosDeSeriePorPPFL(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object, ByVal Proveedor As Object, ByVal Factura As Object, ByVal LetraFoN As Object) As Long
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_BorrarNumerosDeSeriePorPPFL")

        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmd.Parameters.AddWithValue("@Factura", Factura)
        cmd.Parameters.AddWithValue("@LetraFoN", LetraFoN)

        AbrirConexion(cnn)

        ' Declared outside the Try so the Return after Finally can read it. If ExecuteNonQuery
        ' throws, the exception leaves the method once Finally has run, and no value is returned.
        Dim RegsAfectados As Integer
        Try
            cmd.ExecuteNonQuery()

            ' @RETURN_VALUE is not added in this method, so the lookup depends on
            ' PrepararComandoPA having added it; otherwise the indexer throws. The value is
            ' converted to Integer here and widened to Long on return, so a procedure return of 3
            ' comes back as 3L.
            RegsAfectados = cmd.Parameters("@RETURN_VALUE").Value
        Finally
            ' Runs on success and on failure, so the connection opened above is closed before the
            ' method exits whatever ExecuteNonQuery does.
            CerrarConexion(cnn)
        End Try

        Return RegsAfectados

    End Function
    ''' <summary>
    ''' Sends only the sale id. Which rows change, and to what, is decided by the procedure.
    ''' </summary>
    Public Function ActualizaEstadoNDSxIdVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ActualizaEstadoNDSxIdVenta")

        cmd.Parameters.AddWithValue("@IdVenta", IdVenta)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Sends the same sale id as ActualizaEstadoNDSxIdVenta, followed by an explicit state string
    ''' in second position.
    ''' </summary>
    Public Function ActualizaEstadoDeNumeroDeSerie(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer, ByVal Estado As String) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_ActualizaEstadoDeNumeroDeSerie")

        cmd.Parameters.AddWithValue("@IdVenta", IdVenta)
        cmd.Parameters.AddWithValue("@Estado", Estado)

        AbrirConexion(cnn)

        Return cmd.ExecuteReader()
    End Function
End Class
''' <summary>
''' Groups the offer procedures and follows the same connection sequence as clsMantNumDeSerie. Here
''' gSVR is assigned before gBDD, which changes nothing because both are set before
''' PrepararConexion.
''' </summary>
Public Class clsMantOfertas
    Sub New()

    End Sub
    ''' <summary>
    ''' Fetches one offer by its integer id, sent as the procedure's only parameter.
    ''' </summary>
    Public Function ConsultaDatosOferta(ByVal BDD As String, ByVal SVR As String, ByVal Oferta As Integer) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_DatosOFerta")

        cmd.Parameters.AddWithValue("@IdOferta", Oferta)

        AbrirConexion(cnn)
        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Deletion by offer id returns a reader like the lookup, so the caller must close it even when
    ''' the procedure selects nothing.
    ''' </summary>
    Public Function BorrarDatosOferta(ByVal BDD As String, ByVal SVR As String, ByVal Oferta As Integer) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_BorrarDatosOFerta")

        cmd.Parameters.AddWithValue("@IdOferta", Oferta)


        AbrirConexion(cnn)
        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Sends a new offer as twenty positional values: its scope (warehouse, department, family,
    ''' brand), offer type and discount, two base/promotion tiers, date range, cash-only flag and
    ''' user. Binding is by position, so this order must match sp_GrabarOferta's declaration.
    ''' </summary>
    Public Function GrabarDatosOferta(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal Almacen As Object, ByVal Departamento As Object, ByVal Familia As Object, ByVal Marca As Object, ByVal TipoDeOferta As Integer, ByVal PorcDescuento As Decimal, ByVal CantMaximaPiezas As Decimal, ByVal PiezasBase1 As Decimal, ByVal PiezasPromocion1 As Decimal, ByVal CantMaximaJuegos1 As Decimal, ByVal MenorPrecio1 As Boolean, ByVal PiezasBase2 As Decimal, ByVal PiezasPromocion2 As Decimal, ByVal CantMaximaJuegos2 As Decimal, ByVal MenorPrecio2 As Boolean, ByVal FechaIniciar As Date, ByVal FechaTerminar As Date, ByVal SoloEfectivo As Boolean, ByVal Usuario As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_GrabarOferta")

        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Departamento", Departamento)
        cmd.Parameters.AddWithValue("@Familia", Familia)
        cmd.Parameters.AddWithValue("@Marca", Marca)
        cmd.Parameters.AddWithValue("@TipoDeOferta", TipoDeOferta)
        ' The percentage and piece counts are Decimal, so a value such as 12.5 reaches the
        ' procedure without rounding by this code.
        cmd.Parameters.AddWithValue("@PorcDescuento", PorcDescuento)
        cmd.Parameters.AddWithValue("@CantMaximaPiezas", CantMaximaPiezas)
        cmd.Parameters.AddWithValue("@PiezasBase1", PiezasBase1)
        cmd.Parameters.AddWithValue("@PiezasPromocion1", PiezasPromocion1)
        cmd.Parameters.AddWithValue("@CantMaximaJuegos1", CantMaximaJuegos1)
        cmd.Parameters.AddWithValue("@MenorPrecio1", MenorPrecio1)
        cmd.Parameters.AddWithValue("@PiezasBase2", PiezasBase2)
        cmd.Parameters.AddWithValue("@PiezasPromocion2", PiezasPromocion2)
        cmd.Parameters.AddWithValue("@CantMaximaJuegos2", CantMaximaJuegos2)
        cmd.Parameters.AddWithValue("@MenorPrecio2", MenorPrecio2)
        ' Both dates are sent with their time part as given. Nothing here trims them to midnight
        ' or checks that FechaIniciar falls before FechaTerminar.
        cmd.Parameters.AddWithValue("@FechaIniciar", FechaIniciar)
        cmd.Parameters.AddWithValue("@FechaTerminar", FechaTerminar)
        cmd.Parameters.AddWithValue("@SoloEfectivo", SoloEfectivo)
        cmd.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(cnn)
        Return cmd.ExecuteReader()
    End Function
    ''' <summary>
    ''' Sends the same values as GrabarDatosOferta with IdOferta first, so every later value sits
    ''' one position further along than in GrabarDatosOferta.
    ''' </summary>
    Public Function RegrabarDatosOferta(ByVal BDD As String, ByVal SVR As String, ByVal IdOferta As Integer, ByVal Descripcion As String, ByVal Almacen As Object, ByVal Departamento As Object, ByVal Familia As Object, ByVal Marca As Object, ByVal TipoDeOferta As Integer, ByVal PorcDescuento As Decimal, ByVal CantMaximaPiezas As Decimal, ByVal PiezasBase1 As Decimal, ByVal PiezasPromocion1 As Decimal, ByVal CantMaximaJuegos1 As Decimal, ByVal MenorPrecio1 As Boolean, ByVal PiezasBase2 As Decimal, ByVal PiezasPromocion2 As Decimal, ByVal CantMaximaJuegos2 As Decimal, ByVal MenorPrecio2 As Boolean, ByVal FechaIniciar As Date, ByVal FechaTerminar As Date, ByVal SoloEfectivo As Boolean, ByVal Usuario As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_RegrabarOferta")

        cmd.Parameters.AddWithValue("@IdOferta", IdOferta)
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Departamento", Departamento)
        cmd.Parameters.AddWithValue("@Familia", Familia)
        cmd.Parameters.AddWithValue("@Marca", Marca)
        cmd.Parameters.AddWithValue("@TipoDeOferta", TipoDeOferta)
        cmd.Parameters.AddWithValue("@PorcDescuento", PorcDescuento)
        cmd.Parameters.AddWithValue("@CantMaximaPiezas", CantMaximaPiezas)
        cmd.Parameters.AddWithValue("@PiezasBase1", PiezasBase1)
        cmd.Parameters.AddWithValue("@PiezasPromocion1", PiezasPromocion1)
        cmd.Parameters.AddWithValue("@CantMaximaJuegos1", CantMaximaJuegos1)
        cmd.Parameters.AddWithValue("@MenorPrecio1", MenorPrecio1)
        cmd.Parameters.AddWithValue("@PiezasBase2", PiezasBase2)
        cmd.Parameters.AddWithValue("@PiezasPromocion2", PiezasPromocion2)
        cmd.Parameters.AddWithValue("@CantMaximaJuegos2", CantMaximaJuegos2)
        cmd.Parameters.AddWithValue("@MenorPrecio2", MenorPrecio2)
        cmd.Parameters.AddWithValue("@FechaIniciar", FechaIniciar)
        cmd.Parameters.AddWithValue("@FechaTerminar", FechaTerminar)
        cmd.Parameters.AddWithValue("@SoloEfectivo", SoloEfectivo)
        cmd.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(cnn)
        Return cmd.ExecuteReader()
    End Function
    Public Function ActualizarRegistroDeArticulo(ByVal BDD As String, ByVal SVR As String, ByVal IdOferta As Integer, ByVal Descripcion As Object, ByVal Almacen As Integer, ByVal Departamento As Object, ByVal Familia As Object, ByVal Marca As Object, ByVal TipoDeOferta As Integer, ByVal PorcDescuento As Decimal, ByVal CantMaximaPiezas As Decimal, ByVal PiezasBase1 As Decimal, ByVal PiezasPromocion1 As Decimal, ByVal CantMaximaJuegos1 As Decimal, ByVal MenorPrecio1 As Boolean, ByVal PiezasBase2 As Decimal, ByVal PiezasPromocion2 As Decimal, ByVal CantMaximaJuegos2 As Decimal, ByVal MenorPrecio2 As Boolean, ByVal FechaIniciar As Date, ByVal FechaTerminar As Date, ByVal SoloEfectivo As Boolean, ByVal Usuario As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn = Nothing : cmd = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cnn)

        PrepararComandoPA(cnn, cmd, "sp_GrabaActualizaOfertaMarca")

        cmd.Parameters.AddWithValue("@IdOferta", IdOferta)
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Departamento", Departamento)
        cmd.Parameters.AddWithValue("@Familia", Familia)
        cmd.Parameters.AddWithValue("@Marca", Marca)
        cmd.Parameters.AddWithValue("@TipoDeOferta", TipoDeOferta)
        cmd.Parameters.AddWithValue("@Porcentaje", PorcDescuento)
        cmd.Parameters.AddWithValue("@CantidadMaximaDePiezas", CantMaximaPiezas)
        cmd.Parameters.AddWithValue("@PiezasBase1", PiezasBase1)
        cmd.Parameters.AddWithValue("@PiezasPromocion1", PiezasPromocion1)
        cmd.Parameters.AddWithValue("@CantidadMaximaDeJuegos1", CantMaximaJuegos1)
        cmd.Parameters.AddWithValue("@AplicaAlDeMenorPrecio1", MenorPrecio1)
        cmd.Parameters.AddWithValue("@PiezasBase2", PiezasBase2)
        cmd.Parameters.AddWithValue("@PiezasPromocion2", PiezasPromocion2)
        cmd.Parameters.AddWithValue("@CantidadMaximaDeJuegos2", CantMaximaJuegos2)
        cmd.Parameters.AddWithValue("@AplicaAlDeMenorPrecio2", MenorPrecio2)
        cmd.Parameters.AddWithValue("@FechaDeInicio", FechaIniciar)
        cmd.Parameters.AddWithValue("@FechaDeFin", FechaTerminar)
        cmd.Parameters.AddWithValue("@SoloEfectivo", SoloEfectivo)

        AbrirConexion(cnn)
        Return cmd.ExecuteReader()
    End Function
End Class
End Namespace
