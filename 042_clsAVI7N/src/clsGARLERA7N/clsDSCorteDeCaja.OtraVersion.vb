' Builds DataSets for a cash register closing report by running several stored procedures in turn
' through one OleDbDataAdapter and one reused OleDbCommand, each result going into its own named
' table. Both functions set gBDD and gSVR, get a connection string from PrepararConexion and open
' a fresh connection from it for the fills. Parameters added to the command stay on it, so every
' later procedure receives all parameters added before it.
Imports System.Data.OleDb
Namespace clsGARLERA7N
Public Class clsDSCorteDeCaja
    Function DSCorteDeCaja(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, Fecha As Date) As DataSet
        Dim objds = New DataSet
        Dim objdbconexion = New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        Call PrepararConexion(objdbconexion)
        ' The prepared connection only supplies its connection string. The Using block disposes
        ' the connection it builds once the fills end, and each Fill opens and closes that
        ' connection as needed.
        Using conSQL As New OleDbConnection(objdbconexion.ConnectionString)
            Dim daSQL As New OleDbDataAdapter
            Dim cmdSQL As New OleDbCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            'Ventas
            cmdSQL.CommandText = "sp_CorteDeCajaVentas"
            cmdSQL.Parameters.AddWithValue("@Almacen", Almacen)
            cmdSQL.Parameters.AddWithValue("@Caja", Caja)
            cmdSQL.Parameters.AddWithValue("@Fecha", Fecha)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Ventas")
            'Abonos
            cmdSQL.CommandText = "sp_CorteDeCajaAbonos"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Abonos")

            'Servicios
            cmdSQL.CommandText = "sp_CorteDeCajaServicios"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Servicios")

            'Totales
            cmdSQL.CommandText = "sp_CorteDeCajaTotales"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Totales")
        End Using
        Return objds
    End Function
    Function DSCorteDeCajaTotales(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, Fecha As Date) As DataSet
        Dim objds = New DataSet
        Dim objdbconexion = New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        Call PrepararConexion(objdbconexion)
        Using conSQL As New OleDbConnection(objdbconexion.ConnectionString)
            Dim daSQL As New OleDbDataAdapter
            Dim cmdSQL As New OleDbCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            cmdSQL.CommandText = "sp_EncabezadoDeReportes"
            ' Encabezado gets only @Almacen. Because the parameters accumulate,
            ' sp_ConsultaEstadoDeLaCaja and sp_CorteDeCajaTotales get @Almacen, @Caja and @Fecha.
            cmdSQL.Parameters.AddWithValue("@Almacen", Almacen)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Encabezado")

            cmdSQL.CommandText = "sp_ConsultaEstadoDeLaCaja"
            cmdSQL.Parameters.AddWithValue("@Caja", Caja)
            cmdSQL.Parameters.AddWithValue("@Fecha", Fecha)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "FDC")

            'Totales
            cmdSQL.CommandText = "sp_CorteDeCajaTotales"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Totales")
        End Using
        Return objds
    End Function
End Class
End Namespace
