' Reads SAT catalog data over a connection string built by PrepararConexionSAT. Each DS method
' copies that string into a fresh OleDbConnection inside Using, runs one stored procedure with a
' 60-second timeout through an OleDbDataAdapter, and returns a DataSet whose table name the caller
' must use to reach the rows. The division, group, class and subclass lookups take one, one, two
' and three text keys in turn, and the three later lookups start with Division.
' DSConsultaSubClasesPorTexto also reports a page count through a ByRef argument. ObtenerPaises
' instead returns an open reader built with the same helpers as the cashier queries.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports clsALVIVIO.mdlDefinicionesGlobales

Namespace clsALVIVIO
''' <summary>
''' Keeps no state; each method rewrites gBDD and gSVR and works only with locals.
''' </summary>
Public Class clsMantCatSAT

#Region " Consultas "

    Public Function DSConsultaDivisionesPorTipo(ByVal BDD As String, ByVal SVR As String, ByVal Tipo As String) As DataSet
        Dim DS_Divisiones As New DataSet
        Dim MiConexion As New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        ' Here MiConexion only carries the connection string; the connection actually used is cn,
        ' which Using disposes even when Fill throws.
        PrepararConexionSAT(MiConexion)
        Using cn As New OleDbConnection(MiConexion.ConnectionString)
            Dim DA_Divisiones As New OleDbDataAdapter
            Dim CMD_ConsultaDivisionesPorTipo As New OleDbCommand
            CMD_ConsultaDivisionesPorTipo.Connection = cn
            CMD_ConsultaDivisionesPorTipo.CommandType = CommandType.StoredProcedure
            ' CommandTimeout is in seconds, and 60 replaces the OleDbCommand default of 30.
            CMD_ConsultaDivisionesPorTipo.CommandTimeout = 60
            CMD_ConsultaDivisionesPorTipo.CommandText = "sp_ConsultaDivisionesPorTipo"

            'PARAMETROS DE ENTRADA
            CMD_ConsultaDivisionesPorTipo.Parameters.AddWithValue("@Tipo", Tipo)

            DA_Divisiones.SelectCommand = CMD_ConsultaDivisionesPorTipo
            ' Fill opens cn itself because cn is still closed here, and it closes cn again
            ' afterwards. The rows land in a table named Divisiones; if the procedure returns more
            ' result sets, they become Divisiones1, Divisiones2 and so on.
            DA_Divisiones.Fill(DS_Divisiones, "Divisiones")

        End Using

        Return DS_Divisiones
    End Function

    Public Function DSConsultaGruposPorDivision(ByVal BDD As String, ByVal SVR As String, ByVal Division As String) As DataSet
        Dim DS_Grupos As New DataSet
        Dim MiConexion As New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexionSAT(MiConexion)
        Using cn As New OleDbConnection(MiConexion.ConnectionString)
            Dim DA_Grupos As New OleDbDataAdapter
            Dim CMD_ConsultaGruposPorDivision As New OleDbCommand
            CMD_ConsultaGruposPorDivision.Connection = cn
            CMD_ConsultaGruposPorDivision.CommandType = CommandType.StoredProcedure
            CMD_ConsultaGruposPorDivision.CommandTimeout = 60
            CMD_ConsultaGruposPorDivision.CommandText = "sp_ConsultaGruposPorDivision"

            'PARAMETROS DE ENTRADA
            CMD_ConsultaGruposPorDivision.Parameters.AddWithValue("@Division", Division)

            DA_Grupos.SelectCommand = CMD_ConsultaGruposPorDivision
            ' Callers read the rows from DS_Grupos.Tables("Grupos").
            DA_Grupos.Fill(DS_Grupos, "Grupos")

        End Using

        Return DS_Grupos
    End Function

    Public Function DSConsultaClasesPorDivisionYGrupo(ByVal BDD As String, ByVal SVR As String, ByVal Division As String,
                                                      ByVal Grupo As String) As DataSet
        Dim DS_Clases As New DataSet
        Dim MiConexion As New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexionSAT(MiConexion)
        Using cn As New OleDbConnection(MiConexion.ConnectionString)
            Dim DA_Clases As New OleDbDataAdapter
            Dim CMD_ConsultaClasesPorDivisionYGrupo As New OleDbCommand
            CMD_ConsultaClasesPorDivisionYGrupo.Connection = cn
            CMD_ConsultaClasesPorDivisionYGrupo.CommandType = CommandType.StoredProcedure
            CMD_ConsultaClasesPorDivisionYGrupo.CommandTimeout = 60
            CMD_ConsultaClasesPorDivisionYGrupo.CommandText = "sp_ConsultaClasesPorDivisionYGrupo"

            'PARAMETROS DE ENTRADA
            CMD_ConsultaClasesPorDivisionYGrupo.Parameters.AddWithValue("@Division", Division)
            ' Under OLE DB positional binding, Division must stay ahead of Grupo to match the
            ' procedure's declared order.
            CMD_ConsultaClasesPorDivisionYGrupo.Parameters.AddWithValue("@Grupo", Grupo)

            DA_Clases.SelectCommand = CMD_ConsultaClasesPorDivisionYGrupo
            DA_Clases.Fill(DS_Clases, "Clases")

        End Using

        Return DS_Clases
    End Function

    Public Function DSConsultaSubClasesPorDivisionGrupoYClase(ByVal BDD As String, ByVal SVR As String, ByVal Division As String,
                                                              ByVal Grupo As String, ByVal Clase As String) As DataSet
        Dim DS_SubClases As New DataSet
        Dim MiConexion As New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexionSAT(MiConexion)
        Using cn As New OleDbConnection(MiConexion.ConnectionString)
            Dim DA_SubClases As New OleDbDataAdapter
            Dim CMD_ConsultaSubClasesPorDivisionGrupoYClase As New OleDbCommand
            CMD_ConsultaSubClasesPorDivisionGrupoYClase.Connection = cn
            CMD_ConsultaSubClasesPorDivisionGrupoYClase.CommandType = CommandType.StoredProcedure
            CMD_ConsultaSubClasesPorDivisionGrupoYClase.CommandTimeout = 60
            CMD_ConsultaSubClasesPorDivisionGrupoYClase.CommandText = "sp_ConsultaSubClasesPorDivisionGrupoYClase"

            'PARAMETROS DE ENTRADA
            CMD_ConsultaSubClasesPorDivisionGrupoYClase.Parameters.AddWithValue("@Division", Division)
            CMD_ConsultaSubClasesPorDivisionGrupoYClase.Parameters.AddWithValue("@Grupo", Grupo)
            ' Three keys now, still in Division, Grupo, Clase order.
            CMD_ConsultaSubClasesPorDivisionGrupoYClase.Parameters.AddWithValue("@Clase", Clase)

            DA_SubClases.SelectCommand = CMD_ConsultaSubClasesPorDivisionGrupoYClase
            ' The table is named SubClases, which is distinct from the SubClasesXTexto table
            ' filled by the text search below.
            DA_SubClases.Fill(DS_SubClases, "SubClases")

        End Using

        Return DS_SubClases
    End Function

    ''' <summary>
    ''' PageCount is ByRef. Its incoming value only makes AddWithValue type the parameter as
    ''' Integer, and on return it holds the count the procedure wrote.
    ''' </summary>
    Public Function DSConsultaSubClasesPorTexto(ByVal BDD As String, ByVal SVR As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByRef PageCount As Integer, ByVal Texto As String) As DataSet
        Dim DS_SubClasesXTexto As New DataSet
        Dim MiConexion As New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexionSAT(MiConexion)
        Using cn As New OleDbConnection(MiConexion.ConnectionString)
            Dim DA_SubClasesXTexto As New OleDbDataAdapter
            Dim CMD_ConsultaSubClasesPorTexto As New OleDbCommand
            CMD_ConsultaSubClasesPorTexto.Connection = cn
            CMD_ConsultaSubClasesPorTexto.CommandType = CommandType.StoredProcedure
            CMD_ConsultaSubClasesPorTexto.CommandTimeout = 60
            CMD_ConsultaSubClasesPorTexto.CommandText = "sp_ConsultaSubClasesPorTexto"

            'PARAMETROS DE ENTRADA
            CMD_ConsultaSubClasesPorTexto.Parameters.AddWithValue("@PageSize", PageSize)
            CMD_ConsultaSubClasesPorTexto.Parameters.AddWithValue("@PageNumber", PageNumber)
            ' AddWithValue returns the new parameter, so Direction is set in the same statement;
            ' with Output direction the value passed in is not sent to the procedure.
            CMD_ConsultaSubClasesPorTexto.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            CMD_ConsultaSubClasesPorTexto.Parameters.AddWithValue("@Texto", Texto)

            DA_SubClasesXTexto.SelectCommand = CMD_ConsultaSubClasesPorTexto
            DA_SubClasesXTexto.Fill(DS_SubClasesXTexto, "SubClasesXTexto")

            ' Output parameter values are available only once the result set has been fully read
            ' and closed, which Fill does, so this read must follow Fill. If the procedure leaves
            ' @PageCount NULL, Value is DBNull and CInt throws.
            PageCount = CInt(DA_SubClasesXTexto.SelectCommand.Parameters("@PageCount").Value)
        End Using

        Return DS_SubClasesXTexto
    End Function

    Public Function DSConsultaNombreDeProducto(ByVal BDD As String, ByVal SVR As String, ByVal ClaveProd As String) As DataSet
        Dim DS_Producto As New DataSet
        Dim MiConexion As New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexionSAT(MiConexion)
        Using cn As New OleDbConnection(MiConexion.ConnectionString)
            Dim DA_Producto As New OleDbDataAdapter
            Dim CMD_ConsultaNombreDeProducto As New OleDbCommand
            CMD_ConsultaNombreDeProducto.Connection = cn
            CMD_ConsultaNombreDeProducto.CommandType = CommandType.StoredProcedure
            CMD_ConsultaNombreDeProducto.CommandTimeout = 60
            CMD_ConsultaNombreDeProducto.CommandText = "sp_ConsultaNombreDeProducto"

            'PARAMETROS DE ENTRADA
            CMD_ConsultaNombreDeProducto.Parameters.AddWithValue("@ClaveProd", ClaveProd)

            DA_Producto.SelectCommand = CMD_ConsultaNombreDeProducto
            ' The single table is named ProductoSAT, not after the method.
            DA_Producto.Fill(DS_Producto, "ProductoSAT")

        End Using

        Return DS_Producto
    End Function

    ''' <summary>
    ''' Fills two tables into one DataSet, TipoDeRelacionSAT and then UsoCFDISAT, each on its own
    ''' connection opened from the same string. PersonaFoM filters only the second query, and if
    ''' that query throws, the first table is lost with the DataSet because nothing is returned.
    ''' </summary>
    Public Function DSConsUsoCFDIPersFoMyTDRVisibleEnCajas(ByVal BDD As String, ByVal SVR As String, ByVal PersonaFoM As String) As DataSet
        Dim DS_UsoCFDIySr As New DataSet
        Dim MiConexion As New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        PrepararConexionSAT(MiConexion)
        Using cn As New OleDbConnection(MiConexion.ConnectionString)
            Dim DA_TipoDeRelacionSAT As New OleDbDataAdapter
            Dim CMD_ConsultaTiposDeRelacionVisibleEnCajas As New OleDbCommand
            CMD_ConsultaTiposDeRelacionVisibleEnCajas.Connection = cn
            CMD_ConsultaTiposDeRelacionVisibleEnCajas.CommandType = CommandType.StoredProcedure
            CMD_ConsultaTiposDeRelacionVisibleEnCajas.CommandTimeout = 60
            ' This procedure is called with no parameters.
            CMD_ConsultaTiposDeRelacionVisibleEnCajas.CommandText = "sp_ConsultaTiposDeRelacionVisibleEnCajas"

            DA_TipoDeRelacionSAT.SelectCommand = CMD_ConsultaTiposDeRelacionVisibleEnCajas
            DA_TipoDeRelacionSAT.Fill(DS_UsoCFDIySr, "TipoDeRelacionSAT")
        End Using

        ' A second Using block gives this query a new connection, because the first one was
        ' disposed at the End Using above.
        Using cn As New OleDbConnection(MiConexion.ConnectionString)
            Dim DA_UsoCFDISAT As New OleDbDataAdapter
            Dim CMD_ConsultaUsoCFDIPersonaFoM As New OleDbCommand
            CMD_ConsultaUsoCFDIPersonaFoM.Connection = cn
            CMD_ConsultaUsoCFDIPersonaFoM.CommandType = CommandType.StoredProcedure
            CMD_ConsultaUsoCFDIPersonaFoM.CommandTimeout = 60
            CMD_ConsultaUsoCFDIPersonaFoM.CommandText = "sp_ConsultaUsoCFDIPersonaFoM"
            CMD_ConsultaUsoCFDIPersonaFoM.Parameters.AddWithValue("@PersonaFoM", PersonaFoM)

            DA_UsoCFDISAT.SelectCommand = CMD_ConsultaUsoCFDIPersonaFoM
            DA_UsoCFDISAT.Fill(DS_UsoCFDIySr, "UsoCFDISAT")
        End Using

        Return DS_UsoCFDIySr
    End Function

    Public Function ObtenerPaises(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim MiConexion As New OleDbConnection
        Dim MiComando As New OleDbCommand

        MiConexion = Nothing
        MiComando = Nothing

        gBDD = BDD
        gSVR = SVR

        ' MiConexion and MiComando are Nothing here, as in the cashier queries, so these calls
        ' supply them; unlike the DS methods, the same connection object is kept and opened.
        PrepararConexionSAT(MiConexion)
        PrepararComandoPA(MiConexion, MiComando, "spObtenerPaises")

        ' The connection is opened explicitly because no adapter is involved to open it, and a
        ' reader needs an open connection.
        AbrirConexion(MiConexion)

        ' The caller owns the reader and must close it; closing it closes the connection.
        Return EjecutarLector(MiConexion, MiComando)
    End Function

#End Region

End Class
End Namespace
