' Holds the formatting constants, the shared server and database fields, and the helpers that the
' data classes use to reach the database. Callers set gBDD and gSVR, create a connection with a
' PrepararConexion variant, bind a command to it with PrepararComandoPA or PrepararComandoTexto,
' open it with AbrirConexion, then read through EjecutarLector or close with CerrarConexion.
Imports System.Data.OleDb
Namespace clsAVI7N
Module mdlDefinicionesGlobales
#Region "Constantes"
    Public Const CeroPesosCS As String = "$0.00"
    Public Const CeroPesosSS As String = "0.00"
    ''' <summary>
    ''' Three fixed decimals with thousands separators, so 1234.5 formats as 1,234.500.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    ''' <summary>
    ''' Two decimals with a leading $, so 1234.5 becomes $1,234.50; the next mask gives 1,234.50.
    ''' </summary>
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
#End Region

#Region "Variables"
    Public gBDD As String = ""
    Public gSVR As String = ""
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
#End Region

#Region "Acceso a la Base de Datos"
    Public Sub PrepararConexion(ByRef Conexion As OleDbConnection)
        Dim mConexion As clsConexion = New clsConexion()
        ' A new connection object is created on each call and handed back through ByRef, replacing
        ' whatever object the caller held.
        Conexion = New OleDbConnection()
        Conexion.ConnectionString = mConexion.ConexionAVI
    End Sub
    Public Sub PrepararConexionSAT(ByRef Conexion As OleDbConnection)
        Dim mConexion As clsConexion = New clsConexion()
        Conexion = New OleDbConnection()
        Conexion.ConnectionString = mConexion.ConexionSAT
    End Sub
    Public Sub PrepararConexionCTRL(ByRef Conexion As OleDbConnection)
        Dim mConexion As clsConexion = New clsConexion()
        Conexion = New OleDbConnection()
        Conexion.ConnectionString = mConexion.ConexionSAT
    End Sub
    Public Sub PrepararComandoPA(ByRef Conexion As OleDbConnection,
                                  ByRef Comando As OleDbCommand,
                                  ByVal Procedimiento As String)
        Dim mComando As OleDbCommand = New OleDbCommand(Procedimiento, Conexion)
        mComando.CommandType = CommandType.StoredProcedure
        ' The timeout is in seconds, so a procedure gets up to two minutes before the call fails.
        mComando.CommandTimeout = 120
        Comando = mComando
    End Sub
    Public Sub PrepararComandoTexto(ByRef Conexion As OleDbConnection,
                                     ByRef Comando As OleDbCommand,
                                     ByVal cmdTexto As String)
        Dim mComando As OleDbCommand = New OleDbCommand(cmdTexto, Conexion)
        mComando.CommandType = CommandType.Text
        mComando.CommandTimeout = 120
        Comando = mComando
    End Sub
    Public Sub AbrirConexion(ByRef Conexion As OleDbConnection)
        ' An open or busy connection is closed first, because calling Open on an already open
        ' connection throws.
        If Conexion.State = ConnectionState.Connecting Or
           Conexion.State = ConnectionState.Executing Or
           Conexion.State = ConnectionState.Open Then
            Conexion.Close()
        End If
        Try
            Conexion.Open()
        Catch ex As Exception
            ' Allows one retry: if Open fails, the connection is closed and opened again, and a
            ' second failure propagates to the caller.
            Conexion.Close()
            Conexion.Open()
        End Try
    End Sub
    ''' <summary>
    ''' Runs Comando on the already opened Conexion. Closing the returned reader closes Conexion;
    ''' if execution fails, Conexion is closed before the error is rethrown.
    ''' </summary>
    Public Function EjecutarLector(ByVal Conexion As OleDbConnection, ByVal Comando As OleDbCommand) As OleDbDataReader
        Try
            Return Comando.ExecuteReader(CommandBehavior.CloseConnection)
        Catch
            Conexion.Close()
            ' Throw without an argument rethrows the original exception and keeps its stack trace.
            Throw
        End Try
    End Function
    Public Sub CerrarConexion(ByRef Conexion As OleDbConnection)
        Conexion.Close()
    End Sub
#End Region

End Module
End Namespace
