' Runs the merma stored procedures, one method per procedure, covering queries and the Encabezado
' and Detalle insert, update and delete procedures. Each reader-returning method sets gSVR and
' gBDD, prepares and opens an OleDb connection through the shared helpers, binds its arguments and
' calls ExecuteReader with CommandBehavior.CloseConnection, so the returned reader owns the
' connection and the caller must close it. DSConsultaComprasPorMerma instead runs three procedures
' for one IdMermaE into a single DataSet, over a connection it disposes itself. The detail calls
' take the same IdMermaE key that the header calls take.
Imports System.Data
Imports System.Data.OleDb
Namespace clsAVI7N
Public Class clsMantMermas
    Public Function ConsultaTiposDeMerma(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        ' CONN and CMD are Nothing at this point, so the helpers must assign them; otherwise
        ' ExecuteReader below fails with a NullReferenceException.
        CONN = Nothing
        CMD = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_MermasPorTDM")
        AbrirConexion(CONN)
        ConsultaTiposDeMerma = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function DSConsultaComprasPorMerma(ByVal BDD As String, ByVal SVR As String, ByVal IdMermaE As Integer) As DataSet
        Dim DTS As New DataSet
        Dim CONEXION As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CONEXION)
        ' A fresh connection built from the prepared one's ConnectionString; DA.Fill opens and
        ' closes it around each of the three fills, and the Using block disposes it.
        Using CONN As OleDbConnection = New OleDbConnection(CONEXION.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim CMD As New OleDbCommand

            CMD.Connection = CONN
            CMD.CommandType = System.Data.CommandType.StoredProcedure
            ' Sixty seconds, and it applies to all three procedures because the same command
            ' object is reused.
            CMD.CommandTimeout = 60
            CMD.CommandText = "sp_ConsultaComprasPorMerma"
            ' Added once and never removed, so the two later procedures also receive this same
            ' IdMermaE value as their first positional parameter.
            CMD.Parameters.AddWithValue("@IdMermaE", IdMermaE)
            DA.SelectCommand = CMD
            ' Each fill adds a table under the given name, giving Compras, MermaE and MermaD in
            ' that order; a procedure that returned extra result sets would add tables such as
            ' Compras1.
            DA.Fill(DTS, "Compras")
            CMD.CommandText = "sp_ConsultaMermaEncabezado"
            DA.SelectCommand = CMD
            DA.Fill(DTS, "MermaE")
            CMD.CommandText = "sp_ConsultaMermaDetalle"
            DA.SelectCommand = CMD
            DA.Fill(DTS, "MermaD")

        End Using
        DSConsultaComprasPorMerma = DTS
    End Function
    Public Function ConsultaDatosMerma(ByVal BDD As String, ByVal SVR As String, ByVal IdMermaE As Integer) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_DatosMerma")
        CMD.Parameters.AddWithValue("@IdMermaE", IdMermaE)
        AbrirConexion(CONN)
        ConsultaDatosMerma = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function GrabarDatosMermaE(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Fecha As Date, ByVal TipoDeMerma As String, ByVal Descripcion As Object, ByVal Motivo As Object, ByVal Usuario As String) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_GrabarMermaEncabezado")
        ' OleDb ignores parameter names and binds by position, so these six values must stay in
        ' the order the procedure declares them.
        CMD.Parameters.AddWithValue("@Almacen", Almacen)
        CMD.Parameters.AddWithValue("@Fecha", Fecha)
        CMD.Parameters.AddWithValue("@TipoDeMerma", TipoDeMerma)
        CMD.Parameters.AddWithValue("@Descripcion", Descripcion)
        CMD.Parameters.AddWithValue("@Motivo", Motivo)
        CMD.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(CONN)
        GrabarDatosMermaE = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function GrabarDatosMermaD(ByVal BDD As String, ByVal SVR As String, ByVal IdMermaE As Integer, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Producto As String, ByVal PiezasMerma As Decimal, ByVal Usuario As String) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_GrabarMermaDetalle")
        ' AddWithValue first stores SqlDbType.Int as the value, and the assignment to Value then
        ' replaces it with IdMermaE, so the parameter ends up carrying the argument.
        CMD.Parameters.AddWithValue("@IdMermaE", SqlDbType.Int).Value = IdMermaE
        CMD.Parameters.AddWithValue("@IdCompraE", SqlDbType.Int).Value = IdCompraE
        CMD.Parameters.AddWithValue("@IdCompraD", SqlDbType.Int).Value = IdCompraD
        CMD.Parameters.AddWithValue("@Producto", Producto)
        CMD.Parameters.AddWithValue("@PiezasMerma", SqlDbType.Int).Value = PiezasMerma
        CMD.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(CONN)
        GrabarDatosMermaD = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function RegrabarDatosMermaE(ByVal BDD As String, ByVal SVR As String, ByVal IdMermaE As Integer, ByVal Almacen As Integer, ByVal Fecha As Date, ByVal TipoDeMerma As String, ByVal Descripcion As Object, ByVal Motivo As Object, ByVal Usuario As String) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_RegrabarMermaEncabezado")
        ' @IdMermaE comes first, followed by the same six values that GrabarDatosMermaE sends, in
        ' the same order.
        CMD.Parameters.AddWithValue("@IdMermaE", IdMermaE)
        CMD.Parameters.AddWithValue("@Almacen", Almacen)
        CMD.Parameters.AddWithValue("@Fecha", Fecha)
        CMD.Parameters.AddWithValue("@TipoDeMerma", TipoDeMerma)
        CMD.Parameters.AddWithValue("@Descripcion", Descripcion)
        CMD.Parameters.AddWithValue("@Motivo", Motivo)
        CMD.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(CONN)
        RegrabarDatosMermaE = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function RegrabarDatosMermaD(ByVal BDD As String, ByVal SVR As String, ByVal IdMermaE As Integer, ByVal IdMermaD As Integer, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Producto As String, ByVal PiezasMerma As Decimal, ByVal Usuario As String) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_RegrabarMermaDetalle")
        ' Same pattern as GrabarDatosMermaD: each AddWithValue gets SqlDbType.Int as a value that
        ' the Value assignment then overwrites, and @IdMermaD sits second, between the header key
        ' and the purchase keys.
        CMD.Parameters.AddWithValue("@IdMermaE", SqlDbType.Int).Value = IdMermaE
        CMD.Parameters.AddWithValue("@IdMermaD", SqlDbType.Int).Value = IdMermaD
        CMD.Parameters.AddWithValue("@IdCompraE", SqlDbType.Int).Value = IdCompraE
        CMD.Parameters.AddWithValue("@IdCompraD", SqlDbType.Int).Value = IdCompraD
        CMD.Parameters.AddWithValue("@Producto", Producto)
        CMD.Parameters.AddWithValue("@PiezasMerma", SqlDbType.Int).Value = PiezasMerma
        CMD.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(CONN)
        RegrabarDatosMermaD = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function BorrarDatosMermaE(ByVal BDD As String, ByVal SVR As String, ByVal IdMermaE As Integer) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_BorrarMermaEncabezado")
        ' Sends only the header key; this method passes no detail keys, so anything done to detail
        ' rows is left to sp_BorrarMermaEncabezado.
        CMD.Parameters.AddWithValue("@IdMermaE", IdMermaE)
        AbrirConexion(CONN)
        BorrarDatosMermaE = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function BorrarDatosMermaD(ByVal BDD As String, ByVal SVR As String, ByVal IdMermaE As Integer, ByVal IdMermaD As Integer) As OleDbDataReader
        Dim CONN As New OleDbConnection
        Dim CMD As New OleDbCommand

        CONN = Nothing
        CMD = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(CONN)
        PrepararComandoPA(CONN, CMD, "sp_BorrarMermaDetalle")
        ' Both keys are sent, header key first, so the detail row is identified together with its
        ' header.
        CMD.Parameters.AddWithValue("@IdMermaE", IdMermaE)
        CMD.Parameters.AddWithValue("@IdMermaD", IdMermaD)
        AbrirConexion(CONN)
        BorrarDatosMermaD = CMD.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
