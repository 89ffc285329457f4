' Runs catalog lookups through stored procedures on the connection that PrepararConexionSAT builds
' after the server and database arguments are copied into gSVR and gBDD. The DS methods return a
' disconnected DataSet with a fixed table name per method, so the connection is already closed
' when the caller sees the data. DSConsUsoCFDIPersFoMyTDRVisibleEnCajas puts two tables in one
' DataSet. The division, group, class and subclass lookups each take one more key than the
' previous one. ObtenerPaises and ObtenerRegimenFiscal instead return a reader from EjecutarLector
' over a connection they open.
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantSAT
    ''' <summary>
    ''' Fills a table named Divisiones, so callers read DS.Tables("Divisiones"). When no rows match,
    ''' Fill still creates that table from the returned schema, with zero rows.
    ''' </summary>
    Public Function DSConsultaDivisionesPorTipo(ByVal BDD As String,
                                                ByVal SVR As String,
                                                ByVal Tipo As String) As DataSet
        Dim DS As New DataSet
        Dim conn As New OleDbConnection
        ' gSVR and gBDD are not declared here, so these values outlive the call and stay set for
        ' any later code that reads them. They are assigned before PrepararConexionSAT runs.
        gSVR = SVR
        gBDD = BDD
        PrepararConexionSAT(conn)
        ' Only conn's ConnectionString is used. cnn is a fresh connection that the Using block
        ' disposes even if Fill throws. Fill opens the closed connection itself and closes it
        ' again, so no explicit Open is needed.
        Using cnn As New OleDbConnection(conn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.StoredProcedure
            ' 60 seconds, twice the OleDbCommand default of 30.
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaDivisionesPorTipo"
            cmd.Parameters.AddWithValue("@Tipo", Tipo)
            da.SelectCommand = cmd
            da.Fill(DS, "Divisiones")
        End Using
        Return DS
    End Function
    ''' <summary>
    ''' Same pattern as DSConsultaDivisionesPorTipo, keyed by one division and filling table Grupos.
    ''' </summary>
    Public Function DSConsultaGruposPorDivision(ByVal BDD As String,
                                                ByVal SVR As String,
                                                ByVal Division As String) As DataSet
        Dim DS As New DataSet
        Dim conn As New OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexionSAT(conn)
        Using cnn As New OleDbConnection(conn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaGruposPorDivision"
            cmd.Parameters.AddWithValue("@Division", Division)
            da.SelectCommand = cmd
            da.Fill(DS, "Grupos")
        End Using
        Return DS
    End Function
    Public Function DSConsultaClasesPorDivisionYGrupo(ByVal BDD As String,
                                                      ByVal SVR As String,
                                                      ByVal Division As String,
                                                      ByVal Grupo As String) As DataSet
        Dim DS As New DataSet
        Dim conn As New OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexionSAT(conn)
        Using cnn As New OleDbConnection(conn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaClasesPorDivisionYGrupo"
            ' OleDb binds parameters by position, so Division must be added before Grupo to match
            ' the procedure. Reordering these calls would swap the values.
            cmd.Parameters.AddWithValue("@Division", Division)
            cmd.Parameters.AddWithValue("@Grupo", Grupo)
            da.SelectCommand = cmd
            da.Fill(DS, "Clases")
        End Using
        Return DS
    End Function
    Public Function DSConsultaSubClasesPorDivisionGrupoYClase(ByVal BDD As String,
                                                              ByVal SVR As String,
                                                              ByVal Division As String,
                                                              ByVal Grupo As String,
                                                              ByVal Clase As String) As DataSet
        Dim DS As New DataSet
        Dim conn As New OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexionSAT(conn)
        Using cnn As New OleDbConnection(conn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaSubClasesPorDivisionGrupoYClase"
            cmd.Parameters.AddWithValue("@Division", Division)
            cmd.Parameters.AddWithValue("@Grupo", Grupo)
            cmd.Parameters.AddWithValue("@Clase", Clase)
            da.SelectCommand = cmd
            da.Fill(DS, "SubClases")
        End Using
        Return DS
    End Function
    Public Function DSConsultaSubClasesPorTexto(ByVal BDD As String,
                                                ByVal SVR As String,
                                                ByVal PageSize As Integer,
                                                ByVal PageNumber As Integer,
                                                ByRef PageCount As Integer,
                                                ByVal Texto As String) As DataSet
        Dim DS As New DataSet
        Dim conn As New OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexionSAT(conn)
        Using cnn As New OleDbConnection(conn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaSubClasesPorTexto"
            cmd.Parameters.AddWithValue("@PageSize", PageSize)
            cmd.Parameters.AddWithValue("@PageNumber", PageNumber)
            ' The value passed here only lets AddWithValue infer an integer type. With Direction
            ' set to Output, it is not used as input.
            cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmd.Parameters.AddWithValue("@Texto", Texto)
            da.SelectCommand = cmd
            da.Fill(DS, "SubClasesXTexto")
            ' Output values are readable only after the result set has been consumed, which Fill
            ' has done by this point. If the procedure leaves @PageCount unset, Value is DBNull,
            ' CInt throws, and the caller's PageCount keeps its old value.
            PageCount = CInt(da.SelectCommand.Parameters("@PageCount").Value)
        End Using
        Return DS
    End Function
    Public Function DSConsultaNombreDeProducto(ByVal BDD As String,
                                               ByVal SVR As String,
                                               ByVal ClaveProd As String) As DataSet
        Dim DS As New DataSet
        Dim conn As New OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexionSAT(conn)
        Using cnn As New OleDbConnection(conn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaNombreDeProducto"
            cmd.Parameters.AddWithValue("@ClaveProd", ClaveProd)
            da.SelectCommand = cmd
            da.Fill(DS, "ProductoSAT")
        End Using
        Return DS
    End Function
    ''' <summary>
    ''' Fills two tables in one DataSet: TipoDeRelacionSAT from a parameterless procedure, then
    ''' UsoCFDISAT filtered by PersonaFoM. PersonaFoM affects only the second table.
    ''' </summary>
    Public Function DSConsUsoCFDIPersFoMyTDRVisibleEnCajas(ByVal BDD As String,
                                                           ByVal SVR As String,
                                                           ByVal PersonaFoM As String) As DataSet
        Dim DS As New DataSet
        Dim conn As New OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexionSAT(conn)
        Using cnn As New OleDbConnection(conn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaTiposDeRelacionVisibleEnCajas"
            da.SelectCommand = cmd
            da.Fill(DS, "TipoDeRelacionSAT")
        End Using
        ' A second connection is built from the same connection string, because the first Using
        ' block has already disposed cnn. If this query throws, the partly filled DataSet is never
        ' returned.
        Using cnn As New OleDbConnection(conn.ConnectionString)
            Dim da As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ConsultaUsoCFDIPersonaFoM"
            cmd.Parameters.AddWithValue("@PersonaFoM", PersonaFoM)
            da.SelectCommand = cmd
            da.Fill(DS, "UsoCFDISAT")
        End Using
        Return DS
    End Function
    ''' <summary>
    ''' Returns the open reader; the caller must read it and close it, which closes its connection.
    ''' It uses the SAT connection preparation, unlike the sub-client and size classes.
    ''' </summary>
    Public Function ObtenerPaises(ByVal BDD As String,
                                  ByVal SVR As String) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        ' Both variables are reset to Nothing before the helpers run, so the connection and
        ' command used below are whatever PrepararConexionSAT and PrepararComandoPA leave in them.
        Conn = Nothing
        Cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexionSAT(Conn)
        PrepararComandoPA(Conn, Cmd, "spObtenerPaises")
        AbrirConexion(Conn)
        Return EjecutarLector(Conn, Cmd)
    End Function
    ''' <summary>
    ''' Reads one tax regime (columns RegimenFiscal, Descripcion) by its number; like ObtenerPaises
    ''' it returns an open reader whose closing closes its connection.
    ''' </summary>
    Public Function ObtenerRegimenFiscal(ByVal BDD As String,
                                         ByVal SVR As String,
                                         ByVal RegimenFiscal As Integer) As OleDbDataReader
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Conn = Nothing
        Cmd = Nothing
        gSVR = SVR
        gBDD = BDD
        PrepararConexionSAT(Conn)
        PrepararComandoPA(Conn, Cmd, "sp_ObtenerRegimenFiscal")
        ' Added only after PrepararComandoPA has set Cmd, because before that call Cmd is Nothing.
        Cmd.Parameters.AddWithValue("@RegimenFiscal", RegimenFiscal)
        AbrirConexion(Conn)
        Return EjecutarLector(Conn, Cmd)
    End Function
End Class
End Namespace
