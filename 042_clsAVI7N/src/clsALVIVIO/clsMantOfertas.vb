Option Strict Off
Option Explicit On

Imports clsProcGenerales.mdlDefinicionesGlobales
Imports System.Data.OleDb

Namespace clsALVIVIO
''' <summary>
''' Each public function runs one stored procedure and hands its result straight back to the caller;
''' nothing is cached in the instance, so every call opens its own connection, and the only shared
''' state is the global gSVR and gBDD pair.
''' </summary>
Public Class clsMantOfertas
    ''' <summary>
    ''' Runs sp_DatosOferta for a single offer id and returns its rows as a forward-only reader.
    ''' </summary>
    Public Function ConsultaDatosOferta(ByVal BDD As String, ByVal SVR As String, ByVal Oferta As Integer) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        ' The server and database names are stored in the shared globals before PrepararConexion
        ' runs, so each call overwrites them for any other code that reads gSVR and gBDD
        ' afterwards.
        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_DatosOferta")
        ' The procedure's parameter is named @IdOfertaE here and in the other lookups by id, while
        ' the save procedures use @IdOferta, so a new call must copy the name the procedure
        ' actually declares.
        CMD.Parameters.AddWithValue("@IdOfertaE", Oferta)

        ' The connection is opened only after the command and its parameters are built, and it
        ' must be open before ExecuteReader is called.
        AbrirConexion(CN)

        ' The reader is returned while its connection is still open, and closing the reader also
        ' closes the connection, so the caller must read it through and close it.
        Return EjecutarLector(CN, CMD)

    End Function
    ''' <summary>
    ''' Runs sp_DatosOfertaProductos for an offer id, following the same build, open and
    ''' return-reader steps as ConsultaDatosOferta.
    ''' </summary>
    Public Function ConsultaDatosOfertaProductos(ByVal BDD As String, ByVal SVR As String, ByVal Oferta As Integer) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_DatosOfertaProductos")
        CMD.Parameters.AddWithValue("@IdOfertaE", Oferta)

        AbrirConexion(CN)

        Return EjecutarLector(CN, CMD)

    End Function
    ''' <summary>
    ''' Runs sp_ConsultaOfertasPorFecha filtered by store and date, and returns the matching rows as
    ''' an open reader.
    ''' </summary>
    Public Function ConsultaOfertasPorFecha(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                            ByVal Fecha As Date, ByVal Direccion As String) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_ConsultaOfertasPorFecha")
        CMD.Parameters.AddWithValue("@Almacen", Almacen)
        CMD.Parameters.AddWithValue("@Fecha", Fecha)
        ' Direccion is passed to the procedure unchanged as a string, and nothing here checks its
        ' value.
        CMD.Parameters.AddWithValue("@Direccion", Direccion)

        AbrirConexion(CN)

        Return EjecutarLector(CN, CMD)

    End Function
    ''' <summary>
    ''' Runs sp_BorrarDatosOFerta for an offer id, and is called the same way as the lookups.
    ''' </summary>
    Public Function BorrarDatosOferta(ByVal BDD As String, ByVal SVR As String, ByVal Oferta As Integer) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_BorrarDatosOFerta")
        CMD.Parameters.AddWithValue("@IdOfertaE", Oferta)

        AbrirConexion(CN)

        ' The delete runs when ExecuteReader is called, and any rows the procedure selects come
        ' back in the reader, so the caller still has to close the reader.
        Return EjecutarLector(CN, CMD)

    End Function
    ''' <summary>
    ''' Saves a new offer through sp_GrabarOferta; Almacen, Departamento, Familia, Marca and Usuario
    ''' have no declared type, so under Option Strict Off they arrive as Object and AddWithValue
    ''' takes the OLE DB type from whatever runtime value is passed.
    ''' </summary>
    Public Function GrabarDatosOferta(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal Almacen As Object,
                                      ByVal Departamento As Object, ByVal Familia As Object, ByVal Marca As Object,
                                      ByVal TipoDeOferta As Integer,
                                      ByVal PorcDescuento As Decimal, ByVal CantMaximaPiezas As Decimal,
                                      ByVal PiezasBase1 As Decimal, ByVal PiezasPromocion1 As Decimal, ByVal CantMaximaJuegos1 As Decimal, ByVal MenorPrecio1 As Boolean,
                                      ByVal PiezasBase2 As Decimal, ByVal PiezasPromocion2 As Decimal, ByVal CantMaximaJuegos2 As Decimal, ByVal MenorPrecio2 As Boolean,
                                      ByVal FechaIniciar As Date, ByVal FechaTerminar As Date, ByVal SoloEfectivo As Boolean, ByVal Usuario As Object) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_GrabarOferta")
        ' Parameters are added in the same order the procedure declares them, because OLE DB binds
        ' parameters by position rather than by name, so adding, removing or moving a line here
        ' shifts every later value.
        CMD.Parameters.AddWithValue("@Descripcion", Descripcion)
        CMD.Parameters.AddWithValue("@Almacen", Almacen)
        CMD.Parameters.AddWithValue("@Departamento", Departamento)
        CMD.Parameters.AddWithValue("@Familia", Familia)
        CMD.Parameters.AddWithValue("@Marca", Marca)
        CMD.Parameters.AddWithValue("@TipoDeOferta", TipoDeOferta)
        CMD.Parameters.AddWithValue("@PorcDescuento", PorcDescuento)
        CMD.Parameters.AddWithValue("@CantMaximaPiezas", CantMaximaPiezas)
        CMD.Parameters.AddWithValue("@PiezasBase1", PiezasBase1)
        CMD.Parameters.AddWithValue("@PiezasPromocion1", PiezasPromocion1)
        CMD.Parameters.AddWithValue("@CantMaximaJuegos1", CantMaximaJuegos1)
        ' Each of the two buy-some-get-some tiers travels as four values (base pieces, promotion
        ' pieces, maximum sets and a lowest-price flag), and tier 2 repeats the layout of tier 1.
        CMD.Parameters.AddWithValue("@MenorPrecio1", MenorPrecio1)
        CMD.Parameters.AddWithValue("@PiezasBase2", PiezasBase2)
        CMD.Parameters.AddWithValue("@PiezasPromocion2", PiezasPromocion2)
        CMD.Parameters.AddWithValue("@CantMaximaJuegos2", CantMaximaJuegos2)
        CMD.Parameters.AddWithValue("@MenorPrecio2", MenorPrecio2)
        CMD.Parameters.AddWithValue("@FechaIniciar", FechaIniciar)
        CMD.Parameters.AddWithValue("@FechaTerminar", FechaTerminar)
        CMD.Parameters.AddWithValue("@SoloEfectivo", SoloEfectivo)
        CMD.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(CN)

        Return EjecutarLector(CN, CMD)

    End Function
    ''' <summary>
    ''' Rewrites an existing offer through sp_RegrabarOferta, taking the same values as
    ''' GrabarDatosOferta with the offer id added in front.
    ''' </summary>
    Public Function RegrabarDatosOferta(ByVal BDD As String, ByVal SVR As String, ByVal IdOferta As Integer, ByVal Descripcion As String, ByVal Almacen As Object,
                                      ByVal Departamento As Object, ByVal Familia As Object, ByVal Marca As Object,
                                      ByVal TipoDeOferta As Integer,
                                      ByVal PorcDescuento As Decimal, ByVal CantMaximaPiezas As Decimal,
                                      ByVal PiezasBase1 As Decimal, ByVal PiezasPromocion1 As Decimal, ByVal CantMaximaJuegos1 As Decimal, ByVal MenorPrecio1 As Boolean,
                                      ByVal PiezasBase2 As Decimal, ByVal PiezasPromocion2 As Decimal, ByVal CantMaximaJuegos2 As Decimal, ByVal MenorPrecio2 As Boolean,
                                      ByVal FechaIniciar As Date, ByVal FechaTerminar As Date, ByVal SoloEfectivo As Boolean, ByVal Usuario As Object) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_RegrabarOferta")
        ' IdOferta is added before every other value, and since binding is by position it has to
        ' stay first to line up with the procedure.
        CMD.Parameters.AddWithValue("@IdOferta", IdOferta)
        CMD.Parameters.AddWithValue("@Descripcion", Descripcion)
        CMD.Parameters.AddWithValue("@Almacen", Almacen)
        CMD.Parameters.AddWithValue("@Departamento", Departamento)
        CMD.Parameters.AddWithValue("@Familia", Familia)
        CMD.Parameters.AddWithValue("@Marca", Marca)
        CMD.Parameters.AddWithValue("@TipoDeOferta", TipoDeOferta)
        CMD.Parameters.AddWithValue("@PorcDescuento", PorcDescuento)
        CMD.Parameters.AddWithValue("@CantMaximaPiezas", CantMaximaPiezas)
        CMD.Parameters.AddWithValue("@PiezasBase1", PiezasBase1)
        CMD.Parameters.AddWithValue("@PiezasPromocion1", PiezasPromocion1)
        CMD.Parameters.AddWithValue("@CantMaximaJuegos1", CantMaximaJuegos1)
        CMD.Parameters.AddWithValue("@MenorPrecio1", MenorPrecio1)
        CMD.Parameters.AddWithValue("@PiezasBase2", PiezasBase2)
        CMD.Parameters.AddWithValue("@PiezasPromocion2", PiezasPromocion2)
        CMD.Parameters.AddWithValue("@CantMaximaJuegos2", CantMaximaJuegos2)
        CMD.Parameters.AddWithValue("@MenorPrecio2", MenorPrecio2)
        CMD.Parameters.AddWithValue("@FechaIniciar", FechaIniciar)
        CMD.Parameters.AddWithValue("@FechaTerminar", FechaTerminar)
        CMD.Parameters.AddWithValue("@SoloEfectivo", SoloEfectivo)
        CMD.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(CN)

        Return EjecutarLector(CN, CMD)

    End Function
    ''' <summary>
    ''' Writes one product's discount percentage and validity range into a store's price list
    ''' through sp_RegrabarOfertaEnLDP.
    ''' </summary>
    Public Function RegrabarOfertaEnLDP(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                        ByVal Producto As Object, ByVal PorcDescuento As Decimal, ByVal FechaIniciar As Date,
                                        ByVal FechaTerminar As Date) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_RegrabarOfertaEnLDP")
        CMD.Parameters.AddWithValue("@Almacen", Almacen)
        CMD.Parameters.AddWithValue("@Producto", Producto)
        ' The argument names differ from the procedure's: PorcDescuento goes to @Descuento, and
        ' FechaIniciar and FechaTerminar go to @VigenciaDesde and @VigenciaHasta.
        CMD.Parameters.AddWithValue("@Descuento", PorcDescuento)
        CMD.Parameters.AddWithValue("@VigenciaDesde", FechaIniciar)
        CMD.Parameters.AddWithValue("@VigenciaHasta", FechaTerminar)

        AbrirConexion(CN)

        Return EjecutarLector(CN, CMD)

    End Function
    ''' <summary>
    ''' Saves or updates an offer through sp_GrabaActualizaOfertaMarca; unlike the other save
    ''' functions, Descripcion is untyped here and Almacen is an Integer.
    ''' </summary>
    Public Function ActualizarRegistroDeArticulo(ByVal BDD As String, ByVal SVR As String, ByVal IdOferta As Integer,
                                                 ByVal Descripcion As Object, ByVal Almacen As Integer, ByVal Departamento As Object, ByVal Familia As Object, ByVal Marca As Object,
                                                 ByVal TipoDeOferta As Integer,
                                                 ByVal PorcDescuento As Decimal, ByVal CantMaximaPiezas As Decimal,
                                                 ByVal PiezasBase1 As Decimal, ByVal PiezasPromocion1 As Decimal, ByVal CantMaximaJuegos1 As Decimal, ByVal MenorPrecio1 As Boolean,
                                                 ByVal PiezasBase2 As Decimal, ByVal PiezasPromocion2 As Decimal, ByVal CantMaximaJuegos2 As Decimal, ByVal MenorPrecio2 As Boolean, _
                                                 ByVal FechaIniciar As Date, ByVal FechaTerminar As Date, ByVal SoloEfectivo As Boolean, ByVal Usuario As Object) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_GrabaActualizaOfertaMarca")

        ' The procedure names differ from those of sp_GrabarOferta (@Porcentaje,
        ' @CantidadMaximaDePiezas, @AplicaAlDeMenorPrecio1, @FechaDeInicio, @FechaDeFin), so
        ' values cannot be copied between these functions without remapping them.
        CMD.Parameters.AddWithValue("@IdOferta", IdOferta)
        CMD.Parameters.AddWithValue("@Descripcion", Descripcion)
        CMD.Parameters.AddWithValue("@Almacen", Almacen)
        CMD.Parameters.AddWithValue("@Departamento", Departamento)
        CMD.Parameters.AddWithValue("@Familia", Familia)
        CMD.Parameters.AddWithValue("@Marca", Marca)
        CMD.Parameters.AddWithValue("@TipoDeOferta", TipoDeOferta)
        CMD.Parameters.AddWithValue("@Porcentaje", PorcDescuento)
        CMD.Parameters.AddWithValue("@CantidadMaximaDePiezas", CantMaximaPiezas)
        CMD.Parameters.AddWithValue("@PiezasBase1", PiezasBase1)
        CMD.Parameters.AddWithValue("@PiezasPromocion1", PiezasPromocion1)
        CMD.Parameters.AddWithValue("@CantidadMaximaDeJuegos1", CantMaximaJuegos1)
        CMD.Parameters.AddWithValue("@AplicaAlDeMenorPrecio1", MenorPrecio1)
        CMD.Parameters.AddWithValue("@PiezasBase2", PiezasBase2)
        CMD.Parameters.AddWithValue("@PiezasPromocion2", PiezasPromocion2)
        CMD.Parameters.AddWithValue("@CantidadMaximaDeJuegos2", CantMaximaJuegos2)
        CMD.Parameters.AddWithValue("@AplicaAlDeMenorPrecio2", MenorPrecio2)
        CMD.Parameters.AddWithValue("@FechaDeInicio", FechaIniciar)
        CMD.Parameters.AddWithValue("@FechaDeFin", FechaTerminar)
        CMD.Parameters.AddWithValue("@SoloEfectivo", SoloEfectivo)
        CMD.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(CN)

        Return EjecutarLector(CN, CMD)

    End Function
    ''' <summary>
    ''' Passes an offer id and a product value to sp_ActualizaParametrosDeOfertaEnProductos and
    ''' returns its reader.
    ''' </summary>
    Public Function ActualizarParametrosDeOfertaEnProductos(ByVal BDD As String, ByVal SVR As String, ByVal IdOferta As Integer, _
                                                            ByVal Productos As Object) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_ActualizaParametrosDeOfertaEnProductos")

        CMD.Parameters.AddWithValue("@IdOfertaE", IdOferta)
        ' Productos is untyped, so whatever object the caller passes, in whatever form, is handed
        ' to the procedure as is.
        CMD.Parameters.AddWithValue("@Productos", Productos)

        AbrirConexion(CN)

        Return EjecutarLector(CN, CMD)

    End Function
    ''' <summary>
    ''' Returns one page of offers in a DataSet table named Ofertas and writes the total page count
    ''' back into PC; for example, PS = 20 and PN = 3 request the third page of 20 rows.
    ''' </summary>
    Public Function PaginarOfertas(ByVal BDD As String, ByVal SVR As String, ByVal PS As Integer, ByVal PN As Integer,
                                    ByRef PC As Integer, ByVal Condiciones As Object, ByVal OrdenadoPor As Object) As DataSet

        Dim DS As DataSet = New DataSet
        Dim CN As OleDbConnection = New OleDbConnection

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        ' PrepararConexion is used only to obtain a connection string, and a separate connection
        ' is built from it inside Using, so that connection is disposed when the block ends, even
        ' on an exception.
        Using Conex As OleDbConnection = New OleDbConnection(CN.ConnectionString)
            Dim DA As OleDbDataAdapter = New OleDbDataAdapter
            Dim CMD As OleDbCommand = New OleDbCommand

            CMD.Connection = Conex
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "sp_PaginarOfertas"

            'Parámetros de entrada
            CMD.Parameters.AddWithValue("@PageSize", PS)
            CMD.Parameters.AddWithValue("@PageNum", PN)
            'Parámetros de salida
            CMD.Parameters.AddWithValue("@PageCount", PC).Direction = ParameterDirection.Output
            'Parámetros de entrada que aportan información para la paginación y el recordset
            CMD.Parameters.AddWithValue("@Condiciones", Condiciones)
            CMD.Parameters.AddWithValue("@OrdenadoPor", OrdenadoPor)

            DA.SelectCommand = CMD
            ' Fill opens the closed connection itself and closes it again, which is why there is
            ' no AbrirConexion call in this function.
            DA.Fill(DS, "Ofertas")
            ' The output value is read only after Fill has consumed the result set, since the
            ' provider fills output parameters once the results are read.
            PC = DA.SelectCommand.Parameters.Item("@PageCount").Value
        End Using

        ' Unlike the other functions, this one returns data that stays usable after its connection
        ' has been disposed.
        Return DS

    End Function
    ''' <summary>
    ''' Calls sp_ReestablecerProductosOfertados for a whole store at once; no offer or product id
    ''' narrows its scope.
    ''' </summary>
    Public Function ReestablecerProductosOfertados(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDb.OleDbDataReader

        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand

        CN = Nothing
        CMD = Nothing

        gSVR = SVR : gBDD = BDD

        PrepararConexion(CN)
        PrepararComandoPA(CN, CMD, "sp_ReestablecerProductosOfertados")

        CMD.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(CN)

        ' As with the other readers, the caller must close the returned reader once the
        ' procedure's results have been read.
        Return EjecutarLector(CN, CMD)
    End Function

End Class
End Namespace
