Imports Microsoft.Data.Sqlite

''' <summary>
''' The program's local store AVI7Lite.db (SQLite), kept in the process's current folder beside the
''' program: a copy of the product keys, descriptions and alternate codes (table AVIL014PRO) so
''' that product look-ups can run without the server.
''' </summary>
Public Class clsSQLite
    Public Const RutaBase As String = "AVI7Lite.db"

    ''' <summary>
    ''' Connection to AVI7Lite.db; the file is created on first open.
    ''' </summary>
    Public Shared Function Conexion() As SqliteConnection
        SQLitePCL.Batteries_V2.Init()
        Return New SqliteConnection("Data Source=" & RutaBase)
    End Function

    ''' <summary>
    ''' Creates AVI7Lite.db with its product table.
    ''' </summary>
    Public Sub CreaBaseDeDatosSqlLite()
        Using Cnn As SqliteConnection = Conexion()
            Cnn.Open()
            Using Cmd As SqliteCommand = Cnn.CreateCommand()
                Cmd.CommandText = "CREATE TABLE IF NOT EXISTS AVIL014PRO (" &
                                  "Producto TEXT NOT NULL PRIMARY KEY, " &
                                  "Descripcion TEXT NOT NULL DEFAULT '', " &
                                  "CodigoAlterno TEXT NOT NULL DEFAULT '')"
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Indexes the product table by description and by alternate code, the two look-ups besides
    ''' the key.
    ''' </summary>
    Public Sub CreaIndiceAVIL014PRO()
        Using Cnn As SqliteConnection = Conexion()
            Cnn.Open()
            Using Cmd As SqliteCommand = Cnn.CreateCommand()
                Cmd.CommandText = "CREATE INDEX IF NOT EXISTS IX_AVIL014PRO_Descripcion ON AVIL014PRO (Descripcion);" &
                                  "CREATE INDEX IF NOT EXISTS IX_AVIL014PRO_CodigoAlterno ON AVIL014PRO (CodigoAlterno)"
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
