' Wraps stored procedures that read, list, save and delete records keyed by a TDM string, all but
' one following the same steps. Each of those copies the database and server arguments into the
' shared gBDD and gSVR values, builds the connection and stored-procedure command through
' PrepararConexion and PrepararComandoPA, adds parameters, opens with AbrirConexion and hands back
' a live reader that the caller then owns. ConsultaTiposDeMermaPorDescripcionDS instead copies the
' rows into a DataSet and releases its connection before returning.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Microsoft.VisualBasic

Namespace clsALVIVIO
Public Class clsMantTiposDeMerma

    ''' <summary>
    ''' Returns an open reader for one TDM. The connection opened here is not closed by this method.
    ''' The reader is opened with CommandBehavior.CloseConnection, so closing the reader also
    ''' closes the connection.
    ''' </summary>
    Function ConsultaDatosTipoDeMerma(ByVal BDD As String, ByVal SVR As String, ByVal TDM As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        ' The objects created on the declaration lines are dropped here, so from now on both
        ' variables hold whatever PrepararConexion and PrepararComandoPA put into them. CmGeneral
        ' must be non-Nothing by the time its Parameters are touched.
        CnGeneral = Nothing
        CmGeneral = Nothing

        ' These are set before PrepararConexion runs, so the shared server and database values
        ' match this call's arguments. Every method in these classes overwrites them.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_DatosTipoDeMerma")
        ' AddWithValue infers the parameter type from the argument, so TDM is sent as text.
        CmGeneral.Parameters.AddWithValue("@TDM", TDM)
        AbrirConexion(CnGeneral)
        ConsultaDatosTipoDeMerma = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return ConsultaDatosTipoDeMerma

    End Function
    ''' <summary>
    ''' Lists records through sp_TiposDeMermaPorClave with no parameters. The reader is opened
    ''' without CloseConnection, so closing it does not close the connection that AbrirConexion
    ''' opened.
    ''' </summary>
    Function ConsultaTiposDeMermaPorClave(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_TiposDeMermaPorClave")
        AbrirConexion(CnGeneral)
        ConsultaTiposDeMermaPorClave = CmGeneral.ExecuteReader
        Return ConsultaTiposDeMermaPorClave

    End Function
    ''' <summary>
    ''' Has the same shape as ConsultaTiposDeMermaPorClave but calls sp_TiposDeMermaPorDescripcion.
    ''' Again there is no CloseConnection, so closing the reader leaves the connection open.
    ''' </summary>
    Function ConsultaTiposDeMermaPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_TiposDeMermaPorDescripcion")
        AbrirConexion(CnGeneral)
        ConsultaTiposDeMermaPorDescripcion = CmGeneral.ExecuteReader
        Return ConsultaTiposDeMermaPorDescripcion

    End Function
    ''' <summary>
    ''' Runs the same procedure as ConsultaTiposDeMermaPorDescripcion but returns the rows in a
    ''' DataSet, so nothing stays open afterwards. The connection string comes from
    ''' clsGARLERA7N.clsConexion.ConexionAVI rather than PrepararConexion, although gBDD and gSVR
    ''' are still set.
    ''' </summary>
    Public Function ConsultaTiposDeMermaPorDescripcionDS(ByVal BDD As String,
                                                         ByVal SVR As String) As DataSet

        gBDD = BDD
        gSVR = SVR

        Dim dsDatos As New DataSet
        Dim conexion As New clsGARLERA7N.clsConexion

        Using CnGeneral As New OleDbConnection(conexion.ConexionAVI)
            Dim da As New OleDbDataAdapter()

            Dim CmGeneral As New OleDbCommand

            CmGeneral.Connection = CnGeneral

            CmGeneral.CommandType = CommandType.StoredProcedure
            CmGeneral.CommandText = "sp_TiposDeMermaPorDescripcion"

            da.SelectCommand = CmGeneral

            ' Fill opens the closed connection itself and closes it again after reading. The rows
            ' land in a table with the default name Table, and the Using block then disposes the
            ' connection while the DataSet stays usable.
            da.Fill(dsDatos)
        End Using

        Return dsDatos
    End Function

    Function GrabarDatosTipoDeMerma(ByVal BDD As String, ByVal SVR As String, ByVal TDM As String, ByVal Descripcion As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_GrabarTipoDeMerma")
        CmGeneral.Parameters.AddWithValue("@TDM", TDM)
        ' The OleDb provider binds stored-procedure parameters by position, not by name, so these
        ' Add calls must stay in the procedure's parameter order.
        CmGeneral.Parameters.AddWithValue("@Descripcion", Descripcion)
        AbrirConexion(CnGeneral)
        GrabarDatosTipoDeMerma = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return GrabarDatosTipoDeMerma

    End Function
    ''' <summary>
    ''' Takes the same parameters as GrabarDatosTipoDeMerma, in the same order, but calls
    ''' sp_RegrabarTipoDeMerma. The reader it returns also closes its connection when closed.
    ''' </summary>
    Function RegrabarDatosTipoDeMerma(ByVal BDD As String, ByVal SVR As String, ByVal TDM As String, ByVal Descripcion As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_RegrabarTipoDeMerma")
        CmGeneral.Parameters.AddWithValue("@TDM", TDM)
        CmGeneral.Parameters.AddWithValue("@Descripcion", Descripcion)
        AbrirConexion(CnGeneral)
        RegrabarDatosTipoDeMerma = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return RegrabarDatosTipoDeMerma

    End Function
    ''' <summary>
    ''' Deletes by TDM. Whatever the procedure returns comes back as a reader, and closing that
    ''' reader also closes its connection.
    ''' </summary>
    Function BorrarDatosTipoDeMerma(ByVal BDD As String, ByVal SVR As String, ByVal TDM As String) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_BorrarTipoDeMerma")
        CmGeneral.Parameters.AddWithValue("@TDM", TDM)
        AbrirConexion(CnGeneral)
        BorrarDatosTipoDeMerma = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return BorrarDatosTipoDeMerma

    End Function
End Class
End Namespace
