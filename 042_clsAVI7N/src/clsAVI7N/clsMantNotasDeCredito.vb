Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports System.DateTime

Namespace clsAVI7N

''' <summary>
''' Every public method takes the database and server names as BDD and SVR and copies them into the
''' shared gBDD and gSVR before building its connection, so the most recent call decides those
''' shared values for any code that reads them afterwards.
''' </summary>
Public Class clsMantNotasDeCredito

    '***************************************************************
    '                      SP, CONSULTAS Y COMANDOS
    '***************************************************************

    Public Function GrabarNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal Fecha As Object, ByVal Hora As Object, ByVal Almacen As Integer, ByVal Cliente As Object, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal Usuario As Object) As OleDbDataReader

        Dim datosReader As OleDbDataReader

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        ' PrepararConexion runs only after gBDD and gSVR are assigned. The same order is repeated
        ' in every reader-returning method below: set those values, prepare the connection,
        ' prepare the command, add the parameters, open, then execute.
        PrepararConexion(sqlconexion)

        'Luego preparamos el comando con todo lo necesario
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_GrabarNotaDeCredito")

        ' OLE DB binds parameters by position, not by name, so these must stay in the order the
        ' procedure declares them. Fecha, Hora, Cliente, Moneda and Usuario are Object, so a
        ' caller can pass either a typed value or DBNull.Value unchanged.
        With sqlcomando.Parameters
            .AddWithValue("@Descripcion", Descripcion)
            .AddWithValue("@Fecha", Fecha)
            .AddWithValue("@Hora", Hora)
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Cliente", Cliente)
            .AddWithValue("@Moneda", Moneda)
            .AddWithValue("@TipoCambio", TipoCambio)
            .AddWithValue("@Usuario", Usuario)
        End With

        AbrirConexion(sqlconexion)
        ' The reader is returned unread with its connection still open, and the caller consumes
        ' whatever rows sp_GrabarNotaDeCredito selects.
        datosReader = sqlcomando.ExecuteReader(CommandBehavior.CloseConnection)
        Return datosReader

    End Function

    ''' <summary>
    ''' Sends new header values for the existing note IdNDC. Unlike the create call, it passes no
    ''' warehouse, currency or exchange rate to sp_RegrabarNotaDeCredito.
    ''' </summary>
    Public Function RegrabarDatosNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal IdNDC As Integer, ByVal Descripcion As String, ByVal Fecha As Object, ByVal Hora As Object, ByVal Cliente As Object, ByVal Usuario As Object) As OleDbDataReader

        Dim datosReader As OleDbDataReader

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(sqlconexion)

        'Luego preparamos el comando con todo lo necesario
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_RegrabarNotaDeCredito")

        With sqlcomando.Parameters
            .AddWithValue("@IdNDC", IdNDC)
            .AddWithValue("@Descripcion", Descripcion)
            .AddWithValue("@Fecha", Fecha)
            .AddWithValue("@Hora", Hora)
            .AddWithValue("@Cliente", Cliente)
            .AddWithValue("@Usuario", Usuario)
        End With

        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader(CommandBehavior.CloseConnection)
        Return datosReader

    End Function

    ''' <summary>
    ''' Adds one returned line to note IdNDC by linking it to sale header IdVentaE and sale line
    ''' IdVentaD with the returned quantity. The caller supplies the update timestamp; it is not
    ''' taken from the clock here.
    ''' </summary>
    Public Function GrabarNotaDeCreditoDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdNDC As Integer, ByVal IdVentaE As Integer, ByVal IdVentaD As Integer, ByVal CantidadDevuelta As Decimal, ByVal Usuario As Object, ByVal FechaDeActualizacion As DateTime) As OleDbDataReader

        Dim datosReader As OleDbDataReader

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(sqlconexion)

        'Luego preparamos el comando con todo lo necesario
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_GrabarNotaDeCreditoDetalle")

        With sqlcomando.Parameters
            ' The argument IdNDC is sent under the name @IdNDCE, and with positional OLE DB
            ' binding only its first position matters.
            .AddWithValue("@IdNDCE", IdNDC)
            .AddWithValue("@IdVentaE", IdVentaE)
            .AddWithValue("@IdVentaD", IdVentaD)
            .AddWithValue("@CantidadDevuelta", CantidadDevuelta)
            .AddWithValue("@Usuario", Usuario)
            .AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        End With

        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader(CommandBehavior.CloseConnection)
        Return datosReader

    End Function

    ''' <summary>
    ''' Operacion is a Long, so the operation number is sent as a 64-bit integer along with Almacen
    ''' and Caja.
    ''' </summary>
    Public Function AplicarNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal NotaDeCredito As Integer, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDbDataReader

        Dim datosReader As OleDbDataReader

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(sqlconexion)

        'Luego preparamos el comando con todo lo necesario
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_AplicarNotaDeCredito")

        ' The order is note, Almacen, Caja, Operacion, and it must match sp_AplicarNotaDeCredito's
        ' declared order because binding is positional.
        With sqlcomando.Parameters
            .AddWithValue("@NotaDeCredito", NotaDeCredito)
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@Operacion", Operacion)
        End With

        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader(CommandBehavior.CloseConnection)
        Return datosReader

    End Function

    ''' <summary>
    ''' This method takes the warehouse before the note number, the reverse of AplicarNotaDeCredito,
    ''' and the parameters below follow that same reversed order.
    ''' </summary>
    Public Function CancelarNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal NotaDeCredito As Integer) As OleDbDataReader

        Dim datosReader As OleDbDataReader

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(sqlconexion)

        'Luego preparamos el comando con todo lo necesario
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_CancelarNotaDeCredito")

        With sqlcomando.Parameters
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@NotaDeCredito", NotaDeCredito)
        End With

        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader(CommandBehavior.CloseConnection)
        Return datosReader

    End Function

    ''' <summary>
    ''' Cliente is an Integer here, while the write methods take Cliente as Object, so this lookup
    ''' cannot be given DBNull.
    ''' </summary>
    Public Function NDCVigentesPorCliente(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer) As OleDbDataReader

        Dim datosReader As OleDbDataReader

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(sqlconexion)

        'Luego preparamos el comando con todo lo necesario
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_NDCVigentesPorCliente")

        With sqlcomando.Parameters
            .AddWithValue("@Cliente", Cliente)
        End With

        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader(CommandBehavior.CloseConnection)
        Return datosReader

    End Function

    ''' <summary>
    ''' Unlike the other lookups, this one loads the results into a DataSet. Header rows go to table
    ''' NDCE and line rows to NDCD, and both queries use the same NotaDeCredito value.
    ''' </summary>
    Public Function DatosNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal NotaDeCredito As Integer) As DataSet

        Dim datosReader As OleDbDataReader
        Dim DataSetVE As New DataSet

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR

        'Obtenemos Datos de la Cabecera
        PrepararConexion(sqlconexion)
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_ObtieneNotaDeCreditoE")
        sqlcomando.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader()

        ' A table is added only when the procedure returned rows. A note with no header or no
        ' lines therefore yields a DataSet without NDCE or NDCD, so callers must check
        ' Tables.Contains before indexing by name.
        If datosReader.HasRows Then
            DataSetVE.Tables.Add("NDCE")
            DataSetVE.Tables("NDCE").Load(datosReader)
        End If
        datosReader.Close()
        sqlconexion.Close()

        'Obtenemos Datos Detalle
        PrepararConexion(sqlconexion)
        ' The detail query reuses the same connection and command objects instead of creating new
        ' ones.
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_ObtieneNotaDeCreditoD")
        sqlcomando.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader()

        If datosReader.HasRows Then
            DataSetVE.Tables.Add("NDCD")
            DataSetVE.Tables("NDCD").Load(datosReader)
        End If
        datosReader.Close()
        sqlconexion.Close()

        ' An unknown note number gives an empty DataSet with no tables at all.
        Return DataSetVE

    End Function

    ''' <summary>
    ''' Funcion is passed through as text for sp_ActualizaCantidadDeProductoDevuelto to interpret.
    ''' Cantidad goes first, and Almacen, Caja, Operacion, Producto and Secuencia follow Funcion in
    ''' that order.
    ''' </summary>
    Public Function ActualizarCantidadDevuelta(ByVal BDD As String, ByVal SVR As String, ByVal Cantidad As Decimal, ByVal Funcion As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Producto As String, ByVal Secuencia As Integer) As OleDbDataReader

        Dim datosReader As OleDbDataReader

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(sqlconexion)

        'Luego preparamos el comando con todo lo necesario
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_ActualizaCantidadDeProductoDevuelto")

        With sqlcomando.Parameters
            .AddWithValue("@Cantidad", Cantidad)
            .AddWithValue("@Funcion", Funcion)
            .AddWithValue("@Almacen", Almacen)
            .AddWithValue("@Caja", Caja)
            .AddWithValue("@Operacion", Operacion)
            .AddWithValue("@Producto", Producto)
            .AddWithValue("@Secuencia", Secuencia)
        End With

        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader(CommandBehavior.CloseConnection)
        Return datosReader

    End Function

    ''' <summary>
    ''' Only IdNDC is passed, so any effect on the note's lines is left to sp_BorraNotaDeCredito.
    ''' </summary>
    Public Function BorrarNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal IdNDC As Integer) As OleDbDataReader

        Dim datosReader As OleDbDataReader

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(sqlconexion)

        'Luego preparamos el comando con todo lo necesario
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_BorraNotaDeCredito")
        sqlcomando.Parameters.AddWithValue("@IdNDC", IdNDC)

        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader(CommandBehavior.CloseConnection)
        Return datosReader

    End Function

    '***************************************************************
    '                      VARIAS 
    '***************************************************************

    Public Function BuscarNotasDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal ClienteNombre As Object, ByVal FechaDesde As Object, ByVal FechaHasta As Object) As OleDbDataReader

        Dim datosReader As OleDbDataReader
        ' Vendedor is never assigned, so @Vendedor is always sent as Nothing from here and callers
        ' have no way to set it.
        Dim Vendedor As Object = Nothing

        Dim sqlconexion As New OleDbConnection()
        Dim sqlcomando As New OleDbCommand

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(sqlconexion)

        'Luego preparamos el comando con todo lo necesario
        PrepararComandoPA(sqlconexion, sqlcomando, "sp_BuscarNotasDeCredito")

        ' The positional order is Cliente, Vendedor, FechaDesde, FechaHasta. ClienteNombre fills
        ' the Cliente slot, and each date may be a value or DBNull.Value as the caller chooses.
        With sqlcomando.Parameters
            .AddWithValue("@Cliente", ClienteNombre)
            .AddWithValue("@Vendedor", Vendedor)
            .AddWithValue("@FechaDesde", FechaDesde)
            .AddWithValue("@FechaHasta", FechaHasta)
        End With

        AbrirConexion(sqlconexion)
        datosReader = sqlcomando.ExecuteReader(CommandBehavior.CloseConnection)
        Return datosReader

    End Function

    '***************************************************************
    '               Obtener DataSets Para Reportes 
    '***************************************************************

    Public Function DSNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal NotaDeCredito As Integer) As DataSet

        ' Membrete and Leyenda start at 0 and stay 0 when the warehouse has no configuration row,
        ' so the letterhead and legend queries still run with 0 as their id.
        Dim DataSetDCO As New DataSet
        Dim Membrete As Integer = 0
        Dim Leyenda As Integer = 0

        Dim sqlconexion As New OleDbConnection()

        'Primero preparamos la conexion
        gBDD = BDD
        gSVR = SVR
        ' Only the connection string prepared here is used. Each table below is filled over its
        ' own new OleDbConnection built from it.
        PrepararConexion(sqlconexion)

        'Lo primero que hacemos es conseguir los IDs de Membrete y Leyenda
        Using con As New OleDbConnection(sqlconexion.ConnectionString)
            ' Fill opens the closed connection itself and closes it afterwards, and Using disposes
            ' it, so no explicit Open is needed. Every query in this method uses a CommandTimeout
            ' of 60 seconds.
            Dim daDSN As New OleDbDataAdapter()
            Dim comDSN As New OleDbCommand() With {.Connection = con, .CommandType = CommandType.StoredProcedure, .CommandTimeout = 60, .CommandText = "sp_ConfiguracionNDCXAlmacen"}
            comDSN.Parameters.AddWithValue("@Almacen", Almacen)
            daDSN.SelectCommand = comDSN
            daDSN.Fill(DataSetDCO, "Configuracion")
        End Using

        ' Both checks are needed: Fill creates no Configuracion table when the procedure returns
        ' no result set, and an empty table has no row 0.
        If DataSetDCO.Tables.Contains("Configuracion") AndAlso DataSetDCO.Tables("Configuracion").Rows.Count > 0 Then

            Dim ConfiguracionDSN As DataRow
            ConfiguracionDSN = DataSetDCO.Tables("Configuracion").Rows(0)

            ' Only the first configuration row is read, and both columns must hold values
            ' convertible to Integer. For example, IdMembreteNDC 3 and IdLeyendaNDC 5 make the
            ' next two queries send @Membrete = 3 and @Leyenda = 5.
            Membrete = ConfiguracionDSN("IdMembreteNDC")
            Leyenda = ConfiguracionDSN("IdLeyendaNDC")

        End If

        'TABLA DE MEMBRETES
        Using con As New OleDbConnection(sqlconexion.ConnectionString)
            Dim daMBR As New OleDbDataAdapter()
            Dim comMBR As New OleDbCommand() With {.Connection = con, .CommandType = CommandType.StoredProcedure, .CommandTimeout = 60, .CommandText = "sp_DatosMembrete"}
            ' Membrete comes from the configuration lookup above, so this query must run after it.
            comMBR.Parameters.AddWithValue("@Membrete", Membrete)
            daMBR.SelectCommand = comMBR
            daMBR.Fill(DataSetDCO, "Membrete")
        End Using

        'TABLA DE LEYENDAS
        Using con As New OleDbConnection(sqlconexion.ConnectionString)
            Dim daLEY As New OleDbDataAdapter()
            Dim comLEY As New OleDbCommand() With {.Connection = con, .CommandType = CommandType.StoredProcedure, .CommandTimeout = 60, .CommandText = "sp_DatosLeyenda"}
            comLEY.Parameters.AddWithValue("@Leyenda", Leyenda)
            daLEY.SelectCommand = comLEY
            daLEY.Fill(DataSetDCO, "Leyenda")
        End Using

        'TABLA DE NOTA DE CREDITO
        Using con2 As New OleDbConnection(sqlconexion.ConnectionString)
            ' The note is fetched by NotaDeCredito alone; Almacen only chose the letterhead and
            ' legend configuration.
            Dim daCOT As New OleDbDataAdapter()
            Dim comCOT As New OleDbCommand() With {.Connection = con2, .CommandType = CommandType.StoredProcedure, .CommandTimeout = 60, .CommandText = "sp_NotasDeCreditoDatosCompletos"}
            comCOT.Parameters.AddWithValue("@NotaDeCredito", NotaDeCredito)
            daCOT.SelectCommand = comCOT
            daCOT.Fill(DataSetDCO, "NotaDeCredito")
        End Using

        ' The returned DataSet holds up to four tables named Configuracion, Membrete, Leyenda and
        ' NotaDeCredito, and the configuration table stays in the set alongside the report data.
        Return DataSetDCO

    End Function

End Class

End Namespace
