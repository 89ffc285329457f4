' Lists, saves and deletes the component products of a kit through three stored procedures, keyed
' by warehouse and product. Each method stores the database and server names in shared variables,
' prepares a connection and a stored-procedure command, adds named parameters, opens the
' connection and returns a reader opened with CloseConnection. None of the methods closes its
' connection, so every returned reader must be closed by the caller.
Imports System.Data.OleDb
Namespace clsAVI7N
Public Class clsMantProductosDeKit
    Public Function ConsultaProductosDeKit(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Long, ByVal Producto As String) As OleDbDataReader
        Dim Cnn As New OleDbConnection
        Dim Cmd As New OleDbCommand

        Cnn = Nothing
        Cmd = Nothing

        ' Assigned before PrepararConexion runs, and these shared values stay in place for later
        ' calls.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)
        PrepararComandoPA(Cnn, Cmd, "sp_ConsultaProductosDeKit")
        ' AddWithValue infers the parameter type from the value, so this Long Almacen is sent as a
        ' 64-bit value, while the save and delete methods send an Integer.
        Cmd.Parameters.AddWithValue("@Almacen", Almacen)
        Cmd.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(Cnn)
        ' The caller owns the returned reader and must close it; closing it also closes Cnn.
        ConsultaProductosDeKit = Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function GrabarProductoDeKit(ByVal BDD As String, _
                                         ByVal SVR As String, _
                                         ByVal Almacen As Integer, _
                                         ByVal Producto As String, _
                                         ByVal ProductoDeKit As String, _
                                         ByVal Cantidad As Decimal) As OleDbDataReader
        Dim Cnn As New OleDbConnection
        Dim Cmd As New OleDbCommand

        Cnn = Nothing
        Cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)
        PrepararComandoPA(Cnn, Cmd, "sp_GrabarProductoDeKit")
        Cmd.Parameters.AddWithValue("@Almacen", Almacen)
        Cmd.Parameters.AddWithValue("@Producto", Producto)
        Cmd.Parameters.AddWithValue("@ProductoDeKit", ProductoDeKit)
        ' Decimal keeps fractional quantities such as 1.5 intact.
        Cmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        AbrirConexion(Cnn)
        ' Even for this write the result is a reader, and the caller must close it to release the
        ' connection.
        GrabarProductoDeKit = Cmd.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Public Function BorrarProductoDeKit(ByVal BDD As String, _
                                         ByVal SVR As String, _
                                         ByVal Almacen As Integer, _
                                         ByVal Producto As String, _
                                         ByVal ProductoDeKit As String) As OleDbDataReader
        Dim Cnn As New OleDbConnection
        Dim Cmd As New OleDbCommand

        Cnn = Nothing
        Cmd = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(Cnn)
        PrepararComandoPA(Cnn, Cmd, "sp_BorrarProductoDeKit")
        Cmd.Parameters.AddWithValue("@Almacen", Almacen)
        Cmd.Parameters.AddWithValue("@Producto", Producto)
        Cmd.Parameters.AddWithValue("@ProductoDeKit", ProductoDeKit)
        AbrirConexion(Cnn)
        ' Follows the same reader-closing rule as the other two methods.
        BorrarProductoDeKit = Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
