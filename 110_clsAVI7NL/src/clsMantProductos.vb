' Keeps the local SQLite product table in step with the server and answers product searches from
' it. VerificaContenidoProductos seeds an empty table in one transaction from a server reader.
' ActualizaProductoL and RegistraProductoL each change one row through Ejecutar, which opens its
' own connection and binds the three columns. ProductosPorDescripcion reads the matching rows into
' a DataSet. Every method takes a fresh connection from clsSQLite.Conexion and closes it before
' returning, so no state is held between calls; the table must already exist, as
' CreaBaseDeDatosSqlLite makes it.
Imports Microsoft.Data.Sqlite

''' <summary>
''' Products in the local store AVI7Lite.db (table AVIL014PRO).
''' </summary>
Public Class clsMantProductos

    ''' <summary>
    ''' Fills the local product table from the server (sp_ProductosParaSQLite) when it is empty;
    ''' a table that already holds products is left as it is.
    ''' </summary>
    Public Sub VerificaContenidoProductos(ByVal BDD As String, ByVal SVR As String)
        Using Cnn As SqliteConnection = clsSQLite.Conexion()
            Cnn.Open()
            Using Cmd As SqliteCommand = Cnn.CreateCommand()
                Cmd.CommandText = "SELECT COUNT(*) FROM AVIL014PRO"
                ' Exit Sub inside the Using blocks still disposes the command and the connection.
                ' The server is only queried when the local table has no rows at all.
                If CLng(Cmd.ExecuteScalar()) > 0 Then Exit Sub
            End Using

            Dim oMantProductos As New clsAVI7N.clsMantProductos
            ' The reader stays open while the rows are written locally and is closed only after
            ' the commit.
            Dim Datos As OleDb.OleDbDataReader = oMantProductos.ProductosParaSQLite(BDD, SVR)
            ' All inserts share one transaction, so the table is filled in a single commit. If an
            ' insert throws, the transaction is disposed without Commit and none of the rows are
            ' kept.
            Using Transaccion As SqliteTransaction = Cnn.BeginTransaction()
                Using Cmd As SqliteCommand = Cnn.CreateCommand()
                    Cmd.Transaction = Transaccion
                    ' INSERT OR REPLACE means a key that comes twice from the server leaves only
                    ' its last row, instead of failing on the primary key.
                    Cmd.CommandText = "INSERT OR REPLACE INTO AVIL014PRO (Producto, Descripcion, CodigoAlterno) VALUES ($Producto, $Descripcion, $CodigoAlterno)"
                    ' The three parameters are created once and only their values change per row,
                    ' so the same command runs for every product.
                    Dim pProducto As SqliteParameter = Cmd.Parameters.Add("$Producto", SqliteType.Text)
                    Dim pDescripcion As SqliteParameter = Cmd.Parameters.Add("$Descripcion", SqliteType.Text)
                    Dim pCodigoAlterno As SqliteParameter = Cmd.Parameters.Add("$CodigoAlterno", SqliteType.Text)
                    While Datos.Read()
                        ' A DBNull column turns into an empty string through ToString, which fits
                        ' the NOT NULL text columns.
                        pProducto.Value = Datos("Producto").ToString.Trim
                        pDescripcion.Value = Datos("Descripcion").ToString.Trim
                        pCodigoAlterno.Value = Datos("CodigoAlterno").ToString.Trim
                        Cmd.ExecuteNonQuery()
                    End While
                End Using
                Transaccion.Commit()
            End Using
            ' Closed after the transaction has committed, when the last row has been read.
            Datos.Close()
        End Using
    End Sub

    ''' <summary>Rewrites a product's description and alternate code; False when the store does not hold it.</summary>
    Public Function ActualizaProductoL(ByVal Producto As String, ByVal Descripcion As String, ByVal CodigoAlterno As Object) As Boolean
        ' ExecuteNonQuery gives the number of rows changed, so a key missing from the store gives
        ' 0 and the function returns False.
        Return Ejecutar("UPDATE AVIL014PRO SET Descripcion = $Descripcion, CodigoAlterno = $CodigoAlterno WHERE Producto = $Producto", Producto, Descripcion, CodigoAlterno) > 0
    End Function

    ''' <summary>Adds a product to the local store.</summary>
    Public Sub RegistraProductoL(ByVal Producto As String, ByVal Descripcion As String, ByVal CodigoAlterno As Object)
        ' Replaces any row that already has the key, so registering an existing product overwrites
        ' its description and alternate code.
        Ejecutar("INSERT OR REPLACE INTO AVIL014PRO (Producto, Descripcion, CodigoAlterno) VALUES ($Producto, $Descripcion, $CodigoAlterno)", Producto, Descripcion, CodigoAlterno)
    End Sub

    Private Function Ejecutar(ByVal Sql As String, ByVal Producto As String, ByVal Descripcion As String, ByVal CodigoAlterno As Object) As Integer
        Using Cnn As SqliteConnection = clsSQLite.Conexion()
            Cnn.Open()
            Using Cmd As SqliteCommand = Cnn.CreateCommand()
                Cmd.CommandText = Sql
                Cmd.Parameters.AddWithValue("$Producto", Producto.Trim)
                Cmd.Parameters.AddWithValue("$Descripcion", Descripcion.Trim)
                ' Nothing or DBNull is stored as an empty string, because the column does not
                ' accept NULL.
                Cmd.Parameters.AddWithValue("$CodigoAlterno", If(IsNothing(CodigoAlterno) OrElse IsDBNull(CodigoAlterno), "", CodigoAlterno.ToString.Trim))
                ' Returns the affected row count to the caller, which ActualizaProductoL turns
                ' into its Boolean.
                Return Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The local products (table "Productos"), those whose description holds Descripcion, or all
    ''' when it is Nothing.
    ''' </summary>
    Public Function ProductosPorDescripcion(ByVal Descripcion As Object) As DataSet
        Dim DS As New DataSet
        Using Cnn As SqliteConnection = clsSQLite.Conexion()
            Cnn.Open()
            Using Cmd As SqliteCommand = Cnn.CreateCommand()
                ' When $Descripcion is NULL the first condition matches every row. Otherwise LIKE
                ' looks for the text anywhere in the description, so a % or _ in Descripcion acts
                ' as a wildcard.
                Cmd.CommandText = "SELECT Producto, Descripcion, CodigoAlterno FROM AVIL014PRO WHERE $Descripcion IS NULL OR Descripcion LIKE '%' || $Descripcion || '%' ORDER BY Descripcion"
                ' Nothing is sent as DBNull so that the IS NULL test in the query can see it.
                Cmd.Parameters.AddWithValue("$Descripcion", If(IsNothing(Descripcion), DBNull.Value, Descripcion))
                Using Lector As SqliteDataReader = Cmd.ExecuteReader()
                    Dim Tabla As New DataTable("Productos")
                    ' Load copies all the rows while the reader is open, so the DataSet is still
                    ' usable after the connection closes.
                    Tabla.Load(Lector)
                    DS.Tables.Add(Tabla)
                End Using
            End Using
        End Using
        Return DS
    End Function
End Class
