Imports clsProcGenerales.mdlGlobales
Imports clsProcGenerales.mdlGlobales.mdlDefinicionesGlobales
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantParametrosGenerales
    Function ConsultaParametrosGenerales(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim BDD_CN As New OleDbConnection
        Dim BDD_CMM As New OleDbCommand

        BDD_CN = Nothing : BDD_CMM = Nothing

        ' Database and server are stored in shared globals before PrepararConexion runs, and they
        ' persist for later calls.
        mdlDefinicionesGlobales.gBDD = BDD
        mdlDefinicionesGlobales.gSVR = SVR

        Call PrepararConexion(BDD_CN)
        Call PrepararComandoPA(BDD_CN, BDD_CMM, "sp_ConsultaParametrosGenerales")
        Call AbrirConexion(BDD_CN)

        ' BDD_CN stays open after return and is closed when the caller
        ' closes the reader.
        Return BDD_CMM.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
