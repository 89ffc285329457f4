#Region "Imports"

Imports System.Data.OleDb
Imports clsProcGenerales.clsProcGenerales

#End Region

Namespace clsAVI7N
''' <summary>
''' Reads the system's general settings; closing the returned reader closes its connection, so
''' the caller must close it.
''' </summary>
Public Class clsMantParametrosGenerales

#Region "Consultas"

    Public Function ConsultaParametrosGenerales(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim oConn As New OleDbConnection
        Dim oCmd As New OleDbCommand
        oConn = Nothing
        oCmd = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(oConn)
        PrepararComandoPA(oConn, oCmd, "sp_ConsultaParametrosGenerales")
        AbrirConexion(oConn)
        Return EjecutarLector(oConn, oCmd)
    End Function

#End Region


#Region "Inserciones"



#End Region

End Class
End Namespace
