' Runs the stored procedures that list, read, save, update and delete levels, each identified by a
' Nivel string. Each method sets the shared gBDD and gSVR, calls PrepararConexion and
' PrepararComandoPA, adds its parameters, opens the connection, then hands the connection and
' command to EjecutarLector for the reader it returns. NivelesPorDescripcion is the only one that
' sends no parameters.
Imports System.Data.OleDb

Namespace clsGARLERA7N
Public Class clsMantNiveles
    Public Function NivelesPorDescripcion(BDD As String, SVR As String) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_NivelesPorDescripcion")

        AbrirConexion(cnnGarlera)
        Return EjecutarLector(cnnGarlera, cmmGarlera)
    End Function
    Public Function DatosNivel(BDD As String, SVR As String, Nivel As String) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_DatosNivel")
        cmmGarlera.Parameters.AddWithValue("@Nivel", Nivel)

        AbrirConexion(cnnGarlera)
        Return EjecutarLector(cnnGarlera, cmmGarlera)
    End Function
    Public Function GrabarNivel(BDD As String, SVR As String, Nivel As String, Descripcion As String, Usuario As Object) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_GrabarNivel")
        ' GrabarNivel trims all three values before sending them, so " A1 " is saved as "A1".
        ' Usuario is declared Object, so Trim is resolved at run time, and a Usuario or
        ' Descripcion that is Nothing fails here before the procedure runs.
        cmmGarlera.Parameters.AddWithValue("@Nivel", Nivel.Trim)
        cmmGarlera.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)
        cmmGarlera.Parameters.AddWithValue("@Usuario", Usuario.Trim)

        AbrirConexion(cnnGarlera)
        Return EjecutarLector(cnnGarlera, cmmGarlera)
    End Function
    Public Function RegrabarNivel(BDD As String, SVR As String, Nivel As String, Descripcion As String, Usuario As Object) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_RegrabarNivel")
        ' Unlike GrabarNivel, RegrabarNivel sends the values untrimmed, so the caller must pass
        ' Nivel exactly as stored for the update to match the existing level.
        cmmGarlera.Parameters.AddWithValue("@Nivel", Nivel)
        cmmGarlera.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmmGarlera.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(cnnGarlera)
        Return EjecutarLector(cnnGarlera, cmmGarlera)
    End Function
    Public Function BorrarNivel(BDD As String, SVR As String, Nivel As String) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_BorrarNivel")
        cmmGarlera.Parameters.AddWithValue("@Nivel", Nivel)

        AbrirConexion(cnnGarlera)
        Return EjecutarLector(cnnGarlera, cmmGarlera)
    End Function

End Class
End Namespace
