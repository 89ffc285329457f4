' Wraps each document-type stored procedure in a function that takes a database and server name,
' stores them in the shared gBDD and gSVR, and builds its connection and command through
' PrepararConexion and PrepararComandoPA. Every reader function then opens the connection with
' AbrirConexion and returns ExecuteReader with CloseConnection, so whoever holds the reader
' controls when the connection closes. Lookups, inserts, updates, the consecutive number and
' deletes all follow that one pattern. Only the DataSet variant builds its own command and returns
' detached rows. Because gBDD and gSVR are shared, each call overwrites what the previous call
' left there.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Namespace clsALVIVIO
''' <summary>
''' Data access for document types. The reader methods leave their connection open until the caller
''' closes the reader.
''' </summary>
Public Class clsMantTpoDeDocto

    ''' <summary>
    ''' Runs sp_TipoDeDocumentoPorNumero with no parameters and hands back its reader.
    ''' </summary>
    Function ConsultaDocumentosPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        ' The objects created on the two lines above are discarded here, so PrepararComandoPA has
        ' to leave CmGeneral set. ExecuteReader below is called on it.
        CnGeneral = Nothing
        CmGeneral = Nothing

        ' Assigned before PrepararConexion runs. Since these are shared, the values from the most
        ' recent call remain after this function returns.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_TipoDeDocumentoPorNumero")
        ' AbrirConexion has to come before ExecuteReader, which needs an open connection.
        AbrirConexion(CnGeneral)
        ' With CloseConnection, closing the reader also closes CnGeneral. Assigning the function
        ' name and then returning it gives back the same reader.
        ConsultaDocumentosPorNumero = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return ConsultaDocumentosPorNumero

    End Function
    ''' <summary>
    ''' Same sequence as the by-number lookup, but it calls sp_TipoDeDocumentoPorNombre.
    ''' </summary>
    Function ConsultaDocumentosPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_TipoDeDocumentoPorNombre")
        AbrirConexion(CnGeneral)
        ConsultaDocumentosPorNombre = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return ConsultaDocumentosPorNombre

    End Function
    ''' <summary>
    ''' Detached copy of the ConsultaDocumentosPorNombre rows. Fill and Using handle the connection,
    ''' so nothing stays open.
    ''' </summary>
    Function DSConsultaDocumentosPorNombre(ByVal BDD As String, ByVal SVR As String) As DataSet
        Dim dsDocumentos As DataSet = New DataSet
        ' This connection is never opened. Only its connection string is copied into cnGeneral.
        Dim cnDocumentos As OleDbConnection = New OleDbConnection

        gBDD = BDD
        gSVR = SVR

        ' Only the ConnectionString of cnDocumentos is used afterwards. The query runs on its own
        ' connection.
        PrepararConexion(cnDocumentos)

        ' Using disposes cnGeneral when the block ends, even if Fill throws.
        Using cnGeneral As OleDbConnection = New OleDbConnection(cnDocumentos.ConnectionString)
            Dim da As OleDbDataAdapter = New OleDbDataAdapter
            Dim cmGeneral As OleDbCommand = New OleDbCommand

            cmGeneral.Connection = cnGeneral
            cmGeneral.CommandType = CommandType.StoredProcedure
            ' 120 seconds, twice the timeout of the movement-type DataSet query, and it applies to
            ' this query only.
            cmGeneral.CommandTimeout = 120
            cmGeneral.CommandText = "sp_TipoDeDocumentoPorNombre"

            da.SelectCommand = cmGeneral

            ' Rows go into a table named "Documentos", and lookups by that name depend on it.
            da.Fill(dsDocumentos, "Documentos")

        End Using

        ' The DataSet still holds its rows after the connection is disposed, because Fill copies
        ' them in.
        DSConsultaDocumentosPorNombre = dsDocumentos

    End Function
    ''' <summary>
    ''' Filters by document type and passes TdD as the only parameter.
    ''' </summary>
    Function ConsultaDocumentosPorTDD(ByVal BDD As String, ByVal SVR As String, ByVal TdD As Integer) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_TipoDeDocumentoPorTDD")
        ' OleDb binds parameters by position, so the name is only a label. The Integer value goes
        ' out as a 32-bit integer.
        CmGeneral.Parameters.AddWithValue("@TipoDeDocumento", TdD)
        AbrirConexion(CnGeneral)
        ConsultaDocumentosPorTDD = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return ConsultaDocumentosPorTDD

    End Function
    ''' <summary>
    ''' Documento is Long here, so it is sent as a 64-bit integer. RegrabarDatosDocumento and
    ''' BorrarDocumento take Integer.
    ''' </summary>
    Function DatosDocumento(ByVal BDD As String, ByVal SVR As String, ByVal Documento As Long) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_DatosTipoDeDocumento")
        CmGeneral.Parameters.AddWithValue("@Documento", Documento)
        AbrirConexion(CnGeneral)
        DatosDocumento = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return DatosDocumento

    End Function
    ''' <summary>
    ''' Inserts a document type. The caller must close the returned reader even if it reads no rows,
    ''' or the connection stays open.
    ''' </summary>
    Function GrabarDatosDocumento(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal FechaDeActualizacion As String, ByVal UsuarioAGrabar As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_GrabarTipoDeDocumento")
        ' These three calls must follow the procedure's parameter order, because OleDb matches
        ' parameters by position, not by name.
        CmGeneral.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' The date is sent as text, so its format is whatever string the caller built.
        CmGeneral.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        CmGeneral.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        AbrirConexion(CnGeneral)
        GrabarDatosDocumento = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return GrabarDatosDocumento

    End Function
    ''' <summary>
    ''' Updates an existing document type identified by Documento.
    ''' </summary>
    Function RegrabarDatosDocumento(ByVal BDD As String, ByVal SVR As String, ByVal Documento As Integer, ByVal Descripcion As String, ByVal FechaDeActualizacion As String, ByVal UsuarioAGrabar As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_RegrabarTipoDeDocumento")
        ' Documento goes first here, then the same three values that GrabarDatosDocumento sends,
        ' in the same order.
        CmGeneral.Parameters.AddWithValue("@Documento", Documento)
        CmGeneral.Parameters.AddWithValue("@Descripcion", Descripcion)
        CmGeneral.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        CmGeneral.Parameters.AddWithValue("@Usuario", UsuarioAGrabar)
        AbrirConexion(CnGeneral)
        RegrabarDatosDocumento = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return RegrabarDatosDocumento

    End Function
    ''' <summary>
    ''' Takes no parameters. The reader's connection stays open until the caller closes it.
    ''' </summary>
    Function ConsecutivoDocumentos(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_ConsecutivoTipoDeDocumento")
        AbrirConexion(CnGeneral)
        ' Whatever the procedure selects is read from this reader, and the caller closes it to
        ' release the connection.
        ConsecutivoDocumentos = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return ConsecutivoDocumentos

    End Function

    ''' <summary>
    ''' Deletes by Documento, which is sent as a 32-bit integer because the parameter is Integer.
    ''' </summary>
    Function BorrarDocumento(ByVal BDD As String, ByVal SVR As String, ByVal Documento As Integer) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_BorrarTipoDeDocumento")
        ' The delete runs when ExecuteReader executes the procedure, before the caller reads
        ' anything from the returned reader.
        CmGeneral.Parameters.AddWithValue("@Documento", Documento)
        AbrirConexion(CnGeneral)
        BorrarDocumento = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return BorrarDocumento

    End Function

End Class
End Namespace
