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
                If CLng(Cmd.ExecuteScalar()) > 0 Then Exit Sub
            End Using

            Dim oMantProductos As New clsAVI7N.clsMantProductos
            Dim Datos As OleDb.OleDbDataReader = oMantProductos.ProductosParaSQLite(BDD, SVR)
            Using Transaccion As SqliteTransaction = Cnn.BeginTransaction()
                Using Cmd As SqliteCommand = Cnn.CreateCommand()
                    Cmd.Transaction = Transaccion
                    Cmd.CommandText = "INSERT OR REPLACE INTO AVIL014PRO (Producto, Descripcion, CodigoAlterno) VALUES ($Producto, $Descripcion, $CodigoAlterno)"
                    Dim pProducto As SqliteParameter = Cmd.Parameters.Add("$Producto", SqliteType.Text)
                    Dim pDescripcion As SqliteParameter = Cmd.Parameters.Add("$Descripcion", SqliteType.Text)
                    Dim pCodigoAlterno As SqliteParameter = Cmd.Parameters.Add("$CodigoAlterno", SqliteType.Text)
                    While Datos.Read()
                        pProducto.Value = Datos("Producto").ToString.Trim
                        pDescripcion.Value = Datos("Descripcion").ToString.Trim
                        pCodigoAlterno.Value = Datos("CodigoAlterno").ToString.Trim
                        Cmd.ExecuteNonQuery()
                    End While
                End Using
                Transaccion.Commit()
            End Using
            Datos.Close()
        End Using
    End Sub
End Class
