' Runs four SQL stored procedures over OLE DB for brand-and-supplier price maintenance: two
' queries and two updates. Every method follows the same sequence. It stores the caller's database
' and server in the shared gBDD and gSVR, prepares a connection and a stored-procedure command,
' binds the parameters, opens the connection and returns a data reader. The class keeps no state
' of its own; gBDD and gSVR are the only state shared between calls. Every reader is opened with
' CommandBehavior.CloseConnection, so the caller's reader is its only handle on the connection.
Imports System.Data.OleDb
Namespace clsAVI7N

Public Class clsMantImportaDsdExcel
    ' Procedimiento que Consulta Importaciones por Marca y Proveedor
    Public Function ConsultaImportacionesPorMarcaYProveedor(ByVal BDD As String, _
                                                ByVal SVR As String, _
                                                ByVal Marca As Integer, _
                                                ByVal Proveedor As Integer) _
                                                As OleDb.OleDbDataReader
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        ' After this reset both variables are Nothing, so the later AddWithValue calls only work
        ' because PrepararComandoPA fills cmAVI through its argument; binding a parameter before
        ' that call would throw a NullReferenceException.
        cnAVI = Nothing
        cmAVI = Nothing

        ' The caller's database and server are stored in the shared globals before any connection
        ' is prepared, since PrepararConexion itself is given no server or database.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_ImportacionesPorMarcaYProveedor")

        ' The OLE DB provider binds stored-procedure parameters by position, not by their @ names,
        ' so these calls must stay in the procedure's declared order.
        cmAVI.Parameters.AddWithValue("@Marca", Marca)
        cmAVI.Parameters.AddWithValue("@Proveedor", Proveedor)

        AbrirConexion(cnAVI)
        ' CloseConnection is passed, so closing the reader also closes the connection.
        Return cmAVI.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Follows the same steps as the import query but runs sp_UtilidadesPorMarcaYProveedor, with
    ''' the same two integer keys.
    ''' </summary>
    Public Function ConsultaUtilidadesPorMarcaYProveedor(ByVal BDD As String, _
                                                ByVal SVR As String, _
                                                ByVal Marca As Integer, _
                                                ByVal Proveedor As Integer)
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_UtilidadesPorMarcaYProveedor")

        cmAVI.Parameters.AddWithValue("@Marca", Marca)
        cmAVI.Parameters.AddWithValue("@Proveedor", Proveedor)

        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function
    ' Procedimiento que Actualiza Importaciones por Marca y Proveedor
    Public Function ActualizarImportacionPorMarcaYProveedor(ByVal BDD As String, _
                                                ByVal SVR As String, _
                                                ByVal Marca As Integer, _
                                                ByVal Proveedor As Integer, _
                                                ByVal Producto As Object, ByVal Nombre As Object, _
                                                ByVal PrecioDeLista As Object, _
                                                ByVal Descuento1 As Object, _
                                                ByVal Descuento2 As Object, _
                                                ByVal Descuento3 As Object, _
                                                ByVal Descuento4 As Object, _
                                                ByVal Descuento5 As Object, _
                                                ByVal PrecioDeCosto As Object, _
                                                ByVal Incrementar As Boolean, _
                                                ByVal Disminuir As Boolean, _
                                                ByVal RangoLD As Object, _
                                                ByVal RangoND As Object, _
                                                ByVal RangoLH As Object, _
                                                ByVal RangoNH As Object)
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_ActualizarImportacionPorMarcaYProveedor")

        ' All seventeen values are bound in signature order, and with OLE DB that order, not the
        ' names, has to line up with the procedure's parameters.
        cmAVI.Parameters.AddWithValue("@Marca", Marca)
        cmAVI.Parameters.AddWithValue("@Proveedor", Proveedor)
        ' Parameters declared As Object take their OLE DB type from the runtime value, so a
        ' product passed as the String "00123" binds as text and keeps its leading zeros, while
        ' the Integer 123 binds as a number.
        cmAVI.Parameters.AddWithValue("@Producto", Producto)
        cmAVI.Parameters.AddWithValue("@Nombre", Nombre)
        cmAVI.Parameters.AddWithValue("@PrecioDeLista", PrecioDeLista)
        cmAVI.Parameters.AddWithValue("@Descuento1", Descuento1)
        cmAVI.Parameters.AddWithValue("@Descuento2", Descuento2)
        cmAVI.Parameters.AddWithValue("@Descuento3", Descuento3)
        cmAVI.Parameters.AddWithValue("@Descuento4", Descuento4)
        cmAVI.Parameters.AddWithValue("@Descuento5", Descuento5)
        cmAVI.Parameters.AddWithValue("@PrecioDeCosto", PrecioDeCosto)
        ' Incrementar and Disminuir are independent flags; nothing here checks them against each
        ' other, so the procedure receives whatever combination the caller sends.
        cmAVI.Parameters.AddWithValue("@Incrementar", Incrementar)
        cmAVI.Parameters.AddWithValue("@Disminuir", Disminuir)
        cmAVI.Parameters.AddWithValue("@RangoLD", RangoLD)
        cmAVI.Parameters.AddWithValue("@RangoND", RangoND)
        cmAVI.Parameters.AddWithValue("@RangoLH", RangoLH)
        cmAVI.Parameters.AddWithValue("@RangoNH", RangoNH)

        AbrirConexion(cnAVI)
        ' The update runs inside ExecuteReader; any rows the procedure selects come back through
        ' the returned reader, and the connection stays open until the caller closes it.
        Return cmAVI.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function
    ' Procedimiento que Actualiza Utilidades por Marca, Proveedor y Lista
    Public Function ActualizarUtilidadPorMPyL(ByVal BDD As String, _
                                                ByVal SVR As String, _
                                                ByVal Marca As Integer, _
                                                ByVal Proveedor As Integer, _
                                                ByVal Lista As Integer, _
                                                ByVal Utilidad As Decimal)
        Dim cnAVI As OleDbConnection = New OleDbConnection
        Dim cmAVI As OleDbCommand = New OleDbCommand

        cnAVI = Nothing
        cmAVI = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnAVI)

        PrepararComandoPA(cnAVI, cmAVI, "sp_ActualizarUtilidadPorMPyL")

        cmAVI.Parameters.AddWithValue("@Marca", Marca)
        cmAVI.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmAVI.Parameters.AddWithValue("@Lista", Lista)
        ' Utilidad is a Decimal, so a value such as 12.75 is sent exactly as 12.75, without binary
        ' floating-point rounding.
        cmAVI.Parameters.AddWithValue("@Utilidad", Utilidad)

        AbrirConexion(cnAVI)
        Return cmAVI.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
