' Runs inventory stored procedures for lookups, inserts, updates and deletes, each through an open
' OleDbDataReader. Every method follows the same order of calls. It writes the server and database
' arguments into the shared gSVR and gBDD, then calls PrepararConexion and PrepararComandoPA with
' the procedure name. It then adds the parameters, calls AbrirConexion and executes. No state is
' kept in the class itself; the only shared values are gSVR and gBDD, which each call overwrites.
Option Explicit On
Imports System.Data.OleDb
Namespace clsALVIVIO
''' <summary>
''' Thin wrappers over stored procedures. Each method opens its own connection and returns an open
''' OleDbDataReader. The caller owns that reader and must read and close it. The reader is opened
''' with CommandBehavior.CloseConnection, so closing the reader also closes its connection.
''' </summary>
Public Class clsMantInventarios

    ''' <summary>
    ''' Calls sp_TiposDeinventarioN with no parameters, so the same rows come back for any arguments
    ''' except the server and database.
    ''' </summary>
    Public Function ConsultaTiposDeInventarioN(BDD As String, SVR As String) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        ' gSVR and gBDD are shared values, not locals. They are assigned before PrepararConexion
        ' runs, and after the call they still hold this call's server and database for any other
        ' code that reads them.
        gSVR = SVR

        gBDD = BDD

        ' Connection and command are prepared before any parameter is added and before
        ' AbrirConexion. Opening stays the last step before ExecuteReader, so the connection is
        ' opened only once the command is fully built.
        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_TiposDeinventarioN")

        AbrirConexion(cnnConsulta)

        ' The reader is returned before any row is read; rows stream from the server as the caller
        ' advances it.
        ConsultaTiposDeInventarioN = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Same steps as ConsultaTiposDeInventarioN, differing only in the procedure called,
    ''' sp_TiposDeinventarioA.
    ''' </summary>
    Public Function ConsultaTiposDeInventarioA(BDD As String, SVR As String) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_TiposDeinventarioA")

        AbrirConexion(cnnConsulta)

        ConsultaTiposDeInventarioA = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Filters by warehouse and inventory header id, both passed as Integer values.
    ''' </summary>
    Public Function ConsultaAnaquelesPorInventario(BDD As String, SVR As String, Almacen As Integer, IdInventarioE As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_AnaquelesPorInventarioConTotales")

        ' OleDb binds parameters by the order they are added, not by name, so this sequence must
        ' match the procedure's parameter list; the names act as labels.
        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        AbrirConexion(cnnConsulta)

        ConsultaAnaquelesPorInventario = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Sends five keys in the order warehouse, inventory, Nave, Zona, Anaquel to
    ''' sp_ProductosPorAINZA, the same procedure and value order used by
    ''' ProductosPorAnaquelInventario.
    ''' </summary>
    Public Function ConsultaProductosPorAINZA(BDD As String, SVR As String, Almacen As Integer, IdInventarioE As Integer, Nave As Integer, Zona As Integer, Anaquel As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_ProductosPorAINZA")

        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@Nave", Nave)

        cmmConsulta.Parameters.AddWithValue("@Zona", Zona)

        cmmConsulta.Parameters.AddWithValue("@Anaquel", Anaquel)

        AbrirConexion(cnnConsulta)

        ConsultaProductosPorAINZA = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Declared without a return type, so the reader comes back typed as Object and callers cast it
    ''' to OleDbDataReader to use its members directly.
    ''' </summary>
    Public Function NavesPorAlmacenInventario(BDD As String, SVR As String, Almacen As Integer, IdInventarioE As Integer)

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_NavesPorAI")

        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        AbrirConexion(cnnConsulta)

        Return cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Also returns Object; adds Nave as a third key after warehouse and inventory for
    ''' sp_ZonasPorAIN.
    ''' </summary>
    Public Function ZonasPorAlmacenInventarioNave(BDD As String, SVR As String, Almacen As Integer, IdInventarioE As Integer, Nave As Integer)

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_ZonasPorAIN")

        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@Nave", Nave)

        AbrirConexion(cnnConsulta)

        Return cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Returns Object and sends four keys, warehouse, inventory, Nave, Zona, in that order to
    ''' sp_AnaquelesPorAINZ.
    ''' </summary>
    Public Function AnaquelesPorInventarioNaveZona(BDD As String, SVR As String, Almacen As Integer, IdInventarioE As Integer, Nave As Integer, Zona As Integer)

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_AnaquelesPorAINZ")

        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        ' Labelled @Inventario rather than @IdInventarioE, but since OleDb binds by position this
        ' value still arrives as the second argument.
        cmmConsulta.Parameters.AddWithValue("@Inventario", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@Nave", Nave)

        cmmConsulta.Parameters.AddWithValue("@Zona", Zona)

        AbrirConexion(cnnConsulta)

        Return cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Public Function ProductosPorAnaquelInventario(BDD As String, SVR As String, Almacen As Integer, IdInventarioE As Integer, Nave As Integer, Zona As Integer, Anaquel As Integer)

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_ProductosPorAINZA")

        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        cmmConsulta.Parameters.AddWithValue("@Inventario", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@Nave", Nave)

        cmmConsulta.Parameters.AddWithValue("@Zona", Zona)

        cmmConsulta.Parameters.AddWithValue("@Anaquel", Anaquel)

        AbrirConexion(cnnConsulta)

        Return cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Inventario is a Long, so AddWithValue infers a 64-bit integer parameter here, unlike the
    ''' Integer ids used in the other methods.
    ''' </summary>
    Public Function ConsultaDatosInventario(BDD As String, SVR As String, Inventario As Long) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_DatosInventario")

        cmmConsulta.Parameters.AddWithValue("@Inventario", Inventario)

        AbrirConexion(cnnConsulta)

        ConsultaDatosInventario = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Writes an inventory header but still runs through ExecuteReader, so any rows the procedure
    ''' selects reach the caller. The caller must close the reader even if it reads nothing, or the
    ''' connection stays open.
    ''' </summary>
    Public Function GrabarDatosInventario(BDD As String, SVR As String, Almacen As Integer, Fecha As Object, Descripcion As String, TipoDeInventario As String, Usuario As String) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_GrabaInventarioE")

        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        ' Fecha is typed Object, so a date or DBNull.Value can be passed. AddWithValue takes the
        ' parameter type from the runtime value.
        cmmConsulta.Parameters.AddWithValue("@Fecha", Fecha)

        cmmConsulta.Parameters.AddWithValue("@Descripcion", Descripcion)

        cmmConsulta.Parameters.AddWithValue("@TipoDeInventario", TipoDeInventario)

        ' The Usuario argument is sent as @UsuarioApertura, the fifth and last value.
        cmmConsulta.Parameters.AddWithValue("@UsuarioApertura", Usuario)

        AbrirConexion(cnnConsulta)

        GrabarDatosInventario = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Sends the same five keys, in the same order, as ConsultaProductosPorAINZA, to
    ''' sp_GrabaAnaquelInventarioE.
    ''' </summary>
    Public Function GrabarInventarioAnaquel(BDD As String, SVR As String, Almacen As Integer, IdInventarioE As Integer, Nave As Integer, Zona As Integer, Anaquel As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_GrabaAnaquelInventarioE")

        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@Nave", Nave)

        cmmConsulta.Parameters.AddWithValue("@Zona", Zona)

        cmmConsulta.Parameters.AddWithValue("@Anaquel", Anaquel)

        AbrirConexion(cnnConsulta)

        GrabarInventarioAnaquel = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Sends ten values: the inventory detail keys, the purchase detail keys, the date, and an
    ''' added and a subtracted quantity, each with its motive, then the user. Both quantities are
    ''' always sent; Decimal cannot be null, so Nothing arrives as 0. The motives are Object, so
    ''' DBNull.Value can be passed for an unused side. For example, adding 5 with no subtraction
    ''' sends 5 and 0.
    ''' </summary>
    Public Function GrabarMovimientoPorInventario(BDD As String, SVR As String, IdInventarioE As Integer, IdInventarioD As Integer, IdCompraE As Integer, IdCompraD As Integer, Fecha As Object, CantidadAgregada As Decimal, MotivoAgregar As Object, CantidadRestada As Decimal, MotivoRestar As Object, Usuario As String) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_GrabarMovimientoPorInventario")

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@IdInventarioD", IdInventarioD)

        cmmConsulta.Parameters.AddWithValue("@IdCompraE", IdCompraE)

        cmmConsulta.Parameters.AddWithValue("@IdCompraD", IdCompraD)

        cmmConsulta.Parameters.AddWithValue("@Fecha", Fecha)

        cmmConsulta.Parameters.AddWithValue("@CantidadAgregada", CantidadAgregada)

        ' The motive arguments are sent under the labels @MotivoDeAgregar and @MotivoDeRestar;
        ' only their position, seventh and ninth, decides where they bind.
        cmmConsulta.Parameters.AddWithValue("@MotivoDeAgregar", MotivoAgregar)

        cmmConsulta.Parameters.AddWithValue("@CantidadRestada", CantidadRestada)

        cmmConsulta.Parameters.AddWithValue("@MotivoDeRestar", MotivoRestar)

        cmmConsulta.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(cnnConsulta)

        GrabarMovimientoPorInventario = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Same values as GrabarDatosInventario, with IdInventarioE inserted first to pick the header
    ''' being rewritten, which shifts every other value one position later.
    ''' </summary>
    Public Function RegrabarDatosInventario(BDD As String, SVR As String, IdInventarioE As Integer, Almacen As Integer, Fecha As Object, Descripcion As String, TipoDeInventario As String, Usuario As String) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_RegrabaInventarioE")

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        cmmConsulta.Parameters.AddWithValue("@Fecha", Fecha)

        cmmConsulta.Parameters.AddWithValue("@Descripcion", Descripcion)

        cmmConsulta.Parameters.AddWithValue("@TipoDeInventario", TipoDeInventario)

        cmmConsulta.Parameters.AddWithValue("@UsuarioApertura", Usuario)

        AbrirConexion(cnnConsulta)

        RegrabarDatosInventario = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Deletes by the inventory header id alone through sp_BorrarInventario.
    ''' </summary>
    Public Function BorrarDatosInventario(BDD As String, SVR As String, IdInventarioE As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_BorrarInventario")

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        AbrirConexion(cnnConsulta)

        BorrarDatosInventario = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Deletes by the header and detail id pair through sp_BorrarInventarioD.
    ''' </summary>
    Public Function BorrarDatosInventarioD(BDD As String, SVR As String, IdInventarioE As Integer, IdInventarioD As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_BorrarInventarioD")

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@IdInventarioD", IdInventarioD)

        AbrirConexion(cnnConsulta)

        BorrarDatosInventarioD = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Sends IdInventarioE before Almacen, the reverse of GrabarInventarioAnaquel. Because binding
    ''' is positional, each method's order must match its own procedure.
    ''' </summary>
    Public Function BorrarDatosInventarioA(BDD As String, SVR As String, IdInventarioE As Integer, Almacen As Integer, Nave As Integer, Zona As Integer, Anaquel As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_BorrarInventarioA")

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@Almacen", Almacen)

        cmmConsulta.Parameters.AddWithValue("@Nave", Nave)

        cmmConsulta.Parameters.AddWithValue("@Zona", Zona)

        cmmConsulta.Parameters.AddWithValue("@Anaquel", Anaquel)

        AbrirConexion(cnnConsulta)

        BorrarDatosInventarioA = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Takes the same two ids as BorrarDatosInventarioD but runs sp_BorrarMovimientoInventario
    ''' instead.
    ''' </summary>
    Public Function BorrarMovimientoInventario(BDD As String, SVR As String, IdInventarioE As Integer, IdInventarioD As Integer) As OleDb.OleDbDataReader

        Dim cnnConsulta As New OleDb.OleDbConnection

        Dim cmmConsulta As New OleDb.OleDbCommand

        cnnConsulta = Nothing

        cmmConsulta = Nothing

        gSVR = SVR

        gBDD = BDD

        PrepararConexion(cnnConsulta)

        PrepararComandoPA(cnnConsulta, cmmConsulta, "sp_BorrarMovimientoInventario")

        cmmConsulta.Parameters.AddWithValue("@IdInventarioE", IdInventarioE)

        cmmConsulta.Parameters.AddWithValue("@IdInventarioD", IdInventarioD)

        AbrirConexion(cnnConsulta)

        ' As with every write here, the returned reader still holds the connection until the
        ' caller closes it.
        BorrarMovimientoInventario = cmmConsulta.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
End Class
End Namespace
