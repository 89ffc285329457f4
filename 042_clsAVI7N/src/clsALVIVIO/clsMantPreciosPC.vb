' Maintains per-client price assignments through stored procedures that delete all of a client's
' assignments, delete one by product, or add one. It also builds a two-table report DataSet. The
' three maintenance methods follow the usual path of shared gBDD and gSVR, PrepararConexion,
' PrepararComandoPA, parameters and AbrirConexion. They return a reader opened without
' CommandBehavior.CloseConnection. The report method keeps one connection open, runs two
' procedures in turn and loads each result into its own table before closing it.
Namespace clsALVIVIO
Public Class clsMantPreciosPC

    Public Function EliminarPreciosPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer) As OleDb.OleDbDataReader
        'Funcion para borrar los precios asignados por cliente
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_EliminarPreciosAsignadosPorCliente")
        cmmAuxiliar.Parameters.AddWithValue("@Cliente", Cliente)
        AbrirConexion(cnnConsulta)

        ' Plain ExecuteReader: closing the returned reader leaves cnnConsulta open, since
        ' CommandBehavior.CloseConnection is not requested.
        Return cmmAuxiliar.ExecuteReader
    End Function

    Public Function EliminarPrecioPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal Producto As Object) As OleDb.OleDbDataReader
        'Funcion para borrar los precios asignados para un cliente y producto especifico
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_EliminarPrecioAsignadoPorCliente")
        cmmAuxiliar.Parameters.AddWithValue("@Cliente", Cliente)
        ' Producto is Object, so a caller can pass DBNull.Value; ADO.NET does not send a parameter
        ' whose value is Nothing as SQL NULL.
        cmmAuxiliar.Parameters.AddWithValue("@Producto", Producto)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader
    End Function


    ''' <summary>
    ''' Adds an assignment linking Cliente and Producto to price list Lista; CodigoAlterno and
    ''' Usuario are Object so they can carry DBNull.Value.
    ''' </summary>
    Public Function AgregarPrecioAsignadoPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal Producto As String, ByVal CodigoAlterno As Object, ByVal Lista As Integer, ByVal Usuario As Object) As OleDb.OleDbDataReader
        'Funcion para asignar un precio a un cliente y producto especifico
        Dim cnnConsulta As New OleDb.OleDbConnection
        Dim cmmAuxiliar As New OleDb.OleDbCommand

        'Limpiar las variables 
        cnnConsulta = Nothing
        cmmAuxiliar = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnnConsulta)
        PrepararComandoPA(cnnConsulta, cmmAuxiliar, "sp_AgregarPrecioAsignadoPorCliente")
        cmmAuxiliar.Parameters.AddWithValue("@Cliente", Cliente)
        cmmAuxiliar.Parameters.AddWithValue("@Producto", Producto)
        cmmAuxiliar.Parameters.AddWithValue("@CodigoAlterno", CodigoAlterno)
        cmmAuxiliar.Parameters.AddWithValue("@Lista", Lista)
        cmmAuxiliar.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnnConsulta)

        Return cmmAuxiliar.ExecuteReader
    End Function

    'Funcion con Dataset
    Public Function RSClientesConPrecioAsignadoPorProductoDS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Cliente As Integer, ByVal Producto As Object, ByVal Moneda As Object, ByVal Fecha As Object) As DataSet
        'Pasa el resultado a Dataset
        Dim Reporte As New DataSet
        Dim cnnReportes As New OleDb.OleDbConnection
        Dim cmmReportes As New OleDb.OleDbCommand

        ' Both tables exist before any load, so a report with no header or client rows still has
        ' Encabezado and Clientes tables, only empty.
        Reporte.Tables.Add("Encabezado")
        Reporte.Tables.Add("Clientes")

        'Preparar la conexión
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnnReportes)
        ' One open connection serves both procedures. It is closed before the DataSet is
        ' returned.
        AbrirConexion(cnnReportes)

        'Ejecutar para obtener el encabezado del reporte
        PrepararComandoPA(cnnReportes, cmmReportes, "sp_EncabezadoDeReportes")
        cmmReportes.Parameters.AddWithValue("@Almacen", Almacen)
        ' Each reader is disposed at the end of its Using block before the next procedure runs,
        ' because while an OleDbDataReader is open its connection is busy serving it and can run
        ' no other command.
        Using Drd As OleDb.OleDbDataReader = cmmReportes.ExecuteReader
            If Drd.HasRows Then
                ' Load takes both columns and rows from the reader; when HasRows is False the load
                ' is skipped and the table keeps no columns.
                Reporte.Tables("Encabezado").Load(Drd)
            End If
        End Using

        'Ejecutar el procedimiento para obtener los clientes del reporte
        PrepararComandoPA(cnnReportes, cmmReportes, "sp_ClientesConPrecioAsignadoPorProducto")
        cmmReportes.Parameters.AddWithValue("@Almacen", Almacen)
        cmmReportes.Parameters.AddWithValue("@Cliente", Cliente)
        cmmReportes.Parameters.AddWithValue("@Producto", Producto)
        cmmReportes.Parameters.AddWithValue("@Moneda", Moneda)
        cmmReportes.Parameters.AddWithValue("@Fecha", Fecha)
        Using Drd2 As OleDb.OleDbDataReader = cmmReportes.ExecuteReader
            If Drd2.HasRows Then
                Reporte.Tables("Clientes").Load(Drd2)
            End If
        End Using
        CerrarConexion(cnnReportes)

        ' The returned DataSet is disconnected, so the caller has nothing to close.
        Return Reporte
    End Function

End Class
End Namespace
