' Wraps stored procedures for a colour table: fetching one colour, two colour listings, and
' inserting, updating and deleting a colour. Each method that returns a reader stores the server
' and database in shared variables, gets a connection and a command from helper routines, adds its
' parameters, opens the connection and hands back a live reader. The DataSet variant fills an
' in-memory copy instead and releases its connection before it returns. Callers must close every
' returned reader, because closing it is what closes its connection.
Imports System.Data.OleDb

Namespace clsAVI7N
Public Class clsMantColores
    Public Function ConsultaDatosColores(ByVal BDD As String, ByVal SVR As String, ByVal Color As Integer) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmm As New OleDbCommand

        ' Both references are cleared and then filled in by PrepararConexion and
        ' PrepararComandoPA, since cmm is used after those calls.
        cn = Nothing : cmm = Nothing

        ' The shared values are overwritten on every call, so the latest caller's server and
        ' database stay in effect for any other code that reads them.
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        PrepararComandoPA(cn, cmm, "sp_DatosColor")

        cmm.Parameters.AddWithValue("@Color", Color)

        AbrirConexion(cn)

        ' With CloseConnection, closing the reader also closes cn; nothing else in this method
        ' closes it.
        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Public Function ConsultaColoresPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmm As New OleDbCommand

        cn = Nothing : cmm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        PrepararComandoPA(cn, cmm, "sp_ColoresPorNumero")
        AbrirConexion(cn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Public Function ConsultaColoresPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmm As New OleDbCommand

        cn = Nothing : cmm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        PrepararComandoPA(cn, cmm, "sp_ColoresPorNombre")
        AbrirConexion(cn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Public Function ConsultaColoresPorNombreDS(ByVal BDD As String, ByVal SVR As String) As DataSet

        gSVR = SVR
        gBDD = BDD

        Dim cnString As New clsConexion
        Dim ds As New DataSet

        ' The connection string comes from clsConexion.ConexionAVI rather than from
        ' PrepararConexion; gSVR and gBDD are still assigned first.
        Using cn As New OleDbConnection(cnString.ConexionAVI)
            Dim da As New OleDbDataAdapter
            Dim cmm As New OleDbCommand

            cmm.Connection = cn
            cmm.CommandType = CommandType.StoredProcedure
            cmm.CommandText = "sp_ColoresPorNombre"

            da.SelectCommand = cmm

            ' Fill opens the closed connection and closes it again; the result table stays in ds
            ' after Using disposes cn.
            da.Fill(ds)
        End Using

        Return ds

    End Function
    Public Function GrabarDatosColor(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal ColorAbreviado As Object, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmm As New OleDbCommand

        cn = Nothing : cmm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        PrepararComandoPA(cn, cmm, "sp_GrabarColor")

        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' ColorAbreviado is typed Object, so the parameter's OLE DB type follows whatever runtime
        ' value the caller passes.
        cmm.Parameters.AddWithValue("@ColorAbreviado", ColorAbreviado)
        cmm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(cn)

        ' A write still returns a reader, so any rows the procedure selects reach the caller, who
        ' must close it to release the connection.
        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function RegrabarDatosColor(ByVal BDD As String, ByVal SVR As String, ByVal Color As Integer, ByVal Descripcion As String, ByVal ColorAbreviado As Object, ByVal UsuarioAGrabar As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmm As New OleDbCommand

        cn = Nothing : cmm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        PrepararComandoPA(cn, cmm, "sp_RegrabarColor")

        ' OLE DB binds these parameters by position, not by name, so this order has to match the
        ' procedure's parameter list.
        cmm.Parameters.AddWithValue("@Color", Color)
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@ColorAbreviado", ColorAbreviado)
        cmm.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        AbrirConexion(cn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function BorrarDatosColor(ByVal BDD As String, ByVal SVR As String, ByVal Color As Integer) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmm As New OleDbCommand

        cn = Nothing : cmm = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        Call PrepararComandoPA(cn, cmm, "sp_BorrarColor")

        cmm.Parameters.AddWithValue("@Color", Color)

        AbrirConexion(cn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
