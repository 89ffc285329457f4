#Region "Imports"
Imports System.Data.SqlClient
Imports System.Data.OleDb
#End Region
Namespace clsGARLERA7N
''' <summary>
''' Groups the credit-note operations and keeps no instance state. Each method that takes SVR and
''' BDD writes them into the shared gSVR and gBDD, replacing whatever an earlier call stored.
''' </summary>
Public Class clsMantNDCCliente
#Region "Métodos"
    ''' <summary>
    ''' Saves the credit-note settings of one warehouse through sp_ActualizarNDCXAlmacen and returns
    ''' the procedure's result as an open reader. OleDbCommand binds stored-procedure parameters by
    ''' position, not by name. The AddWithValue calls below must therefore stay in the procedure's
    ''' declared order; inserting or swapping one shifts every value after it. ITT, IMT and ID are
    ''' typed Object and forwarded unchanged, so DBNull.Value can reach the procedure.
    ''' </summary>
    Public Function ActualizarMyLNDC(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Membrete As Integer, ByVal Leyenda As Integer, ByVal ITT As Object, ByVal EAITT As Boolean, ByVal ITT48 As Boolean, ByVal ITT58 As Boolean, ByVal ITT80 As Boolean, ByVal IMT As Object, ByVal IEIMT As Boolean, ByVal EAIMT As Boolean, ByVal IMT48 As Boolean, ByVal IMT58 As Boolean, ByVal IMT80 As Boolean, ByVal ID As Object, ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim cmm As OleDb.OleDbCommand = Nothing

        ' The shared server and database are assigned before PrepararConexion runs. Every
        ' reader-returning method here keeps this order: globals, then connection, then command.
        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_ActualizarNDCXAlmacen")
        cmm.Parameters.AddWithValue("@Almacen", Almacen)
        cmm.Parameters.AddWithValue("@Membrete", Membrete)
        cmm.Parameters.AddWithValue("@Leyenda", Leyenda)
        cmm.Parameters.AddWithValue("@ITT", ITT)
        cmm.Parameters.AddWithValue("@EAITT", EAITT)
        cmm.Parameters.AddWithValue("@ITT48", ITT48)
        cmm.Parameters.AddWithValue("@ITT58", ITT58)
        cmm.Parameters.AddWithValue("@ITT80", ITT80)
        cmm.Parameters.AddWithValue("@IMT", IMT)
        cmm.Parameters.AddWithValue("@IEIMT", IEIMT)
        cmm.Parameters.AddWithValue("@EAIMT", EAIMT)
        cmm.Parameters.AddWithValue("@IMT48", IMT48)
        cmm.Parameters.AddWithValue("@IMT58", IMT58)
        cmm.Parameters.AddWithValue("@IMT80", IMT80)

        cmm.Parameters.AddWithValue("@ID", ID)
        cmm.Parameters.AddWithValue("@Usuario", Usuario)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)

        ' The connection is opened only after all parameters are attached, and it stays open while
        ' the caller reads. The caller owns the returned reader, and nothing in this method closes
        ' cnn.
        AbrirConexion(cnn)
        Return cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Cancels the credit note IdNDCE through sp_CancelarNotaDeCredito, recording Motivo, Usuario
    ''' and Fecha. Motivo and Usuario are Object and pass through unchanged. Positional binding
    ''' means these four calls must follow the procedure's parameter order.
    ''' </summary>
    Public Function CancelarNDC(ByVal BDD As String, ByVal SVR As String, ByVal IdNDCE As Integer, ByVal Motivo As Object, ByVal Usuario As Object, ByVal Fecha As Date) As OleDbDataReader
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim cmm As OleDb.OleDbCommand = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_CancelarNotaDeCredito")
        cmm.Parameters.AddWithValue("@IdNDCE", IdNDCE)
        cmm.Parameters.AddWithValue("@Motivo", Motivo)
        cmm.Parameters.AddWithValue("@Usuario", Usuario)
        cmm.Parameters.AddWithValue("@Fecha", Fecha)
        AbrirConexion(cnn)
        Return cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Reads the credit-note settings of one warehouse through sp_ConfiguracionNDCXAlmacen. Almacen
    ''' is the only parameter, and the result comes back as an open reader on an open connection.
    ''' </summary>
    Public Function ConsultaConfiguracionNDC(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim cmm As OleDb.OleDbCommand = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_ConfiguracionNDCXAlmacen")
        cmm.Parameters.AddWithValue("@Almacen", Almacen)

        AbrirConexion(cnn)
        Return cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Builds a three-table DataSet: Factura and Archivos come from one connection block, and
    ''' Almacen from a second. Unlike the other methods, it takes no server or database and does not
    ''' write gSVR or gBDD.
    ''' </summary>
    Function DSArchivosPDFyXMLxACO(ByVal NDC As Integer) As DataSet
        Dim Almacen As Integer = 0
        Dim DS As New DataSet
        Dim cnn As New OleDb.OleDbConnection(New clsConexion().ConexionGARLERA.Replace("Provider=SqlOleDB;", ""))

        ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards, so no
        ' explicit Open is needed inside these Using blocks. Ending the Using block disposes the
        ' connection.
        Using cnnSQL As New SqlConnection(cnn.ConnectionString)
            Dim ADP As New SqlDataAdapter
            Dim cmm As New SqlCommand

            cmm.Connection = cnnSQL
            cmm.CommandType = CommandType.StoredProcedure
            cmm.CommandTimeout = 60

            cmm.CommandText = "sp_DatosNotaDeCreditoE"
            cmm.Parameters.Add("@IdNDCE", SqlDbType.Int).Value = NDC

            ADP.SelectCommand = cmm
            ADP.Fill(DS, "Factura")
            If DS.Tables("Factura").Rows.Count > 0 Then
                Almacen = DS.Tables("Factura").Rows(0)("Almacen")
            End If

            ' Only CommandText changes here, so sp_ObtieneArchivosPDFyXMLxNDC receives the same
            ' @IdNDCE parameter that was added for the previous procedure.
            cmm.CommandText = "sp_ObtieneArchivosPDFyXMLxNDC"
            ADP.SelectCommand = cmm
            ADP.Fill(DS, "Archivos")

        End Using

        ' A fresh command with an empty parameter collection, so sp_DatosAlmacen gets only the
        ' @Almacen added below.
        Using cnnSQL As New SqlConnection(cnn.ConnectionString)
            Dim ADP As New SqlDataAdapter
            Dim cmm As New SqlCommand

            cmm.Connection = cnnSQL
            cmm.CommandType = CommandType.StoredProcedure
            cmm.CommandTimeout = 60

            cmm.CommandText = "sp_DatosAlmacen"
            cmm.Parameters.Add("@Almacen", SqlDbType.Int).Value = Almacen : ADP.SelectCommand = cmm

            ADP.Fill(DS, "Almacen")
        End Using

        Return DS
    End Function

    ''' <summary>
    ''' Collects the data for one credit note into the tables Generales, NDC, Relacionados,
    ''' Impuestos, Almacen and Cliente. The blocks must run in this order, because the warehouse and
    ''' client numbers used by the later blocks are read from the NDC table filled in the first
    ''' block.
    ''' </summary>
    Public Function DSConsultarInformacion(ByVal BDD As String, ByVal SVR As String, ByVal NDC As Integer) As DataSet
        ' Both numbers stay 0 when the NDC lookup returns no rows, and the later procedures are
        ' then called with 0.
        Dim Almacen As Integer = 0 : Dim Cliente As Integer = 0
        Dim DS As New DataSet
        ' SqlClient takes the store's connection without the OleDb provider.
        gSVR = SVR : gBDD = BDD
        Dim cnn As New OleDb.OleDbConnection(New clsConexion().ConexionGARLERA.Replace("Provider=SqlOleDB;", ""))

        Using cnnSQL As New SqlClient.SqlConnection(cnn.ConnectionString)
            Dim ADP As New SqlClient.SqlDataAdapter
            Dim cmm As New SqlClient.SqlCommand

            cmm.Connection = cnnSQL
            cmm.CommandType = CommandType.StoredProcedure
            cmm.CommandTimeout = 60

            cmm.CommandText = "sp_ConsultaDatosGenerales"
            ADP.SelectCommand = cmm
            ' sp_ConsultaDatosGenerales runs before any parameter has been added, so it is called
            ' with none.
            ADP.Fill(DS, "Generales")

            cmm.CommandText = "sp_DatosNotaDeCreditoE"
            cmm.Parameters.Add("@IdNDCE", SqlDbType.Int).Value = NDC

            ADP.SelectCommand = cmm
            ADP.Fill(DS, "NDC")

            ' Only the first row is used. For example, a row with Almacen 3 and Receptor_numero
            ' 120 sends 3 to sp_DatosAlmacen and 120 to sp_DatosCliente.
            If DS.Tables("NDC").Rows.Count > 0 Then
                Almacen = DS.Tables("NDC").Rows(0)("Almacen")
                Cliente = DS.Tables("NDC").Rows(0)("Receptor_numero")
            End If
        End Using

        Using cnnSQL As New SqlClient.SqlConnection(cnn.ConnectionString)
            Dim ADP As New SqlClient.SqlDataAdapter
            Dim cmm As New SqlClient.SqlCommand

            cmm.Connection = cnnSQL
            cmm.CommandType = CommandType.StoredProcedure
            cmm.CommandTimeout = 60

            cmm.CommandText = "sp_ReporteDeUUIDRelacionadosNDC40"
            ' Both procedures in this block receive the credit-note number as @NotaDeCredito,
            ' since only CommandText changes between them.
            cmm.Parameters.Add("@NotaDeCredito", SqlDbType.Int).Value = NDC
            ADP.SelectCommand = cmm
            ADP.Fill(DS, "Relacionados")
            cmm.Dispose()

            cmm.CommandText = "sp_ReporteDeImpuestosNotaDeCredito40"
            ADP.SelectCommand = cmm
            ADP.Fill(DS, "Impuestos")
            cmm.Dispose()
        End Using

        Using cnnSQL As New SqlClient.SqlConnection(cnn.ConnectionString)
            Dim ADP As New SqlClient.SqlDataAdapter
            Dim cmm As New SqlClient.SqlCommand

            cmm.Connection = cnnSQL
            cmm.CommandType = CommandType.StoredProcedure
            cmm.CommandTimeout = 60

            cmm.CommandText = "sp_DatosAlmacen"
            cmm.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen : ADP.SelectCommand = cmm
            ADP.Fill(DS, "Almacen")

            cmm.Parameters.Clear()
            cmm.CommandText = "sp_DatosNotaDeCreditoE"
            cmm.Parameters.Add("@IdNDCE", SqlDbType.Int).Value = NDC

            ADP.SelectCommand = cmm
            ADP.Fill(DS, "NDC")

            ' Cliente is read again from the first NDC row. When the table is empty, it keeps the
            ' value from the first block.
            If DS.Tables("NDC").Rows.Count > 0 Then
                Cliente = DS.Tables("NDC").Rows(0)("Receptor_numero")
            End If
        End Using

        Using cnnSQL As New SqlClient.SqlConnection(cnn.ConnectionString)
            Dim ADP As New SqlClient.SqlDataAdapter
            Dim cmm As New SqlClient.SqlCommand

            cmm.Connection = cnnSQL
            cmm.CommandType = CommandType.StoredProcedure
            cmm.CommandTimeout = 60
            cmm.CommandText = "sp_DatosCliente"
            ' The client number resolved above is the only input here; with no NDC row it is 0.
            cmm.Parameters.Add("@Cliente", SqlDbType.Int).Value = Cliente : ADP.SelectCommand = cmm

            ADP.Fill(DS, "Cliente")
            cmm.Dispose()
        End Using

        Return DS

    End Function

    ''' <summary>
    ''' Fills a single NDC table from sp_DatosNotaDeCredito. The connection string comes from
    ''' clsConexion.ConexionGARLERA rather than PrepararConexion. No CommandTimeout is set, so the
    ''' OleDbCommand default of 30 seconds applies, while the other dataset methods here allow 60.
    ''' </summary>
    Public Function DSObtenerInformacionNDC(ByVal BDD As String, ByVal SVR As String, ByVal NDC As Integer) As DataSet
        gSVR = SVR : gBDD = BDD
        Dim DS As New DataSet
        Dim ClsCnn As New clsConexion

        Using CnnSQL As New OleDb.OleDbConnection(ClsCnn.ConexionGARLERA)
            Dim ADP As New OleDb.OleDbDataAdapter, CMM As New OleDb.OleDbCommand

            CMM.Connection = CnnSQL
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandText = "sp_DatosNotaDeCredito" : CMM.Parameters.AddWithValue("@IdNDCE", NDC) : ADP.SelectCommand = CMM
            ADP.Fill(DS, "NDC")
        End Using
        Return DS
    End Function

    Public Function GrabarNotaDeCredito(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal Fecha As Date, ByVal Almacen As Integer, ByVal Cliente As Integer, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Usuario As String) As OleDbDataReader
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim cmm As OleDb.OleDbCommand = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarNotaDeCredito")
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@Fecha", Fecha)
        cmm.Parameters.AddWithValue("@Hora", Fecha)
        cmm.Parameters.AddWithValue("@Almacen", Almacen)
        cmm.Parameters.AddWithValue("@Cliente", Cliente)
        cmm.Parameters.AddWithValue("@Moneda", Moneda)
        cmm.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmm.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnn)
        Return cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Returns one page of a client's credit notes as table NDC, and hands back the total page
    ''' count through the ByRef PageCount. Descripcion, MNC and TNC are Object and are forwarded
    ''' unchanged as filters.
    ''' </summary>
    Public Function PaginarNDCCliente(ByVal BDD As String, ByVal SVR As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Cliente As Integer, ByVal Descripcion As Object, ByVal FecDsd As Object, ByVal FecHst As Object, ByVal MNC As Object, ByVal TNC As Object) As DataSet
        Dim DS As New DataSet
        Dim cnn As New OleDb.OleDbConnection
        ' These defaults apply when PageNumber or PageSize is not numeric. For example, PageNumber
        ' "3" with PageSize Nothing gives page 3 of 50 rows.
        Dim lclPageNumber As Integer = 1, lclPageSize As Integer = 50

        If IsNumeric(PageNumber) Then Integer.TryParse(PageNumber, lclPageNumber)
        If IsNumeric(PageSize) Then Integer.TryParse(PageSize, lclPageSize)
        gSVR = SVR : gBDD = BDD
        ' PrepararConexion is used here only to obtain a connection string. The Using block builds
        ' its own connection from it, and Fill opens and closes that connection.
        PrepararConexion(cnn)

        Using cnnSQL As New OleDb.OleDbConnection(cnn.ConnectionString)
            Dim ADP As New OleDb.OleDbDataAdapter, CMM As New OleDb.OleDbCommand

            CMM.Connection = cnnSQL
            CMM.CommandType = CommandType.StoredProcedure
            CMM.CommandText = "sp_PaginarNDCCliente"
            CMM.Parameters.AddWithValue("@PageSize", lclPageSize)

            CMM.Parameters.AddWithValue("@PageNum", lclPageNumber)
            ' The incoming PageCount only fixes the parameter's type; as an output parameter, its
            ' value is written by the procedure.
            CMM.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            CMM.Parameters.AddWithValue("@Cliente", Cliente)
            CMM.Parameters.AddWithValue("@Descripcion", Descripcion)
            ' A date in 2022 or earlier, including the default year 1, means no filter and is sent
            ' as DBNull. A later date is sent as a dd-MM-yyyy string; for example, 5 March 2024
            ' becomes 05-03-2024.
            If (Year(FecDsd) > 2022) Then CMM.Parameters.AddWithValue("@FecDsd", Format(FecDsd, "dd-MM-yyyy")) Else CMM.Parameters.AddWithValue("@FecDsd", DBNull.Value)
            If (Year(FecHst) > 2022) Then CMM.Parameters.AddWithValue("@FecHst", Format(FecHst, "dd-MM-yyyy")) Else CMM.Parameters.AddWithValue("@FecHst", DBNull.Value)
            CMM.Parameters.AddWithValue("@MNC", MNC)
            CMM.Parameters.AddWithValue("@TNC", TNC)

            ADP.SelectCommand = CMM
            ADP.Fill(DS, "NDC")

            ' Output parameter values are available only after the result set has been read, so
            ' this line must come after Fill.
            PageCount = ADP.SelectCommand.Parameters("@PageCount").Value
        End Using

        Return DS
    End Function

    Public Function GrabarNotaDeCreditoPS(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaEO As Integer, ByVal IdNDCEO As Integer, ByVal Descripcion As String, ByVal Fecha As Date, ByVal Almacen As Integer, ByVal Cliente As Integer, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal UUID As Object, ByVal Usuario As String) As OleDbDataReader
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim cmm As OleDb.OleDbCommand = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarNotaDeCreditoPS")
        cmm.Parameters.AddWithValue("@IdVentaEO", IdVentaEO)
        cmm.Parameters.AddWithValue("@IdNDCEO", IdNDCEO)
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@Fecha", Fecha)
        cmm.Parameters.AddWithValue("@Hora", Fecha)
        cmm.Parameters.AddWithValue("@Almacen", Almacen)
        cmm.Parameters.AddWithValue("@Cliente", Cliente)
        cmm.Parameters.AddWithValue("@Moneda", Moneda)
        cmm.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmm.Parameters.AddWithValue("@UUID", UUID)
        cmm.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnn)
        Return cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Adds one detail line under the credit-note header IdNDCE, tied to sale header IdVentaEO and
    ''' sale line IdVentaDO. Valor and ValorMN are both passed as given; no conversion by TipoCambio
    ''' happens here.
    ''' </summary>
    Public Function GrabarNotaDeCreditoDetallePS(ByVal BDD As String, ByVal SVR As String, ByVal IdNDCE As Integer, ByVal IdVentaEO As Integer, ByVal IdVentaDO As Integer, ByVal Cantidad As Decimal, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Valor As Decimal, ByVal ValorMN As Decimal, ByVal Usuario As String, ByVal FechaDeActualizacion As Date) As OleDbDataReader
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim cmm As OleDb.OleDbCommand = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarNotaDeCreditoDetallePS")
        cmm.Parameters.AddWithValue("@IdNDCE", IdNDCE)
        cmm.Parameters.AddWithValue("@IdVentaEO", IdVentaEO)
        cmm.Parameters.AddWithValue("@IdVentaDO", IdVentaDO)
        cmm.Parameters.AddWithValue("@Cantidad", Cantidad)
        cmm.Parameters.AddWithValue("@Moneda", Moneda)
        cmm.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmm.Parameters.AddWithValue("@Valor", Valor)
        cmm.Parameters.AddWithValue("@ValorMN", ValorMN)
        cmm.Parameters.AddWithValue("@Usuario", Usuario)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(cnn)
        Return cmm.ExecuteReader()
    End Function

    ''' <summary>
    ''' Rewrites the existing credit note IdNDCPSE with a new description, date, client and UUID.
    ''' Unlike the Grabar methods, it sends no warehouse, currency or exchange rate.
    ''' </summary>
    Public Function RegrabarNotaDeCreditoPS(ByVal BDD As String, ByVal SVR As String, ByVal IdNDCPSE As Integer, ByVal IdNDCEO As Integer, ByVal Descripcion As String, ByVal Fecha As Date, ByVal Cliente As Integer, ByVal UUID As Object, ByVal Usuario As String) As OleDbDataReader
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim cmm As OleDb.OleDbCommand = Nothing

        gSVR = SVR : gBDD = BDD
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegrabarNotaDeCreditoPS")
        cmm.Parameters.AddWithValue("@IdNDCPSE", IdNDCPSE)
        cmm.Parameters.AddWithValue("@IdNDCEO", IdNDCEO)
        cmm.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmm.Parameters.AddWithValue("@Fecha", Fecha)
        cmm.Parameters.AddWithValue("@Hora", Fecha)
        cmm.Parameters.AddWithValue("@Cliente", Cliente)
        cmm.Parameters.AddWithValue("@UUID", UUID)
        cmm.Parameters.AddWithValue("@Usuario", Usuario)
        AbrirConexion(cnn)
        Return cmm.ExecuteReader()
    End Function
#End Region

End Class
End Namespace
