' Wraps the stock (existencias) stored procedures for a warehouse. Each method first sets the
' shared gBDD and gSVR, then has PrepararConexion and PrepararComandoPA prepare the connection and
' a stored-procedure command. It then adds its arguments as parameters, opens the connection and
' returns a live reader. No instance state is kept, and gBDD and gSVR keep the values of the last
' call. The write methods also return a reader, so whatever their procedure selects reaches the
' caller that way.
Imports clsProcGenerales
Imports System.Data.OleDb

Namespace clsAVI7N
Public Class clsMantExistencias
    ''' <summary>
    ''' Returns what sp_ConsultaDatosExistencias selects for one Almacen. The reader starts before
    ''' the first row, so the caller must call Read before using any column. On an empty result, the
    ''' first Read returns False.
    ''' </summary>
    Public Function ConsultaDatosExistencias(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ' The objects created just above are discarded here, so both variables reach the next two
        ' calls as Nothing. The Parameters calls below only work if PrepararConexion and
        ' PrepararComandoPA assign these variables through their arguments; otherwise they throw
        ' NullReferenceException.
        ConexionBDD = Nothing
        ComandoBDD = Nothing

        ' These are plain assignments to shared values made before PrepararConexion runs. They
        ' outlive this call and are overwritten by the next call from any class that sets them.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_ConsultaDatosExistencias")

        ' OleDb binds parameters by position, not by name. The order of these AddWithValue calls
        ' must therefore match the procedure's declared parameter order.
        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(ConexionBDD)

        ' CommandBehavior.CloseConnection ties the connection to the reader. The connection closes
        ' when the caller closes or disposes the reader, and stays open for as long as the reader
        ' is not closed.
        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Same flow as ConsultaDatosExistencias, narrowed to one product. Producto is sent as text
    ''' exactly as given, so a code such as "007" keeps its leading zeros.
    ''' </summary>
    Public Function ConsultaDatosExistencia(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Producto As String) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_ConsultaDatosExistencia")

        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBDD.Parameters.AddWithValue("@Producto", Producto)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' FechaDesde and FechaHasta are typed As Object, so AddWithValue picks each parameter's type
    ''' from the runtime value. A Date goes as a date, a String as text, and DBNull.Value as SQL
    ''' NULL.
    ''' </summary>
    Public Function ConsultaExistenciasXAPFS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Proveedor As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_ConsultaExistenciasXAPFS")

        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBDD.Parameters.AddWithValue("@Proveedor", Proveedor)
        ComandoBDD.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        ComandoBDD.Parameters.AddWithValue("@FechaHasta", FechaHasta)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Queries by warehouse and a single sale date rather than a range. FechaVenta is bound with
    ''' whatever type the caller's object has.
    ''' </summary>
    Public Function ConsultaExistenciasXAPFV(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Proveedor As Integer, ByVal FechaVenta As Object) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_ConsultaExistenciasXAPFV")

        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBDD.Parameters.AddWithValue("@FechaVenta", FechaVenta)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' The Object-typed filters accept DBNull.Value, which is sent as SQL NULL. ConExistencia is an
    ''' Integer sent unchanged as the sixth positional value.
    ''' </summary>
    Public Function ConsultaExistenciasXA(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Departamento As Object, ByVal Familia As Object,
                                          ByVal Marca As Object, ByVal Medida As Object, ByVal Color As Object, ByVal Modelo As Object, ByVal TipoDeRegistros As Integer,
                                          ByVal TipoDePeriodo As Object, ByVal Periodo As Object, ByVal Ano As Object, ByVal FechaDeInicio As Object, ByVal FechaDeTermino As Object,
                                          ByVal CompararPeriodo As Object, ByVal PeriodoAComparar As Object, ByVal AnoAComparar As Object, ByVal SoloLosPrimeros As Object,
                                          ByVal Primeros As Object, ByVal Orden As Object, ByVal Direccion As Object, ByVal Producto As Object, ByVal ConExistencia As Integer) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_ConsultaExistenciasXA")

        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBDD.Parameters.AddWithValue("@Departamento", Departamento)
        ComandoBDD.Parameters.AddWithValue("@Familia", Familia)
        ComandoBDD.Parameters.AddWithValue("@Marca", Marca)
        ComandoBDD.Parameters.AddWithValue("@Producto", Producto)
        ComandoBDD.Parameters.AddWithValue("@ConExistencia", ConExistencia)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' StockMinimo, StockMaximo and Existencia are Decimal parameters, so a fractional quantity
    ''' such as 2.5 leaves this method as 2.5, not as a whole number.
    ''' </summary>
    Public Function GrabarDatosExistencia(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Producto As String, ByVal Anaquel As Object, ByVal StockMinimo As Decimal, ByVal StockMaximo As Decimal, ByVal Existencia As Decimal, ByVal UsuarioAGrabar As Object, ByVal FechaDeActualizacion As Object) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_GrabarDatosExistencia")

        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBDD.Parameters.AddWithValue("@Producto", Producto)
        ComandoBDD.Parameters.AddWithValue("@Anaquel", Anaquel)
        ComandoBDD.Parameters.AddWithValue("@StockMinimo", StockMinimo)
        ComandoBDD.Parameters.AddWithValue("@StockMaximo", StockMaximo)
        ComandoBDD.Parameters.AddWithValue("@Existencia", Existencia)
        ' The name @Usuario differs from the argument name, but binding is positional. What
        ' matters is that this is the seventh value added: Almacen, Producto, Anaquel,
        ' StockMinimo, StockMaximo, Existencia, then this.
        ComandoBDD.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        ComandoBDD.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    'Regraba datos de un registro
    Public Function RegrabarExistencia(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Producto As String, ByVal Existencia As Decimal, ByVal UsuarioAGrabar As Object, ByVal FechaDeActualizacion As Object) As OleDb.OleDbDataReader

        ' Sends only warehouse, product, quantity, user and date, with no anaquel or stock limits.
        ' The reader is held in DataReaderBDD only to be returned as is.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBD As New OleDb.OleDbCommand
        Dim DataReaderBDD As OleDb.OleDbDataReader

        ConexionBDD = Nothing
        ComandoBD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBD, "sp_RegrabarExistencia")

        ComandoBD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBD.Parameters.AddWithValue("@Producto", Producto)
        ComandoBD.Parameters.AddWithValue("@Existencia", Existencia)
        ComandoBD.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        ComandoBD.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(ConexionBDD)

        DataReaderBDD = ComandoBD.ExecuteReader(CommandBehavior.CloseConnection)

        Return DataReaderBDD

    End Function

    'Utilizado cuando se hace un inventario
    Public Function ActualizarExistenciaPorInventario(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Producto As String, ByVal Existencia As Decimal, ByVal UsuarioAGrabar As Object, ByVal FechaDeActualizacion As Object) As OleDb.OleDbDataReader

        ' Binds the same five values, in the same order, as RegrabarExistencia. The only
        ' difference is the procedure it calls.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBD As New OleDb.OleDbCommand
        Dim DataReaderBDD As OleDb.OleDbDataReader

        ConexionBDD = Nothing
        ComandoBD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBD, "sp_ActualizarExistenciaPorInventario")

        ComandoBD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBD.Parameters.AddWithValue("@Producto", Producto)
        ComandoBD.Parameters.AddWithValue("@Existencia", Existencia)
        ComandoBD.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        ComandoBD.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(ConexionBDD)

        DataReaderBDD = ComandoBD.ExecuteReader(CommandBehavior.CloseConnection)

        Return DataReaderBDD

    End Function

End Class
End Namespace
