' Wraps two stored procedures, sp_UtilizarToken and sp_CrearToken, that each take an account
' number and a date. Each method sets the shared gBDD and gSVR values, builds and opens the
' connection through the helpers, and returns a reader opened with CloseConnection, so closing the
' reader releases the connection.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Namespace clsALVIVIO
Public Class clsMantToken

    Function UtilizarToken(ByVal BDD As String, ByVal SVR As String, ByVal Cuenta As Integer, ByVal Fecha As Date) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_UtilizarToken")
        CmGeneral.Parameters.AddWithValue("@Cuenta", Cuenta)
        ' Fecha is a Date, so AddWithValue sends a date-typed parameter. OleDb binds by position,
        ' so @Cuenta must stay ahead of @Fecha.
        CmGeneral.Parameters.AddWithValue("@Fecha", Fecha)
        AbrirConexion(CnGeneral)
        UtilizarToken = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return UtilizarToken

    End Function

    Function RegistrarToken(ByVal BDD As String, ByVal SVR As String, ByVal Cuenta As Integer, ByVal Fecha As Date) As OleDbDataReader
        Dim CnGeneral As OleDbConnection = New OleDbConnection
        Dim CmGeneral As OleDbCommand = New OleDbCommand

        CnGeneral = Nothing
        CmGeneral = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(CnGeneral)
        PrepararComandoPA(CnGeneral, CmGeneral, "sp_CrearToken")
        CmGeneral.Parameters.AddWithValue("@Cuenta", Cuenta)
        CmGeneral.Parameters.AddWithValue("@Fecha", Fecha)
        AbrirConexion(CnGeneral)
        RegistrarToken = CmGeneral.ExecuteReader(CommandBehavior.CloseConnection)
        Return RegistrarToken

    End Function
End Class
End Namespace
