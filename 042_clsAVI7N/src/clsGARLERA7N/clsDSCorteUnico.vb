Namespace clsGARLERA7N
Public Class clsDSCorteUnico

    ''' <summary>
    ''' Builds the single-closing ticket dataset: Logotipo, Encabezado, Caratula and four movement
    ''' tables, all through one reused command whose parameters accumulate.
    ''' </summary>
    Public Function DSCorteUnico(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Fecha As Date) As DataSet
        Dim DS As New DataSet
        Dim cnn As New OleDb.OleDbConnection

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        Using cnnSQL As New OleDb.OleDbConnection(cnn.ConnectionString)
            Dim CMM As New OleDb.OleDbCommand, ADP As New OleDb.OleDbDataAdapter

            CMM.Connection = cnnSQL
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60

            'Logotipo
            CMM.CommandText = "sp_TicketLogotipo" : CMM.Parameters.AddWithValue("@Almacen", Almacen) : ADP.SelectCommand = CMM : ADP.Fill(DS, "Logotipo")

            ' Only @Almacen is bound at this point, just as for the logo.
            CMM.CommandText = "sp_EncabezadoDeReportes" : ADP.SelectCommand = CMM : ADP.Fill(DS, "Encabezado")
            ' @Caja and @Fecha are appended here and stay on the command. This procedure and the
            ' four movement procedures after it all receive Almacen, Caja and Fecha in that order.
            ' Moving these additions earlier would change what the logo and header procedures
            ' receive.
            CMM.CommandText = "sp_CorteUnicoCaratula" : CMM.Parameters.AddWithValue("@Caja", Caja) : CMM.Parameters.AddWithValue("@Fecha", Fecha) : ADP.SelectCommand = CMM : ADP.Fill(DS, "Caratula")
            CMM.CommandText = "sp_CorteUnicoDetalleMovimientos" : ADP.SelectCommand = CMM : ADP.Fill(DS, "Movimientos")
            CMM.CommandText = "sp_CorteUnicoTDetalleMovimientos" : ADP.SelectCommand = CMM : ADP.Fill(DS, "TMovimientos")
            CMM.CommandText = "sp_CorteUnicoDetalleMovimientosC" : ADP.SelectCommand = CMM : ADP.Fill(DS, "MovimientosC")
            CMM.CommandText = "sp_CorteUnicoTDetalleMovimientosC" : ADP.SelectCommand = CMM : ADP.Fill(DS, "TMovimientosC")
        End Using
        Return DS
    End Function
End Class
End Namespace
