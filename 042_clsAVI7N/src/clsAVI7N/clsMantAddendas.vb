Imports System.Data.OleDb

Namespace clsAVI7N
Public Class clsMantAddendas

#Region "Definiciones de Estructuras"
#End Region

#Region "Miembros de la clase"
#End Region

#Region "Funciones y SPs de la DB CFDIs"
    ''' <summary>
    ''' Points the shared server and database settings at SVR and BDD, then returns a reader over
    ''' the result of sp_AgregarAddendaPorCliente.
    ''' </summary>
    Public Function AgregarAddendaPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Addenda As Integer, ByVal Cliente As Integer) As OleDbDataReader
        Dim conSQL As New OleDbConnection
        Dim cmdSQL As New OleDbCommand
        Dim drConsulta As OleDbDataReader

        Dim cadEjecucionSP As String = "sp_AgregarAddendaPorCliente"

        conSQL = Nothing
        cmdSQL = Nothing

        ' gSVR and gBDD are set before PrepararConexion runs, so it sees this call's values and
        ' not those from an earlier call.
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(conSQL)
        PrepararComandoPA(conSQL, cmdSQL, cadEjecucionSP)

        'Setear Parametros
        cmdSQL.Parameters.AddWithValue("@Addenda", Addenda)
        ' OLE DB binds parameters by position, not by name, so @Addenda must stay ahead of
        ' @Cliente to match the procedure.
        cmdSQL.Parameters.AddWithValue("@Cliente", Cliente)


        'Ejecutar el SP 
        AbrirConexion(conSQL)
        ' The connection is opened only once the command and its parameters are ready.
        drConsulta = cmdSQL.ExecuteReader(CommandBehavior.CloseConnection)
        ' The reader is returned still open, and the caller reads the procedure's result from it.
        Return drConsulta

    End Function

    ''' <summary>
    ''' Same flow as AgregarAddendaPorCliente, but it passes only the customer id and runs
    ''' sp_EliminarAddendasPorCliente.
    ''' </summary>
    Public Function EliminarAddendasPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer) As OleDbDataReader
        Dim conSQL As New OleDbConnection
        Dim cmdSQL As New OleDbCommand
        Dim drConsulta As OleDbDataReader

        Dim cadEjecucionSP As String = "sp_EliminarAddendasPorCliente"

        conSQL = Nothing
        cmdSQL = Nothing

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(conSQL)
        PrepararComandoPA(conSQL, cmdSQL, cadEjecucionSP)

        'Setear Parametros
        cmdSQL.Parameters.AddWithValue("@Cliente", Cliente)

        'Ejecutar el SP 
        AbrirConexion(conSQL)
        drConsulta = EjecutarLector(conSQL, cmdSQL)
        Return drConsulta

    End Function
#End Region

End Class
End Namespace
