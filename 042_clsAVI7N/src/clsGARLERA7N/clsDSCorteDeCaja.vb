Namespace clsGARLERA7N
''' <summary>
''' Builds cash-register closing datasets for one warehouse, register and date. Each method fills
''' several tables through one reused command and adapter, so parameters added for one procedure
''' stay on the command for the next.
''' </summary>
Public Class clsDSCorteDeCaja
    Public Function DSCorteDeCaja(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Date) As DataSet
        Dim DS As New DataSet
        Dim cnn As New OleDb.OleDbConnection

        gBDD = BDD : gSVR = SVR
        ' PrepararConexion supplies only the connection string. Fill opens and closes cnnSQL on
        ' each call.
        PrepararConexion(cnn)
        Using cnnSQL As New OleDb.OleDbConnection(cnn.ConnectionString)
            Dim CMM As New OleDb.OleDbCommand, ADP As New OleDb.OleDbDataAdapter

            CMM.Connection = cnnSQL
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_CorteDeCajaVentas" : CMM.Parameters.AddWithValue("@Almacen", Almacen) : CMM.Parameters.AddWithValue("@Caja", Caja) : CMM.Parameters.AddWithValue("@Fecha", Fecha) : ADP.SelectCommand = CMM : ADP.Fill(DS, "Ventas")
            CMM.CommandText = "sp_CorteDeCajaAbonos" : ADP.SelectCommand = CMM : ADP.Fill(DS, "Abonos")
            CMM.CommandText = "sp_CorteDeCajaServicios" : ADP.SelectCommand = CMM : ADP.Fill(DS, "Servicios")
            CMM.CommandText = "sp_CorteDeCajaTotales" : ADP.SelectCommand = CMM : ADP.Fill(DS, "Totales")
            CMM.CommandText = "sp_CorteDeCajaTotalesAbonos" : ADP.SelectCommand = CMM : ADP.Fill(DS, "TotalesAbonos")
        End Using
        Return DS
    End Function

    ''' <summary>
    ''' Fills the Encabezado, FDC and Totales tables for the totals report of one register and date.
    ''' </summary>
    Public Function DSCorteDeCajaTotales(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Date) As DataSet
        Dim DS As New DataSet
        Dim cnn As New OleDb.OleDbConnection

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        Using cnnSQL As New OleDb.OleDbConnection(cnn.ConnectionString)
            Dim CMM As New OleDb.OleDbCommand, ADP As New OleDb.OleDbDataAdapter

            CMM.Connection = cnnSQL
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60

            ' sp_EncabezadoDeReportes runs with @Almacen alone. @Caja and @Fecha are appended
            ' afterwards, so the two later procedures receive all three, in the order Almacen,
            ' Caja, Fecha.
            CMM.CommandText = "sp_EncabezadoDeReportes" : CMM.Parameters.AddWithValue("@Almacen", Almacen) : ADP.SelectCommand = CMM : ADP.Fill(DS, "Encabezado")

            CMM.CommandText = "sp_ConsultaEstadoDeLaCaja" : CMM.Parameters.AddWithValue("@Caja", Caja) : CMM.Parameters.AddWithValue("@Fecha", Fecha) : ADP.SelectCommand = CMM : ADP.Fill(DS, "FDC")
            CMM.CommandText = "sp_CorteDeCajaTotalesMasAbonos" : ADP.SelectCommand = CMM : ADP.Fill(DS, "Totales")
        End Using
        Return DS
    End Function
End Class
End Namespace
