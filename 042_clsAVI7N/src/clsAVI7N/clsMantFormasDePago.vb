' Exposes three payment-method lookups that share one sequence: set gBDD and gSVR, prepare a
' stored-procedure command, open the connection and return a reader. Two are whole-list queries
' that differ only in the procedure they call, and one fetches a single record by FormaDePago.
Imports System.Data.OleDb
Imports clsProcGenerales

Namespace clsAVI7N
''' <summary>
''' Read-only queries over payment methods. Each returns an open reader whose connection stays open
''' after the method returns, until the reader is closed.
''' </summary>
Public Class clsMantFormasDePago
    ''' <summary>
    ''' No parameters are bound, so the procedure's complete list is returned.
    ''' ConsultaFormasDePagoPorNumero is identical apart from the procedure name.
    ''' </summary>
    Public Function ConsultaFormasDePagoPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_DatosFormasDePagoPorDescripcion")

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function ConsultaFormasDePagoPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_DatosFormasDePagoPorNumero")

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' FormaDePago is the only value bound and is sent as an Integer. The caller still has to call
    ''' Read before reading the matching row.
    ''' </summary>
    Public Function ConsultaDatosFormaDePago(ByVal BDD As String, ByVal SVR As String, ByVal FormaDePago As Integer) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_DatosFormaDePago")

        ComandoBDD.Parameters.AddWithValue("@FormaDePago", FormaDePago)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

End Class
End Namespace
