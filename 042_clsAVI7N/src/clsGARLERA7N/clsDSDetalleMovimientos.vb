' Builds movement detail report DataSets by running a series of stored procedures on one reused
' OleDbCommand and filling each result into a named table. Both functions set gBDD and gSVR first,
' take the connection string from PrepararConexion and build a fresh connection for the fills.
' DSDetalleMovimientos passes @Almacen, @Caja and @FechaPago, while DSDetalleMovimientosCompras
' passes only @Almacen and @FechaPago. Parameters stay on the command, so later procedures also
' receive those added earlier.
Imports System.Data.OleDb
Namespace clsGARLERA7N
Public Class clsDSDetalleMovimientos
    Function DSDetalleMovimientos(BDD As String, SVR As String, Almacen As Integer, Caja As Integer, Fecha As Date) As DataSet
        Dim objds = New DataSet
        Dim objdbconexion = New OleDbConnection
        Dim dsReporte As DataSet
        gBDD = BDD
        gSVR = SVR
        Call PrepararConexion(objdbconexion)
        Using conSQL As New OleDbConnection(objdbconexion.ConnectionString)
            Dim daSQL As New OleDbDataAdapter
            Dim cmdSQL As New OleDbCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            'Encabezado
            cmdSQL.CommandText = "sp_EncabezadoDeReportes"
            cmdSQL.Parameters.AddWithValue("@Almacen", Almacen)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Encabezado")

            'Caratula
            cmdSQL.CommandText = "sp_CaratulaDeMovimientos"
            cmdSQL.Parameters.AddWithValue("@Caja", Caja)
            ' The date goes in as @FechaPago, not @Fecha. Ventas, Abonos and Servicios then run
            ' with all three parameters.
            cmdSQL.Parameters.AddWithValue("@FechaPago", Fecha)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Caratula")

            'Ventas
            cmdSQL.CommandText = "sp_DetalleDeMovimientosVentas"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Ventas")

            'Abonos
            cmdSQL.CommandText = "sp_DetalleDeMovimientosAbonos"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Abonos")

            'Servicios
            cmdSQL.CommandText = "sp_DetalleDeMovimientosServicios"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Servicios")

            ' dsReporte is the same DataSet object as objds; it is assigned inside the Using block
            ' and returned after it.
            dsReporte = objds

        End Using
        Return dsReporte
    End Function
    ''' <summary>
    ''' Same pattern as DSDetalleMovimientos but without a register number, producing the
    ''' Encabezado, Compras and Pagos tables.
    ''' </summary>
    Function DSDetalleMovimientosCompras(BDD As String, SVR As String, Almacen As Integer, Fecha As Date) As DataSet
        Dim objds = New DataSet
        Dim objdbconexion = New OleDbConnection
        Dim dsReporte As DataSet
        gBDD = BDD
        gSVR = SVR
        Call PrepararConexion(objdbconexion)
        Using conSQL As New OleDbConnection(objdbconexion.ConnectionString)
            Dim daSQL As New OleDbDataAdapter
            Dim cmdSQL As New OleDbCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            'Encabezado
            cmdSQL.CommandText = "sp_EncabezadoDeReportes"
            cmdSQL.Parameters.AddWithValue("@Almacen", Almacen)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Encabezado")

            'Compras
            cmdSQL.CommandText = "sp_DetalleDeMovimientosCompras"
            ' Encabezado ran with @Almacen alone. Compras and Pagos receive @Almacen and
            ' @FechaPago, and no @Caja is sent.
            cmdSQL.Parameters.AddWithValue("@FechaPago", Fecha)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Compras")

            'Pagos
            cmdSQL.CommandText = "sp_DetalleDeMovimientosPagos"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(objds, "Pagos")

            dsReporte = objds

        End Using
        Return dsReporte
    End Function
End Class
End Namespace
