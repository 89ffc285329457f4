Imports System.Data.OleDb
Namespace clsAVI7N
''' <summary>
''' Loads one customer's account statement from a single stored procedure into a table named EDC.
''' </summary>
Public Class clsEstadoDeCuenta
    Public Function DSEstadoDeCuentaPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer) As DataSet
        Dim myDS As New DataSet
        Dim cnn As New OleDbConnection

        ' The globals are set before PrepararConexion runs, matching the other report loaders.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            ' This procedure gets 120 seconds, twice the 60 that the other report queries allow.
            cmd.CommandTimeout = 120

            cmd.CommandText = "sp_EstadoDeCuentaPorCliente"
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "EDC")
        End Using

        Return myDS
    End Function
End Class
End Namespace
