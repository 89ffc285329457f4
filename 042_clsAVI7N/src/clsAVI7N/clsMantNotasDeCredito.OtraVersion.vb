' Wraps a set of credit-note stored procedures behind one method each, and every call takes the
' database and server names as its first two arguments. Each method assigns those to the shared
' gBDD and gSVR values before PrepararConexion builds the connection, so the last call's arguments
' are what those values hold afterwards. PrepararComandoPA binds the command to a named procedure,
' the arguments become named parameters, and AbrirConexion opens the link. Most methods hand back
' a live OleDbDataReader for the caller to read and close. DatosNotaDeCredito and DSNotaDeCredito
' instead gather several result sets into a DataSet before returning.
Imports System.Data.OleDb

Namespace clsAVI7N
Public Class clsMantNotasDeCredito

    ''' <summary>
    ''' Creates a credit-note header from the caller's values; the returned reader carries whatever
    ''' rows sp_GrabarNotaDeCredito selects. Parameters typed Object let callers pass DBNull.Value
    ''' for an absent client, currency, date, time or user.
    ''' </summary>
    Public Function GrabarDatosNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal Fecha As Object, ByVal Hora As Object, ByVal Almacen As Integer, ByVal Cliente As Object, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Usuario As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_GrabarNotaDeCredito")
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@Fecha", Fecha)
        cmd.Parameters.AddWithValue("@Hora", Hora)
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Cliente", Cliente)
        cmd.Parameters.AddWithValue("@Moneda", Moneda)
        cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmd.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnn)
        ' The connection opened above goes out with the returned reader, and closing the reader
        ' closes it.
        Dim reader As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return reader
    End Function

    ''' <summary>
    ''' Rewrites an existing header found by IdNDC. It takes no Almacen, Moneda or TipoCambio, so
    ''' those are not passed to the procedure on this path.
    ''' </summary>
    Public Function RegrabarDatosNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal IdNDC As Integer, ByVal Descripcion As String, ByVal Fecha As Object, ByVal Hora As Object, ByVal Cliente As Object, ByVal Usuario As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_RegrabarNotaDeCredito")
        cmd.Parameters.AddWithValue("@IdNDC", IdNDC)
        cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmd.Parameters.AddWithValue("@Fecha", Fecha)
        cmd.Parameters.AddWithValue("@Hora", Hora)
        cmd.Parameters.AddWithValue("@Cliente", Cliente)
        cmd.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnn)
        ' Run without CommandBehavior.CloseConnection, so closing this reader leaves the
        ' connection as it is.
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Return reader
    End Function

    Public Function GrabarDetalleNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal IdNDC As Integer, ByVal IdVEncabezado As Integer, ByVal IdVDetalle As Integer, ByVal CantidadDevuelta As Decimal, ByVal Usuario As Object, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_GrabarNotaDeCreditoDetalle")
        cmd.Parameters.AddWithValue("@IdNDCEncabezado", IdNDC)
        cmd.Parameters.AddWithValue("@IdVEncabezado", IdVEncabezado)
        cmd.Parameters.AddWithValue("@IdVDetalle", IdVDetalle)
        cmd.Parameters.AddWithValue("@CantidadDevuelta", CantidadDevuelta)
        cmd.Parameters.AddWithValue("@Usuario", Usuario)
        cmd.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(cnn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Return reader
    End Function

    ''' <summary>
    ''' Applies a credit note against a sale identified by warehouse, till and operation number;
    ''' Operacion is a Long, unlike the Integer keys used elsewhere.
    ''' </summary>
    Public Function AplicarNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal NotaDeCredito As Integer, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand()
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_AplicarNotaDeCredito")
        cmd.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)
        cmd.Parameters.AddWithValue("@Operacion", Operacion)
        AbrirConexion(cnn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Return reader
    End Function

    ''' <summary>
    ''' Cancels a note. It needs both the warehouse and the note number, which are passed in that
    ''' order.
    ''' </summary>
    Public Function CancelarNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal NotaDeCredito As Integer) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_CancelarNotaDeCredito")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        AbrirConexion(cnn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Return reader
    End Function

    ''' <summary>
    ''' Returns the credit notes sp_NDCVigentesPorCliente finds for a single client, given by
    ''' numeric id.
    ''' </summary>
    Public Function NDCVigentesPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_NDCVigentesPorCliente")
        cmd.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(cnn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Return reader
    End Function

    ''' <summary>
    ''' Loads a note's header and its lines as two separate tables. Each table is added only when
    ''' its procedure returns rows, so the result may hold NDCE, NDCD, both or neither, and callers
    ''' must check Tables.Contains before indexing by name.
    ''' </summary>
    Public Function DatosNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal NotaDeCredito As Integer) As DataSet
        Dim Hoja As New DataSet
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ObtieneNotaDeCreditoE")
        cmd.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        AbrirConexion(cnn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        If reader.HasRows Then
            Hoja.Tables.Add("NDCE")
            Hoja.Tables("NDCE").Load(reader)
        End If
        ' The first reader and connection are closed before the same cnn and cmd are prepared
        ' again for the detail query.
        reader.Close()
        cnn.Close()
        ' The same cnn is prepared and opened a second time, and @NotaDeCredito is added again for
        ' sp_ObtieneNotaDeCreditoD.
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ObtieneNotaDeCreditoD")
        cmd.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        AbrirConexion(cnn)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            Hoja.Tables.Add("NDCD")
            Hoja.Tables("NDCD").Load(reader)
        End If
        reader.Close()
        cnn.Close()
        Return Hoja
    End Function

    ''' <summary>
    ''' Changes the returned quantity recorded for one sale line, identified by warehouse, till,
    ''' operation, product code and sequence. Funcion is passed through unchanged, and the procedure
    ''' decides what it does with it.
    ''' </summary>
    Public Function ActualizarCantidadDevuelta(ByVal BDD As String, ByVal SVR As String, ByVal Cantidad As Decimal, ByVal Funcion As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Producto As String, ByVal Secuencia As Integer) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_ActualizaCantidadDeProductoDevuelto")
        cmd.Parameters.AddWithValue("@Cantidad", Cantidad)
        cmd.Parameters.AddWithValue("@Funcion", Funcion)
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Caja", Caja)
        cmd.Parameters.AddWithValue("@Operacion", Operacion)
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@Secuencia", Secuencia)
        AbrirConexion(cnn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Return reader
    End Function

    ''' <summary>
    ''' Deletes a note by its IdNDC, with the reader carrying any rows sp_BorraNotaDeCredito
    ''' returns.
    ''' </summary>
    Public Function BorrarNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal IdNDC As Integer) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_BorraNotaDeCredito")
        cmd.Parameters.AddWithValue("@IdNDC", IdNDC)
        AbrirConexion(cnn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Return reader
    End Function

    ''' <summary>
    ''' Searches notes by client name and an optional date range; Object parameters let callers pass
    ''' DBNull.Value to leave a filter open.
    ''' </summary>
    Public Function BuscarNotasDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal ClienteNombre As Object, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        ' Vendedor never changes from Nothing, so every search sends the same value for @Vendedor
        ' and callers cannot filter by seller through this method.
        Dim Vendedor As Object = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmd, "sp_BuscarNotasDeCredito")
        cmd.Parameters.AddWithValue("@Cliente", ClienteNombre)
        cmd.Parameters.AddWithValue("@Vendedor", Vendedor)
        cmd.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        cmd.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        AbrirConexion(cnn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Return reader
    End Function

    ''' <summary>
    ''' Builds the report data set with three tables: Membrete, Leyenda and Detalle.
    ''' </summary>
    Public Function DSNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal NotaDeCredito As Integer) As DataSet
        Dim Hoja As New DataSet
        Dim cnn As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)
        ' Only the connection string of cnn is used; cnn is never opened here.
        ' OleDbDataAdapter.Fill opens a closed connection and closes it again after each call, and
        ' the Using block disposes the copy.
        Using ConexionOleDb As New OleDbConnection(cnn.ConnectionString)
            Dim DAT As New OleDbDataAdapter
            ' The one command is reused for all three fills and the timeout is set to 60 seconds.
            ' Parameters are added to it and never removed, so @Almacen goes to all three
            ' procedures.
            Dim cmd As New OleDbCommand With {.Connection = ConexionOleDb, .CommandType = CommandType.StoredProcedure, .CommandTimeout = 60, .CommandText = "sp_NDCMembrete"}
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            DAT.SelectCommand = cmd
            DAT.Fill(Hoja, "Membrete")
            cmd.CommandText = "sp_NDCLeyenda"
            DAT.SelectCommand = cmd
            DAT.Fill(Hoja, "Leyenda")
            ' By the third fill the command carries @Almacen and then @NotaDeCredito, in that
            ' order.
            cmd.CommandText = "sp_NotasDeCreditoDatosCompletos"
            cmd.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
            DAT.SelectCommand = cmd
            DAT.Fill(Hoja, "Detalle")
            ' Returning inside Using still disposes the connection once Hoja has been returned.
            Return Hoja
        End Using
    End Function

End Class

End Namespace
