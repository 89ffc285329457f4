#Region "Imports"
Imports System.Data.OleDb
#End Region
Namespace clsGARLERA7N
''' <summary>
''' Both methods call a parameterless stored procedure and return its rows as an open reader on an
''' open connection. They differ only in the procedure name.
''' </summary>
Public Class clsConsTpoCadenaPago

#Region "Métodos"

    Public Function ConsultaTCPPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand
        cnn = Nothing : cmm = Nothing
        ' The shared database and server are set before PrepararConexion, and the connection is
        ' opened only after the command is prepared.
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_TipoCadenaPagoPorNumero")
        AbrirConexion(cnn)
        Return EjecutarLector(cnn, cmm)
    End Function

    Public Function ConsultaTCPPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand
        cnn = Nothing : cmm = Nothing
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_TipoCadenaPagoPorNombre")
        AbrirConexion(cnn)
        Return EjecutarLector(cnn, cmm)
    End Function

#End Region

End Class
End Namespace
