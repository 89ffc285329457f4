' Builds a client account-statement DataSet by running five stored procedures in turn over one
' connection, each filling its own named table, from the balance before the period through the
' global balance. The shared gBDD and gSVR are set from the arguments before PrepararConexion
' prepares the connection string.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Namespace clsAVI7N
Public Class clsEstadoDeCuenta
    Public Function DSEstadoDeCuentaPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal FecDsd As String, ByVal FecHst As String) As DataSet

        Dim ds As New DataSet
        Dim ConexionSQL As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(ConexionSQL)

        ' The string prepared on an OleDbConnection is given to SqlConnection, so it must use only
        ' keywords SqlClient accepts; a Provider entry makes this constructor throw.
        Using CnnSQL As New SqlConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New SqlDataAdapter
            Dim Comando As New SqlCommand

            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_EDCSaldoAnteriorAlPeriodo"
            Comando.Parameters.Add("@Cliente", SqlDbType.Int).Value = Cliente
            ' Dates go as Char(10), and longer strings are cut to 10 characters; all three
            ' parameters stay on the command for every later procedure.
            Comando.Parameters.Add("@FechaDesde", SqlDbType.Char, 10).Value = FecDsd
            Comando.Parameters.Add("@FechaHasta", SqlDbType.Char, 10).Value = FecHst
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "SaldoAnterior")

            'Detalles de Ventas
            Comando.CommandText = "sp_EDCDetalleDeVentas"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Detalle")

            'Saldo Actual
            Comando.CommandText = "sp_EDCSaldoDelPeriodo"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "SaldoActual")

            'Saldo Posterior
            Comando.CommandText = "sp_EDCSaldoPosteriorAlPeriodo"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "SaldoPosterior")

            'Saldo Global
            Comando.CommandText = "sp_EDCSaldoGlobal"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "SaldoGlobal")

        End Using

        ' Returns the tables SaldoAnterior, Detalle, SaldoActual, SaldoPosterior and SaldoGlobal.
        Return ds

    End Function
End Class
End Namespace
