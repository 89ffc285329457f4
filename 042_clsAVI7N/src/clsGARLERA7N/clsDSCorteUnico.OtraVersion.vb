' Fills one DataSet for a single closing report with seven tables, from Logotipo to TMovimientosC.
' It runs stored procedures one after another on a reused OleDbCommand, over a connection built
' from PrepararConexion's connection string after gBDD and gSVR are set. Parameters accumulate on
' the command in the order they are added.
Imports System.Data.OleDb
Namespace clsGARLERA7N
Public Class clsDSCorteUnico
    Function DSCorteUnico(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, Fecha As Date) As DataSet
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

            cmdSQL.CommandText = "sp_TicketLogotipo"
            cmdSQL.Parameters.AddWithValue("@Almacen", Almacen)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Logotipo")

            'Encabezado
            cmdSQL.CommandText = "sp_EncabezadoDeReportes"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Encabezado")

            'Caratula
            cmdSQL.CommandText = "sp_CorteUnicoCaratula"
            ' From here on, each procedure receives @Almacen, @Caja and @Fecha. The four movement
            ' procedures add no parameters of their own.
            cmdSQL.Parameters.AddWithValue("@Caja", Caja)
            cmdSQL.Parameters.AddWithValue("@Fecha", Fecha)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Caratula")

            'Movimientos
            cmdSQL.CommandText = "sp_CorteUnicoDetalleMovimientos"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Movimientos")

            'TMovimientos
            cmdSQL.CommandText = "sp_CorteUnicoTDetalleMovimientos"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "TMovimientos")

            'MovimientosC
            cmdSQL.CommandText = "sp_CorteUnicoDetalleMovimientosC"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "MovimientosC")

            'TMovimientosC
            cmdSQL.CommandText = "sp_CorteUnicoTDetalleMovimientosC"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "TMovimientosC")
        End Using
        ' Returned after the Using block has disposed the connection; the filled tables stay
        ' usable without it.
        Return objds
    End Function

End Class
End Namespace
