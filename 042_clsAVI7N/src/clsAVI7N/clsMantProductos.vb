' Runs the product-related stored procedures of one database through OleDb, mostly one public
' method per procedure. Every method stores its server and database arguments in gSVR and gBDD,
' lets PrepararConexion build the connection, and then takes one of two paths. Reader methods bind
' their parameters by position, open the connection and return a live OleDbDataReader. DataSet
' methods copy the connection string into a Using block and let OleDbDataAdapter.Fill open and
' close it once for each table. The Registrar web methods read a Resultado column of "OK" or "NOK"
' after each call. The two DSDatosProductoVenta methods chain several procedures, feeding the
' purchase keys and client price list taken from earlier tables into the later calls.
Imports clsProcGenerales
Imports clsAVI7N

Namespace clsAVI7N
''' <summary>
''' Product data access. Reader methods return an open OleDbDataReader the caller must close.
''' DataSet methods fill named tables on short-lived connections. The Registrar methods return a
''' Boolean and show a message box for each element the database rejects.
''' </summary>
Public Class clsMantProductos

    ''' <summary>
    ''' This is the only instance field, and only some of the Grabar, Regrabar and Actualizar
    ''' methods use it, to pass optional values through ValidaNulosCampoA for text and
    ''' ValidaNulosCampoN for numbers before binding them. Connection targets are not kept on the
    ''' instance. Each method writes them into gBDD and gSVR, so whichever method ran last decides
    ''' what the next PrepararConexion call connects to.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' OleDb binds parameters by position, not by name. In every method of this class, the order of
    ''' the AddWithValue calls must match the procedure's parameter list, whatever names the
    ''' parameters are given. Proveedor is accepted here but is not added to the command.
    ''' </summary>
    Public Function BuscarProductosCondicionado(BDD As String, SVR As String, Almacen As Integer, Proveedor As Integer, Condiciones As Object, Filtros As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        ' Both variables reach PrepararConexion and PrepararComandoPA as Nothing. The calls that
        ' follow therefore depend on those helpers handing the connection and the command back
        ' through their arguments. Every reader-returning method in this class repeats this
        ' pattern.
        Conn = Nothing
        Comm = Nothing
        ' PrepararConexion receives no server or database of its own. gBDD and gSVR are therefore
        ' assigned first in every method, and that order must be kept.
        gBDD = BDD
        gSVR = SVR
        ' PrepararComandoPA is handed Conn, so PrepararConexion has to run first. Swapping the two
        ' calls would give the command builder a connection that is still Nothing.
        PrepararConexion(Conn)
        ' Parameters are added only after PrepararComandoPA has produced the command for the named
        ' procedure. They are bound when the command executes, so nothing reaches the database
        ' until ExecuteReader runs.
        PrepararComandoPA(Conn, Comm, "sp_BuscarProductosCondicionado")
        ' Almacen is an Integer, so AddWithValue types it as a 32-bit integer parameter.
        ' Condiciones and Filtros are Objects and take their parameter type from whatever runtime
        ' value the caller passes, which may be DBNull.Value.
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Condiciones", Condiciones)
        Comm.Parameters.AddWithValue("@Filtros", Filtros)
        ' The connection is opened only after every parameter is in place. ExecuteReader below
        ' fails if AbrirConexion has not opened it by then.
        AbrirConexion(Conn)
        ' ExecuteReader requires an open connection, so the connection is open when this reader is
        ' returned. It is called without CommandBehavior.CloseConnection. Closing the reader
        ' leaves the connection open, and nothing in this class closes either one. The caller owns
        ' both.
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Calls sp_CantidadDeProductos with no parameters, so only gBDD and gSVR decide where it runs.
    ''' The count, in whatever shape the procedure returns it, is read by the caller from the
    ''' returned reader, and the caller must close that reader.
    ''' </summary>
    Public Function CantidadDeProductos(BDD As String, SVR As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_CantidadDeProductos")
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Identifies one purchase line by the pair IdCompraE and IdCompraD, sent in that order.
    ''' Passing the two swapped binds each value to the other's slot, and nothing here detects it.
    ''' </summary>
    Public Function ConsultaDatosProducto(BDD As String, SVR As String, IdCompraE As Integer, IdCompraD As Integer) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_DatosProducto")
        Comm.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        Comm.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    Public Function ConsultaDatosProductoXCDB(BDD As String, SVR As String, Producto As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_DatosProductoXCDB")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Almacen is a Long here, so AddWithValue types it as a 64-bit integer, while the SC variants
    ''' further down take an Integer. This method and ConsultaProductosPorAlmacenYNombre differ only
    ''' in the procedure they name.
    ''' </summary>
    Public Function ConsultaProductosPorAlmacenYNumero(BDD As String, SVR As String, Almacen As Long) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosPorAlmacenYNumero")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' The call is otherwise identical to the one above, so any difference in the rows returned
    ''' comes from sp_ProductosPorAlmacenYNombre itself.
    ''' </summary>
    Public Function ConsultaProductosPorAlmacenYNombre(BDD As String, SVR As String, Almacen As Long) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosPorAlmacenYNombre")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Unlike BuscarProductosCondicionado, this method does bind its supplier, as the second value
    ''' after the warehouse. Both values are Longs and become 64-bit integer parameters.
    ''' </summary>
    Public Function ConsultaProductosConStockMinimo(BDD As String, SVR As String, Almacen As Long, Proveedor As Long) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosPorAlmacenConStockMinimo")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Proveedor", Proveedor)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Six filters are bound in the order Almacen, Marca, Departamento, Familia, Proveedor,
    ''' Descripcion. The five Longs become 64-bit integer parameters and Descripcion becomes a text
    ''' parameter. How a zero or empty filter is treated is decided inside
    ''' sp_ProductosConStockMinimoAMDFP.
    ''' </summary>
    Public Function ConsultaProductosConStockMinimoAMDFP(BDD As String, SVR As String, Almacen As Long, Marca As Long, Departamento As Long, Familia As Long, Proveedor As Long, Descripcion As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosConStockMinimoAMDFP")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Marca", Marca)
        Comm.Parameters.AddWithValue("@Departamento", Departamento)
        Comm.Parameters.AddWithValue("@Familia", Familia)
        Comm.Parameters.AddWithValue("@Proveedor", Proveedor)
        Comm.Parameters.AddWithValue("@Descripcion", Descripcion)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Takes only the warehouse. The stock rule applied to it belongs to
    ''' sp_ProductosParaTraspasosConStockMinimo, and the caller reads the rows from the returned
    ''' reader.
    ''' </summary>
    Public Function ProductosParaTraspasosConStockMinimo(BDD As String, SVR As String, Almacen As Long) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosParaTraspasosConStockMinimo")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Desde and Hasta values are passed as given. Nothing here checks that Desde is not greater
    ''' than Hasta.
    ''' </summary>
    Public Function ConsProducPorAlmDeptoFamYProduc(BDD As String, SVR As String, Almacen As Long, DepartamentoDesde As Integer, DepartamentoHasta As Integer, FamiliaDesde As Integer, FamiliaHasta As Integer, ProductoDesde As String, ProductoHasta As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        ' The rows come from sp_EtiquetasPorAlmacenDepartamentoFamiliaYProd. The seven values are
        ' bound as the warehouse followed by three Desde and Hasta pairs, for department, family
        ' and then product. The product bounds are text, so any range comparison on them happens
        ' inside the procedure.
        PrepararComandoPA(Conn, Comm, "sp_EtiquetasPorAlmacenDepartamentoFamiliaYProd")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@DepartamentoDesde", DepartamentoDesde)
        Comm.Parameters.AddWithValue("@DepartamentoHasta", DepartamentoHasta)
        Comm.Parameters.AddWithValue("@FamiliaDesde", FamiliaDesde)
        Comm.Parameters.AddWithValue("@FamiliaHasta", FamiliaHasta)
        Comm.Parameters.AddWithValue("@ProductoDesde", ProductoDesde)
        Comm.Parameters.AddWithValue("@ProductoHasta", ProductoHasta)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Filters by department and family only. No warehouse value is bound, so the rows are not
    ''' restricted by warehouse at this layer.
    ''' </summary>
    Public Function ConsultaProductosPorDepartamentoYFamiliaSC(BDD As String, SVR As String, Departamento As Integer, Familia As Integer) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ConsultaProductosPorDepartamentoYFamiliaSC")
        Comm.Parameters.AddWithValue("@Departamento", Departamento)
        Comm.Parameters.AddWithValue("@Familia", Familia)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Integer counterpart of ConsultaProductosPorAlmacenYNumero, with the same kind of warehouse
    ''' filter, a different procedure and a 32-bit integer parameter.
    ''' </summary>
    Public Function ConsultaProductosPorAlmacenYNumeroSC(BDD As String, SVR As String, Almacen As Integer) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosPorAlmacenYNumeroSC")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Integer counterpart of ConsultaProductosPorAlmacenYNombre, calling
    ''' sp_ProductosPorAlmacenYNombreSC with the warehouse as its only value.
    ''' </summary>
    Public Function ConsultaProductosPorAlmacenYNombreSC(BDD As String, SVR As String, Almacen As Integer) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosPorAlmacenYNombreSC")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' The dates are sent as strings, not DateTime, so their text must be in a form the procedure
    ''' can convert.
    ''' </summary>
    Public Function ConsultaPreciosModificadosDeProductosPorAlmacen(BDD As String, SVR As String, Almacen As Long, FechaDesde As String, FechaHasta As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ConsultaPreciosDeProductosModificados")
        ' The warehouse is bound first as a 64-bit integer. The two date strings follow as text
        ' parameters in FechaDesde, FechaHasta order, and nothing here checks that they form a
        ' valid range.
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        Comm.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' CadenaDeBusqueda is typed String, so a caller with no search text can pass Nothing or an
    ''' empty string but not DBNull.Value. ConsultaProductosPorProdDescYCodBarSC takes its search
    ''' value as an Object instead.
    ''' </summary>
    Public Function ConsultaProductosPorAlmacenProductoYPVSC(BDD As String, SVR As String, Almacen As Long, CadenaDeBusqueda As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosPorAlmacenProductoYPVSC")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@CadenaDeBusqueda", CadenaDeBusqueda)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' CadenaDeBusqueda is an Object, so it can carry DBNull.Value.
    ''' </summary>
    Public Function ConsultaProductosPorProdDescYCodBarSC(BDD As String, SVR As String, Almacen As Integer, CadenaDeBusqueda As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosPorProdDescYCodBarSC")
        ' Almacen is an Integer here, unlike the Long in ConsultaProductosPorAlmacenProductoYPVSC,
        ' so the two searches send differently typed warehouse parameters.
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@CadenaDeBusqueda", CadenaDeBusqueda)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Purchase record (IdCompraE, IdCompraD) of a product in a warehouse, as ucBuscarXP reads it.
    ''' </summary>
    Public Function ConsultaIdCompraEyDPorProducto(BDD As String, SVR As String, Almacen As Integer, Producto As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ConsultaIdCompraEyDPorProducto")
        ' The warehouse is bound before the product. Producto is an Object, so it reaches the
        ' procedure as text, a number or DBNull.Value depending on what the caller passes.
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Single lookup through sp_ConsultaProductosPorProducto. Producto is an Object and is bound
    ''' with whatever runtime type it carries.
    ''' </summary>
    Public Function ConsultaProductosPorProducto(BDD As String, SVR As String, Producto As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ConsultaProductosPorProducto")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' The products an offer can be applied to, each once (053 ucOfertaPorcentual, ucOferta).
    ''' </summary>
    Public Function ConsultaProductosUnicosParaOfertar(BDD As String, SVR As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        ' No parameters are bound. Any scoping of the products offered is decided entirely inside
        ' sp_ConsultaProductosUnicosParaOfertar.
        PrepararComandoPA(Conn, Comm, "sp_ConsultaProductosUnicosParaOfertar")
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    Public Function ConsultaProductosPorCodigoAlterno(BDD As String, SVR As String, Producto As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ConsultaProductosPorCodigoAlterno")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Calls sp_InformacionProductoYLDP0 with only the product code, bound as text.
    ''' </summary>
    Public Function InformacionProductoYLDP0(BDD As String, SVR As String, Producto As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_InformacionProductoYLDP0")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends warehouse then product, the same two values ConsultaIdCompraEyDPorProducto sends.
    ''' Producto is a String here, so DBNull.Value cannot be passed.
    ''' </summary>
    Public Function LlaveDeCompraPorProducto(BDD As String, SVR As String, Almacen As Integer, Producto As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_LlaveDeCompraPorProducto")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Reads the product's name through its own procedure. The caller takes the value from the
    ''' returned reader and must close that reader.
    ''' </summary>
    Public Function NombreDelProducto(BDD As String, SVR As String, Producto As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_NombreDelProducto")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' The server comes before the database here, in the reverse of the reader methods' BDD, SVR
    ''' order. The page is returned in the table "Articulos".
    ''' </summary>
    Public Function PaginarProductos(SRV As String, BDD As String, Tabla As String, Condiciones As Object, OrdenadoPor As Object, PageNumber As Object, PageSize As Object, ByRef PageCount As Integer) As DataSet
        ' Conn is created here and never opened. PrepararConexion only has to give it a
        ' ConnectionString, which the Using block below copies.
        Dim DSProductos As New DataSet
        Dim Conn As New OleDb.OleDbConnection()

        ' These defaults are used when the incoming page values are not numeric. Example:
        ' PageNumber "4" with PageSize Nothing requests page 4 with 50 rows, and PageNumber "x"
        ' with PageSize "20" requests page 1 with 20 rows.
        Dim PageNum As Integer = 1
        Dim PageLong As Integer = 50

        ' IsNumeric accepts values such as "2.5" or "3000000000" that do not fit an Integer.
        ' Integer.TryParse then fails and writes 0, so PageNum becomes 0 instead of keeping the
        ' default 1. A non-numeric or Nothing value keeps the default.
        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, PageNum)
        End If
        ' Same rule for the page size. Anything non-numeric keeps 50, while a numeric value that
        ' is not a whole Integer becomes 0.
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, PageLong)
        End If

        ' The paging methods set gSVR before gBDD. What matters is only that both are set before
        ' PrepararConexion runs.
        gSVR = SRV
        gBDD = BDD
        PrepararConexion(Conn)
        ' Conn only supplies its ConnectionString. Fill opens and closes SqlConn itself, and Using
        ' disposes it even if Fill throws.
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As OleDb.OleDbCommand
            Cmd = New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandText = "sp_PaginarProductos"
            ' PageSize is bound before PageNum, the reverse of the argument order, because binding
            ' follows the procedure's parameter list, not the method's.
            Cmd.Parameters.AddWithValue("@PageSize", PageLong)
            Cmd.Parameters.AddWithValue("@PageNum", PageNum)
            ' With Direction set to Output, the incoming PageCount is not sent. The procedure's
            ' value is copied back into the ByRef argument after Fill.
            Cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            ' Tabla, Condiciones and OrdenadoPor follow the output slot. All three are handed to
            ' sp_PaginarProductos as values, and the procedure alone decides what it does with
            ' them.
            Cmd.Parameters.AddWithValue("@Tabla", Tabla)
            Cmd.Parameters.AddWithValue("@Condiciones", Condiciones)
            Cmd.Parameters.AddWithValue("@OrdenadoPor", OrdenadoPor)
            DataAdapter.SelectCommand = Cmd
            ' The DataSet is new, so this Fill creates "Articulos". If the procedure returned a
            ' second result set, Fill would add it as a separate table named "Articulos1".
            DataAdapter.Fill(DSProductos, "Articulos")
            ' Output values become available only once the result set has been read to the end,
            ' which Fill does, so this read must stay after Fill. The value is converted to
            ' Integer, so the procedure must set @PageCount. A null value throws here.
            PageCount = DataAdapter.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return DSProductos
    End Function

    ''' <summary>
    ''' Same paging rules as PaginarProductos: default page 1 with 50 rows, PageCount returned
    ''' ByRef, rows in table "Articulos". The results are restricted to one product code.
    ''' </summary>
    Public Function PaginarProductoComprado(SRV As String, BDD As String, PageNumber As Object, PageSize As Object, ByRef PageCount As Integer, Producto As String) As DataSet
        Dim DSProductos As New DataSet
        Dim Conn As New OleDb.OleDbConnection()

        ' Same defaults as PaginarProductos. A call that passes neither page value gets page 1
        ' with 50 rows.
        Dim PageNum As Integer = 1
        Dim PageLong As Integer = 50

        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, PageNum)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, PageLong)
        End If

        gSVR = SRV
        gBDD = BDD
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As OleDb.OleDbCommand
            Cmd = New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandText = "sp_PaginarProductoComprado"
            ' The first three slots are the same as in PaginarProductos. @Producto then takes the
            ' fourth slot, in place of the table, conditions and ordering.
            Cmd.Parameters.AddWithValue("@PageSize", PageLong)
            Cmd.Parameters.AddWithValue("@PageNum", PageNum)
            Cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            Cmd.Parameters.AddWithValue("@Producto", Producto)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSProductos, "Articulos")
            ' PageCount is written only here. If Fill throws, the caller's PageCount variable
            ' keeps whatever value it held before the call.
            PageCount = DataAdapter.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return DSProductos
    End Function

    ''' <summary>
    ''' Same paging rules and the same "Articulos" table name, whatever table is named in Tabla.
    ''' Tabla, Campos, Condiciones and OrdenadoPor are passed to the procedure as plain values.
    ''' </summary>
    Public Function PaginarRegistrosDeUnaTabla(SRV As String, BDD As String, Tabla As String, Campos As Object, Condiciones As Object, OrdenadoPor As Object, PageNumber As Object, PageSize As Object, ByRef PageCount As Integer) As DataSet
        Dim DSRegistros As New DataSet
        Dim Conn As New OleDb.OleDbConnection()

        ' Same defaults again. PageNumber "0" is numeric and parses, so it sends @PageNum 0 rather
        ' than 1.
        Dim PageNum As Integer = 1
        Dim PageLong As Integer = 50

        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, PageNum)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, PageLong)
        End If

        gSVR = SRV
        gBDD = BDD
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As OleDb.OleDbCommand
            Cmd = New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandText = "sp_PaginarRegistrosDeUnaTabla"
            Cmd.Parameters.AddWithValue("@PageSize", PageLong)
            Cmd.Parameters.AddWithValue("@PageNum", PageNum)
            ' The output slot is third again. Example: PageNumber 2 and PageSize 25 send @PageSize
            ' 25 and @PageNum 2, and PageCount comes back as whatever total
            ' sp_PaginarRegistrosDeUnaTabla writes.
            Cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            Cmd.Parameters.AddWithValue("@Tabla", Tabla)
            ' Campos sits between Tabla and Condiciones. It is the one slot this method adds to
            ' the PaginarProductos list.
            Cmd.Parameters.AddWithValue("@Campos", Campos)
            Cmd.Parameters.AddWithValue("@Condiciones", Condiciones)
            Cmd.Parameters.AddWithValue("@OrdenadoPor", OrdenadoPor)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSRegistros, "Articulos")
            PageCount = DataAdapter.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return DSRegistros
    End Function

    ''' <summary>
    ''' Runs sp_ProductosParaSQLite with no parameters and returns all of its rows through one open
    ''' reader, which the caller must read and close.
    ''' </summary>
    Public Function ProductosParaSQLite(BDD As String, SVR As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductosParaSQLite")
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Same paging rules, but the rows land in table "Productos", not "Articulos". Proveedor,
    ''' FechaDesde and FechaHasta are Objects, so DBNull.Value can be passed through as is.
    ''' </summary>
    Public Function PaginarProductosParaProcesar(SRV As String, BDD As String, PageNumber As Object, PageSize As Object, ByRef PageCount As Integer, Almacen As Integer, Proveedor As Object, Procesado As Integer, FechaDesde As Object, FechaHasta As Object, FechaCaptura As Integer, FechaSurtido As Integer) As DataSet
        Dim DSProductos As New DataSet
        Dim Conn As New OleDb.OleDbConnection()

        Dim PageNum As Integer = 1
        Dim PageLong As Integer = 50

        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, PageNum)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, PageLong)
        End If

        gSVR = SRV
        gBDD = BDD
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As OleDb.OleDbCommand
            Cmd = New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            ' The procedure name is singular, sp_PaginarProductoParaProcesar, although the method
            ' name is plural.
            Cmd.CommandText = "sp_PaginarProductoParaProcesar"
            Cmd.Parameters.AddWithValue("@PageSize", PageLong)
            Cmd.Parameters.AddWithValue("@PageNum", PageNum)
            Cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            ' After the three paging slots come Almacen, Proveedor, Procesado, the two date
            ' Objects and the two Integers FechaCaptura and FechaSurtido, in that order.
            Cmd.Parameters.AddWithValue("@Almacen", Almacen)
            Cmd.Parameters.AddWithValue("@Proveedor", Proveedor)
            Cmd.Parameters.AddWithValue("@Procesado", Procesado)
            Cmd.Parameters.AddWithValue("@FechaDesde", FechaDesde)
            Cmd.Parameters.AddWithValue("@FechaHasta", FechaHasta)
            Cmd.Parameters.AddWithValue("@FechaCaptura", FechaCaptura)
            Cmd.Parameters.AddWithValue("@FechaSurtido", FechaSurtido)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSProductos, "Productos")
            ' If the procedure leaves @PageCount null, this conversion throws after the rows are
            ' already in DSProductos, and the DataSet is never returned.
            PageCount = DataAdapter.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return DSProductos
    End Function

    ''' <summary>
    ''' Binds the code as text. The existence answer is whatever row
    ''' sp_VerificaExistenciaDelProducto returns, read by the caller from the reader.
    ''' </summary>
    Public Function VerificaExistenciaDelProducto(BDD As String, SVR As String, Producto As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_VerificaExistenciaDelProducto")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Producto and Numeros are bound in that order. Numeros is an Integer handed to
    ''' sp_ConsecutivosDelCodigoDelProducto unchanged.
    ''' </summary>
    Public Function ConsecutivosDelCodigoDelProducto(BDD As String, SVR As String, Producto As String, Numeros As Integer) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ConsecutivosDelCodigoDelProducto")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@Numeros", Numeros)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Two result sets on two connections: "Productos" from the report procedure, and "Encabezado"
    ''' from the header procedure for the same warehouse. Each command allows 60 seconds, twice the
    ''' OleDb default of 30.
    ''' </summary>
    Public Function DSReporteDeProductos(BDD As String, SVR As String, Almacen As Integer, Marca As Integer, Departamento As Integer, Familia As Integer, OrdenadoPor As Object) As DataSet
        Dim DSListaReporte As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        Dim ValorNull As Object = DBNull.Value

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        ' Each result set gets its own Using connection. The first is disposed before the second
        ' is created, so no more than one of these connections is open at a time.
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = 60
            Cmd.CommandText = "sp_ReporteDeProductos"
            ' Almacen, Marca, Departamento, Familia and OrdenadoPor are bound in that order.
            ' OrdenadoPor is an Object and keeps its runtime type, including DBNull.Value.
            Cmd.Parameters.AddWithValue("@Almacen", Almacen)
            Cmd.Parameters.AddWithValue("@Marca", Marca)
            Cmd.Parameters.AddWithValue("@Departamento", Departamento)
            Cmd.Parameters.AddWithValue("@Familia", Familia)
            Cmd.Parameters.AddWithValue("@OrdenadoPor", OrdenadoPor)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSListaReporte, "Productos")
        End Using
        ' The header is read only after the report rows are in. If the first Fill throws, no
        ' Encabezado table is filled and the method returns nothing.
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = 60
            Cmd.CommandText = "sp_EncabezadoDeReportes"
            Cmd.Parameters.AddWithValue("@Almacen", Almacen)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSListaReporte, "Encabezado")
        End Using
        Return DSListaReporte
    End Function

    ''' <summary>
    ''' OrdenadoPor applies only to the "LDP" table. Almacen is used only for the "Encabezado"
    ''' header.
    ''' </summary>
    Public Function DSListaDePrecios(BDD As String, SVR As String, OrdenadoPor As Object, Almacen As Integer) As DataSet
        Dim DSListaReporte As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        Dim ValorNull As Object = DBNull.Value

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        ' The price-list procedure receives @OrdenadoPor as its only value, in the first
        ' positional slot.
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = 60
            Cmd.CommandText = "sp_ReporteListasDePrecios"
            Cmd.Parameters.AddWithValue("@OrdenadoPor", OrdenadoPor)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSListaReporte, "LDP")
        End Using
        ' The header call is the same as in DSReporteDeProductos, sp_EncabezadoDeReportes with
        ' @Almacen, so both reports get their Encabezado table from one procedure.
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = 60
            Cmd.CommandText = "sp_EncabezadoDeReportes"
            Cmd.Parameters.AddWithValue("@Almacen", Almacen)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSListaReporte, "Encabezado")
        End Using
        Return DSListaReporte
    End Function

    Public Function RSProductosAsignadosACliente(BDD As String, SVR As String, Almacen As Integer, Producto As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ProductoAsignadoACliente")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' MostrarPrecio is a Boolean, so it is never Nothing. It still goes through ValidaNulosCampoN
    ''' like the other fields.
    ''' </summary>
    Public Function GrabarInformacionWeb(BDD As String, SVR As String, Producto As String,
                           DescripcionEspecifica As Object, InstructivoPDF As Object,
                           InformacionTecnicaPDF As Object, MostrarPrecio As Boolean, TextoSiNoMostrarPrecio As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "spGrabarInformacionWeb")
        ' Producto is bound as given, while the three text and PDF fields and
        ' TextoSiNoMostrarPrecio pass through ValidaNulosCampoA with True. The order must match
        ' spGrabarInformacionWeb: product, description, two PDF fields, MostrarPrecio, then the
        ' text.
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@DescripcionEspecifica", oProcGenerales.ValidaNulosCampoA(DescripcionEspecifica, True))
        Comm.Parameters.AddWithValue("@InstructivoPDF", oProcGenerales.ValidaNulosCampoA(InstructivoPDF, True))
        Comm.Parameters.AddWithValue("@InformacionTecnicaPDF", oProcGenerales.ValidaNulosCampoA(InformacionTecnicaPDF, True))
        Comm.Parameters.AddWithValue("@MostrarPrecio", oProcGenerales.ValidaNulosCampoN(MostrarPrecio, True))
        Comm.Parameters.AddWithValue("@TextoSiNoMostrarPrecio", oProcGenerales.ValidaNulosCampoA(TextoSiNoMostrarPrecio, True))
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Keyed by Producto and Secuencia. Grabar adds an image, and RegrabarImagenWeb below rewrites
    ''' the one at the same Secuencia.
    ''' </summary>
    Public Function GrabarImagenWeb(BDD As String, SVR As String, Producto As String,
                Secuencia As Integer, Nombre As String) As OleDb.OleDbDataReader
        ' Here gBDD and gSVR are set before the variables are declared. Only their position ahead
        ' of PrepararConexion matters.
        gBDD = BDD
        gSVR = SVR
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "spGrabarImagenWeb")
        ' Producto, Secuencia and Nombre are bound in that order in both GrabarImagenWeb and
        ' RegrabarImagenWeb, so the two procedures share one parameter layout.
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@Secuencia", Secuencia)
        Comm.Parameters.AddWithValue("@Nombre", Nombre)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Same parameters as GrabarImagenWeb, sent to spRegrabarImagenWeb instead. The image being
    ''' replaced is identified by Producto and Secuencia.
    ''' </summary>
    Public Function RegrabarImagenWeb(BDD As String, SVR As String, Producto As String,
                Secuencia As Integer, Nombre As String) As OleDb.OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "spRegrabarImagenWeb")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@Secuencia", Secuencia)
        Comm.Parameters.AddWithValue("@Nombre", Nombre)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Thumbnail goes through unchanged. Nothing and DBNull.Value reach the procedure differently.
    ''' </summary>
    Public Function RegrabarThumbnailWeb(BDD As String, SVR As String, Producto As String,
                Secuencia As Integer, Thumbnail As Object) As OleDb.OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_RegrabarThumbnailWeb")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' Thumbnail is an Object, so AddWithValue infers the parameter type from its runtime
        ' value. A Byte array, for example, becomes a binary parameter.
        Comm.Parameters.AddWithValue("@Thumbnail", Thumbnail)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    Public Function RegistrarProductosEspecialesWeb(BDD As String, SVR As String,
           Producto1 As Object, Producto2 As Object, Producto3 As Object, Producto4 As Object, Usuario As Object) As OleDb.OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "spRegistrarProductosEspecialesWeb")
        Comm.Parameters.AddWithValue("@Id", 1)
        Comm.Parameters.AddWithValue("@Producto1", Producto1)
        Comm.Parameters.AddWithValue("@Producto2", Producto2)
        Comm.Parameters.AddWithValue("@Producto3", Producto3)
        Comm.Parameters.AddWithValue("@Producto4", Producto4)
        Comm.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Writes seven QS texts and seven Opo texts as one header record. Only if that call answers
    ''' "OK" is each string of ArrOPO then written as a separate element with its own procedure
    ''' call.
    ''' </summary>
    Public Function RegistrarQuienesSomosYOportunidadesWeb(BDD As String, SVR As String,
       QS1 As Object, QS2 As Object, QS3 As Object, QS4 As Object, QS5 As Object, QS6 As Object, QS7 As Object,
       Opo1 As Object, Opo2 As Object, Opo3 As Object, Opo4 As Object, Opo5 As Object, Opo6 As Object, Opo7 As Object,
       ArrOPO As Object) As Boolean
        ' Starts as True. It becomes False only when one element's procedure answers "NOK".
        Dim Resultado As Boolean = True
        Dim RsResultado As OleDb.OleDbDataReader = Nothing
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        gBDD = BDD
        gSVR = SVR
        Conn = Nothing
        Comm = Nothing
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "spRegistrarQuienesSomosYOportunidadesWeb")
        Comm.Parameters.AddWithValue("@Id", 1)
        Comm.Parameters.AddWithValue("@QS1", QS1)
        Comm.Parameters.AddWithValue("@QS2", QS2)
        Comm.Parameters.AddWithValue("@QS3", QS3)
        Comm.Parameters.AddWithValue("@QS4", QS4)
        Comm.Parameters.AddWithValue("@QS5", QS5)
        Comm.Parameters.AddWithValue("@QS6", QS6)
        Comm.Parameters.AddWithValue("@QS7", QS7)
        'Oportunidades
        Comm.Parameters.AddWithValue("@Opo1", Opo1)
        Comm.Parameters.AddWithValue("@Opo2", Opo2)
        Comm.Parameters.AddWithValue("@Opo3", Opo3)
        Comm.Parameters.AddWithValue("@Opo4", Opo4)
        Comm.Parameters.AddWithValue("@Opo5", Opo5)
        Comm.Parameters.AddWithValue("@Opo6", Opo6)
        Comm.Parameters.AddWithValue("@Opo7", Opo7)
        AbrirConexion(Conn)
        RsResultado = Comm.ExecuteReader
        ' The header row must be saved with "OK" before any element list is written. Any other
        ' answer, or no row, skips the list.
        If RsResultado.HasRows Then
            RsResultado.Read()
            ' The answer is compared to "OK" as stored, with no Trim. A padded value such as "OK "
            ' does not count as success, and the element list is then skipped.
            If RsResultado("Resultado") = "OK" Then
                'Lista de elementos
                If Not IsNothing(ArrOPO) Then
                    RsResultado = Nothing
                    ' ArrOPO must hold an array for UBound to work. Example: three strings give
                    ' UBound 2 and three calls, with @Id 1, 2 and 3.
                    For i As Integer = 0 To UBound(ArrOPO)
                        ' The loop relies on PrepararComandoPA giving each pass a command with no
                        ' earlier parameters. Otherwise the @Id and @Descripcion of previous
                        ' elements would come first and take the procedure's slots.
                        PrepararConexion(Conn)
                        PrepararComandoPA(Conn, Comm, "spRegistrarElementoOportunidadesWeb")
                        ' Element Ids are one-based. ArrOPO(0) is saved with @Id 1, ArrOPO(1) with
                        ' @Id 2, and so on.
                        Comm.Parameters.AddWithValue("@Id", i + 1)
                        Comm.Parameters.AddWithValue("@Descripcion", ArrOPO(i))
                        AbrirConexion(Conn)
                        RsResultado = Comm.ExecuteReader
                        ' An element whose procedure returns no row is counted as registered. Only
                        ' an explicit "NOK" is reported.
                        If RsResultado.HasRows Then
                            RsResultado.Read()
                            If RsResultado("Resultado") = "NOK" Then
                                ' The message shows the zero-based index i, one less than the @Id
                                ' that was sent. A failed element does not stop the rest of the
                                ' list.
                                MsgBox("El elemento " & i.ToString.Trim & " de oportunidades no fue correctamente registrado. Notifique a su Administrador de sistemas", MsgBoxStyle.Exclamation, "ELEMENTO NO REGISTRADO")
                                Resultado = False
                            End If
                        End If
                    Next
                End If
            End If
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Writes the seven ADP, seven DPR and seven ARCO texts as one header record. It then writes
    ''' two independent element lists, ArrDPR and ArrARCO, and each list runs only after the header
    ''' answered "OK".
    ''' </summary>
    Public Function RegistrarAvisoDePrivacidadWeb(BDD As String, SVR As String,
       ADP1 As Object, ADP2 As Object, ADP3 As Object, ADP4 As Object, ADP5 As Object, ADP6 As Object, ADP7 As Object,
       DPR1 As Object, DPR2 As Object, DPR3 As Object, DPR4 As Object, DPR5 As Object, DPR6 As Object, DPR7 As Object,
       ArrDPR As Object, ARCO1 As Object, ARCO2 As Object, ARCO3 As Object, ARCO4 As Object, ARCO5 As Object, ARCO6 As Object, ARCO7 As Object,
       ArrARCO As Object) As Boolean
        Dim Resultado As Boolean = True
        Dim RsResultado As OleDb.OleDbDataReader = Nothing
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        gBDD = BDD
        gSVR = SVR
        Conn = Nothing
        Comm = Nothing
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "spRegistrarAvisoDePrivacidadWeb")
        ' The header uses the same fixed @Id 1 as the other web Registrar methods. The 21 text
        ' values that follow are bound in ADP, DPR, ARCO order.
        Comm.Parameters.AddWithValue("@Id", 1)
        Comm.Parameters.AddWithValue("@ADP1", ADP1)
        Comm.Parameters.AddWithValue("@ADP2", ADP2)
        Comm.Parameters.AddWithValue("@ADP3", ADP3)
        Comm.Parameters.AddWithValue("@ADP4", ADP4)
        Comm.Parameters.AddWithValue("@ADP5", ADP5)
        Comm.Parameters.AddWithValue("@ADP6", ADP6)
        Comm.Parameters.AddWithValue("@ADP7", ADP7)
        Comm.Parameters.AddWithValue("@DPR1", DPR1)
        Comm.Parameters.AddWithValue("@DPR2", DPR2)
        Comm.Parameters.AddWithValue("@DPR3", DPR3)
        Comm.Parameters.AddWithValue("@DPR4", DPR4)
        Comm.Parameters.AddWithValue("@DPR5", DPR5)
        Comm.Parameters.AddWithValue("@DPR6", DPR6)
        Comm.Parameters.AddWithValue("@DPR7", DPR7)
        ' The seven ARCO values are bound right after the DPR values. ArrDPR sits between them in
        ' the argument list but is not part of this call.
        Comm.Parameters.AddWithValue("@ARCO1", ARCO1)
        Comm.Parameters.AddWithValue("@ARCO2", ARCO2)
        Comm.Parameters.AddWithValue("@ARCO3", ARCO3)
        Comm.Parameters.AddWithValue("@ARCO4", ARCO4)
        Comm.Parameters.AddWithValue("@ARCO5", ARCO5)
        Comm.Parameters.AddWithValue("@ARCO6", ARCO6)
        Comm.Parameters.AddWithValue("@ARCO7", ARCO7)
        AbrirConexion(Conn)
        RsResultado = Comm.ExecuteReader
        If RsResultado.HasRows Then
            RsResultado.Read()
            ' A header answer other than "OK", or no row at all, skips both lists and leaves
            ' Resultado at True.
            If RsResultado("Resultado") = "OK" Then
                'Lista de elementos DPR
                If Not IsNothing(ArrDPR) Then
                    RsResultado = Nothing
                    ' For an empty ArrDPR, UBound is -1 and nothing is written. The ARCO list
                    ' below still runs.
                    For i As Integer = 0 To UBound(ArrDPR)
                        PrepararConexion(Conn)
                        PrepararComandoPA(Conn, Comm, "spRegistrarElementoDatosPersonalesRecabadosWeb")
                        ' ArrDPR(0) is saved with @Id 1. The message below uses the zero-based i.
                        Comm.Parameters.AddWithValue("@Id", i + 1)
                        Comm.Parameters.AddWithValue("@Descripcion", ArrDPR(i))
                        AbrirConexion(Conn)
                        RsResultado = Comm.ExecuteReader
                        If RsResultado.HasRows Then
                            RsResultado.Read()
                            If RsResultado("Resultado") = "NOK" Then
                                MsgBox("El elemento " & i.ToString.Trim & " de Datos Personales Recabados no fue correctamente registrado. Notifique a su Administrador de sistemas", MsgBoxStyle.Exclamation, "ELEMENTO NO REGISTRADO")
                                Resultado = False
                            End If
                        End If
                    Next
                End If
                'Lista de elementos ARCO
                If Not IsNothing(ArrARCO) Then
                    RsResultado = Nothing
                    ' ArrARCO restarts its Ids at 1, independent of the DPR list. A "NOK" here
                    ' also sets Resultado to False without stopping the loop.
                    For i As Integer = 0 To UBound(ArrARCO)
                        PrepararConexion(Conn)
                        PrepararComandoPA(Conn, Comm, "spRegistrarElementoARCOWeb")
                        Comm.Parameters.AddWithValue("@Id", i + 1)
                        Comm.Parameters.AddWithValue("@Descripcion", ArrARCO(i))
                        AbrirConexion(Conn)
                        RsResultado = Comm.ExecuteReader
                        If RsResultado.HasRows Then
                            RsResultado.Read()
                            If RsResultado("Resultado") = "NOK" Then
                                MsgBox("El elemento " & i.ToString.Trim & " de ARCO no fue correctamente registrado. Notifique a su Administrador de sistemas", MsgBoxStyle.Exclamation, "ELEMENTO NO REGISTRADO")
                                Resultado = False
                            End If
                        End If
                    Next
                End If
            End If
        End If
        Return Resultado
    End Function


    Public Function RegistrarContactoYPieDePaginaWeb(BDD As String, SVR As String,
       Domicilio As Object, Colonia As Object, Municipio As Object, Estado As Object,
       Pais As Object, CodigoDePaisWA As Object, WhatsApp As Object,
       Telefono1 As Object, Telefono2 As Object,
       Facebook As Object, Twitter As Object, GooglePlus As Object,
       mailto As Object, UbicacionGoogleMaps As Object) As Boolean
        Dim Resultado As Boolean = True
        Dim RsResultado As OleDb.OleDbDataReader = Nothing
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        gBDD = BDD
        gSVR = SVR
        Conn = Nothing
        Comm = Nothing
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "spRegistrarContactoYPieDePaginaWeb")
        Comm.Parameters.AddWithValue("@Id", 1)
        Comm.Parameters.AddWithValue("@Domicilio", Domicilio)
        Comm.Parameters.AddWithValue("@Colonia", Colonia)
        Comm.Parameters.AddWithValue("@Municipio", Municipio)
        Comm.Parameters.AddWithValue("@Estado", Estado)
        Comm.Parameters.AddWithValue("@Pais", Pais)
        Comm.Parameters.AddWithValue("@CodigoDePaisWA", CodigoDePaisWA)
        ' CodigoDePaisWA and WhatsApp are bound as two separate values, with the country code
        ' first.
        Comm.Parameters.AddWithValue("@WhatsApp", WhatsApp)
        Comm.Parameters.AddWithValue("@Telefono1", Telefono1)
        Comm.Parameters.AddWithValue("@Telefono2", Telefono2)
        Comm.Parameters.AddWithValue("@Facebook", Facebook)
        Comm.Parameters.AddWithValue("@Twitter", Twitter)
        Comm.Parameters.AddWithValue("@GooglePlus", GooglePlus)
        Comm.Parameters.AddWithValue("@mailto", mailto)
        Comm.Parameters.AddWithValue("@UbicacionGoogleMaps", UbicacionGoogleMaps)
        AbrirConexion(Conn)
        RsResultado = Comm.ExecuteReader
        If RsResultado.HasRows Then
            RsResultado.Read()
            If RsResultado("Resultado") = "NOK" Then
                MsgBox("La información de Contacto y Pie de Pagina no fue correctamente registrada. Notifique a su Administrador de sistemas", MsgBoxStyle.Exclamation, "ELEMENTO NO REGISTRADO")
                Resultado = False
            End If
        End If
        Return Resultado
    End Function


    ''' <summary>
    ''' The DataSet is returned from inside Using. SqlConn is disposed on the way out, and the
    ''' filled tables stay usable because Fill has already closed the connection.
    ''' </summary>
    Public Function DSImagenPorProducto(BDD As String, SVR As String, Producto As String) As DataSet
        gBDD = BDD
        gSVR = SVR
        Dim DSProImagen As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            ' The DataSet methods set CommandTimeout to 60 on their own commands. The reader
            ' methods leave the timeout to whatever PrepararComandoPA sets.
            Dim Comm As New OleDb.OleDbCommand
            Comm.Connection = SqlConn
            Comm.CommandType = CommandType.StoredProcedure
            Comm.CommandTimeout = 60
            Comm.CommandText = "spImagenPorProducto"
            ' Only the product code is bound. Every image row spImagenPorProducto returns for it
            ' lands in the table "Imagen".
            Comm.Parameters.AddWithValue("@Producto", Producto)
            DataAdapter.SelectCommand = Comm
            DataAdapter.Fill(DSProImagen, "Imagen")
            Return DSProImagen
        End Using
    End Function


    ''' <summary>
    ''' Secuencia is accepted but is not sent. Every row for the product is returned in
    ''' "ProductoWeb".
    ''' </summary>
    Public Function DSInformacionWebPorProducto(BDD As String, SVR As String, Producto As String, Optional Secuencia As Integer = 0) As DataSet
        gBDD = BDD
        gSVR = SVR
        Dim DSProdWeb As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Comm As New OleDb.OleDbCommand
            Comm.Connection = SqlConn
            Comm.CommandType = CommandType.StoredProcedure
            Comm.CommandTimeout = 60
            Comm.CommandText = "spInformacionDetalleWebXProducto"
            ' Fill creates "ProductoWeb" even when the procedure returns no rows, as long as it
            ' returns a result set. Callers should test the row count, not only Tables.Contains.
            Comm.Parameters.AddWithValue("@Producto", Producto)
            DataAdapter.SelectCommand = Comm
            DataAdapter.Fill(DSProdWeb, "ProductoWeb")
            Return DSProdWeb
        End Using
    End Function


    Public Function DSInformacionWebProductosEspeciales(BDD As String, SVR As String, Lista As Integer) As DataSet
        gBDD = BDD
        gSVR = SVR
        Dim DSPrdEsp As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Comm As New OleDb.OleDbCommand
            Comm.Connection = SqlConn
            Comm.CommandType = CommandType.StoredProcedure
            Comm.CommandTimeout = 60
            Comm.CommandText = "sp_Obtiene4ProductosEspeciales"
            Comm.Parameters.AddWithValue("@Lista", Lista)
            DataAdapter.SelectCommand = Comm
            DataAdapter.Fill(DSPrdEsp, "ProductosEspeciales")
            Return DSPrdEsp
        End Using
    End Function


    ''' <summary>
    ''' Reads the record with Id 1, the same fixed Id the web-content Registrar methods write with.
    ''' </summary>
    Public Function DSObtenerDatosGeneralesWeb(BDD As String, SVR As String) As DataSet
        Dim DSDatosGenerales As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        ' The value is kept in a local rather than written as a literal, but the value sent is
        ' still always 1.
        Dim Id As Integer = 1
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Comm As New OleDb.OleDbCommand
            Comm.Connection = SqlConn
            Comm.CommandType = CommandType.StoredProcedure
            Comm.CommandTimeout = 60
            Comm.CommandText = "sp_ObtenerDatosDeGeneralesWeb"
            Comm.Parameters.AddWithValue("@Id", Id)
            DataAdapter.SelectCommand = Comm
            DataAdapter.Fill(DSDatosGenerales, "DatosGenerales")
            Return DSDatosGenerales
        End Using
    End Function


    ''' <summary>
    ''' Fills the table "NH" from sp_ObtenerNuestraHistoria with no parameters, so the procedure
    ''' alone decides which rows come back.
    ''' </summary>
    Public Function DSObtenerNuestraHistoriaWeb(BDD As String, SVR As String) As DataSet
        Dim DSNH As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Comm As New OleDb.OleDbCommand
            Comm.Connection = SqlConn
            Comm.CommandType = CommandType.StoredProcedure
            Comm.CommandTimeout = 60
            Comm.CommandText = "sp_ObtenerNuestraHistoria"
            DataAdapter.SelectCommand = Comm
            DataAdapter.Fill(DSNH, "NH")
            Return DSNH
        End Using
    End Function


    ''' <summary>
    ''' The reads from here through DSObtenerDerechosARCOWeb bind no parameters. Each fills one
    ''' table whose name callers must use exactly: "OPO", "DPR" and "ARCO".
    ''' </summary>
    Public Function DSObtenerOportunidadesWeb(BDD As String, SVR As String) As DataSet
        Dim DSOPO As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Comm As New OleDb.OleDbCommand
            Comm.Connection = SqlConn
            Comm.CommandType = CommandType.StoredProcedure
            Comm.CommandTimeout = 60
            Comm.CommandText = "sp_ObtenerOportunidadesWeb"
            DataAdapter.SelectCommand = Comm
            DataAdapter.Fill(DSOPO, "OPO")
            Return DSOPO
        End Using
    End Function


    Public Function DSObtenerDatosPersonalesRecabadosWeb(BDD As String, SVR As String) As DataSet
        Dim DSDPR As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Comm As New OleDb.OleDbCommand
            Comm.Connection = SqlConn
            Comm.CommandType = CommandType.StoredProcedure
            Comm.CommandTimeout = 60
            Comm.CommandText = "sp_ObtenerDatosPersonalesRecabadosWeb"
            DataAdapter.SelectCommand = Comm
            DataAdapter.Fill(DSDPR, "DPR")
            Return DSDPR
        End Using
    End Function


    Public Function DSObtenerDerechosARCOWeb(BDD As String, SVR As String) As DataSet
        Dim DSARCO As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Comm As New OleDb.OleDbCommand
            Comm.Connection = SqlConn
            Comm.CommandType = CommandType.StoredProcedure
            Comm.CommandTimeout = 60
            Comm.CommandText = "sp_ObtenerDerechosARCOWeb"
            DataAdapter.SelectCommand = Comm
            DataAdapter.Fill(DSARCO, "ARCO")
            Return DSARCO
        End Using
    End Function

    Public Function DSDatosProductoWeb(BDD As String, SVR As String, Producto As String, Lista As Integer) As DataSet
        Dim DSProducto As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Comm As New OleDb.OleDbCommand
            Comm.Connection = SqlConn
            Comm.CommandType = CommandType.StoredProcedure
            Comm.CommandTimeout = 60
            Comm.CommandText = "spLeerProductoPorLista"
            Comm.Parameters.AddWithValue("@Producto", Producto)
            Comm.Parameters.AddWithValue("@Lista", Lista)
            DataAdapter.SelectCommand = Comm
            DataAdapter.Fill(DSProducto, "Producto")
            Return DSProducto
        End Using
    End Function

    ''' <summary>
    ''' Returns True only on "OK". On "NOK", MsgError gets the procedure's trimmed message. With no
    ''' row or any other answer, it returns False and MsgError is left unchanged. BorrarProductos
    ''' runs the same procedure but hands back the raw reader instead.
    ''' </summary>
    Public Function BorrarRegistro(BDD As String, SVR As String, Producto As String, ByRef MsgError As Object) As Boolean
        ' Starts as False, unlike the Registrar methods, so success has to be confirmed by an
        ' explicit "OK" row.
        Dim Resultado As Boolean = False
        Dim RsResultado As OleDb.OleDbDataReader = Nothing
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_BorrarProducto")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        ' The reader is read once and not returned. The caller gets only the Boolean and, on a
        ' "NOK" answer, MsgError.
        RsResultado = Comm.ExecuteReader
        If RsResultado.HasRows Then
            RsResultado.Read()
            If RsResultado("Resultado") = "NOK" Then
                ' The "NOK" row must carry a MsgError column, or this read throws.
                MsgError = RsResultado("MsgError").ToString.Trim
                Resultado = False
            ElseIf RsResultado("Resultado") = "OK" Then
                Resultado = True
            End If
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Binds warehouse before product, in the same order the signature lists them.
    ''' </summary>
    Public Function DatosProductoSinExistencia(BDD As String, SVR As String, Almacen As Integer, Producto As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_DatosProductoSinExistencia")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Calls the same procedure as DatosProductoSinExistencia. This signature lists Producto before
    ''' Almacen, but the values are still bound warehouse first, so callers of the two methods pass
    ''' arguments in different orders for the same call.
    ''' </summary>
    Public Function DatosProducto(BDD As String, SVR As String, Producto As String, Almacen As Integer) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_DatosProductoSinExistencia")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Same procedure as DatosProductoSinExistencia, filled into the table "Producto". Closing is
    ''' handled here rather than by the caller.
    ''' </summary>
    Public Function DSDatosProducto(BDD As String, SVR As String, Producto As String, Almacen As Integer) As DataSet
        Dim DSProducto As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        ' The binding order is Almacen then Producto, as in DatosProducto, while the signature
        ' again lists Producto first.
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = 60
            Cmd.CommandText = "sp_DatosProductoSinExistencia"
            Cmd.Parameters.AddWithValue("@Almacen", Almacen)
            Cmd.Parameters.AddWithValue("@Producto", Producto)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSProducto, "Producto")
            Return DSProducto
        End Using
    End Function

    ''' <summary>
    ''' TipoDeRegistro is sent as text after the product code. The rows land in table "Series".
    ''' </summary>
    Public Function DSDatosProductoNumerosDeSerie(BDD As String, SVR As String, Producto As String, TipoDeRegistro As String) As DataSet
        Dim DSSeries As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = 60
            Cmd.CommandText = "sp_ObtenerNumerosDeSeriePorProducto"
            ' Here the series procedure receives a product code and a text TipoDeRegistro. Both
            ' DSDatosProductoVenta methods call it with @IdCompraE and @IdCompraD, which under
            ' positional binding fill these same two slots.
            Cmd.Parameters.AddWithValue("@Producto", Producto)
            Cmd.Parameters.AddWithValue("@TipoDeRegistro", TipoDeRegistro)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSSeries, "Series")
            Return DSSeries
        End Using
    End Function

    ''' <summary>
    ''' Rows are returned in table "Kit" and depend on the warehouse as well as the product.
    ''' </summary>
    Public Function DSDatosProductoKit(BDD As String, SVR As String, Producto As String, Almacen As Integer) As DataSet
        Dim DSProductos As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = 60
            Cmd.CommandText = "sp_ConsultaProductosDeKit"
            ' The warehouse is bound before the product, as in GrabarProductoDeKit and
            ' BorrarProductosDeKit.
            Cmd.Parameters.AddWithValue("@Almacen", Almacen)
            Cmd.Parameters.AddWithValue("@Producto", Producto)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSProductos, "Kit")
            Return DSProductos
        End Using
    End Function

    ''' <summary>
    ''' Same result tables as the overload that takes a product code, except Asignados. Here the
    ''' caller supplies IdCompraE and IdCompraD directly, so there is no second lookup by code.
    ''' Almacen is accepted but is never sent to any procedure in this overload.
    ''' </summary>
    Public Function DSDatosProductoVenta(BDD As String, SVR As String, IdCompraE As Integer, IdCompraD As Integer, Moneda As String, TipoCambio As Decimal, Almacen As Integer, Cliente As Integer, Fecha As DateTime) As DataSet
        Dim DSProductos As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        ' Starts at -1, the value the other overload sends when no client list applies. It stays
        ' -1 unless the client row supplies a numeric list.
        Dim Lista As Object = -1
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = 60
            ' The product row comes straight from the purchase keys. There is no fallback lookup,
            ' so a pair that matches nothing leaves "Producto" empty and every later product step
            ' is skipped.
            Cmd.CommandText = "sp_DatosProductoCotizacionOVentaIdCompraEyD"
            Cmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
            Cmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSProductos, "Producto")
        End Using
        ' Each later step repeats the Contains and row-count test. Fill creates no table when the
        ' procedure returns no result set, and an empty table when it returns a result set with no
        ' rows.
        If DSProductos.Tables.Contains("Producto") Then
            If DSProductos.Tables("Producto").Rows.Count > 0 Then
                ' Reading "Kit armado" into a Boolean needs the column to be present and non-null,
                ' or the conversion throws before taxes and series are loaded.
                Dim KitArmado As Boolean = DSProductos.Tables("Producto").Rows(0)("Kit armado")
                ' Taxes and series share one connection and one adapter. Fill opens and closes
                ' SqlConn2 around each of the two reads.
                Using SqlConn2 As New OleDb.OleDbConnection(Conn.ConnectionString)
                    Dim DataAdapter2 As New OleDb.OleDbDataAdapter
                    Dim Cmd2 As New OleDb.OleDbCommand
                    Cmd2.Connection = SqlConn2
                    Cmd2.CommandType = CommandType.StoredProcedure
                    Cmd2.CommandTimeout = 60
                    Cmd2.CommandText = "sp_ConsultaImpuestosPorProducto"
                    Cmd2.Parameters.AddWithValue("@IdCompraE", IdCompraE)
                    Cmd2.Parameters.AddWithValue("@IdCompraD", IdCompraD)
                    DataAdapter2.SelectCommand = Cmd2
                    DataAdapter2.Fill(DSProductos, "Impuestos")
                    ' The parameters stay on Cmd2, so the series procedure is sent @IdCompraE and
                    ' @IdCompraD in that order.
                    Cmd2.CommandText = "sp_ObtenerNumerosDeSeriePorProducto"
                    DataAdapter2.SelectCommand = Cmd2
                    DataAdapter2.Fill(DSProductos, "Series")
                End Using
            End If
        End If
        If DSProductos.Tables.Contains("Producto") Then
            If DSProductos.Tables("Producto").Rows.Count > 0 Then
                ' A null RequiereSubProducto throws on conversion. False skips the SubProductos
                ' table entirely.
                Dim RequiereSubProducto As Boolean = DSProductos.Tables("Producto").Rows(0)("RequiereSubProducto")
                ' The sub-product call uses the same purchase keys the caller passed, not values
                ' read back from the row.
                If RequiereSubProducto Then
                    Using SqlConn3 As New OleDb.OleDbConnection(Conn.ConnectionString)
                        Dim DataAdapter3 As New OleDb.OleDbDataAdapter
                        Dim Cmd3 As New OleDb.OleDbCommand
                        Cmd3.Connection = SqlConn3
                        Cmd3.CommandType = CommandType.StoredProcedure
                        Cmd3.CommandTimeout = 60
                        Cmd3.CommandText = "sp_ConsultaSubProductosPorProducto"
                        Cmd3.Parameters.AddWithValue("@IdCompraE", IdCompraE)
                        Cmd3.Parameters.AddWithValue("@IdCompraD", IdCompraD)
                        DataAdapter3.SelectCommand = Cmd3
                        DataAdapter3.Fill(DSProductos, "SubProductos")
                    End Using
                End If
            End If
        End If
        ' The client step depends only on Cliente, so it runs even when no product row was found.
        ' In that case Lista is filled but no price-list call follows.
        If Cliente > 0 Then
            Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
                Dim DataAdapter As New OleDb.OleDbDataAdapter
                Dim Cmd As New OleDb.OleDbCommand
                Cmd.Connection = SqlConn
                Cmd.CommandType = CommandType.StoredProcedure
                Cmd.CommandTimeout = 60
                Cmd.CommandText = "sp_DatosCliente"
                Cmd.Parameters.AddWithValue("@Cliente", Cliente)
                DataAdapter.SelectCommand = Cmd
                DataAdapter.Fill(DSProductos, "Cliente")
            End Using
            ' Only row 0 of "Cliente" is consulted. A second row, if the procedure ever returned
            ' one, has no effect on Lista.
            If DSProductos.Tables.Contains("Cliente") Then
                If DSProductos.Tables("Cliente").Rows.Count > 0 Then
                    ' The DBNull test must come first. Otherwise IsNumeric would be evaluated on a
                    ' null list and decide the result on its own.
                    If Not IsDBNull(DSProductos.Tables("Cliente").Rows(0)("Lista de precios asignada")) AndAlso IsNumeric(DSProductos.Tables("Cliente").Rows(0)("Lista de precios asignada")) Then
                        Lista = DSProductos.Tables("Cliente").Rows(0)("Lista de precios asignada")
                    End If
                End If
            End If
        End If
        If DSProductos.Tables.Contains("Producto") Then
            If DSProductos.Tables("Producto").Rows.Count > 0 Then
                '--Obtenemos las listas de precios del producto
                Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
                    Dim DataAdapter As New OleDb.OleDbDataAdapter
                    Dim Cmd As New OleDb.OleDbCommand
                    Cmd.Connection = SqlConn
                    Cmd.CommandType = CommandType.StoredProcedure
                    Cmd.CommandTimeout = 60
                    Cmd.CommandText = "sp_ConsultaListasDePreciosPorIdCompraEyD "
                    Cmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
                    Cmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
                    Cmd.Parameters.AddWithValue("@Moneda", Moneda)
                    Cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
                    ' @OpcionDePrecio is always sent as 1 from both overloads.
                    Cmd.Parameters.AddWithValue("@OpcionDePrecio", 1)
                    ' Example: Cliente 0 keeps Lista at -1. Cliente 7 with 3 in "Lista de precios
                    ' asignada" sends 3. A client row holding text or DBNull there also leaves -1.
                    Cmd.Parameters.AddWithValue("@Lista", Lista)
                    ' Fecha is a DateTime, so AddWithValue gives it a date-time parameter type,
                    ' and it can never be null.
                    Cmd.Parameters.AddWithValue("@Fecha", Fecha)
                    DataAdapter.SelectCommand = Cmd
                    DataAdapter.Fill(DSProductos, "LDP")
                End Using
            End If
        End If
        Return DSProductos
    End Function

    ''' <summary>
    ''' Builds everything a quote or sale line needs from a product code, on separate connections.
    ''' Tables are filled in this order: Producto, then Impuestos and Series, then SubProductos,
    ''' then Cliente and Asignados, then LDP. Every table after Producto is filled only when a
    ''' Producto row was found. Cliente and Asignados are filled only when Cliente is above zero,
    ''' and SubProductos only when the row asks for it. Callers must check Tables.Contains before
    ''' reading any of them.
    ''' </summary>
    Public Function DSDatosProductoVenta(BDD As String, SVR As String, Producto As String, Moneda As String, TipoCambio As Decimal, Almacen As Integer, Cliente As Integer, Fecha As DateTime) As DataSet
        Dim DSProductos As New DataSet
        Dim Conn As New OleDb.OleDbConnection()
        ' Starts as DBNull, not -1. The price-list call below turns DBNull into -1, so both
        ' methods send -1 when no client list applies.
        Dim Lista As Object = DBNull.Value
        ' These locals stay 0 or False when no product is found, but in that case no step that
        ' reads them runs.
        Dim IdCompraE As Integer = 0
        Dim IdCompraD As Integer = 0
        Dim KitArmado As Boolean = False
        Dim RequiereSubProducto As Boolean = False
        Dim CantidadSubProductos As Decimal = 0
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
            Dim DataAdapter As New OleDb.OleDbDataAdapter
            Dim Cmd As New OleDb.OleDbCommand
            Cmd.Connection = SqlConn
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandTimeout = 60
            Cmd.CommandText = "sp_DatosProductoCotizacionOVenta"
            ' Warehouse and code are bound in that order, so the first lookup is scoped to the
            ' given warehouse.
            Cmd.Parameters.AddWithValue("@Almacen", Almacen)
            Cmd.Parameters.AddWithValue("@Producto", Producto)
            DataAdapter.SelectCommand = Cmd
            DataAdapter.Fill(DSProductos, "Producto")
        End Using
        ' Second lookup by the same code. It runs only when the first procedure returned a
        ' Producto table with zero rows. Its rows are appended to that same table, so later steps
        ' read row 0 from whichever procedure found the product. If the first procedure returned
        ' no result set at all, the table does not exist and this step is skipped.
        If DSProductos.Tables.Contains("Producto") Then
            If DSProductos.Tables("Producto").Rows.Count = 0 Then
                Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
                    Dim DataAdapter As New OleDb.OleDbDataAdapter
                    Dim Cmd As New OleDb.OleDbCommand
                    Cmd.Connection = SqlConn
                    Cmd.CommandType = CommandType.StoredProcedure
                    Cmd.CommandTimeout = 60
                    Cmd.CommandText = "sp_DatosProductoXCDB"
                    Cmd.Parameters.AddWithValue("@Almacen", Almacen)
                    Cmd.Parameters.AddWithValue("@Producto", Producto)
                    DataAdapter.SelectCommand = Cmd
                    DataAdapter.Fill(DSProductos, "Producto")
                End Using
            End If
        End If
        ' Row 0 is the row from whichever lookup succeeded. When the first procedure found the
        ' product, the fallback never ran and its rows are not present.
        If DSProductos.Tables.Contains("Producto") Then
            If DSProductos.Tables("Producto").Rows.Count > 0 Then
                ' Row 0 must hold non-null IdCompraE, IdCompraD, "Kit armado", RequiereSubProducto
                ' and CantidadSubProductos. Each value is converted on assignment, so a DBNull or
                ' a missing column throws here. When several rows match, only the first is used.
                IdCompraE = DSProductos.Tables("Producto").Rows(0)("IdCompraE")
                IdCompraD = DSProductos.Tables("Producto").Rows(0)("IdCompraD")
                KitArmado = DSProductos.Tables("Producto").Rows(0)("Kit armado")
                RequiereSubProducto = DSProductos.Tables("Producto").Rows(0)("RequiereSubProducto")
                CantidadSubProductos = DSProductos.Tables("Producto").Rows(0)("CantidadSubProductos")
                ' Tax and series rows are fetched with the keys just read from row 0, so a product
                ' found by code is always expanded through its purchase keys.
                Using SqlConn2 As New OleDb.OleDbConnection(Conn.ConnectionString)
                    Dim DataAdapter2 As New OleDb.OleDbDataAdapter
                    Dim Cmd2 As New OleDb.OleDbCommand
                    Cmd2.Connection = SqlConn2
                    Cmd2.CommandType = CommandType.StoredProcedure
                    Cmd2.CommandTimeout = 60
                    Cmd2.CommandText = "sp_ConsultaImpuestosPorProducto"
                    Cmd2.Parameters.AddWithValue("@IdCompraE", IdCompraE)
                    Cmd2.Parameters.AddWithValue("@IdCompraD", IdCompraD)
                    DataAdapter2.SelectCommand = Cmd2
                    DataAdapter2.Fill(DSProductos, "Impuestos")
                    ' Cmd2 keeps the two parameters it already holds.
                    ' sp_ObtenerNumerosDeSeriePorProducto therefore receives @IdCompraE and
                    ' @IdCompraD, in that order, on the same connection.
                    Cmd2.CommandText = "sp_ObtenerNumerosDeSeriePorProducto"
                    DataAdapter2.SelectCommand = Cmd2
                    DataAdapter2.Fill(DSProductos, "Series")
                End Using
            End If
        End If
        If DSProductos.Tables.Contains("Producto") Then
            If DSProductos.Tables("Producto").Rows.Count > 0 Then
                ' RequiereSubProducto holds the value read from row 0 above. The SubProductos call
                ' therefore uses the same purchase keys as the tax and series calls.
                If RequiereSubProducto Then
                    Using SqlConn3 As New OleDb.OleDbConnection(Conn.ConnectionString)
                        Dim DataAdapter3 As New OleDb.OleDbDataAdapter
                        Dim Cmd3 As New OleDb.OleDbCommand
                        Cmd3.Connection = SqlConn3
                        Cmd3.CommandType = CommandType.StoredProcedure
                        Cmd3.CommandTimeout = 60
                        Cmd3.CommandText = "sp_ConsultaSubProductosPorProducto"
                        Cmd3.Parameters.AddWithValue("@IdCompraE", IdCompraE)
                        Cmd3.Parameters.AddWithValue("@IdCompraD", IdCompraD)
                        DataAdapter3.SelectCommand = Cmd3
                        DataAdapter3.Fill(DSProductos, "SubProductos")
                    End Using
                End If
            End If
        End If
        ' With Cliente at zero or below, no client data is read and Lista stays DBNull. Example:
        ' Cliente 0 sends @Lista -1. Cliente 7 whose "Lista de precios asignada" is 3 sends @Lista
        ' 3.
        If Cliente > 0 Then
            ' One connection serves both the client row and the client's assigned products. Fill
            ' opens and closes it around each read.
            Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
                Dim DataAdapter As New OleDb.OleDbDataAdapter
                Dim Cmd As New OleDb.OleDbCommand
                Cmd.Connection = SqlConn
                Cmd.CommandType = CommandType.StoredProcedure
                Cmd.CommandTimeout = 60
                Cmd.CommandText = "sp_DatosCliente"
                Cmd.Parameters.AddWithValue("@Cliente", Cliente)
                DataAdapter.SelectCommand = Cmd
                DataAdapter.Fill(DSProductos, "Cliente")
                ' Cmd keeps its single @Cliente parameter, so sp_ProductosAsignadosPorCliente is
                ' called with the same client number.
                Cmd.CommandText = "sp_ProductosAsignadosPorCliente"
                DataAdapter.SelectCommand = Cmd
                DataAdapter.Fill(DSProductos, "Asignados")
            End Using
            ' As in the other method, only row 0 of "Cliente" is consulted, and Lista changes only
            ' when that row holds a non-null numeric list.
            If DSProductos.Tables.Contains("Cliente") Then
                If DSProductos.Tables("Cliente").Rows.Count > 0 Then
                    ' The client's list replaces the default only when the value is non-null and
                    ' numeric. A text or empty value leaves Lista as it was.
                    If Not IsDBNull(DSProductos.Tables("Cliente").Rows(0)("Lista de precios asignada")) AndAlso IsNumeric(DSProductos.Tables("Cliente").Rows(0)("Lista de precios asignada")) Then
                        Lista = DSProductos.Tables("Cliente").Rows(0)("Lista de precios asignada")
                    End If
                End If
            End If
        End If
        ' The price lists are keyed by the IdCompraE and IdCompraD taken from the product row, not
        ' by the code passed in. A product found through the second lookup is therefore priced by
        ' its own purchase keys.
        If DSProductos.Tables.Contains("Producto") Then
            If DSProductos.Tables("Producto").Rows.Count > 0 Then
                '--Obtenemos las listas de precios del producto
                Using SqlConn As New OleDb.OleDbConnection(Conn.ConnectionString)
                    Dim DataAdapter As New OleDb.OleDbDataAdapter
                    Dim Cmd As New OleDb.OleDbCommand
                    Cmd.Connection = SqlConn
                    Cmd.CommandType = CommandType.StoredProcedure
                    Cmd.CommandTimeout = 60
                    Cmd.CommandText = "sp_ConsultaListasDePreciosPorIdCompraEyD "
                    Cmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
                    Cmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
                    Cmd.Parameters.AddWithValue("@Moneda", Moneda)
                    Cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
                    Cmd.Parameters.AddWithValue("@OpcionDePrecio", 1)
                    ' DBNull here means Cliente was zero or below, no client row came back, or the
                    ' client's list was null or not numeric. In every one of these cases -1 is
                    ' sent.
                    If IsDBNull(Lista) Then
                        Cmd.Parameters.AddWithValue("@Lista", -1) 'Este valor es inexistente. Si es -1 el SP va a regresar la lista de sistema
                    Else
                        Cmd.Parameters.AddWithValue("@Lista", Lista)
                    End If
                    Cmd.Parameters.AddWithValue("@Fecha", Fecha)
                    DataAdapter.SelectCommand = Cmd
                    DataAdapter.Fill(DSProductos, "LDP")
                End Using
            End If
        End If
        Return DSProductos
    End Function


    ''' <summary>
    ''' Binds only the code. Any row the procedure answers with is read by the caller from the
    ''' returned reader.
    ''' </summary>
    Public Function GrabarCodigoDeProducto(BDD As String, SVR As String, Producto As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_GrabarCodigoDeProducto")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    Public Function GrabarDatosProducto(BDD As String, SVR As String, IdCompraE As Integer, IdCompraD As Integer, NoIdentificacion As Object, Producto As String, Descripcion As String, Cantidad As Decimal, ClaveProdServ As String, CodigoAlterno As String, KitArmado As Boolean,
                                        Presentacion As Object, Contenido As Decimal, ClaveUnidad As Object, Alto As Integer, Ancho As Integer, Largo As Integer, Volumen As Decimal, Marca As Object, Departamento As Object, Familia As Object, Almacen As Object, Nave As Object, Zona As Object, Anaquel As Object, Modelo As Object, Color As Object, Talla As Object,
                                        Moneda As String, CostoUnitario As Object, Observaciones As Object, ProductoS1 As Object, ProductoS2 As Object, ProductoS3 As Object, ProductoCancelado As Boolean, Usuario As Object, Fecha As DateTime) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_GrabarProducto")
        Comm.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        Comm.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        ' NoIdentificacion is bound as given, without a ValidaNulos call, unlike most of the
        ' Object fields after it.
        Comm.Parameters.AddWithValue("@NoIdentificacion", NoIdentificacion)
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' Cantidad here, and Contenido below, are Decimals bound directly. They reach the
        ' procedure as decimal parameters and are never null.
        Comm.Parameters.AddWithValue("@Cantidad", Cantidad)
        ' Always sent as DBNull. The signature has no short description.
        Comm.Parameters.AddWithValue("@DescripcionCorta", DBNull.Value)
        Comm.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(ClaveProdServ, True))
        Comm.Parameters.AddWithValue("@CodigoAlterno", oProcGenerales.ValidaNulosCampoA(CodigoAlterno, True))
        Comm.Parameters.AddWithValue("@KitArmado", KitArmado)
        ' Presentacion, ClaveUnidad, the sizes and the catalog keys pass through
        ' ValidaNulosCampoN. Modelo, the codes and the texts pass through ValidaNulosCampoA.
        ' Moneda, Usuario and Fecha are sent as given.
        Comm.Parameters.AddWithValue("@Presentacion", oProcGenerales.ValidaNulosCampoN(Presentacion, True))
        Comm.Parameters.AddWithValue("@ContenidoDeLaPresentacion", Contenido)
        Comm.Parameters.AddWithValue("@ClaveUnidad", oProcGenerales.ValidaNulosCampoN(ClaveUnidad, True))
        Comm.Parameters.AddWithValue("@Alto", oProcGenerales.ValidaNulosCampoN(Alto, True))
        Comm.Parameters.AddWithValue("@Ancho", oProcGenerales.ValidaNulosCampoN(Ancho, True))
        Comm.Parameters.AddWithValue("@Largo", oProcGenerales.ValidaNulosCampoN(Largo, True))
        Comm.Parameters.AddWithValue("@Volumen", oProcGenerales.ValidaNulosCampoN(Volumen, True))
        Comm.Parameters.AddWithValue("@Marca", oProcGenerales.ValidaNulosCampoN(Marca, True))
        Comm.Parameters.AddWithValue("@Departamento", oProcGenerales.ValidaNulosCampoN(Departamento, True))
        Comm.Parameters.AddWithValue("@Familia", oProcGenerales.ValidaNulosCampoN(Familia, True))
        Comm.Parameters.AddWithValue("@Almacen", oProcGenerales.ValidaNulosCampoN(Almacen, True))
        Comm.Parameters.AddWithValue("@Nave", oProcGenerales.ValidaNulosCampoN(Nave, True))
        Comm.Parameters.AddWithValue("@Zona", oProcGenerales.ValidaNulosCampoN(Zona, True))
        Comm.Parameters.AddWithValue("@Anaquel", oProcGenerales.ValidaNulosCampoN(Anaquel, True))
        Comm.Parameters.AddWithValue("@Modelo", oProcGenerales.ValidaNulosCampoA(Modelo, True))
        Comm.Parameters.AddWithValue("@Color", oProcGenerales.ValidaNulosCampoN(Color, True))
        Comm.Parameters.AddWithValue("@Talla", oProcGenerales.ValidaNulosCampoN(Talla, True))
        Comm.Parameters.AddWithValue("@Moneda", Moneda)
        Comm.Parameters.AddWithValue("@CostoUnitario", oProcGenerales.ValidaNulosCampoN(CostoUnitario, True))
        Comm.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, True))
        ' Sent here, ahead of @ProductoSimilar1, to match the procedure's order rather than the
        ' argument list.
        Comm.Parameters.AddWithValue("@ProductoCancelado", ProductoCancelado)
        Comm.Parameters.AddWithValue("@ProductoSimilar1", oProcGenerales.ValidaNulosCampoA(ProductoS1, True))
        Comm.Parameters.AddWithValue("@ProductoSimilar2", oProcGenerales.ValidaNulosCampoA(ProductoS2, True))
        Comm.Parameters.AddWithValue("@ProductoSimilar3", oProcGenerales.ValidaNulosCampoA(ProductoS3, True))
        Comm.Parameters.AddWithValue("@Usuario", Usuario)
        Comm.Parameters.AddWithValue("@FechaDeActualizacion", Fecha)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Every text field here goes through ValidaNulosCampoA with False, not True as in
    ''' GrabarDatosProducto. ProductoCancelado is an Object and is sent as given.
    ''' </summary>
    Public Function GrabarDatosProducto2(BDD As String, SVR As String, Producto As String, ProductoSimilar1 As Object, ProductoSimilar2 As Object, ProductoSimilar3 As Object, TipoDeMoneda As Object, Observaciones As Object, ProductoCancelado As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_GrabarProducto2")
        ' Six values are bound in this order: code, three similar products, currency, observations
        ' and the cancelled flag. Here the currency is the Object TipoDeMoneda, while
        ' GrabarDatosProducto binds a String Moneda.
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@ProductoSimilar1", oProcGenerales.ValidaNulosCampoA(ProductoSimilar1, False))
        Comm.Parameters.AddWithValue("@ProductoSimilar2", oProcGenerales.ValidaNulosCampoA(ProductoSimilar2, False))
        Comm.Parameters.AddWithValue("@ProductoSimilar3", oProcGenerales.ValidaNulosCampoA(ProductoSimilar3, False))
        Comm.Parameters.AddWithValue("@TipoDeMoneda", oProcGenerales.ValidaNulosCampoA(TipoDeMoneda, False))
        Comm.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, False))
        Comm.Parameters.AddWithValue("@ProductoCancelado", ProductoCancelado)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' FechaDeActualizacion is an Object sent without conversion, so the caller decides whether it
    ''' is a date or DBNull.Value.
    ''' </summary>
    Public Function GrabarDatosProducto3(BDD As String, SVR As String, Producto As String, ManejaNumerosDeSerie As Boolean, Proveedor As Object, UsuarioAGrabar As String, FechaDeActualizacion As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_GrabarProducto3")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@ManejaNumerosDeSerie", ManejaNumerosDeSerie)
        ' Proveedor goes through ValidaNulosCampoN with False. UsuarioAGrabar, a String, is bound
        ' as given.
        Comm.Parameters.AddWithValue("@Proveedor", oProcGenerales.ValidaNulosCampoN(Proveedor, False))
        Comm.Parameters.AddWithValue("@UsuarioAGrabar", UsuarioAGrabar)
        Comm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' One call saves one component of a kit. The caller repeats it for each component, usually
    ''' after BorrarProductosDeKit has cleared the kit for that warehouse.
    ''' </summary>
    Public Function GrabarProductoDeKit(BDD As String, SVR As String, Almacen As Integer, Producto As String, ProductoDeKit As String, Cantidad As Decimal) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_GrabarProductoDeKit")
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@ProductoDeKit", ProductoDeKit)
        ' Cantidad is a Decimal, so it is never Nothing. It still passes through ValidaNulosCampoN
        ' with False, and it is bound under the name @CantidadDeProductos.
        Comm.Parameters.AddWithValue("@CantidadDeProductos", oProcGenerales.ValidaNulosCampoN(Cantidad, False))
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    Public Function RegrabarDatosProducto(BDD As String, SVR As String, Producto As String, Descripcion As String, ClaveProdServ As String, KitArmado As Boolean, CodigoDeBarras As String, Presentacion As Object, ContenidoDeLaPresentacion As Decimal, UnidadDeMedidaDePresentacion As Object, Marca As Object, Departamento As Object, Familia As Object, Modelo As Object, Color As Object, Talla As Object, PrecioUnitario As Object, Moneda As Object, Observaciones As Object, ProductoCancelado As Boolean, ProductoS1 As Object, ProductoS2 As Object, ProductoS3 As Object, Usuario As Object, Fecha As DateTime) As OleDb.OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_RegrabarProducto")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' Always DBNull, as in GrabarDatosProducto.
        Comm.Parameters.AddWithValue("@DescripcionCorta", DBNull.Value)
        Comm.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(ClaveProdServ, True))
        Comm.Parameters.AddWithValue("@KitArmado", KitArmado)
        Comm.Parameters.AddWithValue("@CodigoDeBarras", oProcGenerales.ValidaNulosCampoA(CodigoDeBarras, True))
        Comm.Parameters.AddWithValue("@Presentacion", oProcGenerales.ValidaNulosCampoN(Presentacion, True))
        Comm.Parameters.AddWithValue("@ContenidoDeLaPresentacion", ContenidoDeLaPresentacion)
        ' The unit of measure goes through ValidaNulosCampoA here, as text, whereas
        ' GrabarDatosProducto sends its ClaveUnidad through ValidaNulosCampoN.
        Comm.Parameters.AddWithValue("@UnidadDeMedidaDePresentacion", oProcGenerales.ValidaNulosCampoA(UnidadDeMedidaDePresentacion, True))
        Comm.Parameters.AddWithValue("@Marca", oProcGenerales.ValidaNulosCampoN(Marca, True))
        Comm.Parameters.AddWithValue("@Departamento", oProcGenerales.ValidaNulosCampoN(Departamento, True))
        Comm.Parameters.AddWithValue("@Familia", oProcGenerales.ValidaNulosCampoN(Familia, True))
        Comm.Parameters.AddWithValue("@Modelo", oProcGenerales.ValidaNulosCampoA(Modelo, True))
        Comm.Parameters.AddWithValue("@Color", oProcGenerales.ValidaNulosCampoN(Color, True))
        Comm.Parameters.AddWithValue("@Talla", oProcGenerales.ValidaNulosCampoN(Talla, True))
        ' Moneda is an Object bound as given, with no ValidaNulos call, so a DBNull currency
        ' reaches the procedure unchanged.
        Comm.Parameters.AddWithValue("@Moneda", Moneda)
        Comm.Parameters.AddWithValue("@Observaciones", oProcGenerales.ValidaNulosCampoA(Observaciones, True))
        Comm.Parameters.AddWithValue("@ProductoCancelado", ProductoCancelado)
        Comm.Parameters.AddWithValue("@ProductoSimilar1", oProcGenerales.ValidaNulosCampoA(ProductoS1, True))
        Comm.Parameters.AddWithValue("@ProductoSimilar2", oProcGenerales.ValidaNulosCampoA(ProductoS2, True))
        Comm.Parameters.AddWithValue("@ProductoSimilar3", oProcGenerales.ValidaNulosCampoA(ProductoS3, True))
        Comm.Parameters.AddWithValue("@Usuario", Usuario)
        Comm.Parameters.AddWithValue("@FechaDeActualizacion", Fecha)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    Public Function RegrabarFotografia(BDD As String, SVR As String, Producto As String, Fotografia As Object, ExtensionDeLaFoto As Object) As OleDb.OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Dim Foto As Object = Nothing
        ' Foto stays Nothing when no picture is given, rather than becoming DBNull.Value. ADO.NET
        ' treats a Nothing parameter value differently from DBNull.Value, so swapping one for the
        ' other changes what the procedure receives.
        If Not IsNothing(Fotografia) AndAlso Not IsDBNull(Fotografia) Then
            Foto = Fotografia
        End If
        Conn = Nothing
        Comm = Nothing
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_RegrabarFotografia")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@Fotografia", Foto)
        ' The extension goes through ValidaNulosCampoA, while the picture itself does not.
        Comm.Parameters.AddWithValue("@ExtensionDeLaFoto", oProcGenerales.ValidaNulosCampoA(ExtensionDeLaFoto, True))
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Copies the prices from ProductoAnterior to ProductoNuevo. The new code comes first, and
    ''' swapping the two arguments copies in the opposite direction.
    ''' </summary>
    Public Function CopiarPreciosDelProducto(BDD As String, SVR As String, ProductoNuevo As Object, ProductoAnterior As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_CopiarPreciosDeUnProducto")
        Comm.Parameters.AddWithValue("@ProductoNuevo", ProductoNuevo)
        Comm.Parameters.AddWithValue("@ProductoAnterior", ProductoAnterior)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    Public Function EliminarProducto(BDD As String, SVR As String, Producto As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_EliminarProducto")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Same call as BorrarRegistro, but here the caller reads Resultado and MsgError from the
    ''' returned reader and must close it.
    ''' </summary>
    Public Function BorrarProductos(BDD As String, SVR As String, Producto As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_BorrarProducto")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Removes the kit's components for the given warehouse only. Other warehouses keep theirs.
    ''' </summary>
    Public Function BorrarProductosDeKit(BDD As String, SVR As String, Almacen As Integer, Producto As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_BorrarProductosDeKit")
        ' Warehouse first, then product, the same order GrabarProductoDeKit uses for its first two
        ' values.
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' The five discounts are sent in positional order, Descuento1 through Descuento5, after the
    ''' list price and before the cost. Swapping two arguments silently swaps the stored discounts.
    ''' </summary>
    Public Function ActualizarPrecioDeLista(BDD As String, SVR As String, Almacen As Integer, Producto As Object, PrecioDeLista As Decimal, Descuento1 As Decimal, Descuento2 As Decimal, Descuento3 As Decimal, Descuento4 As Decimal, Descuento5 As Decimal, CostoUnitario As Decimal, Usuario As Object, FechaDeActualizacion As DateTime) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ActualizarPrecioDeLista")
        ' All prices are Decimals and FechaDeActualizacion is a DateTime, so none of them can be
        ' null. Only Producto and Usuario, as Objects, can carry DBNull.Value.
        Comm.Parameters.AddWithValue("@Almacen", Almacen)
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@PrecioDeLista", PrecioDeLista)
        Comm.Parameters.AddWithValue("@Descuento1", Descuento1)
        Comm.Parameters.AddWithValue("@Descuento2", Descuento2)
        Comm.Parameters.AddWithValue("@Descuento3", Descuento3)
        Comm.Parameters.AddWithValue("@Descuento4", Descuento4)
        Comm.Parameters.AddWithValue("@Descuento5", Descuento5)
        Comm.Parameters.AddWithValue("@CostoUnitario", CostoUnitario)
        Comm.Parameters.AddWithValue("@Usuario", Usuario)
        Comm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Binds department, family and then the product code. No warehouse is sent, so the scope of
    ''' the update is whatever sp_ActualizaPrecioMasAportacionExcenta derives from these three
    ''' values.
    ''' </summary>
    Public Function ActualizaPrecioMasAportacionExcenta(BDD As String, SVR As String, Departamento As Integer, Familia As Integer, Producto As String) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_ActualizaPrecioMasAportacionExcenta")
        Comm.Parameters.AddWithValue("@Departamento", Departamento)
        Comm.Parameters.AddWithValue("@Familia", Familia)
        Comm.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' IdCompraE and IdCompraD are Objects, so DBNull.Value is passed through as given.
    ''' </summary>
    Public Function ObtenerFotografia(BDD As String, SVR As String, IdCompraE As Object, IdCompraD As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        ' The picture is read by purchase keys, while RegrabarFotografia and ActualizarFotografia
        ' write it by product code.
        PrepararComandoPA(Conn, Comm, "sp_ObtenerFotografia")
        Comm.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        Comm.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function

    ''' <summary>
    ''' Calls the same sp_RegrabarFotografia as RegrabarFotografia, but sends the picture through
    ''' ValidaNulosCampoN instead of the Nothing and DBNull check used there. What a missing picture
    ''' becomes therefore depends on ValidaNulosCampoN rather than staying Nothing.
    ''' </summary>
    Public Function ActualizarFotografia(BDD As String, SVR As String, Producto As String, Fotografia As Object, ExtensionDeLaFoto As Object) As OleDb.OleDbDataReader
        Dim Conn As New OleDb.OleDbConnection()
        Dim Comm As New OleDb.OleDbCommand()
        Conn = Nothing
        Comm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(Conn)
        PrepararComandoPA(Conn, Comm, "sp_RegrabarFotografia")
        Comm.Parameters.AddWithValue("@Producto", Producto)
        Comm.Parameters.AddWithValue("@Fotografia", oProcGenerales.ValidaNulosCampoN(Fotografia, True))
        Comm.Parameters.AddWithValue("@ExtensionDeLaFoto", oProcGenerales.ValidaNulosCampoA(ExtensionDeLaFoto, True))
        AbrirConexion(Conn)
        Return Comm.ExecuteReader
    End Function


End Class
End Namespace
