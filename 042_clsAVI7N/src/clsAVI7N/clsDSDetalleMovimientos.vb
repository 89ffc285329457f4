Imports System.Data.OleDb
Namespace clsAVI7N
''' <summary>
''' Builds the data sets for the daily movement reports: one for a cash register's sales, payments
''' and services on a date, and one for a warehouse's purchases and supplier payments on a date.
''' Each method fills named tables from stored procedures and returns the DataSet. Callers find each
''' result by the table name passed to Fill.
''' </summary>
Public Class clsDSDetalleMovimientos
    Public Function DSDetalleMovimientos(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                         ByVal Caja As Integer, ByVal Fecha As Date) As DataSet

        Dim myDS As New DataSet
        Dim cnn As New OleDbConnection

        ' The global server and database names are set before PrepararConexion runs. The
        ' connection cnn is never opened here; it only lends its ConnectionString to the
        ' connections created below.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_EncabezadoDeReportes"
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            DA.SelectCommand = cmd
            ' Fill opens the closed connection, runs the procedure and closes it again. If a table
            ' with this name already exists, the rows are appended to it instead of replacing it.
            DA.Fill(myDS, "Encabezado")

            cmd.CommandText = "sp_CaratulaDeMovimientos"
            ' Parameters are added to the same command and never cleared. So this procedure and
            ' the three after it are all called with Almacen, Caja and Fecha, in the order they
            ' were added.
            cmd.Parameters.AddWithValue("@Caja", Caja)
            cmd.Parameters.AddWithValue("@FechaPago", Fecha)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Caratula")

            cmd.CommandText = "sp_DetalleDeMovimientosVentas"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Ventas")

            cmd.CommandText = "sp_DetalleDeMovimientosAbonos"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Abonos")

            cmd.CommandText = "sp_DetalleDeMovimientosServicios"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Servicios")
        End Using

        ' A separate command is built here so the pending-payments procedure receives only the
        ' date, not the warehouse and register added above.
        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_AbonosPorRecibirPorFecha"
            cmd.Parameters.AddWithValue("@Fecha", Fecha)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "AbonosPR")
        End Using

        Return myDS
    End Function

    Public Function DSDetalleMovimientosCompras(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer,
                                         ByVal Fecha As Date) As DataSet
        Dim myDS As New DataSet
        Dim cnn As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_EncabezadoDeReportes"
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Encabezado")

            cmd.CommandText = "sp_DetalleDeMovimientosCompras"
            ' Compras and Pagos are both called with Almacen and then Fecha, because both share
            ' this command.
            cmd.Parameters.AddWithValue("@FechaPago", Fecha)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Compras")

            cmd.CommandText = "sp_DetalleDeMovimientosPagos"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Pagos")

            Return myDS
        End Using
    End Function
End Class
End Namespace
