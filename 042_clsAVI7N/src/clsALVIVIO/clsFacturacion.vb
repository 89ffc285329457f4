Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Data.SqlClient

Namespace clsALVIVIO
Public Class clsFacturacion

    ''' <summary>
    ''' Builds the sale dataset for stamping. Callers read the table names (Venta, VentaDetalle,
    ''' Cliente, Almacen and the rest), so renaming one breaks them. The sale must exist, because
    ''' Cliente and Almacen are read from the first Venta row.
    ''' </summary>
    Public Function DSDatosParaFacturar(ByVal BDD As String, ByVal SVR As String, ByVal IdVenta As Integer) As DataSet

        Dim DSR As New DataSet 'Dataset regresado por la funcion
        Dim Cnn As New OleDbConnection
        Dim CnnSAT As New OleDbConnection


        ' The server and database travel in the shared fields gSVR and gBDD rather than as
        ' parameters, so they are assigned before any connection is prepared.
        gSVR = SVR
        gBDD = BDD
        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(Cnn)
        PrepararConexionSAT(CnnSAT)


        ' Fill opens and closes the connection itself, so no explicit Open is needed.
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            ' Sixty seconds, which is double the OleDbCommand default of 30.
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosVenta"
            ' The command is reused, so every procedure in this block receives @IdVenta as its
            ' first and only argument. OleDb binds stored-procedure parameters by position, not by
            ' name.
            CMM.Parameters.AddWithValue("@IdVenta", IdVenta)
            DtAdp.SelectCommand = CMM

            ' Each Fill uses a new table name. Reusing a name would add rows to the existing table
            ' instead of creating a separate one.
            DtAdp.Fill(DSR, "Venta")


            CMM.CommandText = "sp_DatosVentaDetalle"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "VentaDetalle")

            CMM.CommandText = "sp_DatosUUIDRelacionados"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "UUIDRelacionados")

            CMM.CommandText = "sp_DatosVentaDetalleImpuestos"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "VentaImpuestos")

            CMM.CommandText = "sp_DatosAduanaPorConcepto"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "AduanaXConcepto")

            'Nuevo CFDI 3.3
            CMM.CommandText = "sp_DatosPartePorConcepto"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "ParteXConcepto")

            CMM.CommandText = "sp_DatosInformacionAduanaPorParte"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "AduanaXParte")

            'Datos del Complemento de Pagos
            CMM.CommandText = "sp_DatosPago"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "DatosPago")

            'Nuevos requerimientos complemento 2.0 (Monedas Extrajeras)
            CMM.CommandText = "sp_DatosMonedaExtranjeraDePago"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "MonedasDePago")

            CMM.CommandText = "sp_DatosDocumentosDePago"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "DocumentosPago")

        End Using

        'Obtenemos la informacion del cliente
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosCliente"
            ' This throws if sp_DatosVenta returned no row, so this block must run after the Venta
            ' fill.
            CMM.Parameters.AddWithValue("@Cliente", DSR.Tables("Venta").Rows(0).Item("Cliente"))
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "Cliente")

        End Using

        'Obtenemos la informacion del almacen 
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar
            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosAlmacen"
            CMM.Parameters.AddWithValue("@Almacen", DSR.Tables("Venta").Rows(0).Item("Almacen"))
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "Almacen")

        End Using

        Return DSR

    End Function

    ''' <summary>
    ''' Only the store data is loaded for cancellation. No sale tables are filled.
    ''' </summary>
    Public Function DSDatosParaCancelar(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As DataSet

        Dim DSR As New DataSet 'Dataset regresado por la funcion
        Dim Cnn As New OleDbConnection


        gSVR = SVR
        gBDD = BDD
        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(Cnn)


        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar
            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosAlmacen"
            CMM.Parameters.AddWithValue("@Almacen", Almacen)
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "Almacen")

        End Using

        Return DSR

    End Function

    ''' <summary>Obtiene información sP.</summary>
    ''' <param name="BDD">Base de datos donde realizar la consulta.</param>
    ''' <param name="SVR">Servidor de donde se obtendrá la información.</param>
    ''' <param name="PageSize">cantidad de registros por página a obtener. Numberic.</param>
    ''' <param name="PageNumber">número de página a obtener. Numeric.</param>
    ''' <param name="PageCount">Variable enviada por referencia donde se almacena el número total de páginas</param>
    ''' <param name="Receptor">Cliente a conciliar. Integer.</param>
    ''' <returns>DataSet</returns>
    Public Function DSFacturasEmitidasPorReceptorV(ByVal BDD As String, ByVal SVR As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByRef PageCount As Integer, ByVal Receptor As Integer) As DataSet

        Dim DSR As New DataSet 'Dataset regresado por la funcion
        Dim Cnn As New OleDbConnection


        gSVR = SVR
        gBDD = BDD

        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(Cnn)

        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_FacturasEmitidasPorReceptorV"
            ' Parameters are positional, so the procedure must declare them in this Add order:
            ' PageSize, PageNumber, PageCount, Receptor. The incoming PageCount only gives the
            ' output parameter its Integer type, since an Output parameter sends no value.
            CMM.Parameters.AddWithValue("@PageSize", PageSize)
            CMM.Parameters.AddWithValue("@PageNumber", PageNumber)
            '@PageCount siempre debe de ser la última variable del store procedure y debe de ser argumento de salida
            CMM.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            CMM.Parameters.AddWithValue("@Receptor", Receptor)
            DtAdp.SelectCommand = CMM

            ' The output value is available only after Fill has read all results, so PageCount is
            ' read after this call. If the procedure leaves @PageCount null, assigning it to the
            ' Integer argument throws.
            DtAdp.Fill(DSR, "UUIDs")

            'Mandar llamar el paramatro de salida del store procedure
            PageCount = DtAdp.SelectCommand.Parameters.Item("@PageCount").Value

        End Using

        Return DSR

    End Function

    ''' <summary>Obtiene información sP.</summary>
    ''' <param name="BDD">Base de datos donde realizar la consulta.</param>
    ''' <param name="SVR">Servidor de donde se obtendrá la información.</param>
    ''' <param name="PageSize">cantidad de registros por página a obtener. Numberic.</param>
    ''' <param name="PageNumber">número de página a obtener. Numeric.</param>
    ''' <param name="PageCount">Variable enviada por referencia donde se almacena el número total de páginas</param>
    ''' <param name="Receptor">Cliente a conciliar. Integer.</param>
    ''' <returns>DataSet</returns>
    Public Function DSFacturasEmitidasPorReceptorC(ByVal BDD As String, ByVal SVR As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByRef PageCount As Integer, ByVal Receptor As Integer) As DataSet

        Dim DSR As New DataSet 'Dataset regresado por la funcion
        Dim Cnn As New OleDbConnection


        gSVR = SVR
        gBDD = BDD

        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(Cnn)

        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            ' The parameter order and PageCount handling are the same as in
            ' DSFacturasEmitidasPorReceptorV.
            CMM.CommandText = "sp_FacturasEmitidasPorReceptorC"
            CMM.Parameters.AddWithValue("@PageSize", PageSize)
            CMM.Parameters.AddWithValue("@PageNumber", PageNumber)
            '@PageCount siempre debe de ser la última variable del store procedure y debe de ser argumento de salida
            CMM.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            CMM.Parameters.AddWithValue("@Receptor", Receptor)
            DtAdp.SelectCommand = CMM

            DtAdp.Fill(DSR, "UUIDs")

            'Mandar llamar el paramatro de salida del store procedure
            PageCount = DtAdp.SelectCommand.Parameters.Item("@PageCount").Value

        End Using

        Return DSR

    End Function

    ''' <summary>Obtiene información sP.</summary>
    ''' <param name="BDD">Base de datos donde realizar la consulta.</param>
    ''' <param name="SVR">Servidor de donde se obtendrá la información.</param>
    ''' <param name="PageSize">cantidad de registros por página a obtener. Numberic.</param>
    ''' <param name="PageNumber">número de página a obtener. Numeric.</param>
    ''' <param name="PageCount">Variable enviada por referencia donde se almacena el número total de páginas</param>
    ''' <param name="Receptor">Cliente a conciliar. Integer.</param>
    ''' <returns>DataSet</returns>
    Public Function DSFacturasPorEmisorYReceptorPPD(ByVal BDD As String, ByVal SVR As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByRef PageCount As Integer, ByVal Receptor As Integer) As DataSet

        Dim DSR As New DataSet 'Dataset regresado por la funcion
        Dim Cnn As New OleDbConnection


        gSVR = SVR
        gBDD = BDD

        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(Cnn)

        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            ' The parameter order and PageCount handling are the same as in
            ' DSFacturasEmitidasPorReceptorV.
            CMM.CommandText = "sp_FacturasPorEmisorYReceptorPPD"
            CMM.Parameters.AddWithValue("@PageSize", PageSize)
            CMM.Parameters.AddWithValue("@PageNumber", PageNumber)
            '@PageCount siempre debe de ser la última variable del store procedure y debe de ser argumento de salida
            CMM.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            CMM.Parameters.AddWithValue("@Receptor", Receptor)
            DtAdp.SelectCommand = CMM

            DtAdp.Fill(DSR, "UUIDs")

            'Mandar llamar el paramatro de salida del store procedure
            PageCount = DtAdp.SelectCommand.Parameters.Item("@PageCount").Value

        End Using

        Return DSR

    End Function

    ''' <summary>
    ''' Same shape as DSDatosParaFacturar, but for a quote. The quote must exist, because Cliente
    ''' and Almacen come from its first row.
    ''' </summary>
    Public Function DSDatosParaTraslado(ByVal BDD As String, ByVal SVR As String, ByVal IdCotizacion As Integer, ByVal Consecutivo As Integer) As DataSet

        Dim DSR As New DataSet 'Dataset regresado por la funcion
        Dim Cnn As New OleDbConnection
        Dim CnnSAT As New OleDbConnection


        gSVR = SVR
        gBDD = BDD
        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(Cnn)
        PrepararConexionSAT(CnnSAT)


        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosCotizacion"
            ' All three procedures in this block share this single parameter, passed by position.
            CMM.Parameters.AddWithValue("@IdCotizacion", IdCotizacion)
            DtAdp.SelectCommand = CMM

            DtAdp.Fill(DSR, "Cotizacion")


            CMM.CommandText = "sp_DatosCotizacionDetalle"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "CotizacionDetalle")

            CMM.CommandText = "sp_DatosCotizacionDetalleImpuestos"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "CotizacionImpuestos")

        End Using

        'Obtenemos la informacion del cliente
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosCliente"
            ' This throws if sp_DatosCotizacion returned no row.
            CMM.Parameters.AddWithValue("@Cliente", DSR.Tables("Cotizacion").Rows(0).Item("Cliente"))
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "Cliente")

        End Using

        'Obtenemos la informacion del almacen 
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar
            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosAlmacen"
            CMM.Parameters.AddWithValue("@Almacen", DSR.Tables("Cotizacion").Rows(0).Item("Almacen"))
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "Almacen")

        End Using

        Return DSR

    End Function

    ''' <summary>
    ''' Builds payment-complement data for one installment of a credit. If no credit row matches,
    ''' Almacen, Caja, Operacion and Cliente stay 0, and the later procedures still run with those
    ''' zeros.
    ''' </summary>
    Public Function DSDatosParaFacturar40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As DataSet

        Dim DSR As New DataSet 'Dataset regresado por la funcion
        Dim Cnn As New OleDbConnection
        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim Operacion As Long = 0
        Dim Cliente As Integer = 0
        gBDD = BDD
        gSVR = SVR

        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(Cnn)
  
        'Datos del crédito 
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            ' This runs before @NumeroDeAbono is added, so this procedure receives only @Credito.
            CMM.CommandText = "sp_ConsultaCuentasPorCobrarXCredito"
            CMM.Parameters.AddWithValue("@Credito", Credito)
            DtAdp.SelectCommand = CMM

            DtAdp.Fill(DSR, "DatosCredito")

            'Datos de UUIDRelacionados 
            CMM.CommandText = "sp_DatosUUIDRelacionados40PPD"
            ' The parameter list keeps growing, so from here on every procedure in this block
            ' receives @Credito and then @NumeroDeAbono, in that order.
            CMM.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "UUIDRelacionados")

            'Datos del Complemento de Pagos
            CMM.CommandText = "sp_DatosPago40PPD"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "DatosPago")

            CMM.CommandText = "sp_ConsultaCobrosXCreditoYNumeroDeAbono"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "DatosCobro")

            'Nuevos requerimientos complemento 2.0 (Monedas Extrajeras)
            CMM.CommandText = "sp_DatosMonedaExtranjeraDePago40PPD"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "MonedasDePago")

            CMM.CommandText = "sp_DatosDocumentosDePago40PPD"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "DocumentosPago")

        End Using

        'Validamos si existe al menos un movimiento de crédito que coincida
        If DSR.Tables("DatosCredito").Rows.Count > 0 Then
            'obtenemos el almacen, la caja, la operacion y el cliente 
            Almacen = DSR.Tables("DatosCredito").Rows(0).Item("Almacen").ToString.Trim
            ' These values pass through ToString.Trim and then an implicit numeric conversion. A
            ' null or non-numeric column throws instead of leaving 0.
            Caja = DSR.Tables("DatosCredito").Rows(0).Item("Caja").ToString.Trim
            ' Operacion is Long, so AddWithValue later sends it as a 64-bit integer.
            Operacion = DSR.Tables("DatosCredito").Rows(0).Item("Operacion").ToString.Trim
            Cliente = DSR.Tables("DatosCredito").Rows(0).Item("Cliente").ToString.Trim
        End If

        'Obtenemos la informacion del almacen y de la venta origen
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP

            Dim CMM As New OleDbCommand

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosAlmacen"
            ' sp_DatosAlmacen runs while @Almacen is the only parameter. sp_DatosVenta40PPD then
            ' receives @Almacen, @Caja and @Operacion, in that order.
            CMM.Parameters.AddWithValue("@Almacen", Almacen)
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "Almacen")

            'obtenemos los datos de la venta origen
            CMM.CommandText = "sp_DatosVenta40PPD"
            CMM.Parameters.AddWithValue("@Caja", Caja)
            CMM.Parameters.AddWithValue("@Operacion", Operacion)
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "VentaOrigen")


        End Using

        'Obtenemos la información del traslado de los impuestos de la venta origen
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60

            ' Datos de impuestos de la venta origen
            CMM.CommandText = "sp_AcumuladoDeImpuestosPorVenta" 'Llena DP_Impuestos
            ' sp_AcumuladoDeImpuestosPorVenta gets @Almacen, @Caja and @Operacion. Adding
            ' @NumeroDeAbono afterwards gives the per-payment procedure those three plus the
            ' installment number.
            CMM.Parameters.AddWithValue("@Almacen", Almacen)
            CMM.Parameters.AddWithValue("@Caja", Caja)
            CMM.Parameters.AddWithValue("@Operacion", Operacion)
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "AcumuladoDeImpuestos")

            'impuestos por pago
            CMM.CommandText = "sp_AcumuladoDeImpuestosPorVentaPorPago" 'Llena Vw_Impuestos en forma de tabla
            CMM.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "ImpuestosPorAbono")

        End Using

        'Obtenemos la informacion del cliente
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand

            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60

            CMM.CommandText = "sp_DatosCliente"
            ' Cliente is 0 here when no credit row was found.
            CMM.Parameters.AddWithValue("@Cliente", Cliente)
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "Cliente")

        End Using
        Return DSR

    End Function

    ''' <summary>
    ''' Serie and Folio are Object, so their parameter types are inferred from whatever runtime
    ''' values the caller passes. The Almacen table exists only when movements are found, while the
    ''' Cliente table is always filled.
    ''' </summary>
    Public Function DSDatosParaFacturar40G(ByVal BDD As String, ByVal SVR As String, ByVal Serie As Object, ByVal Folio As Object, ClienteGenerico As Integer) As DataSet

        Dim DSR As New DataSet 'Dataset regresado por la funcion
        Dim Cnn As New OleDbConnection
        Dim Almacen As Integer = 0

        gBDD = BDD
        gSVR = SVR

        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(Cnn)

        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar
            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosMovimientosFactura40G"
            CMM.Parameters.AddWithValue("@Serie", Serie)
            CMM.Parameters.AddWithValue("@Folio", Folio)
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "DatosMovimientos")

            'Datos de Impuestos 
            CMM.CommandText = "sp_DatosImpuestosFactura40G"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "DatosImpuestos")

            'Datos de Pago
            CMM.CommandText = "sp_DatosPago40G"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "DatosPago")

        End Using

        ' Skipping the store lookup leaves no Almacen table in the dataset, so callers must check
        ' Tables.Contains before reading it.
        If DSR.Tables.Contains("DatosMovimientos") AndAlso DSR.Tables("DatosMovimientos").Rows.Count > 0 Then
            ' A null or non-numeric Almacen column throws during the conversion to Integer.
            Almacen = DSR.Tables("DatosMovimientos").Rows(0).Item("Almacen").ToString.Trim

            'Obtenemos la informacion del almacen 
            Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)
                Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
                Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar
                'propiedades del comando
                CMM.Connection = CnnSrv
                CMM.CommandType = CommandType.StoredProcedure
                CMM.CommandTimeout = 60
                CMM.CommandText = "sp_DatosAlmacen"
                ' SqlDbType.Int is only the initial value. Setting .Value replaces it at once, so
                ' the parameter carries Almacen's Integer value.
                CMM.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
                DtAdp.SelectCommand = CMM
                DtAdp.Fill(DSR, "Almacen")

            End Using
        End If

        'Obtenemos la informacion del Cliente Genérico
        Using CnnSrv As New OleDbConnection(Cnn.ConnectionString)

            Dim DtAdp As New OleDbDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New OleDbCommand 'Comando vinculado al SP que se va a usar
            'propiedades del comando
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosCliente"
            ' This is always queried, using the caller-supplied generic customer rather than a
            ' customer taken from the movements.
            CMM.Parameters.AddWithValue("@Cliente", SqlDbType.Int).Value = ClienteGenerico
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "Cliente")

        End Using

        Return DSR

    End Function

    ''' <summary>
    ''' Loads credit-note data through SqlClient, which binds parameters by name, unlike the OleDb
    ''' methods above. The OleDb connection string is reused without its Provider keyword, which
    ''' SqlConnection does not accept.
    ''' </summary>
    Public Function DSDatosParaNotaDeCredito40(ByVal BDD As String, ByVal SVR As String, ByVal IdNDCE As Integer) As DataSet
        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0
        Dim DSR As New DataSet 'Dataset que se va a regresar
        Dim CnnRG As New OleDbConnection
        Dim CnnSAT As New OleDbConnection

        gBDD = BDD
        gSVR = SVR


        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(CnnRG)
        PrepararConexionSAT(CnnSAT)

        Using CnnSrv As New SqlConnection(CnnRG.ConnectionString.Replace("Provider=SqlOleDB;", ""))
            Dim DtAdp As New SqlDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New SqlCommand 'Comando vinculado al SP que se va a usar

            'Obtenemos los Datos del Documento 
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_DatosNotaDeCredito"
            ' All four procedures in this block receive only @NotaDeCredito.
            CMM.Parameters.AddWithValue("@NotaDeCredito", SqlDbType.Int).Value = IdNDCE
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "NDC")

            CMM.CommandText = "sp_DatosComplementoNotaDeCredito"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "NdCComplemento")

            'Necesitamos el UUID para vincular el Pago a la NDC (si existe Pago)
            CMM.CommandText = "sp_InformacionFacturasOrigenTipoI"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "FOrigenI")

            CMM.CommandText = "sp_DatosNotaDeCreditoImpuestos"
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "NdCImpuestos")
        End Using

        ' Almacen and Cliente stay 0 when no note row exists. That skips both lookups below and
        ' leaves the Almacen and Cliente tables out of the dataset.
        If DSR.Tables.Contains("NDC") AndAlso DSR.Tables("NDC").Rows.Count > 0 Then
            ' This is a direct conversion from the column, so a null value throws.
            Almacen = DSR.Tables("NDC").Rows(0).Item("Almacen")
            Cliente = DSR.Tables("NDC").Rows(0).Item("Cliente")
        End If

        'obetenemos los datos del almacen si es posible
        If Almacen > 0 Then
            Using CnnSrv As New SqlConnection(CnnRG.ConnectionString.Replace("Provider=SqlOleDB;", ""))
                Dim DtAdp As New SqlDataAdapter 'Data adapter que obtiene la informacion del SP
                Dim CMM As New SqlCommand 'Comando vinculado al SP que se va a usar

                'Se obtiene la información para el almacen
                CMM.Connection = CnnSrv
                CMM.CommandType = CommandType.StoredProcedure
                CMM.CommandTimeout = 60
                CMM.CommandText = "sp_DatosAlmacen"
                CMM.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
                DtAdp.SelectCommand = CMM
                DtAdp.Fill(DSR, "Almacen")

            End Using
        End If

        'obetenemos los datos del cliente si es posible
        If Cliente > 0 Then
            Using CnnSrv As New SqlConnection(CnnRG.ConnectionString.Replace("Provider=SqlOleDB;", ""))

                Dim DtAdp As New SqlDataAdapter 'Data adapter que obtiene la informacion del SP
                Dim CMM As New SqlCommand 'Comando vinculado al SP que se va a usar

                'Se obtiene la información para el cliente
                CMM.Connection = CnnSrv
                CMM.CommandType = CommandType.StoredProcedure
                CMM.CommandTimeout = 60
                CMM.CommandText = "sp_DatosCliente"
                CMM.Parameters.AddWithValue("@Cliente", SqlDbType.Int).Value = Cliente
                DtAdp.SelectCommand = CMM
                DtAdp.Fill(DSR, "Cliente")

            End Using
        End If
        Return DSR
    End Function

    ''' <summary>
    ''' Running the rollback procedure through Fill executes its changes. The RBNdC table is created
    ''' only if the procedure returns a result set.
    ''' </summary>
    Public Function DSReversarNotaDeCredito40(ByVal BDD As String, ByVal SVR As String, ByVal IdNDCE As Integer) As DataSet
        Dim DSR As New DataSet 'Dataset que se va a regresar
        Dim CnnRG As New OleDbConnection
        Dim CnnSAT As New OleDbConnection

        gBDD = BDD
        gSVR = SVR


        'Preparamos las conexiones de SQL y las abrimos para que se puedan ocupar 
        PrepararConexion(CnnRG)
        PrepararConexionSAT(CnnSAT)

        Using CnnSrv As New SqlConnection(CnnRG.ConnectionString.Replace("Provider=SqlOleDB;", ""))
            Dim DtAdp As New SqlDataAdapter 'Data adapter que obtiene la informacion del SP
            Dim CMM As New SqlCommand 'Comando vinculado al SP que se va a usar

            'Rollback de la NDC
            CMM.Connection = CnnSrv
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandTimeout = 60
            CMM.CommandText = "sp_RollBackNotaDeCredito40"
            ' AddWithValue infers the Int type from IdNDCE, and SqlClient matches the parameter by
            ' its name.
            CMM.Parameters.AddWithValue("@NotaDeCredito", IdNDCE)
            DtAdp.SelectCommand = CMM
            DtAdp.Fill(DSR, "RBNdC")

        End Using

        Return DSR
    End Function

End Class
End Namespace
