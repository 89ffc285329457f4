' Wraps the purchase, supplier-return, transfer, conversion, subdivision and deletion stored
' procedures behind one method each, so screens pass plain values and get back a reader, a
' DataSet, a Boolean or an Integer. Reader methods follow one path: store SVR and BDD in the
' shared gSVR and gBDD, let PrepararConexion and PrepararComandoPA build the connection and the
' stored-procedure command, add parameters in the procedure's own order, open with AbrirConexion,
' and return a reader tied to that connection. DataSet methods take only the prepared connection
' string, fill one named table per procedure inside a Using block, and return a disconnected
' DataSet. The Boolean and Integer methods read the first row's Resultado, Pagos or Productos
' column and close the reader and connection themselves. Because gSVR and gBDD are shared, each
' method writes them just before PrepararConexion, and that order has to be kept.
Imports System.Data.OleDb
Imports clsProcGenerales.clsProcGenerales
Namespace clsALVIVIO
''' <summary>
''' Data-access class for purchases and their lines and taxes, supplier returns, transfers,
''' conversions and subdivisions. Each public method runs one stored procedure, or a fixed series of
''' them, on the server and database given by its SVR and BDD arguments. Methods that return an
''' OleDbDataReader hand back an open reader, which the caller reads and disposes of.
''' </summary>
Public Class clsMantCompras
    ''' <summary>
    ''' Helper instance used in this class only to call ValidaNulosCampoA on the four invoice and
    ''' reference fields of the header writes. PrepararConexion, PrepararComandoPA and AbrirConexion
    ''' are reached through the Imports of the same class and do not go through this instance.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Returns an open reader over sp_ConsultaCompras for ten filter values. UF, FC and FS are
    ''' Booleans and FD and FH are Object, so the caller may pass a Date or DBNull.Value for either
    ''' end of the range. AddWithValue types each of the two by its runtime value. What the
    ''' procedure does with the dates when UF is False is decided on the server.
    ''' </summary>
    Public Function ConsultaCompras(ByVal BDD As String, ByVal SVR As String, ByVal ALM As Integer, ByVal PRV As Integer, ByVal TDD As String, ByVal PAGO As String, _
                                       ByVal SITUACION As String, ByVal UF As Boolean, ByVal FD As Object, ByVal FH As Object, ByVal FC As Boolean, ByVal FS As Boolean) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        ' The two New objects are discarded here. PrepararConexion and PrepararComandoPA receive
        ' the variables and must leave them set, because the lines that follow use oCmd directly.
        ' The same pattern repeats in every method below.
        oConn = Nothing : oCmd = Nothing
        ' gSVR and gBDD are not declared in this class and are reached without an instance, so
        ' they are shared state. They must be set before PrepararConexion, which takes no server
        ' or database argument, and they keep these values after the method returns.
        gSVR = SVR : gBDD = BDD
        Call PrepararConexion(oConn)
        ' PrepararComandoPA receives the prepared connection and the procedure name. The command
        ' it leaves in oCmd is the one that every later AddWithValue and ExecuteReader uses, so
        ' this string is the only place that chooses which stored procedure runs.
        Call PrepararComandoPA(oConn, oCmd, "sp_ConsultaCompras")
        ' OLE DB binds stored-procedure parameters by position, not by name. The order of these
        ' AddWithValue calls must match the procedure's parameter list, and the "@" names serve
        ' only as labels. This holds for every command in this class. AddWithValue also takes each
        ' parameter's OleDbType from the runtime type of the value it is given.
        oCmd.Parameters.AddWithValue("@Almacen", ALM)
        oCmd.Parameters.AddWithValue("@Proveedor", PRV)
        oCmd.Parameters.AddWithValue("@TipoDeDocumento", TDD)
        oCmd.Parameters.AddWithValue("@Pago", PAGO)
        oCmd.Parameters.AddWithValue("@Situacion", SITUACION)
        oCmd.Parameters.AddWithValue("@UsarFechas", UF)
        oCmd.Parameters.AddWithValue("@FechaDesde", FD)
        oCmd.Parameters.AddWithValue("@FechaHasta", FH)
        oCmd.Parameters.AddWithValue("@FechaCaptura", FC)
        oCmd.Parameters.AddWithValue("@FechaSurtido", FS)
        ' The connection is opened only after every parameter is in place, so an exception while
        ' building the command leaves nothing open.
        Call AbrirConexion(oConn)
        ' With CommandBehavior.CloseConnection, closing or disposing the returned reader also
        ' closes oConn, which this method never closes itself. The caller therefore owns both and
        ' must close the reader, for example by wrapping it in a Using block.
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Single-argument lookup by IdCompra. The returned reader is positioned before the first row,
    ''' so the caller must call Read before taking any column. A purchase that is not found shows up
    ''' as Read returning False on the first call.
    ''' </summary>
    Public Function ConsultaCompra(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gSVR = SVR : gBDD = BDD
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ConsultaCompra")
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Builds a five-table DataSet for one purchase header in this order: CompraE, CompraD,
    ''' ImpuestosRyT, CXP and Calendario, each from its own procedure run with the same IdCompraE.
    ''' Tables are added in call order, so when every procedure returns a result set, DS.Tables(0)
    ''' is CompraE and DS.Tables(4) is Calendario.
    ''' </summary>
    Public Function DSConsultaCompraCompleta(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer) As DataSet
        Dim DS As New DataSet
        Dim oConn As New OleDbConnection
        gBDD = BDD : gSVR = SVR
        ' This method never calls AbrirConexion on oConn. Only its ConnectionString is read, on
        ' the next line.
        Call PrepararConexion(oConn)
        ' The prepared connection is used only for its connection string. This separate connection
        ' is disposed when the Using block ends, so nothing built here stays open after the
        ' DataSet is returned.
        Using CnnDS As New OleDbConnection(oConn.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = CnnDS
            ' CommandType.StoredProcedure makes the provider treat CommandText as a procedure
            ' name. Each later CommandText therefore has to be a bare procedure name with no
            ' arguments written into the text.
            oCmd.CommandType = CommandType.StoredProcedure
            ' Each procedure execution gets up to 120 seconds, against the 30-second default.
            oCmd.CommandTimeout = 120
            oCmd.CommandText = "sp_ConsultaCompraE"
            ' The parameter is added once, before the first Fill. Adding it again before a later
            ' Fill would give the command two parameters and shift the arguments every later
            ' procedure receives.
            oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
            ' SelectCommand holds a reference to oCmd, not a copy. The later reassignments below
            ' point the adapter at the same object, so only the new CommandText changes what runs.
            oDA.SelectCommand = oCmd
            ' Fill opens the closed connection and closes it again on each call. If any procedure
            ' throws, the exception leaves the method and no later table is added.
            oDA.Fill(DS, "CompraE")
            ' Only CommandText changes. The @IdCompraE parameter stays on the command, so each of
            ' the following procedures receives that same single argument.
            oCmd.CommandText = "sp_ConsultaProductosPorCompra"
            oDA.SelectCommand = oCmd
            ' Fill with a table name creates that table if it is missing and appends rows if it
            ' exists. Each name here is used once, so every table holds the rows of one procedure
            ' only.
            oDA.Fill(DS, "CompraD")
            oCmd.CommandText = "sp_ConsultaImpuestosPorProductoDeCompra"
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "ImpuestosRyT")
            oCmd.CommandText = "sp_ConsultaCuentaPorPagar"
            oDA.SelectCommand = oCmd
            ' A purchase with no payable row still gets a CXP table with zero rows, as long as
            ' sp_ConsultaCuentaPorPagar returns an empty result set and not no result set at all.
            oDA.Fill(DS, "CXP")
            oCmd.CommandText = "sp_CalendarioDePagosPorIdCompraE"
            oDA.SelectCommand = oCmd
            ' If this last procedure fails, the four tables already filled sit in DS, but the
            ' DataSet never reaches the caller, because the exception leaves the method.
            oDA.Fill(DS, "Calendario")
        End Using
        ' DS is returned after End Using has disposed CnnDS. Its tables are disconnected, so
        ' reading them needs no open connection.
        Return DS
    End Function
    ''' <summary>
    ''' Same as DSConsultaCompraCompleta except that CompraD comes from sp_ConsultaCompraD instead
    ''' of sp_ConsultaProductosPorCompra. The five table names are identical.
    ''' </summary>
    Public Function DSConsultaCompraCompletaIngreso(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer) As DataSet
        Dim DS As New DataSet
        Dim oConn As New OleDbConnection
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Using CnnDS As New OleDbConnection(oConn.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = CnnDS
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 120
            oCmd.CommandText = "sp_ConsultaCompraE"
            oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "CompraE")
            ' This CommandText is the only difference from DSConsultaCompraCompleta. A change to
            ' any of the other four procedures or table names has to be made in both methods, or
            ' callers of the two will read different layouts.
            oCmd.CommandText = "sp_ConsultaCompraD"
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "CompraD")
            oCmd.CommandText = "sp_ConsultaImpuestosPorProductoDeCompra"
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "ImpuestosRyT")
            oCmd.CommandText = "sp_ConsultaCuentaPorPagar"
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "CXP")
            oCmd.CommandText = "sp_CalendarioDePagosPorIdCompraE"
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "Calendario")
        End Using
        Return DS
    End Function
    ''' <summary>
    ''' Returns a single table named CompraD with the rows of sp_ConsultaCompraED for one header and
    ''' one line. It is the disconnected counterpart of the reader that ConsultaCompraED returns.
    ''' </summary>
    Public Function DSConsultaCompraED(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As DataSet
        Dim DS As New DataSet
        Dim oConn As New OleDbConnection
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Using CnnDS As New OleDbConnection(oConn.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = CnnDS
            oCmd.CommandType = CommandType.StoredProcedure
            ' Up to 60 seconds, twice the 30-second default.
            oCmd.CommandTimeout = 60
            oCmd.CommandText = "sp_ConsultaCompraED"
            ' Under positional binding these two parameters reach sp_ConsultaCompraED as its first
            ' and second arguments, IdCompraE then IdCompraD, even though both carry the label
            ' @IdCompra.
            oCmd.Parameters.AddWithValue("@IdCompra", IdCompraE)
            oCmd.Parameters.AddWithValue("@IdCompra", IdCompraD)
            oDA.SelectCommand = oCmd
            ' Even a single table comes back inside a DataSet. Callers read DS.Tables("CompraD")
            ' and test its Rows.Count to detect a missing line, since the method never returns
            ' Nothing.
            oDA.Fill(DS, "CompraD")
        End Using
        Return DS
    End Function
    ''' <summary>
    ''' Reader version of DSConsultaCompraED, with the same procedure and argument order. The
    ''' connection stays open until the caller closes the reader. No CommandTimeout is set in this
    ''' method, so the timeout comes from PrepararComandoPA or from the OleDbCommand default.
    ''' </summary>
    Public Function ConsultaCompraED(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gSVR = SVR : gBDD = BDD
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ConsultaCompraED")
        ' As in DSConsultaCompraED, the procedure receives IdCompraE first and IdCompraD second,
        ' whatever the labels say.
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompraD)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Two tables for a transfer screen, Compras from sp_ConsultaComprasPorTraspaso and Productos
    ''' from sp_ConsultaProductosParaTraspaso, both keyed by the one IdCompraE.
    ''' DSConsultaProductosParaTraspaso returns only the second of these tables.
    ''' </summary>
    Public Function DSConsultaCompraPorTraspaso(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer) As DataSet
        Dim DS As New DataSet
        Dim oConn As New OleDbConnection
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Using CnnDS As New OleDbConnection(oConn.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = CnnDS
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 60
            oCmd.CommandText = "sp_ConsultaComprasPorTraspaso"
            oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "Compras")
            ' The same @IdCompraE parameter is reused for the second procedure, and its rows go
            ' into the "Productos" table.
            oCmd.CommandText = "sp_ConsultaProductosParaTraspaso"
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "Productos")
        End Using
        Return DS
    End Function
    ''' <summary>
    ''' Sends the product code as the only argument of sp_FacturasPorProducto. PRO is passed exactly
    ''' as given and is not trimmed as in RegistrarCompraDetalle, so any surrounding spaces reach
    ''' the procedure.
    ''' </summary>
    Public Function ConsultaComprasPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal PRO As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gSVR = SVR : gBDD = BDD
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_FacturasPorProducto")
        oCmd.Parameters.AddWithValue("@Producto", PRO)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Single-table form of the second fill in DSConsultaCompraPorTraspaso: the same procedure,
    ''' argument, table name Productos and 60-second timeout.
    ''' </summary>
    Public Function DSConsultaProductosParaTraspaso(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer) As DataSet
        Dim DS As New DataSet
        Dim oConn As New OleDbConnection
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Using CnnDS As New OleDbConnection(oConn.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = CnnDS
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 60
            oCmd.CommandText = "sp_ConsultaProductosParaTraspaso"
            oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "Productos")
        End Using
        Return DS
    End Function
    Public Function ConsultaProductosPorCompra(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gSVR = SVR : gBDD = BDD
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ConsultaProductosPorCompra")
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Reader form of the ImpuestosRyT fill used by the DataSet methods, running
    ''' sp_ConsultaImpuestosPorProductoDeCompra with a single id.
    ''' </summary>
    Public Function ConsultaImpuestosPorProductosDeCompra(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gSVR = SVR : gBDD = BDD
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ConsultaImpuestosPorProductoDeCompra")
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns a DataSet that holds an "Impuestos" table only when the procedure returned rows.
    ''' With no rows the DataSet has no tables at all, so callers must check
    ''' DS.Tables.Contains("Impuestos") before indexing it.
    ''' </summary>
    Public Function ConsultaImpuestosPorProductosDeCompraDS(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer) As DataSet
        Dim DS As New DataSet
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        Dim oRs As OleDbDataReader = Nothing
        oConn = Nothing : oCmd = Nothing
        gSVR = SVR : gBDD = BDD
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ConsultaImpuestosPorProductoDeCompra")
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        Call AbrirConexion(oConn)
        ' The reader is consumed inside this method, so unlike
        ' ConsultaImpuestosPorProductosDeCompra the caller receives a DataSet and never holds a
        ' connection.
        oRs = oCmd.ExecuteReader
        ' When HasRows is False the table is never added, rather than being added empty.
        If oRs.HasRows Then
            DS.Tables.Add("Impuestos")
            ' Load copies every row of the reader into the new table and builds its columns from
            ' the reader's schema, so the table's layout follows whatever columns the procedure
            ' returns.
            DS.Tables("Impuestos").Load(oRs)
        End If
        oRs.Close()
        ' This explicit Close is needed because ExecuteReader was called without
        ' CommandBehavior.CloseConnection, so closing the reader alone leaves the connection open.
        oConn.Close()
        Return DS
    End Function
    Public Function ConsultaProductosPorCodigoAlterno(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ConsultaProductosPorCodigoAlterno")
        oCmd.Parameters.AddWithValue("@Producto", Producto)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function ConsultaProductosPorProducto(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ConsultaProductosPorProducto")
        oCmd.Parameters.AddWithValue("@Producto", Producto)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Runs sp_DatosProductoSinExistencia, whose name differs from the method's, with the product
    ''' code as its only argument.
    ''' </summary>
    Public Function DatosProducto(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_DatosProductoSinExistencia")
        oCmd.Parameters.AddWithValue("@Producto", Producto)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Identifies one purchase line by header id and then line id, the same pair in the same order
    ''' as ObtenerFotografia and ValidarInformacionProducto, and returns the rows of
    ''' sp_DatosProductoIdCompraD.
    ''' </summary>
    Public Function DatosProductoIdCompraD(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_DatosProductoIdCompraD")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same two ids in the same order as DatosProductoIdCompraD, but against
    ''' sp_DatosSubProductoIdCompraD.
    ''' </summary>
    Public Function DatosSubProductoIdCompraD(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_DatosSubProductoIdCompraD")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function DatosProductoIdCompraEyProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal Producto As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_DatosProductoPorIdCompraEyProducto")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@Producto", Producto)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes a product code and returns an open reader over sp_NombreDelProducto. Reading the name
    ''' means calling Read and then taking the column the procedure returns.
    ''' </summary>
    Public Function NombreDelProducto(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_NombreDelProducto")
        oCmd.Parameters.AddWithValue("@Producto", Producto)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns the stored photograph of one line, identified by header and line id. A binary column
    ''' can be read from the reader with GetValue or GetBytes. RegrabarFotografia sends a photograph
    ''' for the same pair of ids.
    ''' </summary>
    Public Function ObtenerFotografia(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ObtenerFotografia")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' IdCompraEO is Object, so DBNull.Value may be passed for it. The other four values have fixed
    ''' types, with DOC as an Integer and USR as text.
    ''' </summary>
    Public Function ObtenerNumeroIdCompraE(ByVal BDD As String, ByVal SVR As String, ByVal ALM As Integer, ByVal TDD As String, ByVal DOC As Integer, ByVal USR As String, ByVal IdCompraEO As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ObtenerNumeroIdCompraE")
        oCmd.Parameters.AddWithValue("@Almacen", ALM)
        ' The header number is looked up from the warehouse, document type, document number, user
        ' and IdCompraEO, in that positional order.
        oCmd.Parameters.AddWithValue("@TipoDeDocumento", TDD)
        oCmd.Parameters.AddWithValue("@Documento", DOC)
        oCmd.Parameters.AddWithValue("@Usuario", USR)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Only the header id and TotalSurtido are sent. Any date written is set by
    ''' sp_ActualizarFechaYTotalSurtidoCE itself.
    ''' </summary>
    Public Function ActualizarFechaYTotalSurtidoCE(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal TotalSurtido As Decimal) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ActualizarFechaYTotalSurtidoCE")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        ' TotalSurtido is a Decimal, so AddWithValue sends it as OleDbType.Decimal and keeps its
        ' fractional digits. A value such as 1250.75 arrives with both decimals.
        oCmd.Parameters.AddWithValue("@TotalSurtido", TotalSurtido)
        Call AbrirConexion(oConn)
        ' Even for an update, the method returns a reader. Any result set the procedure sends back
        ' is left for the caller to read, and closing that reader is still what releases the
        ' connection.
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
#Region "MOVIMIENTOS DE CARGA DE COMPRAS DE MERCANCIA"
    ''' <summary>
    ''' Sends fourteen header values to sp_RegistrarCompraEncabezado and returns its reader. Fecha
    ''' is a Date and always carries a value. FechaPedido, FechaSurtido and FechaFactura are Object,
    ''' so each of them can be DBNull.Value.
    ''' </summary>
    Public Function RegistrarCompraEncabezado(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Proveedor As Integer, ByVal TipoDeDocumento As String, ByVal ViaXML As Boolean, _
                                                  ByVal Fecha As Date, ByVal SFactura As Object, ByVal NFactura As Object, ByVal Remision As Object, ByVal OrdenDeCompra As Object, _
                                                  ByVal FechaPedido As Object, ByVal FechaSurtido As Object, ByVal TotalPedido As Decimal, ByVal TotalSurido As Decimal, ByVal FechaFactura As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegistrarCompraEncabezado")
        oCmd.Parameters.AddWithValue("@Almacen", Almacen)
        oCmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        oCmd.Parameters.AddWithValue("@TipoDeDocumento", TipoDeDocumento)
        oCmd.Parameters.AddWithValue("@ViaXML", ViaXML)
        oCmd.Parameters.AddWithValue("@Fecha", Fecha)
        ' These four fields pass through ValidaNulosCampoA with True, here and in
        ' RegistrarCompraEncabezadoKit and ModificarCompra. ActualizarRegistroCompraEncabezado
        ' passes the same four fields unchanged.
        oCmd.Parameters.AddWithValue("@SFactura", oProcGenerales.ValidaNulosCampoA(SFactura, True))
        oCmd.Parameters.AddWithValue("@NFactura", oProcGenerales.ValidaNulosCampoA(NFactura, True))
        oCmd.Parameters.AddWithValue("@Remision", oProcGenerales.ValidaNulosCampoA(Remision, True))
        oCmd.Parameters.AddWithValue("@OrdenDeCompra", oProcGenerales.ValidaNulosCampoA(OrdenDeCompra, True))
        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@FechaSurtido", FechaSurtido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        ' TotalSurido goes in thirteenth place, after TotalPedido. The position, not the label,
        ' binds it to the procedure.
        oCmd.Parameters.AddWithValue("@TotalSurtido", TotalSurido)
        oCmd.Parameters.AddWithValue("@FechaFactura", FechaFactura)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same parameters as RegistrarCompraEncabezado minus Proveedor. Because binding is positional,
    ''' the remaining values shift up one place and must match sp_RegistrarCompraEncabezadoKit.
    ''' </summary>
    Public Function RegistrarCompraEncabezadoKit(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal TipoDeDocumento As String, ByVal ViaXML As Boolean, _
                                                  ByVal Fecha As Date, ByVal SFactura As Object, ByVal NFactura As Object, ByVal Remision As Object, ByVal OrdenDeCompra As Object, _
                                                  ByVal FechaPedido As Object, ByVal FechaSurtido As Object, ByVal TotalPedido As Decimal, ByVal TotalSurido As Decimal, ByVal FechaFactura As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegistrarCompraEncabezadoKit")
        oCmd.Parameters.AddWithValue("@Almacen", Almacen)
        oCmd.Parameters.AddWithValue("@TipoDeDocumento", TipoDeDocumento)
        oCmd.Parameters.AddWithValue("@ViaXML", ViaXML)
        oCmd.Parameters.AddWithValue("@Fecha", Fecha)
        oCmd.Parameters.AddWithValue("@SFactura", oProcGenerales.ValidaNulosCampoA(SFactura, True))
        oCmd.Parameters.AddWithValue("@NFactura", oProcGenerales.ValidaNulosCampoA(NFactura, True))
        oCmd.Parameters.AddWithValue("@Remision", oProcGenerales.ValidaNulosCampoA(Remision, True))
        oCmd.Parameters.AddWithValue("@OrdenDeCompra", oProcGenerales.ValidaNulosCampoA(OrdenDeCompra, True))
        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@FechaSurtido", FechaSurtido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        ' In the kit form TotalSurido is twelfth, one place earlier than in
        ' RegistrarCompraEncabezado, because Proveedor is missing ahead of it.
        oCmd.Parameters.AddWithValue("@TotalSurtido", TotalSurido)
        oCmd.Parameters.AddWithValue("@FechaFactura", FechaFactura)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Sends thirty values in one call, header id first. The argument list and the AddWithValue
    ''' order are the same here, so adding a field means inserting it at the procedure's position in
    ''' both places.
    ''' </summary>
    Public Function ActualizarRegistroCompraEncabezado(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal Almacen As Integer, ByVal Proveedor As Integer, _
                                                        ByVal TipoDeDocumento As String, ByVal ViaXML As Boolean, ByVal Fecha As Date, ByVal SFactura As Object, ByVal NFactura As Object, _
                                                        ByVal Remision As Object, ByVal OrdenDeCompra As Object, ByVal FechaPedido As Object, ByVal FechaSurtido As Object, _
                                                        ByVal TotalPedido As Decimal, ByVal TotalSurido As Decimal, ByVal FechaFactura As Object, ByVal PorcDescuento As Decimal, _
                                                        ByVal Flete As Decimal, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal UUID As Object, ByVal MetodoDePago As String, _
                                                        ByVal FormaDePago As String, ByVal Anticipo As Decimal, ByVal TotalPagado As Decimal, ByVal Plazo As Object, ByVal PeriodoDeTiempo As Object, _
                                                        ByVal APartirDe As Object, ByVal PorcentajeGUtilidad As Decimal, ByVal Usuario As String, _
                                                        ByVal FechaDeActualizacion As Date) As OleDbDataReader


        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ActualizarRegistroCompraEncabezado")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@Almacen", Almacen)
        oCmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        oCmd.Parameters.AddWithValue("@TipoDeDocumento", TipoDeDocumento)
        oCmd.Parameters.AddWithValue("@ViaXML", ViaXML)
        oCmd.Parameters.AddWithValue("@Fecha", Fecha)
        oCmd.Parameters.AddWithValue("@SFactura", SFactura)
        oCmd.Parameters.AddWithValue("@NFactura", NFactura)
        oCmd.Parameters.AddWithValue("@Remision", Remision)
        oCmd.Parameters.AddWithValue("@OrdenDeCompra", OrdenDeCompra)
        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@FechaSurtido", FechaSurtido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        oCmd.Parameters.AddWithValue("@TotalSurtido", TotalSurido)
        oCmd.Parameters.AddWithValue("@FechaFactura", FechaFactura)
        oCmd.Parameters.AddWithValue("@PorcDescuento", PorcDescuento)
        oCmd.Parameters.AddWithValue("@Flete", Flete)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        ' TipoCambio is a Decimal, so its scale survives. A rate such as 17.2543 is sent with all
        ' four decimal places.
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oCmd.Parameters.AddWithValue("@UUID", UUID)
        oCmd.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        oCmd.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        oCmd.Parameters.AddWithValue("@Anticipo", Anticipo)
        oCmd.Parameters.AddWithValue("@TotalPagado", TotalPagado)
        ' Plazo, PeriodoDeTiempo and APartirDe are Object here, so each of them may be
        ' DBNull.Value. In ModificarCompra, Plazo is an Integer instead.
        oCmd.Parameters.AddWithValue("@Plazo", Plazo)
        oCmd.Parameters.AddWithValue("@PeriodoDeTiempo", PeriodoDeTiempo)
        oCmd.Parameters.AddWithValue("@APartirDe", APartirDe)
        oCmd.Parameters.AddWithValue("@PGUtilidad", PorcentajeGUtilidad) '<------Porcentaje de ganacia por promedio del kit.
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Creates a line from only the header id and a product code. ActualizarRegistroCompraDetalle
    ''' is the method that sends the full set of line fields.
    ''' </summary>
    Public Function RegistrarCompraDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, _
                                                ByVal Producto As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegistrarCompraDetalle")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        ' A Nothing Producto throws NullReferenceException here, before the connection is opened.
        ' Surrounding spaces are removed, so " AB12 " is sent as "AB12".
        oCmd.Parameters.AddWithValue("@Producto", Producto.ToString.Trim)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Rewrites one purchase line with forty-one positional values: forty come from arguments and
    ''' one, DescripcionCorta, is fixed. The Booleans ProductoPP, KitArmado and RequiereSP go out as
    ''' OleDbType.Boolean and the Integer dimensions as integers. Every Object argument keeps the
    ''' type of whatever the caller passed.
    ''' </summary>
    Public Function ActualizarRegistroCompraDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal NoIdentificacion As Object, _
                                                ByVal Producto As String, ByVal Descripcion As String, ByVal ClaveProdServ As Object, ByVal ProductoPP As Boolean, _
                                                ByVal KitArmado As Boolean, ByVal RequiereSP As Boolean, ByVal CantidadSP As Integer, ByVal Presentacion As Object, _
                                                ByVal Contenido As Decimal, ByVal ClaveUnidad As Object, ByVal Marca As Object, ByVal Departamento As Object, ByVal Familia As Object, _
                                                ByVal Almacen As Object, ByVal Nave As Object, ByVal Zona As Object, ByVal Anaquel As Object, _
                                                ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Cantidad As Decimal, ByVal Costo As Decimal, _
                                                ByVal PorcentajeDescuento As Decimal, ByVal CodigoAlterno As Object, ByVal Modelo As Object, ByVal Color As Object, ByVal Talla As Object, _
                                                ByVal Alto As Integer, ByVal Ancho As Integer, ByVal Largo As Integer, ByVal Volumen As Decimal, ByVal Observaciones As Object, _
                                                ByVal ProductoSimilar1 As Object, ByVal ProductoSimilar2 As Object, ByVal ProductoSimilar3 As Object, ByVal Usuario As String, _
                                                ByVal FechaDeActualizacion As Date, ByVal IdCompraEO As Object, ByVal IdCompraDO As Object) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ActualizarRegistroCompraDetalle")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        oCmd.Parameters.AddWithValue("@NoIdentificacion", NoIdentificacion)
        oCmd.Parameters.AddWithValue("@Producto", Producto)
        oCmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' DescripcionCorta is always sent as DBNull.Value, since no argument of this method
        ' supplies it.
        oCmd.Parameters.AddWithValue("@DescripcionCorta", DBNull.Value)
        oCmd.Parameters.AddWithValue("@ClaveProdServ", ClaveProdServ)
        oCmd.Parameters.AddWithValue("@ProductoPP", ProductoPP)
        oCmd.Parameters.AddWithValue("@KitArmado", KitArmado)
        oCmd.Parameters.AddWithValue("@RequiereSP", RequiereSP)
        oCmd.Parameters.AddWithValue("@CantidadSP", CantidadSP)
        ' The parameter order here differs from the method's argument order, with CodigoAlterno
        ' coming right after CantidadSP. Because binding is positional, it is this order that must
        ' match sp_ActualizarRegistroCompraDetalle.
        oCmd.Parameters.AddWithValue("@CodigoAlterno", CodigoAlterno)
        oCmd.Parameters.AddWithValue("@Presentacion", Presentacion)
        oCmd.Parameters.AddWithValue("@Contenido", Contenido)
        oCmd.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        ' Alto, Ancho, Largo and Volumen are sent here, right after ClaveUnidad, although they
        ' come after Talla in the argument list. These are positions 16 to 19, and a change has to
        ' follow this order.
        oCmd.Parameters.AddWithValue("@Alto", Alto)
        oCmd.Parameters.AddWithValue("@Ancho", Ancho)
        oCmd.Parameters.AddWithValue("@Largo", Largo)
        oCmd.Parameters.AddWithValue("@Volumen", Volumen)
        ' Marca through Anaquel follow at positions 20 to 26, after the dimensions, which again is
        ' not their argument order.
        oCmd.Parameters.AddWithValue("@Marca", Marca)
        oCmd.Parameters.AddWithValue("@Departamento", Departamento)
        oCmd.Parameters.AddWithValue("@Familia", Familia)
        ' This @Almacen is an Object argument of the line, separate from the Integer Almacen that
        ' the header methods send.
        oCmd.Parameters.AddWithValue("@Almacen", Almacen)
        oCmd.Parameters.AddWithValue("@Nave", Nave)
        oCmd.Parameters.AddWithValue("@Zona", Zona)
        oCmd.Parameters.AddWithValue("@Anaquel", Anaquel)
        ' Modelo, Color and Talla take positions 27 to 29. Moneda, TipoCambio, Cantidad, Costo and
        ' PorcentajeDescuento then fill positions 30 to 34.
        oCmd.Parameters.AddWithValue("@Modelo", Modelo)
        oCmd.Parameters.AddWithValue("@Color", Color)
        oCmd.Parameters.AddWithValue("@Talla", Talla)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        oCmd.Parameters.AddWithValue("@Costo", Costo)
        oCmd.Parameters.AddWithValue("@PorcentajeDescuento", PorcentajeDescuento)
        oCmd.Parameters.AddWithValue("@ProductoSimilar1", ProductoSimilar1)
        oCmd.Parameters.AddWithValue("@ProductoSimilar2", ProductoSimilar2)
        oCmd.Parameters.AddWithValue("@ProductoSimilar3", ProductoSimilar3)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        ' IdCompraEO and IdCompraDO close the list at positions 40 and 41. Both are Object, so
        ' DBNull.Value can be sent for either.
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Replaces the photograph of one line. IdCompraE is declared String here, unlike the Integer
    ''' used elsewhere, so AddWithValue sends it as text. IdCompraD stays an Integer.
    ''' </summary>
    Public Function RegrabarFotografia(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As String, ByVal IdCompraD As Integer, ByVal Fotografia As Object) As OleDbDataReader
        ' Here gBDD and gSVR are set before the photograph is checked. They are still set before
        ' PrepararConexion, which is the order that matters.
        gBDD = BDD : gSVR = SVR
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        Dim MyImage As Object = DBNull.Value
        ' Both Nothing and DBNull leave MyImage as DBNull.Value, so @Fotografia is sent as a
        ' database null in either case. Any other object, such as a byte array, is passed as it is.
        If Not IsNothing(Fotografia) AndAlso Not IsDBNull(Fotografia) Then
            MyImage = Fotografia
        End If
        oConn = Nothing : oCmd = Nothing
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegrabarFotografia")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        ' @Fotografia is third. A byte array passed through MyImage is typed by AddWithValue as a
        ' binary parameter.
        oCmd.Parameters.AddWithValue("@Fotografia", MyImage)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' The new product code goes first and the previous one second, both as text. Which of the two
    ''' is read and which is written is decided by sp_CopiarPreciosDeUnProducto.
    ''' </summary>
    Public Function CopiarPreciosDelProducto(ByVal BDD As String, ByVal SVR As String, ByVal ProductoNuevo As String, ByVal ProductoAnterior As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_CopiarPreciosDeUnProducto")
        oCmd.Parameters.AddWithValue("@ProductoNuevo", ProductoNuevo)
        oCmd.Parameters.AddWithValue("@ProductoAnterior", ProductoAnterior)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Porcentaje has no ByVal keyword, but Visual Basic passes it by value by default, the same as
    ''' the other arguments.
    ''' </summary>
    Public Function RegistrarImpuestoCompraDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal TipoDeImpuesto As String, _
                                                   ByVal Impuesto As Object, ByVal Tasa As Decimal, ByVal Importe As Decimal, ByVal Base As Decimal, ByVal ClaveImpuesto As Object, _
                                                   Porcentaje As Integer, ByVal Moneda As Object, ByVal TipoCambio As Decimal) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegistrarImpuestoCompraDetalle")
        ' Eleven values: the line, IdCompraE then IdCompraD, followed by the tax type, Impuesto,
        ' Tasa, Importe, Base, ClaveImpuesto, Porcentaje, Moneda and TipoCambio.
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        oCmd.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        oCmd.Parameters.AddWithValue("@Impuesto", Impuesto)
        ' Tasa, Importe and Base are sent as given. This method computes nothing from them and
        ' does not check Importe against the other two.
        oCmd.Parameters.AddWithValue("@Tasa", Tasa)
        oCmd.Parameters.AddWithValue("@Importe", Importe)
        oCmd.Parameters.AddWithValue("@Base", Base)
        oCmd.Parameters.AddWithValue("@ClaveImpuesto", ClaveImpuesto)
        ' Porcentaje is an Integer, so it goes out as an integer parameter. Any fractional part
        ' has already been lost in the caller's conversion to Integer.
        oCmd.Parameters.AddWithValue("@Porcentaje", Porcentaje)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)

        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
#End Region
#Region "CARGAR DEVOLUCION A PROVEEDOR"
    ''' <summary>
    ''' Starts a supplier return for the purchase IdCompraEO, with a date, a reason and a user,
    ''' through sp_GrabarDAPEncabezado. Fecha is a Date here but an Object in RegrabarDevolucionE,
    ''' so only the rewrite can send DBNull.Value for it.
    ''' </summary>
    Public Function GrabarDevolucionE(ByVal BDD As String, ByVal SVR As String, ByVal Fecha As Date, ByVal IdCompraEO As Integer, _
                           ByVal Motivo As String, ByVal Usuario As String) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarDAPEncabezado")
        oCmd.Parameters.AddWithValue("@Fecha", Fecha)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@Motivo", Motivo)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' One returned line, tied to the return header IdDevolucionE and to the purchase line by
    ''' IdCompraEO and IdCompraDO, in that order, before quantity, cost and discount.
    ''' </summary>
    Public Function GrabarDevolucionD(ByVal BDD As String, ByVal SVR As String, ByVal IdDevolucionE As Integer, ByVal IdCompraEO As Integer, ByVal IdCompraDO As Integer, _
                                   ByVal Cantidad As Decimal, ByVal Costo As Decimal, ByVal PorcentajeDescuento As Decimal) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarDAPDetalle")
        oCmd.Parameters.AddWithValue("@IdDevolucionE", IdDevolucionE)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        ' Cantidad, Costo and PorcentajeDescuento are all Decimal, so a quantity such as 2.5 is
        ' sent without rounding.
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        ' Costo and PorcentajeDescuento go out under the labels @CostoMN and
        ' @PorcentajeDescuentoMN. No currency conversion is done in this method.
        oCmd.Parameters.AddWithValue("@CostoMN", Costo)
        oCmd.Parameters.AddWithValue("@PorcentajeDescuentoMN", PorcentajeDescuento)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Rewrites a return header: IdDevolucionE first, then the same four values as
    ''' GrabarDevolucionE in the same order. Fecha and Motivo are Object here, so either can be
    ''' DBNull.Value.
    ''' </summary>
    Public Function RegrabarDevolucionE(ByVal BDD As String, ByVal SVR As String, ByVal IdDevolucionE As Integer, ByVal Fecha As Object, ByVal IdCompraEO As Integer, _
                       ByVal Motivo As Object, ByVal Usuario As String) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegrabarDAPEncabezado")
        oCmd.Parameters.AddWithValue("@IdDevolucionE", IdDevolucionE)
        oCmd.Parameters.AddWithValue("@Fecha", Fecha)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@Motivo", Motivo)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Public Function RegrabarDevolucionD(ByVal BDD As String, ByVal SVR As String, ByVal IdDevolucionE As Integer, ByVal IdDevolucionD As Integer, ByVal IdCompraEO As Integer, ByVal IdCompraDO As Integer, _
                           ByVal Cantidad As Decimal, ByVal Costo As Decimal, ByVal PorcentajeDescuento As Decimal) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegrabarDAPDetalle")
        oCmd.Parameters.AddWithValue("@IdDevolucionE", IdDevolucionE)
        oCmd.Parameters.AddWithValue("@IdDevolucionD", IdDevolucionD)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        oCmd.Parameters.AddWithValue("@CostoMN", Costo)
        oCmd.Parameters.AddWithValue("@PorcentajeDescuentoMN", PorcentajeDescuento)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Deletes one return line by header and line id through sp_BorrarDAPDetalle. Unlike
    ''' BorrarRegistro it returns the raw reader, so the caller interprets any result itself.
    ''' </summary>
    Public Function BorrarDevolucionD(ByVal BDD As String, ByVal SVR As String, ByVal IdDevolucionE As Integer, ByVal IdDevolucionD As Integer) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_BorrarDAPDetalle")
        oCmd.Parameters.AddWithValue("@IdDevolucionE", IdDevolucionE)
        oCmd.Parameters.AddWithValue("@IdDevolucionD", IdDevolucionD)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
#End Region
#Region "CARGAR TRASPASOS A SUCURSAL"
    ''' <summary>
    ''' Transfer header with ten values: AlmacenOrigen and its name, AlmacenDestino, FechaPedido,
    ''' the two totals, currency, exchange rate, user and IdCompraEO. FechaPedido and IdCompraEO are
    ''' Object and can be DBNull.Value. The other values have fixed types.
    ''' </summary>
    Public Function GrabarTraspasoE(ByVal BDD As String, ByVal SVR As String, ByVal AlmacenOrigen As Integer, ByVal AlmacenNombre As String, ByVal AlmacenDestino As Integer, _
                              ByVal FechaPedido As Object, ByVal TotalPedido As Decimal, ByVal TotalSurido As Decimal, _
                              ByVal Moneda As String, ByVal TipoCambio As Decimal, _
                              ByVal Usuario As String, ByVal IdCompraEO As Object) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarTraspasoEncabezado")
        oCmd.Parameters.AddWithValue("@AlmacenOrigen", AlmacenOrigen)
        oCmd.Parameters.AddWithValue("@AlmacenNombre", AlmacenNombre)
        oCmd.Parameters.AddWithValue("@AlmacenDestino", AlmacenDestino)
        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        oCmd.Parameters.AddWithValue("@TotalSurtido", TotalSurido)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' IdCompraEA and IdCompraER are the first two positional arguments, followed by the source
    ''' header and line (IdCompraEO, IdCompraDO) and then the quantity.
    ''' </summary>
    Public Function GrabarTraspasoD(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraEA As Integer, ByVal IdCompraER As Integer, ByVal IdCompraEO As Integer, ByVal IdCompraDO As Integer, _
                           ByVal Cantidad As Decimal) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarTraspasoDetalle")
        oCmd.Parameters.AddWithValue("@IdCompraEA", IdCompraEA)
        oCmd.Parameters.AddWithValue("@IdCompraER", IdCompraER)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        ' All four ids are Integers, so unlike the Object ids of the header methods, none of them
        ' can be sent as DBNull.Value.
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Takes only the transfer header id and the user. No other header field is sent to
    ''' sp_RegrabarTraspasoEncabezado.
    ''' </summary>
    Public Function RegrabarTraspasoE(ByVal BDD As String, ByVal SVR As String, ByVal IdTraspasoE As Integer, ByVal Usuario As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegrabarTraspasoEncabezado")
        oCmd.Parameters.AddWithValue("@IdTraspasoE", IdTraspasoE)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Rewrites the quantity of one transfer line, identified by header id and line id. The Decimal
    ''' Cantidad goes third and the user fourth.
    ''' </summary>
    Public Function RegrabarTraspasoD(ByVal BDD As String, ByVal SVR As String, ByVal IdTraspasoE As Integer, ByVal IdTraspasoD As Integer, _
                                      ByVal Cantidad As Decimal, ByVal Usuario As String) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegrabarTraspasoDetalle")
        ' Although labelled @IdCompraE and @IdCompraD, positional binding makes these the
        ' procedure's first and second arguments, the transfer header id and line id.
        oCmd.Parameters.AddWithValue("@IdCompraE", IdTraspasoE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdTraspasoD)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
#End Region
#Region "CARGAR TRASPASOS A CONVERSION"
    ''' <summary>
    ''' Nine values, shaped like GrabarTraspasoE but without AlmacenDestino and IdCompraEO, and with
    ''' Proveedor as an Integer in last place.
    ''' </summary>
    Public Function GrabarConversionE(ByVal BDD As String, ByVal SVR As String, ByVal AlmacenOrigen As Integer, ByVal AlmacenNombre As String, _
                              ByVal FechaPedido As Object, ByVal TotalPedido As Decimal, ByVal TotalSurido As Decimal, _
                              ByVal Moneda As String, ByVal TipoCambio As Decimal, _
                              ByVal Usuario As String, ByVal Proveedor As Integer) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarConversionEncabezado")
        oCmd.Parameters.AddWithValue("@AlmacenOrigen", AlmacenOrigen)
        oCmd.Parameters.AddWithValue("@AlmacenNombre", AlmacenNombre)
        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        oCmd.Parameters.AddWithValue("@TotalSurtido", TotalSurido)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Adds one conversion line: IdCompraE first, then IdCompraEO and IdCompraDO for the source
    ''' line, then the Decimal Cantidad.
    ''' </summary>
    Public Function GrabarConversionD(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraEO As Integer, ByVal IdCompraDO As Integer, _
                           ByVal Cantidad As Decimal) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarConversionDetalle")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Conversion counterpart of RegrabarTraspasoE: header id and user only, sent to
    ''' sp_RegrabarConversionEncabezado.
    ''' </summary>
    Public Function RegrabarConversionE(ByVal BDD As String, ByVal SVR As String, ByVal IdConversionE As Integer, ByVal Usuario As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegrabarConversionEncabezado")
        oCmd.Parameters.AddWithValue("@IdConversionE", IdConversionE)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same four values in the same order as RegrabarTraspasoD: header id, line id, Decimal
    ''' quantity, user.
    ''' </summary>
    Public Function RegrabarConversionD(ByVal BDD As String, ByVal SVR As String, ByVal IdConversionE As Integer, ByVal IdConversionD As Integer, _
                                     ByVal Cantidad As Decimal, ByVal Usuario As String) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegrabarConversionDetalle")
        ' Labelled @IdCompraE and @IdCompraD, but positionally these are the conversion header and
        ' line ids.
        oCmd.Parameters.AddWithValue("@IdCompraE", IdConversionE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdConversionD)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Nine values: the header id, AlmacenOrigen and its name, the document type, CantidadConvertir
    ''' and TotalConvertir as Decimals, the user, and the line pair IdCompraEO and IdCompraDO.
    ''' </summary>
    Public Function ActualizarConversionER(ByVal BDD As String, ByVal SVR As String, ByVal IdConversionE As Integer, ByVal AlmacenOrigen As Integer, _
                                           ByVal AlmacenNombre As String, ByVal TipoDeDocumento As String, ByVal CantidadConvertir As Decimal, ByVal TotalConvertir As Decimal, ByVal Usuario As String, _
                                           ByVal IdCompraEO As Integer, ByVal IdCompraDO As Integer) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ActualizarConversionER")
        ' The conversion header id goes first under the label @IdCompraE. The position, not the
        ' label, is what binds it.
        oCmd.Parameters.AddWithValue("@IdCompraE", IdConversionE)
        oCmd.Parameters.AddWithValue("@AlmacenOrigen", AlmacenOrigen)
        oCmd.Parameters.AddWithValue("@AlmacenNombre", AlmacenNombre)
        oCmd.Parameters.AddWithValue("@TipoDeDocumento", TipoDeDocumento)
        oCmd.Parameters.AddWithValue("@CantidadConvertir", CantidadConvertir)
        oCmd.Parameters.AddWithValue("@TotalConvertir", TotalConvertir)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Callers reach sp_GrabarConversionDetalle through either this method or GrabarConversionD. A
    ''' change to that procedure's parameter list affects both methods.
    ''' </summary>
    Public Function ActualizarConversionDR(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraEO As Integer, _
                                           ByVal IdCompraDO As Integer, ByVal Cantidad As Decimal) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        ' Runs sp_GrabarConversionDetalle with the same four arguments in the same order as
        ' GrabarConversionD.
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarConversionDetalle")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Like ActualizarConversionER but without TipoDeDocumento, CantidadConvertir or IdCompraDO,
    ''' and with TotalConvertido in their place.
    ''' </summary>
    Public Function ActualizarConversionEA(ByVal BDD As String, ByVal SVR As String, ByVal IdConversionE As Integer, ByVal AlmacenOrigen As Integer, _
                                           ByVal AlmacenNombre As String, ByVal TotalConvertido As Decimal, ByVal Usuario As String, _
                                           ByVal IdCompraEO As Integer) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ActualizarConversionEA")
        ' The conversion header id goes first under the label @IdCompraE. The position is what
        ' binds it.
        oCmd.Parameters.AddWithValue("@IdCompraE", IdConversionE)
        oCmd.Parameters.AddWithValue("@AlmacenOrigen", AlmacenOrigen)
        oCmd.Parameters.AddWithValue("@AlmacenNombre", AlmacenNombre)
        ' TotalConvertido sits fourth, right after the warehouse name, which is the place where
        ' ActualizarConversionER sends TipoDeDocumento.
        oCmd.Parameters.AddWithValue("@TotalConvertido", TotalConvertido)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Same four values in the same order as ActualizarConversionDR, but run against
    ''' sp_ActualizarConversionDA.
    ''' </summary>
    Public Function ActualizarConversionDA(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraEO As Integer, ByVal IdCompraDO As Integer,
                                           ByVal Cantidad As Decimal) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ActualizarConversionDA")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
#End Region
#Region "CARGAR SUBDIVISION"
    ''' <summary>
    ''' Same parameter list and order as GrabarTraspasoE, but run against
    ''' sp_GrabarSubdivisionEncabezado.
    ''' </summary>
    Public Function GrabarSubdivisionE(ByVal BDD As String, ByVal SVR As String, ByVal AlmacenOrigen As Integer, ByVal AlmacenNombre As String, ByVal AlmacenDestino As Integer,
                              ByVal FechaPedido As Object, ByVal TotalPedido As Decimal, ByVal TotalSurido As Decimal,
                              ByVal Moneda As String, ByVal TipoCambio As Decimal,
                              ByVal Usuario As String, ByVal IdCompraEO As Object) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarSubdivisionEncabezado")
        oCmd.Parameters.AddWithValue("@AlmacenOrigen", AlmacenOrigen)
        oCmd.Parameters.AddWithValue("@AlmacenNombre", AlmacenNombre)
        ' AlmacenDestino is sent third here as in GrabarTraspasoE. What
        ' sp_GrabarSubdivisionEncabezado does with it is decided on the server.
        oCmd.Parameters.AddWithValue("@AlmacenDestino", AlmacenDestino)
        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        oCmd.Parameters.AddWithValue("@TotalSurtido", TotalSurido)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Same argument order as GrabarTraspasoD: two subdivision header ids, then the source header
    ''' and line, then Cantidad.
    ''' </summary>
    Public Function GrabarSubdivisionD(ByVal BDD As String, ByVal SVR As String, ByVal IdSubDivisionEA As Integer, ByVal IdSubdivisionER As Integer, ByVal IdCompraEO As Integer, ByVal IdCompraDO As Integer,
                           ByVal Cantidad As Decimal) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarSubdivisionDetalle")
        ' The argument IdSubDivisionEA differs in letter case from the label @IdSubdivisionEA.
        ' Visual Basic names are case-insensitive and OLE DB binds by position, so neither
        ' difference affects the call.
        oCmd.Parameters.AddWithValue("@IdSubdivisionEA", IdSubDivisionEA)
        oCmd.Parameters.AddWithValue("@IdSubdivisionER", IdSubdivisionER)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Unlike GrabarSubdivisionD, this sends no Cantidad, only the three ids.
    ''' </summary>
    Public Function GrabarSubdivisionDR(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraER As Integer, ByVal IdCompraEO As Integer, ByVal IdCompraDO As Integer) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_GrabarSubdivisionDetalleR")
        ' IdCompraER comes first, where GrabarSubdivisionD sends its two subdivision ids, so the
        ' three ids here take positions 1 to 3.
        oCmd.Parameters.AddWithValue("@IdCompraER", IdCompraER)
        oCmd.Parameters.AddWithValue("@IdCompraEO", IdCompraEO)
        oCmd.Parameters.AddWithValue("@IdCompraDO", IdCompraDO)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Public Function RegrabarSubdivisionE(ByVal BDD As String, ByVal SVR As String, ByVal IdSubdivisionE As Integer, ByVal Usuario As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegrabarSubdivisionEncabezado")
        ' The subdivision header id is sent under the label @IdTraspasoE. Positionally it is the
        ' first argument of sp_RegrabarSubdivisionEncabezado.
        oCmd.Parameters.AddWithValue("@IdTraspasoE", IdSubdivisionE)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same order as RegrabarTraspasoD, but with labels that match the argument names: header id,
    ''' line id, Decimal quantity, user.
    ''' </summary>
    Public Function RegrabarSubdivisionD(ByVal BDD As String, ByVal SVR As String, ByVal IdSubdivisionE As Integer, ByVal IdSubdivisionD As Integer,
                                      ByVal Cantidad As Decimal, ByVal Usuario As String) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_RegrabarSubdivisionDetalle")
        oCmd.Parameters.AddWithValue("@IdSubdivisionE", IdSubdivisionE)
        oCmd.Parameters.AddWithValue("@IdSubdivisionD", IdSubdivisionD)
        oCmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Flags one line, header id and then line id, through sp_MarcarSubdivisionProcesada. No user
    ''' or date is sent.
    ''' </summary>
    Public Function MarcarSubdivisionProcesada(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_MarcarSubdivisionProcesada")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

#End Region
#Region "BORRAR COMPRAS"
    ''' <summary>
    ''' Takes only the purchase id. Whatever the procedure removes for that id is decided inside
    ''' sp_BorrarCompra.
    ''' </summary>
    Public Function BorrarCompra(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_BorrarCompra")
        ' IdCompra goes under the label @IdCompra as the procedure's only argument. The raw reader
        ' is returned, unlike the Boolean deletion methods further down.
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns True only when the first row's Resultado is exactly "OK". "NOK", any other value, no
    ''' rows, or an exception while executing or reading all give False, so a False result cannot
    ''' tell a refusal from an error.
    ''' </summary>
    Function BorrarRegistro(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As Boolean
        ' Starts False, so every path that does not reach the OK branch, including a result with
        ' no rows, returns False without another assignment.
        Dim bolResultado As Boolean = False
        Dim oRs As OleDbDataReader = Nothing
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_BorrarProducto")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        ' AbrirConexion and the setup above it sit outside the Try, so a failure to connect
        ' reaches the caller as an exception instead of returning False.
        Call AbrirConexion(oConn)
        Try
            ' ExecuteReader runs without CloseConnection. The Finally block below closes the
            ' connection instead, on success and on failure.
            oRs = oCmd.ExecuteReader
            If oRs.HasRows Then
                oRs.Read()
                ' Only the first row is read, and any further rows are ignored. Resultado is
                ' compared late-bound. A DBNull or non-text value ends as False, through the Catch
                ' if the comparison throws.
                If oRs.Item("Resultado") = "NOK" Then
                    ' Setting False here changes nothing, since bolResultado already starts False.
                    ' A Resultado of "NOK" and any unmatched text therefore end the same way.
                    bolResultado = False
                ElseIf oRs.Item("Resultado") = "OK" Then
                    bolResultado = True
                End If
            End If
        Catch ex As Exception
            bolResultado = False
        Finally
            ' oRs stays Nothing when ExecuteReader itself throws. The check keeps Finally from
            ' raising a NullReferenceException that would escape the method after the Catch has
            ' set False.
            If oRs IsNot Nothing Then oRs.Close()
            ' Closing the connection after the reader frees it whichever branch ran, the Catch
            ' included.
            oConn.Close()
        End Try

        Return bolResultado
    End Function
    ''' <summary>
    ''' Same result contract as BorrarRegistro: True only for a first-row Resultado of "OK", and
    ''' False otherwise, including on exceptions after the connection opens.
    ''' </summary>
    Function BorrarKit(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As Boolean
        Dim bolResultado As Boolean = False
        Dim oRs As OleDbDataReader = Nothing
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        ' Identical to BorrarRegistro in every step except the procedure it runs, sp_BorrarKit.
        Call PrepararComandoPA(oConn, oCmd, "sp_BorrarKit")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        Call AbrirConexion(oConn)
        Try
            oRs = oCmd.ExecuteReader
            If oRs.HasRows Then
                oRs.Read()
                If oRs.Item("Resultado") = "NOK" Then
                    bolResultado = False
                ElseIf oRs.Item("Resultado") = "OK" Then
                    bolResultado = True
                End If
            End If
        Catch ex As Exception
            bolResultado = False
        Finally
            If oRs IsNot Nothing Then oRs.Close()
            oConn.Close()
        End Try

        Return bolResultado
    End Function


    ''' <summary>
    ''' Removes one line, identified by the header id and line id in that order.
    ''' </summary>
    Public Function BorrarProductoDeCompra(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer, ByVal IdDetalle As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gSVR = SVR : gBDD = BDD
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_BorrarProductoDeCompra")
        ' IdCompra and IdDetalle go out under the labels @IdCompraE and @IdCompraD, first and
        ' second.
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompra)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdDetalle)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes only the purchase id, so every line of that purchase is in scope for
    ''' sp_BorrarProductosDeCompra.
    ''' </summary>
    Public Function BorrarProductosDeCompra(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gSVR = SVR : gBDD = BDD
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_BorrarProductosDeCompra")
        ' Labelled @IdCompra, as in BorrarCompra, but sent to sp_BorrarProductosDeCompra. The
        ' caller decides from the returned reader whether anything was removed.
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Same result contract as BorrarRegistro. The kit component is identified by IdCompraE,
    ''' IdCompraD and Secuencia, in that order.
    ''' </summary>
    Function BorrarProductoDeKit(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Secuencia As Integer) As Boolean
        Dim bolResultado As Boolean = False
        Dim oRs As OleDbDataReader = Nothing
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_BorrarProductoDeKit")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        ' Secuencia goes third. Together with the header and line ids it picks one component, so
        ' two calls that differ only in Secuencia target different components.
        oCmd.Parameters.AddWithValue("@Secuencia", Secuencia)
        Call AbrirConexion(oConn)
        Try
            oRs = oCmd.ExecuteReader
            If oRs.HasRows Then
                oRs.Read()
                If oRs.Item("Resultado") = "NOK" Then
                    bolResultado = False
                ElseIf oRs.Item("Resultado") = "OK" Then
                    bolResultado = True
                End If
            End If
        Catch ex As Exception
            bolResultado = False
        Finally
            If oRs IsNot Nothing Then oRs.Close()
            oConn.Close()
        End Try

        Return bolResultado
    End Function

#End Region
#Region "MODIFICAR COMPRAS"

    ''' <summary>
    ''' Runs sp_ActualizarCompraEncabezado, which is a different procedure from the
    ''' sp_ActualizarRegistroCompraEncabezado used by ActualizarRegistroCompraEncabezado.
    ''' </summary>
    Public Function ModificarCompra(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer, ByVal Almacen As Integer, ByVal Proveedor As Integer, ByVal TipoDeDocumento As String, _
                                    ByVal ViaXML As Boolean, ByVal Fecha As Date, ByVal SFactura As Object, ByVal NFactura As Object, _
                                    ByVal Remision As Object, ByVal OrdenDeCompra As Object, ByVal FechaPedido As Object, _
                                    ByVal FechaSurtido As Object, ByVal TotalPedido As Decimal, ByVal TotalSurido As Decimal, _
                                    ByVal FechaFactura As Object, ByVal PorcDescuento As Decimal, ByVal Flete As Decimal, ByVal Moneda As String, ByVal TipoCambio As Decimal, _
                                    ByVal UUID As Object, ByVal MetodoDePago As String, ByVal FormaDePago As String, ByVal Anticipo As Decimal, ByVal TotalPagado As Decimal, ByVal Plazo As Integer, _
                                    ByVal PeriodoDeTiempo As Object, ByVal APartirDe As Object, ByVal PorcentajeGUtilidad As Decimal, _
                                    ByVal Situacion As String, ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR

        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ActualizarCompraEncabezado")
        ' Nineteen values go to sp_ActualizarCompraEncabezado, IdCompra first under the label
        ' @IdCompraE and Usuario last.
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompra)
        oCmd.Parameters.AddWithValue("@Almacen", Almacen)
        oCmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        oCmd.Parameters.AddWithValue("@TipoDeDocumento", TipoDeDocumento)
        oCmd.Parameters.AddWithValue("@ViaXML", ViaXML)
        oCmd.Parameters.AddWithValue("@Fecha", Fecha)

        oCmd.Parameters.AddWithValue("@SFactura", oProcGenerales.ValidaNulosCampoA(SFactura, True))
        oCmd.Parameters.AddWithValue("@NFactura", oProcGenerales.ValidaNulosCampoA(NFactura, True))
        oCmd.Parameters.AddWithValue("@Remision", oProcGenerales.ValidaNulosCampoA(Remision, True))
        oCmd.Parameters.AddWithValue("@OrdenDeCompra", oProcGenerales.ValidaNulosCampoA(OrdenDeCompra, True))

        oCmd.Parameters.AddWithValue("@FechaPedido", FechaPedido)
        oCmd.Parameters.AddWithValue("@FechaSurtido", FechaSurtido)
        oCmd.Parameters.AddWithValue("@TotalPedido", TotalPedido)
        oCmd.Parameters.AddWithValue("@TotalSurtido", TotalSurido)
        oCmd.Parameters.AddWithValue("@FechaFactura", FechaFactura)
        oCmd.Parameters.AddWithValue("@PorcDescuento", PorcDescuento)
        oCmd.Parameters.AddWithValue("@Flete", Flete)
        ' UUID is Object, so DBNull.Value can be sent for it. It follows Flete directly, at
        ' position 18.
        oCmd.Parameters.AddWithValue("@UUID", UUID)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' The line is identified by IdCompra together with Secuencia. NoIdentificacion is sent as a
    ''' separate value, in second place.
    ''' </summary>
    Public Function ModificarCompraDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer, ByVal NoIdentificacion As String, ByVal Secuencia As Integer, _
                                           ByVal Descripcion As String, ByVal ClaveProdServ As Object, ByVal ClaveUnidad As Object, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Afectacion As String, _
                                           ByVal PiezasSurtidas As Decimal, ByVal ValorCostoMN As Decimal, _
                                           ByVal ProductoLocal As Object, ByVal Presentacion As Integer, ByVal ContenidoDeLaPresentacion As Decimal, ByVal Marca As Object, _
                                           ByVal Departamento As Object, ByVal Familia As Object, ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader

        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR

        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ModificarCompraDetalle")
        ' Nineteen values in exactly the argument order, from IdCompra to FechaDeActualizacion, so
        ' a new field must be inserted at the same place in both lists.
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        oCmd.Parameters.AddWithValue("@NoIdentificacion", NoIdentificacion)
        oCmd.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        oCmd.Parameters.AddWithValue("@ClaveProdServ", ClaveProdServ)
        oCmd.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        oCmd.Parameters.AddWithValue("@Moneda", Moneda)
        oCmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oCmd.Parameters.AddWithValue("@Afectacion", Afectacion)
        oCmd.Parameters.AddWithValue("@PiezasSurtidas", PiezasSurtidas)
        ' PiezasSurtidas and ValorCostoMN are Decimals sent as given. This method computes nothing
        ' from them.
        oCmd.Parameters.AddWithValue("@ValorCostoMN", ValorCostoMN)
        oCmd.Parameters.AddWithValue("@ProductoLocal", ProductoLocal)
        oCmd.Parameters.AddWithValue("@Presentacion", Presentacion)
        oCmd.Parameters.AddWithValue("@ContenidoDeLaPresentacion", ContenidoDeLaPresentacion)
        oCmd.Parameters.AddWithValue("@Marca", Marca)
        oCmd.Parameters.AddWithValue("@Departamento", Departamento)
        oCmd.Parameters.AddWithValue("@Familia", Familia)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' EliminarRegistros is passed through as a flag in last position. Any deletion it triggers
    ''' happens inside sp_ModificarImpuestoCompraDetalle.
    ''' </summary>
    Public Function ModificarImpuestoCompraDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer, ByVal IdDetalle As Integer, ByVal Secuencia As Integer, _
                                                   ByVal TipoImpuesto As String, ByVal Porcentaje As Integer, ByVal EliminarRegistros As Boolean) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ModificarImpuestoCompraDetalle")
        ' The tax row is located by IdCompra, IdDetalle and Secuencia in that order, followed by
        ' the tax type, the Integer Porcentaje and the Boolean flag.
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        oCmd.Parameters.AddWithValue("@IdDetalle", IdDetalle)
        oCmd.Parameters.AddWithValue("@Secuencia", Secuencia)
        oCmd.Parameters.AddWithValue("@TipoImpuesto", TipoImpuesto)
        oCmd.Parameters.AddWithValue("@Porcentaje", Porcentaje)
        oCmd.Parameters.AddWithValue("@EliminarRegistros", EliminarRegistros)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function MarcarCompraIngresada(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer, ByVal Situacion As String, ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_MarcaCompraIngresada")
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        oCmd.Parameters.AddWithValue("@Situacion", Situacion)
        oCmd.Parameters.AddWithValue("@UsuarioIngreso", Usuario)
        oCmd.Parameters.AddWithValue("@FechaIngreso", FechaDeActualizacion)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Sends fifteen values to sp_IngresaCompraDetalle. ValorVentaL0 sits eighth, between
    ''' ProductoLocal and Presentacion, and Marca, Departamento and Familia are Object, so each of
    ''' them may be DBNull.Value.
    ''' </summary>
    Public Function IngresarCompraDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer, ByVal IdDetalle As Integer, ByVal Descripcion As String, _
                                          ByVal ClaveProdServ As Object, ByVal ClaveUnidad As Object, ByVal Afectacion As String, ByVal ProductoLocal As Object, _
                                          ByVal ValorVentaL0 As Decimal, ByVal UtilidadVVL0 As Decimal, _
                                          ByVal Presentacion As Integer, ByVal ContenidoDeLaPresentacion As Decimal, ByVal Marca As Object, _
                                           ByVal Departamento As Object, ByVal Familia As Object, ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_IngresaCompraDetalle")
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        oCmd.Parameters.AddWithValue("@IdDetalle", IdDetalle)
        oCmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        oCmd.Parameters.AddWithValue("@ClaveProdServ", ClaveProdServ)
        oCmd.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        oCmd.Parameters.AddWithValue("@Afectacion", Afectacion)
        oCmd.Parameters.AddWithValue("@ProductoLocal", ProductoLocal)
        oCmd.Parameters.AddWithValue("@ValorVentaL0", ValorVentaL0)
        oCmd.Parameters.AddWithValue("@Presentacion", Presentacion)
        oCmd.Parameters.AddWithValue("@ContenidoDeLaPresentacion", ContenidoDeLaPresentacion)
        oCmd.Parameters.AddWithValue("@Marca", Marca)
        oCmd.Parameters.AddWithValue("@Departamento", Departamento)
        oCmd.Parameters.AddWithValue("@Familia", Familia)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Marca, Departamento and Familia are Integer here, unlike the Object arguments in
    ''' IngresarCompraDetalle. The caller cannot pass DBNull for them, and the procedure always
    ''' receives a number, 0 when nothing was set.
    ''' </summary>
    Public Function IngresarCompraDetalleExistente(ByVal BDD As String, ByVal SVR As String, ByVal IdCompra As Integer, ByVal IdDetalle As Integer, ByVal Descripcion As String, _
                                          ByVal ClaveProdServ As Object, ByVal ClaveUnidad As Object, ByVal Afectacion As String, ByVal ProductoLocal As Object, _
                                          ByVal Presentacion As Integer, ByVal ContenidoDeLaPresentacion As Decimal, ByVal Marca As Integer, _
                                           ByVal Departamento As Integer, ByVal Familia As Integer, ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_IngresaCompraDetalleExistente")
        ' Fourteen values in the same order as IngresarCompraDetalle but without ValorVentaL0, so
        ' Presentacion moves up from ninth to eighth place.
        oCmd.Parameters.AddWithValue("@IdCompra", IdCompra)
        oCmd.Parameters.AddWithValue("@IdDetalle", IdDetalle)
        oCmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        oCmd.Parameters.AddWithValue("@ClaveProdServ", ClaveProdServ)
        oCmd.Parameters.AddWithValue("@ClaveUnidad", ClaveUnidad)
        oCmd.Parameters.AddWithValue("@Afectacion", Afectacion)
        oCmd.Parameters.AddWithValue("@ProductoLocal", ProductoLocal)
        oCmd.Parameters.AddWithValue("@Presentacion", Presentacion)
        oCmd.Parameters.AddWithValue("@ContenidoDeLaPresentacion", ContenidoDeLaPresentacion)
        oCmd.Parameters.AddWithValue("@Marca", Marca)
        oCmd.Parameters.AddWithValue("@Departamento", Departamento)
        oCmd.Parameters.AddWithValue("@Familia", Familia)
        oCmd.Parameters.AddWithValue("@Usuario", Usuario)
        oCmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Returns the first row's Resultado as an Integer. It returns 0 when there are no rows or the
    ''' value is not numeric, so a procedure result of 0 looks the same as no answer.
    ''' </summary>
    Function ValidarDocumento(ByVal BDD As String, ByVal SVR As String, ByVal TipoDocumento As String, ByVal Proveedor As Integer, _
                              ByVal Remision As Object, ByVal SFactura As Object, ByVal NFactura As Object) As Integer
        Dim iResultado As Integer = 0
        Dim oRs As OleDbDataReader = Nothing
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ValidarDocumentoDeCompra")
        ' The five values go in the order type, supplier, Remision, then the invoice pair SFactura
        ' and NFactura. The three Object arguments are sent as given, without the
        ' ValidaNulosCampoA step the header writes apply.
        oCmd.Parameters.AddWithValue("@TipoDocumento", TipoDocumento)
        oCmd.Parameters.AddWithValue("@Proveedor", Proveedor)
        oCmd.Parameters.AddWithValue("@Remision", Remision)
        oCmd.Parameters.AddWithValue("@SFactura", SFactura)
        oCmd.Parameters.AddWithValue("@NFactura", NFactura)
        Call AbrirConexion(oConn)
        ' There is no Catch here, unlike BorrarRegistro. An exception while executing or reading
        ' reaches the caller, but Finally still closes the reader and the connection first.
        Try
            oRs = oCmd.ExecuteReader
            If oRs.HasRows Then
                oRs.Read()
                ' IsNumeric reports False for DBNull, so a null Resultado leaves iResultado at 0
                ' instead of failing the conversion.
                If IsNumeric(oRs.Item("Resultado")) Then
                    ' The implicit conversion to Integer rounds half to even: "2.5" gives 2, "3.5"
                    ' gives 4, "7.2" gives 7. Numeric text outside the Integer range throws
                    ' OverflowException here, and this method does not catch it.
                    iResultado = oRs.Item("Resultado")
                End If
            End If
        Finally
            If oRs IsNot Nothing Then oRs.Close()
            oConn.Close()
        End Try

        Return iResultado
    End Function



    ''' <summary>
    ''' Unlike the Boolean checks above, this returns the raw reader from
    ''' sp_VerificaExistenciaDelProducto. The caller decides existence from Read and the columns
    ''' that come back.
    ''' </summary>
    Public Function VerificaExistenciaDelProducto(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR

        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_VerificaExistenciaDelProducto")
        oCmd.Parameters.AddWithValue("@Producto", Producto)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

#End Region

    ''' <summary>
    ''' Header id and then line id, like DatosProductoIdCompraD, but against
    ''' sp_ValidarInformacionProducto, with the reader returned as it is.
    ''' </summary>
    Public Function ValidarInformacionProducto(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR

        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ValidarInformacionProducto")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        oCmd.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function


    ''' <summary>
    ''' One page of a warehouse's purchases (table "Compras") by supplier (0: all), document type,
    ''' payment and reception state and period (by capture or by receiving date); PageCount returns the
    ''' number of pages (057 ucCompras).
    ''' </summary>
    Public Function PaginarCompras(ByVal SRV As String, ByVal BDD As String, ByVal ALM As Integer, ByVal PRV As Integer, ByVal TDD As Object, _
                                   ByVal PAGO As Object, ByVal EST As Object, ByVal PorFecha As Boolean, ByVal FD As Object, ByVal FH As Object, _
                                   ByVal FechaCaptura As Boolean, ByVal FechaSurtido As Boolean, ByVal PageNumber As Integer, ByVal PageSize As Integer, _
                                   ByRef PageCount As Integer) As DataSet
        Dim DS As New DataSet
        Dim oConn As New OleDbConnection
        ' Here the server argument is named SRV and comes first, before BDD, the reverse of the
        ' BDD, SVR order used by the non-paging methods. A caller that swaps them puts a database
        ' name into the shared gSVR.
        gBDD = BDD : gSVR = SRV
        Call PrepararConexion(oConn)
        Using CnnDS As New OleDbConnection(oConn.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = CnnDS
            oCmd.CommandType = CommandType.StoredProcedure
            ' No CommandTimeout is set, so the 30-second default of OleDbCommand applies to this
            ' procedure.
            oCmd.CommandText = "sp_PaginarCompras"
            ' The paging values come first, in the order page size, page number, page count, and
            ' the filters follow. PaginarProductosXCompra uses the same first three positions.
            oCmd.Parameters.AddWithValue("@PageSize", PageSize)
            oCmd.Parameters.AddWithValue("@PageNum", PageNumber)
            ' AddWithValue uses the current value of the ByRef PageCount only to type the
            ' parameter as an integer. Marked Output, the parameter is written by the procedure,
            ' and the value passed in plays no part.
            oCmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            oCmd.Parameters.AddWithValue("@Almacen", ALM)
            oCmd.Parameters.AddWithValue("@Proveedor", PRV)
            ' IIf evaluates both branches and returns Object. Only Nothing becomes DBNull.Value
            ' here, while a DBNull.Value or any other value from the caller passes through
            ' unchanged.
            oCmd.Parameters.AddWithValue("@TipoDeDocumento", IIf(IsNothing(TDD), DBNull.Value, TDD))
            oCmd.Parameters.AddWithValue("@Pago", IIf(IsNothing(PAGO), DBNull.Value, PAGO))
            oCmd.Parameters.AddWithValue("@Estado", IIf(IsNothing(EST), DBNull.Value, EST))
            ' When PorFecha is False, both dates go out as DBNull.Value whatever FD and FH hold,
            ' so a range the caller filled in is ignored unless PorFecha is True.
            oCmd.Parameters.AddWithValue("@FechaDesde", IIf(PorFecha, FD, DBNull.Value))
            oCmd.Parameters.AddWithValue("@FechaHasta", IIf(PorFecha, FH, DBNull.Value))
            ' Worked cases: FechaSurtido True with FechaCaptura False sends True. Both True sends
            ' False, and FechaSurtido False always sends False. @FechaSurtido is True only for
            ' that one combination, and FechaCaptura overrides FechaSurtido when both are set.
            oCmd.Parameters.AddWithValue("@FechaSurtido", FechaSurtido AndAlso Not FechaCaptura)
            oDA.SelectCommand = oCmd
            ' Fill opens CnnDS, reads the result set into Compras and closes the connection.
            ' Output parameter values are available only once the result set has been read, which
            ' is why PageCount is taken after Fill.
            oDA.Fill(DS, "Compras")
            ' The Object value is converted implicitly to Integer. If the procedure leaves
            ' @PageCount null, the conversion throws InvalidCastException and PageCount keeps its
            ' previous value.
            PageCount = oDA.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return DS
    End Function

    ''' <summary>
    ''' One page of a purchase's lines (table "Productos"); PageCount returns the number of pages.
    ''' </summary>
    Public Function PaginarProductosXCompra(ByVal SRV As String, ByVal BDD As String, ByVal IdCompraE As Integer, ByVal PageSize As Integer, _
                                            ByVal PageNumber As Integer, ByRef PageCount As Integer) As DataSet
        Dim DS As New DataSet
        Dim oConn As New OleDbConnection
        gBDD = BDD : gSVR = SRV
        Call PrepararConexion(oConn)
        Using CnnDS As New OleDbConnection(oConn.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = CnnDS
            oCmd.CommandType = CommandType.StoredProcedure
            ' Same paging frame as PaginarCompras, with IdCompraE as the only filter, in fourth
            ' position after the three paging values.
            oCmd.CommandText = "sp_PaginarProductosXCompra"
            oCmd.Parameters.AddWithValue("@PageSize", PageSize)
            ' PageSize and PageNumber arrive in the opposite order from the argument list of
            ' PaginarCompras, but the AddWithValue order is the same in both methods, size before
            ' number.
            oCmd.Parameters.AddWithValue("@PageNum", PageNumber)
            oCmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
            oDA.SelectCommand = oCmd
            oDA.Fill(DS, "Productos")
            ' Read after Fill and converted the same way as in PaginarCompras, so a null output
            ' has the same effect here.
            PageCount = oDA.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return DS
    End Function

    ''' <summary>
    ''' A purchase's header, line taxes, payable and payment calendar, without its lines, which the
    ''' screens read by pages (PaginarProductosXCompra).
    ''' </summary>
    Public Function DSConsultaCompraImpuestosCXPyCalendario(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer) As DataSet
        Dim DS As New DataSet
        Dim oConn As New OleDbConnection
        gBDD = BDD : gSVR = SVR
        Call PrepararConexion(oConn)
        Using CnnDS As New OleDbConnection(oConn.ConnectionString)
            Dim oDA As New OleDbDataAdapter
            Dim oCmd As New OleDbCommand
            oCmd.Connection = CnnDS
            ' No CommandTimeout is set, unlike the 120 seconds in DSConsultaCompraCompleta, so
            ' each of the four runs has the 30-second default.
            oCmd.CommandType = CommandType.StoredProcedure
            ' The single @IdCompraE parameter is added once, before the loop, and stays on the
            ' command for every procedure the loop runs.
            oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
            oDA.SelectCommand = oCmd
            ' Each pair is a procedure name followed by a table name. The four runs give CompraE,
            ' ImpuestosRyT, CXP and Calendario in that order, the tables of
            ' DSConsultaCompraCompleta without CompraD.
            For Each Tabla As String() In {New String() {"sp_ConsultaCompraE", "CompraE"}, New String() {"sp_ConsultaImpuestosPorProductoDeCompra", "ImpuestosRyT"}, _
                                           New String() {"sp_ConsultaCuentaPorPagar", "CXP"}, New String() {"sp_CalendarioDePagosPorIdCompraE", "Calendario"}}
                ' Only CommandText changes on each pass. Because SelectCommand refers to oCmd, the
                ' adapter runs the new procedure without being reassigned.
                oCmd.CommandText = Tabla(0)
                oDA.Fill(DS, Tabla(1))
            Next
        End Using
        Return DS
    End Function

    ''' <summary>
    ''' True when a payment to the supplier is registered against the purchase.
    ''' </summary>
    Public Function ConsultaPagoCompra(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer) As Boolean
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR

        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ConsultaPagoCompra")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        Call AbrirConexion(oConn)
        ' The reader is opened with CloseConnection inside Using, so leaving the block, including
        ' through the Return below, disposes the reader and closes the connection.
        Using Rs As OleDbDataReader = oCmd.ExecuteReader(CommandBehavior.CloseConnection)
            ' With no row, Read returns False and AndAlso skips the column, giving False. With a
            ' row, a Pagos of 2 gives True and 0 gives False, and CInt rounds a fractional 0.4 to
            ' 0, which gives False. A DBNull Pagos makes CInt throw InvalidCastException, which
            ' reaches the caller.
            Return Rs.Read() AndAlso CInt(Rs("Pagos")) > 0
        End Using
    End Function

    ''' <summary>
    ''' How many products ordered for a sale (PSP) the purchase's order holds.
    ''' </summary>
    Public Function ExistenProductosSPEnLaVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer) As Integer
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR

        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ExistenProductosSPEnLaVenta")
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        Call AbrirConexion(oConn)
        Using Rs As OleDbDataReader = oCmd.ExecuteReader(CommandBehavior.CloseConnection)
            ' Only the first row's Productos is read. CInt rounds a fractional value half to even,
            ' so 2.5 becomes 2 and 3.5 becomes 4.
            If Rs.Read() Then Return CInt(Rs("Productos"))
        End Using
        ' Reached only when Read finds no row, so an empty result and a count of zero both return
        ' 0.
        Return 0
    End Function

    ''' <summary>
    ''' Marks the sale's ordered products (PSP) of the purchase's order as received by the purchase.
    ''' </summary>
    Public Function ConciliarOrdenDeCompraYVentaPSP(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing : oCmd = Nothing
        gBDD = BDD : gSVR = SVR

        Call PrepararConexion(oConn)
        Call PrepararComandoPA(oConn, oCmd, "sp_ConciliarOrdenDeCompraYVentaPSP")
        ' This method does not consult ExistenProductosSPEnLaVenta. It runs
        ' sp_ConciliarOrdenDeCompraYVentaPSP for whatever IdCompraE it is given and hands back the
        ' reader.
        oCmd.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        Call AbrirConexion(oConn)
        Return oCmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
