' Wraps supplier lookups and writes, supplier deposit and transfer bank accounts,
' returned-quantity updates and supplier credit notes in methods that each take a database name
' and a server name. Every method first copies BDD and SVR into the shared gBDD and gSVR. The
' reader methods then prepare a connection and a stored-procedure command, bind their arguments,
' open the connection and execute. The three DataSet methods instead fill tables through an
' OleDbDataAdapter inside a Using block, so their connection is already disposed when the DataSet
' is returned. Several supplier and account inputs pass through the shared oProcGenerales helper
' before binding, while credit-note and returned-quantity arguments are bound exactly as received.
Imports System.Data.OleDb
Namespace clsAVI7N
''' <summary>
''' Data access for suppliers, their deposit and transfer bank accounts, and supplier credit notes,
''' with one stored procedure run per method. OleDbCommand binds parameters by position, not by
''' name. In every method the order of the AddWithValue calls must match the order in which the
''' procedure declares its parameters, and the @ names serve only as labels. Methods that return an
''' OleDbDataReader hand it back while its connection is open. Most call ExecuteReader without
''' CommandBehavior.CloseConnection, so closing the reader does not close that connection. The
''' three-argument ConsultaProveedoresPorNumero, GrabarProveedor, RegrabarProveedor and
''' BorrarProveedor pass CommandBehavior.CloseConnection, so closing their reader closes it.
''' </summary>
Public Class clsMantProveedores
    ''' <summary>
    ''' One helper instance per clsMantProveedores, created with the object and used by every method
    ''' that calls ValidaNulosCampoA or ValidaNulosCampoN, so those calls need no setup of their
    ''' own.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales


    ''' <summary>
    ''' Runs sp_ProveedoresPorNumero with an empty parameter list. Unlike the two-argument overload,
    ''' the reader returned here owns its connection, so a caller that closes it also releases the
    ''' connection.
    ''' </summary>
    Public Function ConsultaProveedoresPorNumero(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ' Both locals are Nothing when handed to PrepararConexion and PrepararComandoPA. The later
        ' AbrirConexion and ExecuteReader calls depend on those two calls having given them real
        ' objects.
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        ' gBDD and gSVR sit outside this method and are overwritten on every call. Whatever the
        ' most recent call assigned is what remains in them afterwards, whichever method made that
        ' call.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ProveedoresPorNumero")
        ' The connection is opened only after the command is prepared. ExecuteReader throws
        ' InvalidOperationException if the connection is still closed, so this call must stay
        ' before the Return.
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Runs sp_ProveedoresPorNombre with an empty parameter list. The returned reader keeps its
    ''' connection open even after the reader itself is closed.
    ''' </summary>
    Public Function ConsultaProveedoresPorNombre(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ProveedoresPorNombre")
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Fills a DataSet table named Proveedores from sp_ProveedoresPorNombre instead of returning a
    ''' live reader. The caller therefore gets a disconnected copy and has nothing to close.
    ''' </summary>
    Public Function ConsultaProveedoresPorNombreDS(BDD As String, SVR As String) As DataSet
        gBDD = BDD
        gSVR = SVR
        Dim DsListaDeProveedores = New DataSet
        Dim ConexionComercial As New clsConexion
        ' The connection string comes from ConexionAVI on a fresh clsConexion rather than from
        ' PrepararConexion. The Using block disposes the connection even if Fill throws.
        Using ConexionCompras As New OleDbConnection(ConexionComercial.ConexionAVI)
            Dim AdminListaDeProveedores As New OleDbDataAdapter
            Dim ComandoListaDeProveedores As New OleDbCommand
            ComandoListaDeProveedores.Connection = ConexionCompras
            ComandoListaDeProveedores.CommandType = CommandType.StoredProcedure
            ComandoListaDeProveedores.CommandText = "sp_ProveedoresPorNombre"
            AdminListaDeProveedores.SelectCommand = ComandoListaDeProveedores
            ' Fill opens the closed connection itself, runs the procedure and closes it again. No
            ' explicit Open call is needed here.
            AdminListaDeProveedores.Fill(DsListaDeProveedores, "Proveedores")
        End Using
        ' Returned after the Using block ends. The DataSet holds copied rows, so disposing the
        ' connection does not empty it.
        Return DsListaDeProveedores
    End Function
    ''' <summary>
    ''' Lists suppliers for one product by running sp_ProveedoresQueSurtenUnProducto with a single
    ''' parameter.
    ''' </summary>
    Public Function ProveedoresQueSurtenUnProducto(ByVal BDD As String, ByVal SVR As String, ByVal Producto As Object) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ProveedoresQueSurtenUnProducto")
        ' Producto is typed Object and passes through ValidaNulosCampoA with True before binding.
        ' Whatever that call returns becomes the only parameter value.
        ComandoComercial.Parameters.AddWithValue("@Producto", oProcGenerales.ValidaNulosCampoA(Producto, True))
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Parameterless variant of the supplier-number listing. It is the form that returns a reader
    ''' without CommandBehavior.CloseConnection.
    ''' </summary>
    Public Function ConsultaProveedoresPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ProveedoresPorNumero")
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Parameterless name-ordered listing through sp_ProveedoresPorNombre, the same procedure the
    ''' three-argument overload and the DataSet method use.
    ''' </summary>
    Public Function ConsultaProveedoresPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ProveedoresPorNombre")
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Filters suppliers by company through sp_ProveedoresPorEmpresa.
    ''' </summary>
    Public Function ConsultaProveedoresPorEmpresa(ByVal BDD As String, ByVal SVR As String, ByVal Empresa As String) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ProveedoresPorEmpresa")
        ' Empresa is bound as given with no null handling. AddWithValue infers the OleDb type from
        ' the runtime String, and a Nothing argument reaches the command as a null value.
        ComandoComercial.Parameters.AddWithValue("@Empresa", Empresa)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Fetches one supplier's data from sp_DatosProveedor. DSInformacionGeneralproveedor runs the
    ''' same procedure but returns a DataSet instead of a reader.
    ''' </summary>
    Public Function ConsultaDatosProveedores(ByVal BDD As String, ByVal SVR As String, ByVal Proveedor As Integer) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_DatosProveedor")
        ' The Integer argument is bound as OleDbType.Integer by AddWithValue inference.
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Looks a supplier up by tax id through sp_ProveedorPorRFC, binding the RFC string directly.
    ''' </summary>
    Public Function ProveedorPorRFC(BDD As String, SVR As String, RFC As String) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ProveedorPorRFC")
        ComandoComercial.Parameters.AddWithValue("@RFC", RFC)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Free-text supplier search. It uses sp_ProveedoresPorNombre2, the only name procedure in this
    ''' class that receives a search string.
    ''' </summary>
    Public Function ProveedoresSeleccionPorNombre(ByVal BDD As String, ByVal SVR As String, ByVal Nombre As Object) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ProveedoresPorNombre2")
        ' The search text passes through ValidaNulosCampoA first. The label differs from the
        ' argument name, which is harmless because only the position matters.
        ComandoComercial.Parameters.AddWithValue("@CadenaDeBusqueda", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Inserts a supplier through sp_GrabarProveedor using 25 bound values. The argument order of
    ''' this signature differs from the binding order below, so reorder only the AddWithValue lines,
    ''' never the signature, to match the procedure.
    ''' </summary>
    Public Function GrabarProveedor(ByVal BDD As String, ByVal SVR As String,
                         ByVal Proveedor As Integer,
                         ByVal ProveedorActivo As Boolean,
                         ByVal Nombre As Object,
                         ByVal RFC As Object,
                         ByVal RF As Object,
                         ByVal PermiteCredito As Boolean,
                         ByVal Plazo As Object,
                         ByVal PeriodoDeTiempo As Object,
                         ByVal Calle As String,
                         ByVal NoExterior As Object,
                         ByVal NoInterior As Object,
                         ByVal Pais As Object,
                         ByVal Estado As Object,
                         ByVal Municipio As Object,
                         ByVal Colonia As Object,
                         ByVal Localidad As Object,
                         ByVal Referencia As Object,
                         ByVal CodigoPostal As Object,
                         ByVal Celular As Object,
                         ByVal Telefono1 As Object,
                         ByVal Telefono2 As Object,
                         ByVal PaginaWeb As Object,
                         ByVal EMail1 As Object,
                         ByVal EMail2 As Object,
                         ByVal Usuario As String,
                         ByVal FechaDeActualizacion As Object) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_GrabarProveedor")
        ' The first position receives the literal 0. RegrabarProveedor sends its Proveedor
        ' argument in the same position.
        ComandoComercial.Parameters.AddWithValue("@Proveedor", 0)
        ComandoComercial.Parameters.AddWithValue("@Nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        ComandoComercial.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
        ' ValidaNulosCampoN is used for the regime, credit term, period, postal code and phone
        ' values. ValidaNulosCampoA is used for the text fields, so moving a field between the two
        ' lists changes which helper shapes its value.
        ComandoComercial.Parameters.AddWithValue("@RegimenFiscal", oProcGenerales.ValidaNulosCampoN(RF, True))
        ' PermiteCredito and ProveedorActivo are Boolean and are bound directly without the
        ' helper.
        ComandoComercial.Parameters.AddWithValue("@PermiteCredito", PermiteCredito)
        ComandoComercial.Parameters.AddWithValue("@PlazoDelCredito", oProcGenerales.ValidaNulosCampoN(Plazo, True))
        ComandoComercial.Parameters.AddWithValue("@PeriodoDeTiempo", oProcGenerales.ValidaNulosCampoN(PeriodoDeTiempo, True))
        ' ProveedorActivo is the fourth method argument but the eighth bound value. If this line
        ' moved up next to @Proveedor, the procedure would read the active flag where it expects
        ' the name.
        ComandoComercial.Parameters.AddWithValue("@Activo", ProveedorActivo)
        ' Calle is declared String, unlike the Object address fields that follow, but it goes
        ' through the same ValidaNulosCampoA call.
        ComandoComercial.Parameters.AddWithValue("@Calle", oProcGenerales.ValidaNulosCampoA(Calle, True))
        ComandoComercial.Parameters.AddWithValue("@NoExterior", oProcGenerales.ValidaNulosCampoA(NoExterior, True))
        ComandoComercial.Parameters.AddWithValue("@NoInterior", oProcGenerales.ValidaNulosCampoA(NoInterior, True))
        ComandoComercial.Parameters.AddWithValue("@Pais", oProcGenerales.ValidaNulosCampoA(Pais, True))
        ComandoComercial.Parameters.AddWithValue("@Estado", oProcGenerales.ValidaNulosCampoA(Estado, True))
        ComandoComercial.Parameters.AddWithValue("@Municipio", oProcGenerales.ValidaNulosCampoA(Municipio, True))
        ComandoComercial.Parameters.AddWithValue("@Colonia", oProcGenerales.ValidaNulosCampoA(Colonia, True))
        ComandoComercial.Parameters.AddWithValue("@Localidad", oProcGenerales.ValidaNulosCampoA(Localidad, True))
        ComandoComercial.Parameters.AddWithValue("@Referencia", oProcGenerales.ValidaNulosCampoA(Referencia, True))
        ComandoComercial.Parameters.AddWithValue("@CodigoPostal", oProcGenerales.ValidaNulosCampoN(CodigoPostal, True))
        ComandoComercial.Parameters.AddWithValue("@Celular", oProcGenerales.ValidaNulosCampoN(Celular, True))
        ComandoComercial.Parameters.AddWithValue("@Telefono1", oProcGenerales.ValidaNulosCampoN(Telefono1, True))
        ComandoComercial.Parameters.AddWithValue("@Telefono2", oProcGenerales.ValidaNulosCampoN(Telefono2, True))
        ComandoComercial.Parameters.AddWithValue("@PaginaWeb", oProcGenerales.ValidaNulosCampoA(PaginaWeb, True))
        ComandoComercial.Parameters.AddWithValue("@eMail1", oProcGenerales.ValidaNulosCampoA(EMail1, True))
        ComandoComercial.Parameters.AddWithValue("@eMail2", oProcGenerales.ValidaNulosCampoA(EMail2, True))
        ComandoComercial.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))
        ' The update date is bound through the text helper ValidaNulosCampoA rather than the
        ' numeric one, the same as in the account methods.
        ComandoComercial.Parameters.AddWithValue("@FechaDeActualizacion", oProcGenerales.ValidaNulosCampoA(FechaDeActualizacion, True))
        AbrirConexion(ConexionComercial)
        ' The procedure's result rows arrive through this reader. Closing it also closes the
        ' connection because of CloseConnection.
        Return ComandoComercial.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Updates an existing supplier through sp_RegrabarProveedor. The 25 values are bound in the
    ''' same order as in GrabarProveedor, and the first one carries the Proveedor argument.
    ''' </summary>
    Public Function RegrabarProveedor(ByVal BDD As String, ByVal SVR As String,
                         ByVal Proveedor As Integer,
                         ByVal ProveedorActivo As Boolean,
                         ByVal Nombre As Object,
                         ByVal RFC As Object,
                         ByVal RF As Object,
                         ByVal PermiteCredito As Boolean,
                         ByVal Plazo As Object,
                         ByVal PeriodoDeTiempo As Object,
                         ByVal Calle As String,
                         ByVal NoExterior As Object,
                         ByVal NoInterior As Object,
                         ByVal Pais As Object,
                         ByVal Estado As Object,
                         ByVal Municipio As Object,
                         ByVal Colonia As Object,
                         ByVal Localidad As Object,
                         ByVal Referencia As Object,
                         ByVal CodigoPostal As Object,
                         ByVal Celular As Object,
                         ByVal Telefono1 As Object,
                         ByVal Telefono2 As Object,
                         ByVal PaginaWeb As Object,
                         ByVal EMail1 As Object,
                         ByVal EMail2 As Object,
                         ByVal Usuario As String,
                         ByVal FechaDeActualizacion As Object) As OleDbDataReader

        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand

        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_RegrabarProveedor")
        ' Here the real supplier number fills the first position, which is what lets the procedure
        ' target an existing row.
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        ComandoComercial.Parameters.AddWithValue("@Nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        ComandoComercial.Parameters.AddWithValue("@RFC", oProcGenerales.ValidaNulosCampoA(RFC, True))
        ComandoComercial.Parameters.AddWithValue("@RegimenFiscal", oProcGenerales.ValidaNulosCampoN(RF, True))
        ComandoComercial.Parameters.AddWithValue("@PermiteCredito", PermiteCredito)
        ComandoComercial.Parameters.AddWithValue("@PlazoDelCredito", oProcGenerales.ValidaNulosCampoN(Plazo, True))
        ComandoComercial.Parameters.AddWithValue("@PeriodoDeTiempo", oProcGenerales.ValidaNulosCampoN(PeriodoDeTiempo, True))
        ComandoComercial.Parameters.AddWithValue("@Activo", ProveedorActivo)
        ComandoComercial.Parameters.AddWithValue("@Calle", oProcGenerales.ValidaNulosCampoA(Calle, True))
        ComandoComercial.Parameters.AddWithValue("@NoExterior", oProcGenerales.ValidaNulosCampoA(NoExterior, True))
        ComandoComercial.Parameters.AddWithValue("@NoInterior", oProcGenerales.ValidaNulosCampoA(NoInterior, True))
        ComandoComercial.Parameters.AddWithValue("@Pais", oProcGenerales.ValidaNulosCampoA(Pais, True))
        ComandoComercial.Parameters.AddWithValue("@Estado", oProcGenerales.ValidaNulosCampoA(Estado, True))
        ComandoComercial.Parameters.AddWithValue("@Municipio", oProcGenerales.ValidaNulosCampoA(Municipio, True))
        ComandoComercial.Parameters.AddWithValue("@Colonia", oProcGenerales.ValidaNulosCampoA(Colonia, True))
        ComandoComercial.Parameters.AddWithValue("@Localidad", oProcGenerales.ValidaNulosCampoA(Localidad, True))
        ComandoComercial.Parameters.AddWithValue("@Referencia", oProcGenerales.ValidaNulosCampoA(Referencia, True))
        ComandoComercial.Parameters.AddWithValue("@CodigoPostal", oProcGenerales.ValidaNulosCampoN(CodigoPostal, True))
        ComandoComercial.Parameters.AddWithValue("@Celular", oProcGenerales.ValidaNulosCampoN(Celular, True))
        ComandoComercial.Parameters.AddWithValue("@Telefono1", oProcGenerales.ValidaNulosCampoN(Telefono1, True))
        ComandoComercial.Parameters.AddWithValue("@Telefono2", oProcGenerales.ValidaNulosCampoN(Telefono2, True))
        ComandoComercial.Parameters.AddWithValue("@PaginaWeb", oProcGenerales.ValidaNulosCampoA(PaginaWeb, True))
        ComandoComercial.Parameters.AddWithValue("@eMail1", oProcGenerales.ValidaNulosCampoA(EMail1, True))
        ComandoComercial.Parameters.AddWithValue("@eMail2", oProcGenerales.ValidaNulosCampoA(EMail2, True))
        ComandoComercial.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))
        ComandoComercial.Parameters.AddWithValue("@FechaDeActualizacion", oProcGenerales.ValidaNulosCampoA(FechaDeActualizacion, True))

        AbrirConexion(ConexionComercial)
        ' Uses CloseConnection like GrabarProveedor, so one Close on the reader releases
        ' everything.
        Return ComandoComercial.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Sends a supplier number and a log value to sp_RegrabarProveedorBitacora. This method assigns
    ''' gBDD and gSVR before declaring its locals, which gives the same result as the other methods'
    ''' order.
    ''' </summary>
    Public Function RegrabarBitacora(ByVal BDD As String, ByVal SVR As String,
                         ByVal Proveedor As Integer,
                         ByVal Bitacora As Object) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_RegrabarProveedorBitacora")
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        ' Bitacora is Object and is bound without the helper, so its OleDb type is inferred from
        ' whatever runtime type the caller passes.
        ComandoComercial.Parameters.AddWithValue("@Bitacora", Bitacora)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Deletes a supplier by number through sp_BorrarProveedor. This is one of the reader methods
    ''' whose connection closes with the reader.
    ''' </summary>
    Public Function BorrarProveedor(ByVal BDD As String, ByVal SVR As String,
                         ByVal Proveedor As Integer) As OleDbDataReader
        gBDD = BDD
        gSVR = SVR
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_BorrarProveedor")
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Adds a bank account for a supplier through sp_GrabarCuentaParaDoT with seven values:
    ''' supplier, bank, account, standardized account code, currency, user and date.
    ''' </summary>
    Public Function GrabarCuentaParaDoT(ByVal BDD As String, ByVal SVR As String,
        ByVal Proveedor As Integer,
        ByVal Banco As Object,
        ByVal Cuenta As Object,
        ByVal Clabe As Object,
        ByVal Moneda As Object,
        ByVal Usuario As String,
        ByVal FechaDeActualizacion As Object) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_GrabarCuentaParaDoT")
        ' The supplier number is bound raw. Every other value in this method goes through
        ' ValidaNulosCampoA, including the currency.
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        ComandoComercial.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoA(Banco, True))
        ComandoComercial.Parameters.AddWithValue("@Cuenta", oProcGenerales.ValidaNulosCampoA(Cuenta, True))
        ComandoComercial.Parameters.AddWithValue("@Clabe", oProcGenerales.ValidaNulosCampoA(Clabe, True))
        ComandoComercial.Parameters.AddWithValue("@Moneda", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        ComandoComercial.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))
        ComandoComercial.Parameters.AddWithValue("@FechaDeActualizacion", oProcGenerales.ValidaNulosCampoA(FechaDeActualizacion, True))
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Updates an account through sp_RegrabarCuentaParaDoT with the same seven values, in the same
    ''' order as GrabarCuentaParaDoT.
    ''' </summary>
    Public Function RegrabarCuentaParaDoT(ByVal BDD As String, ByVal SVR As String,
                ByVal Proveedor As Integer,
                ByVal Banco As Object,
                ByVal Cuenta As Object,
                ByVal Clabe As Object,
                ByVal Moneda As Object,
                ByVal Usuario As String,
                ByVal FechaDeActualizacion As Object) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand

        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_RegrabarCuentaParaDoT")
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        ComandoComercial.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoA(Banco, True))
        ComandoComercial.Parameters.AddWithValue("@Cuenta", oProcGenerales.ValidaNulosCampoA(Cuenta, True))
        ComandoComercial.Parameters.AddWithValue("@Clabe", oProcGenerales.ValidaNulosCampoA(Clabe, True))
        ComandoComercial.Parameters.AddWithValue("@Moneda", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        ComandoComercial.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))
        ComandoComercial.Parameters.AddWithValue("@FechaDeActualizacion", oProcGenerales.ValidaNulosCampoA(FechaDeActualizacion, True))
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function

    ''' <summary>
    ''' Removes one account. The row is identified to sp_BorrarCuentaParaDoT by three values:
    ''' supplier, then bank, then account.
    ''' </summary>
    Public Function BorrarCuentaParaDoT(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Proveedor As Integer,
                                        ByVal Banco As Object,
                                        ByVal Cuenta As Object) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_BorrarCuentaParaDoT")
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        ' Bank and account pass through ValidaNulosCampoA exactly as in the save methods, so the
        ' delete receives values shaped the same way as when the account was stored.
        ComandoComercial.Parameters.AddWithValue("@Banco", oProcGenerales.ValidaNulosCampoA(Banco, True))
        ComandoComercial.Parameters.AddWithValue("@Cuenta", oProcGenerales.ValidaNulosCampoA(Cuenta, True))
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Lists a supplier's accounts from sp_ListaDeCuentasParaDoT, one parameter.
    ''' </summary>
    Public Function ListaDeCuentasParaDoT(ByVal BDD As String, ByVal SVR As String, ByVal Proveedor As Integer) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ListaDeCuentasParaDoT")
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function

    ''' <summary>
    ''' Updates the quantity returned to a supplier for one product line. The line is located by
    ''' warehouse, till, operation, product and sequence, in that bound order.
    ''' </summary>
    Public Function ActualizarCantidadDevueltaAProveedor(ByVal BDD As String, ByVal SVR As String,
        ByVal Cantidad As Decimal,
        ByVal Funcion As String,
        ByVal Almacen As Integer,
        ByVal Caja As Integer,
        ByVal Operacion As Long,
        ByVal Producto As String,
        ByVal Secuencia As Integer) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_ActualizaCantidadDeProductoDevueltoAProveedor")
        ' Cantidad binds as OleDbType.Decimal, which keeps fractional quantities such as 2.5
        ' intact.
        ComandoComercial.Parameters.AddWithValue("@Cantidad", Cantidad)
        ComandoComercial.Parameters.AddWithValue("@Funcion", Funcion)
        ComandoComercial.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoComercial.Parameters.AddWithValue("@Caja", Caja)
        ' Operacion is Long, so AddWithValue binds it as OleDbType.BigInt rather than Integer. A
        ' procedure parameter that is a 32-bit int would receive a 64-bit value here.
        ComandoComercial.Parameters.AddWithValue("@Operacion", Operacion)
        ComandoComercial.Parameters.AddWithValue("@Producto", Producto)
        ComandoComercial.Parameters.AddWithValue("@Secuencia", Secuencia)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Applies a supplier credit note to a warehouse, till and operation through
    ''' sp_AplicarNotaDeCreditoDeProveedor.
    ''' </summary>
    Public Function AplicarNotaDeCreditoAProveedor(ByVal BDD As String, ByVal SVR As String,
        ByVal IdNDCE As Integer,
        ByVal Almacen As Integer,
        ByVal Caja As Integer,
        ByVal Operacion As Long) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_AplicarNotaDeCreditoDeProveedor")
        ' IdNDCE travels under the label @NotaDeCredito. The procedure reads it as its first
        ' parameter whatever the label says.
        ComandoComercial.Parameters.AddWithValue("@NotaDeCredito", IdNDCE)
        ComandoComercial.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoComercial.Parameters.AddWithValue("@Caja", Caja)
        ComandoComercial.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Deletes a credit note by id through sp_BorraNotaDeCreditoDeProveedor.
    ''' </summary>
    Public Function BorrarNotaDeCreditoDeProveedor(ByVal BDD As String, ByVal SVR As String,
    ByVal IdNDC As Integer) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_BorraNotaDeCreditoDeProveedor")
        ComandoComercial.Parameters.AddWithValue("@IdNDC", IdNDC)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Searches credit notes by supplier name and a date range, all three typed Object.
    ''' </summary>
    Public Function BuscarNotasDeCreditoDeProveedor(ByVal BDD As String, ByVal SVR As String,
    ByVal ProveedorNombre As Object,
    ByVal FechaDesde As Object,
    ByVal FechaHasta As Object
                                      ) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_BuscarNotasDeCreditoDeProveedor")
        ' No value here passes through the null helper. Name, start date and end date reach the
        ' command as the caller supplied them, and their OleDb types are inferred per call.
        ComandoComercial.Parameters.AddWithValue("@ProveedorNombre", ProveedorNombre)
        ComandoComercial.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        ComandoComercial.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Cancels a credit note through sp_CancelarNotaDeCreditoDeProveedor. The warehouse is bound
    ''' before the note id, the reverse of the signature's Almacen, IdNDCE reading order at the
    ''' procedure.
    ''' </summary>
    Public Function CancelarNotaDeCreditoDeProveedor(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdNDCE As Integer) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_CancelarNotaDeCreditoDeProveedor")
        ComandoComercial.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoComercial.Parameters.AddWithValue("@IdNDCE", IdNDCE)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function

    ''' <summary>
    ''' Returns sp_DatosProveedor results as a DataSet table named Proveedor, the disconnected
    ''' counterpart of ConsultaDatosProveedores.
    ''' </summary>
    Public Function DSInformacionGeneralproveedor(ByVal BDD As String, ByVal SVR As String, ByVal Proveedor As Integer) As DataSet
        Dim DsProveedor = New DataSet
        ' This connection is only used to obtain a connection string from PrepararConexion. It is
        ' never opened here.
        Dim ConexionCompras As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionCompras)
        ' A second connection built from that string is the one actually used and disposed by the
        ' Using block.
        Using ConexionDescuentos As New OleDbConnection(ConexionCompras.ConnectionString)
            Dim AdminDescuentos As New OleDbDataAdapter
            Dim ComandoDescuentos As New OleDbCommand
            ComandoDescuentos.Connection = ConexionDescuentos
            ComandoDescuentos.CommandType = CommandType.StoredProcedure
            ' Allows the procedure 60 seconds instead of OleDbCommand's default of 30 before a
            ' timeout exception.
            ComandoDescuentos.CommandTimeout = 60
            ComandoDescuentos.CommandText = "sp_DatosProveedor"
            ComandoDescuentos.Parameters.AddWithValue("@Proveedor", Proveedor)
            AdminDescuentos.SelectCommand = ComandoDescuentos
            ' Fill opens and closes ConexionDescuentos itself around the call.
            AdminDescuentos.Fill(DsProveedor, "Proveedor")
        End Using
        Return DsProveedor
    End Function

    ''' <summary>
    ''' Reads one credit note's data from sp_DatosNotaDeCreditoDeProveedor.
    ''' </summary>
    Public Function DatosNotaDeCreditoDeProveedor(ByVal BDD As String, ByVal SVR As String,
                                     ByVal IdNDCE As Integer) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_DatosNotaDeCreditoDeProveedor")
        ' The label's casing differs from other methods, which has no effect on positional
        ' binding.
        ComandoComercial.Parameters.AddWithValue("@IdNDCe", IdNDCE)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Builds a three-table DataSet for one credit note (Membrete, Leyenda and Detalle) by reusing
    ''' one command and changing only its procedure name between Fill calls.
    ''' </summary>
    Public Function DSNotaDeCreditoDeProveedor(BDD As String, SVR As String, ByVal Almacen As Integer,
                                             ByVal IdNDCE As Integer) As DataSet
        Dim DsDevolucion As New DataSet
        Dim ConexionFacturacion As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        ' As in DSInformacionGeneralproveedor, this connection only supplies the connection string
        ' to the one inside the Using block.
        PrepararConexion(ConexionFacturacion)
        Using ConexionDevoluciones As New OleDbConnection(ConexionFacturacion.ConnectionString)
            Dim AdminDevoluciones As New OleDbDataAdapter
            Dim ComandoDevoluciones As New OleDbCommand
            ComandoDevoluciones.Connection = ConexionDevoluciones
            ComandoDevoluciones.CommandType = CommandType.StoredProcedure
            ComandoDevoluciones.CommandTimeout = 60
            ComandoDevoluciones.CommandText = "sp_NDCMembrete"
            ' @Almacen is added once and stays in the collection for all three procedures.
            ' Membrete receives (Almacen), Leyenda also receives (Almacen), and Detalle receives
            ' (Almacen, IdNDCE).
            ComandoDevoluciones.Parameters.AddWithValue("@Almacen", Almacen)
            AdminDevoluciones.SelectCommand = ComandoDevoluciones
            AdminDevoluciones.Fill(DsDevolucion, "Membrete")

            ' Switching the procedure name does not clear Parameters. This call still sends the
            ' warehouse added above.
            ComandoDevoluciones.CommandText = "sp_NDCLeyenda"
            AdminDevoluciones.SelectCommand = ComandoDevoluciones
            AdminDevoluciones.Fill(DsDevolucion, "Leyenda")

            ComandoDevoluciones.CommandText = "sp_NotasDeCreditoDatosCompletos"
            ' Added only now, so the note id is the second value and reaches only
            ' sp_NotasDeCreditoDatosCompletos. Adding it earlier would also send it to the first
            ' two procedures.
            ComandoDevoluciones.Parameters.AddWithValue("@IdNDCE", IdNDCE)
            AdminDevoluciones.SelectCommand = ComandoDevoluciones
            AdminDevoluciones.Fill(DsDevolucion, "Detalle")

            ' Returning inside Using still disposes the connection on the way out. The filled
            ' tables do not depend on it.
            Return DsDevolucion
        End Using
    End Function

    ''' <summary>
    ''' Creates a credit-note header through sp_GrabarNotaDeCreditoProveedor from a description,
    ''' date, time, supplier and user.
    ''' </summary>
    Public Function GrabarDatosNotaDeCreditoProveedor(ByVal BDD As String, ByVal SVR As String,
      ByVal Descripcion As String,
      ByVal Fecha As Object,
      ByVal Hora As Object,
      ByVal Proveedor As Object,
      ByVal Usuario As Object) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_GrabarNotaDeCreditoProveedor")
        ' Fecha and Hora are separate Object values bound as received, so their OleDb types depend
        ' on what the caller passes, for example Date or String.
        ComandoComercial.Parameters.AddWithValue("@Descripcion", Descripcion)
        ComandoComercial.Parameters.AddWithValue("@Fecha", Fecha)
        ComandoComercial.Parameters.AddWithValue("@Hora", Hora)
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        ComandoComercial.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Adds one detail line to a credit note, linking it to a purchase header and purchase line and
    ''' recording the returned quantity.
    ''' </summary>
    Public Function GrabarDetalleNotaDeCreditoProveedor(ByVal BDD As String, ByVal SVR As String, ByVal IdNDCE As Integer,
      ByVal IdCompraE As Integer,
      ByVal IdCompraD As Integer,
      ByVal CantidadDevuelta As Decimal,
      ByVal Usuario As Object,
      ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_GrabarNotaDeCreditoProveedorDetalle")
        ' Order is note id, purchase header, purchase line, quantity, user and date. Swapping the
        ' two purchase ids would point the line at a different purchase row without any error from
        ' the binding.
        ComandoComercial.Parameters.AddWithValue("@IdNDCE", IdNDCE)
        ComandoComercial.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        ComandoComercial.Parameters.AddWithValue("@IdCompraD", IdCompraD)
        ComandoComercial.Parameters.AddWithValue("@CantidadDevuelta", CantidadDevuelta)
        ComandoComercial.Parameters.AddWithValue("@Usuario", Usuario)
        ' FechaDeActualizacion is a Date here rather than an Object, so it is always bound as a
        ' date/time type.
        ComandoComercial.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function

    ''' <summary>
    ''' Lists a supplier's current credit notes from sp_NDCVigentesPorProveedor.
    ''' </summary>
    Public Function NDCVigentesPorProveedor(ByVal BDD As String, ByVal SVR As String, ByVal Proveedor As Integer) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_NDCVigentesPorProveedor")
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function
    ''' <summary>
    ''' Updates a credit-note header through sp_RegrabarNotaDeCreditoProveedor. The values match
    ''' GrabarDatosNotaDeCreditoProveedor with the note id placed in front.
    ''' </summary>
    Public Function RegrabarDatosNotaDeCreditoProveedor(ByVal BDD As String, ByVal SVR As String,
      ByVal IdNDCE As Integer,
      ByVal Descripcion As String,
      ByVal Fecha As Object,
      ByVal Hora As Object,
      ByVal Proveedor As Object,
      ByVal Usuario As Object) As OleDbDataReader
        Dim ConexionComercial As New OleDbConnection
        Dim ComandoComercial As New OleDbCommand
        ConexionComercial = Nothing
        ComandoComercial = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionComercial)
        PrepararComandoPA(ConexionComercial, ComandoComercial, "sp_RegrabarNotaDeCreditoProveedor")
        ' The note id occupies the first position ahead of the five header values, so the
        ' procedure sees six parameters here against five on insert.
        ComandoComercial.Parameters.AddWithValue("@IdNDC", IdNDCE)
        ComandoComercial.Parameters.AddWithValue("@Descripcion", Descripcion)
        ComandoComercial.Parameters.AddWithValue("@Fecha", Fecha)
        ComandoComercial.Parameters.AddWithValue("@Hora", Hora)
        ComandoComercial.Parameters.AddWithValue("@Proveedor", Proveedor)
        ComandoComercial.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(ConexionComercial)
        Return ComandoComercial.ExecuteReader()
    End Function

End Class
End Namespace
