' Reads GDC configuration data through stored procedures: a configuration history, six levels of
' local configuration, the details for one Id, and data for tables and uses. Every method stores
' the database and server arguments in the module-level gBDD and gSVR before calling
' PrepararConexion. Most methods return an OleDbDataReader opened with
' CommandBehavior.CloseConnection, so the caller must close each reader to release its connection.
' DSHistorialDeConfiguracionesGDC instead returns a filled, disconnected DataSet.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Namespace clsAVI7N
Public Class clsMantConfGDC

    Function DSHistorialDeConfiguracionesGDC(ByVal BDD As String, ByVal SVR As String) As DataSet
        Dim ds As New DataSet
        Dim cn As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)

        ' Only the connection string of cn is reused; cnn is a separate connection that the
        ' adapter opens and closes during Fill and that Using then disposes.
        Using cnn As New OleDbConnection(cn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cm As New OleDbCommand

            cm.Connection = cnn
            cm.CommandType = CommandType.StoredProcedure
            ' Sixty seconds, twice the 30-second ADO.NET default.
            cm.CommandTimeout = 60
            cm.CommandText = "sp_HistorialDeConfiguracionesGDC"
            da.SelectCommand = cm
            da.Fill(ds, "HCGDC")
            ' The result is assigned inside the Using block; leaving the block disposes only cnn,
            ' and the DataSet keeps its HCGDC rows.
            DSHistorialDeConfiguracionesGDC = ds
        End Using
    End Function

    ''' <summary>
    ''' Runs the same procedure as DSHistorialDeConfiguracionesGDC but returns a live reader instead
    ''' of a filled DataSet.
    ''' </summary>
    Function HistorialDeConfiguracionesGDC(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        ' The New instances above are discarded, so the helpers receive Nothing for both
        ' references.
        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_HistorialDeConfiguracionesGDC")
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Levels 1 to 6 have identical code and differ only in the procedure name,
    ''' sp_LeerConfiguracionGCLN1 to sp_LeerConfiguracionGCLN6; none of them takes parameters.
    ''' </summary>
    Function GeneracionDeConfiguracionLocalNivel1(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_LeerConfiguracionGCLN1")
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Function GeneracionDeConfiguracionLocalNivel2(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_LeerConfiguracionGCLN2")
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Function GeneracionDeConfiguracionLocalNivel3(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_LeerConfiguracionGCLN3")
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Function GeneracionDeConfiguracionLocalNivel4(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_LeerConfiguracionGCLN4")
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Function GeneracionDeConfiguracionLocalNivel5(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_LeerConfiguracionGCLN5")
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Function GeneracionDeConfiguracionLocalNivel6(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_LeerConfiguracionGCLN6")
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Function DatosEstructuraDeCodigo(ByVal BDD As String,
        ByVal SVR As String, ByVal Id As Integer) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_DatosConfiguracionGDC")
        ' @Id is the only parameter, so OleDb's positional binding has no order to get wrong here.
        cm.Parameters.AddWithValue("@Id", Id)
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Takes no parameters, and like the other readers it keeps the connection open until the
    ''' caller closes the returned reader.
    ''' </summary>
    Function DatosParaGDCDeTablasYUsos(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        cn = Nothing
        cm = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cm, "sp_DatosParaGDCDeTablasYUsos")
        AbrirConexion(cn)
        Return cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
