' Both functions store the server and database arguments in the shared gSVR and gBDD before any
' helper runs, then build a connection and a stored-procedure command through PrepararConexion and
' PrepararComandoPA. Each opens the connection and returns an OleDbDataReader over
' sp_TipoCadenaPagoPorNumero or sp_TipoCadenaPagoPorNombre, sending no parameters. The connection
' is not closed here, so it stays open for as long as the caller reads the returned reader.
Imports System.Data.OleDb
Namespace clsGARLERA7N
Public Class clsConsTpoCadenaPago

    Public Function ConsultaTCPPorNumero(BDD As String, SVR As String) As OleDbDataReader

        Dim objdbconexion As New OleDbConnection
        Dim objcmd As New OleDbCommand

        objdbconexion = Nothing
        objcmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar conexion.
        Call PrepararConexion(objdbconexion)

        'Preparar comando principal.
        Call PrepararComandoPA(objdbconexion, objcmd, "sp_TipoCadenaPagoPorNumero")

        Call AbrirConexion(objdbconexion)

        Return objcmd.ExecuteReader()

    End Function

    Public Function ConsultaTCPPorNombre(BDD As String, SVR As String) As OleDbDataReader

        Dim objdbconexion As New OleDbConnection
        Dim objcmd As New OleDbCommand

        objdbconexion = Nothing
        objcmd = Nothing

        gBDD = BDD
        gSVR = SVR

        'Preparar conexion.
        Call PrepararConexion(objdbconexion)

        'Preparar comando principal.
        Call PrepararComandoPA(objdbconexion, objcmd, "sp_TipoCadenaPagoPorNombre")

        Call AbrirConexion(objdbconexion)

        Return objcmd.ExecuteReader()

    End Function

End Class
End Namespace
