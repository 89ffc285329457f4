' Reads catalogs from the Addendas database and registers addenda data through stored procedures,
' returning each result as a DataSet. Every method follows the same path. It stores the database
' name and the caller's server in the shared gBDD and gSVR fields, then lets PrepararConexion fill
' a throwaway connection. It copies that connection string into a new connection scoped by Using
' and runs one stored procedure per Fill into a named table. No method opens the connection itself
' or catches errors, so provider exceptions and timeouts reach the caller.
Namespace clsAVI7N
''' <summary>
''' Keeps no state of its own, because gBDD and gSVR live outside the class and are overwritten by
''' every method call.
''' </summary>
Public Class clsAddendaRenmeno
    ''' <summary>
    ''' Fills three lookup tables, TDM, TDP and CDD in that order, with one reused command. Swapping
    ''' CommandText between Fill calls is enough only because the command carries no parameters; any
    ''' parameter added here would stay attached for the later procedures too.
    ''' </summary>
    Public Function DSInformacionAddendaRenmeno(ByVal SVR As String) As DataSet
        Dim DS As New DataSet
        Dim cn As New OleDb.OleDbConnection

        ' Set before PrepararConexion, so any use it makes of these fields sees this call's server
        ' instead of a value left by an earlier call.
        gBDD = "Addendas"
        gSVR = SVR
        ' Only cn's ConnectionString is used afterwards; the Using block builds its own connection
        ' from it.
        PrepararConexion(cn)

        ' Fill opens a closed connection itself and closes it when done, so cx is never opened
        ' explicitly; the Using disposes it even when a Fill throws.
        Using cx As New OleDb.OleDbConnection(cn.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = cx
            cmd.CommandType = CommandType.StoredProcedure
            ' Sixty seconds per execution; a slower procedure makes Fill throw, and nothing here
            ' catches it.
            cmd.CommandTimeout = 60

            ' Tablas referente a los tipos de monedas, proveedores y centros de distribuciones
            cmd.CommandText = "spRENMENOObtenerTiposDeMoneda"
            da.SelectCommand = cmd
            ' If the procedure returns no result set, no TDM table is added, so DS.Tables("TDM")
            ' can be Nothing; extra result sets would land in TDM1, TDM2 and so on.
            da.Fill(DS, "TDM")

            cmd.CommandText = "spRENMENOObtenerTiposDeProveedor"
            da.SelectCommand = cmd
            da.Fill(DS, "TDP")

            cmd.CommandText = "spRENMENOObtenerCentrosDeDistribucion"
            da.SelectCommand = cmd
            da.Fill(DS, "CDD")

        End Using

        Return DS
    End Function

    ''' <summary>
    ''' Returns the rows for one SAP company in table LXSS, with SociedadSAP as the only parameter.
    ''' </summary>
    Public Function DSLocalidadesPorSS(ByVal SVR As String, ByVal SociedadSAP As String) As DataSet
        Dim DS As New DataSet
        Dim cn As New OleDb.OleDbConnection

        gBDD = "Addendas"
        gSVR = SVR
        PrepararConexion(cn)

        Using cx As New OleDb.OleDbConnection(cn.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = cx
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_RENMENOLocalidadesPorSociedadSAP"
            ' The OleDb provider binds stored-procedure parameters by position, not by name, so
            ' the order of AddWithValue calls must match the procedure's parameter list.
            cmd.Parameters.AddWithValue("@SociedadSAP", SociedadSAP)
            da.SelectCommand = cmd
            da.Fill(DS, "LXSS")

        End Using

        Return DS
    End Function

    ''' <summary>
    ''' Filters by both Localidad and SociedadSAP; the result goes to table PXLYSS.
    ''' </summary>
    Public Function DSDireccionPlantasRenmenoPorLocalidadYSS(ByVal SVR As String, ByVal Localidad As String, ByVal SociedadSAP As String) As DataSet
        Dim DS As New DataSet
        Dim cn As New OleDb.OleDbConnection

        gBDD = "Addendas"
        gSVR = SVR
        PrepararConexion(cn)

        Using cx As New OleDb.OleDbConnection(cn.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = cx
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_RENMENOPlantasPorLocalidadYSociedadSAP"
            ' With positional binding, swapping these two lines would send each value to the other
            ' parameter without raising any error.
            cmd.Parameters.AddWithValue("@Localidad", Localidad)
            cmd.Parameters.AddWithValue("@SociedadSAP", SociedadSAP)
            da.SelectCommand = cmd
            da.Fill(DS, "PXLYSS")

        End Using

        Return DS
    End Function

    ''' <summary>
    ''' Lists addendas into table Addendas with no filter parameters.
    ''' </summary>
    Public Function DSListaDeAddendas(ByVal SVR As String) As DataSet
        Dim DS As New DataSet
        Dim cn As New OleDb.OleDbConnection

        gBDD = "Addendas"
        gSVR = SVR
        PrepararConexion(cn)

        Using cx As New OleDb.OleDbConnection(cn.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = cx
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "spObtenerAddendas"

            da.SelectCommand = cmd
            da.Fill(DS, "Addendas")

        End Using

        Return DS
    End Function

    ''' <summary>
    ''' Sends nineteen values for one invoice, keyed by Factura and Serie, and returns whatever the
    ''' procedure selects in table RMABE01. Fecha travels as text, so its format is whatever the
    ''' caller builds.
    ''' </summary>
    Public Function DSRegistrarAddenda(ByVal SVR As String, ByVal Factura As Integer, ByVal Serie As String, ByVal Version As String, ByVal TipoDocumento As String,
                                       ByVal Fecha As String, ByVal OrdenCompra As String, ByVal Referencia1 As String, ByVal Referencia2 As String,
                                       ByVal TipoMoneda As String, ByVal TipoCambio As Decimal, ByVal ImporteConLetra As String, ByVal Codigo As String,
                                       ByVal PlantaEntrega As String, ByVal Calle As String, ByVal NoExterior As String, ByVal NoInterior As String,
                                       ByVal CodigoPostal As String, ByVal SubTotal As Decimal, ByVal Total As Decimal) As DataSet
        Dim DS As New DataSet
        Dim cn As New OleDb.OleDbConnection

        gBDD = "Addendas"
        gSVR = SVR
        PrepararConexion(cn)

        Using cx As New OleDb.OleDbConnection(cn.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = cx
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_RENMENORegistrarAddenda"
            cmd.Parameters.AddWithValue("@Factura", Factura)
            cmd.Parameters.AddWithValue("@Serie", Serie)
            cmd.Parameters.AddWithValue("@Version", Version)
            cmd.Parameters.AddWithValue("@TipoDocumento", TipoDocumento)
            cmd.Parameters.AddWithValue("@Fecha", Fecha)
            cmd.Parameters.AddWithValue("@OrdenCompra", OrdenCompra)
            cmd.Parameters.AddWithValue("@Referencia1", Referencia1)
            cmd.Parameters.AddWithValue("@Referencia2", Referencia2)
            cmd.Parameters.AddWithValue("@TipoMoneda", TipoMoneda)
            ' AddWithValue infers the provider type from the .NET type, so TipoCambio, SubTotal
            ' and Total go as decimals and Factura as an integer; changing a parameter's VB type
            ' changes what the procedure receives.
            cmd.Parameters.AddWithValue("@TipoCambio", TipoCambio)
            cmd.Parameters.AddWithValue("@ImporteConLetra", ImporteConLetra)
            cmd.Parameters.AddWithValue("@Codigo", Codigo)
            cmd.Parameters.AddWithValue("@PlantaEntrega", PlantaEntrega)
            cmd.Parameters.AddWithValue("@Calle", Calle)
            cmd.Parameters.AddWithValue("@NoExterior", NoExterior)
            cmd.Parameters.AddWithValue("@NoInterior", NoInterior)
            cmd.Parameters.AddWithValue("@CodigoPostal", CodigoPostal)
            cmd.Parameters.AddWithValue("@SubTotal", SubTotal)
            cmd.Parameters.AddWithValue("@Total", Total)

            da.SelectCommand = cmd
            ' When the procedure ends without returning a result set, DS comes back with no
            ' RMABE01 table rather than an empty one.
            da.Fill(DS, "RMABE01")

        End Using

        Return DS
    End Function

    ''' <summary>
    ''' Sends one article line with quantity and prices with and without IVA. Each call opens and
    ''' closes its own connection, so registering n lines costs n round trips.
    ''' </summary>
    Public Function DSRegistrarAddenda02(ByVal SVR As String, ByVal Factura As Integer, ByVal Serie As String, ByVal NoLineaArticulo As Integer, ByVal CodigoArticulo As String,
                                         ByVal Descripcion As String, ByVal Unidad As String, ByVal Cantidad As Decimal, ByVal PrecioSinIVA As Decimal,
                                         ByVal PrecioConIVA As Decimal, ByVal ImporteSinIVA As Decimal, ByVal ImporteConIVA As Decimal) As DataSet
        Dim DS As New DataSet
        Dim cn As New OleDb.OleDbConnection

        gBDD = "Addendas"
        gSVR = SVR
        PrepararConexion(cn)

        Using cx As New OleDb.OleDbConnection(cn.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = cx
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_RENMENORegistrarAddenda02"
            cmd.Parameters.AddWithValue("@Factura", Factura)
            cmd.Parameters.AddWithValue("@Serie", Serie)
            cmd.Parameters.AddWithValue("@NoLineaArticulo", NoLineaArticulo)
            cmd.Parameters.AddWithValue("@CodigoArticulo", CodigoArticulo)
            cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
            cmd.Parameters.AddWithValue("@Unidad", Unidad)
            cmd.Parameters.AddWithValue("@Cantidad", Cantidad)
            cmd.Parameters.AddWithValue("@PrecioSinIVA", PrecioSinIVA)
            cmd.Parameters.AddWithValue("@PrecioConIVA", PrecioConIVA)
            cmd.Parameters.AddWithValue("@ImporteSinIVA", ImporteSinIVA)
            cmd.Parameters.AddWithValue("@ImporteConIVA", ImporteConIVA)

            da.SelectCommand = cmd
            ' RMABE02 is present only if the procedure returns a result set.
            da.Fill(DS, "RMABE02")

        End Using

        Return DS
    End Function

    ''' <summary>
    ''' Sends one amount for the invoice: Tipo, Descripcion and Importe after the Factura and Serie
    ''' key.
    ''' </summary>
    Public Function DSRegistrarAddenda03(ByVal SVR As String, ByVal Factura As Integer, ByVal Serie As String, ByVal Tipo As String,
                                         ByVal Descripcion As String, ByVal Importe As Decimal) As DataSet
        Dim DS As New DataSet
        Dim cn As New OleDb.OleDbConnection

        gBDD = "Addendas"
        gSVR = SVR
        PrepararConexion(cn)

        Using cx As New OleDb.OleDbConnection(cn.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = cx
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_RENMENORegistrarAddenda03"
            cmd.Parameters.AddWithValue("@Factura", Factura)
            cmd.Parameters.AddWithValue("@Serie", Serie)
            cmd.Parameters.AddWithValue("@Tipo", Tipo)
            cmd.Parameters.AddWithValue("@Descripcion", Descripcion)
            cmd.Parameters.AddWithValue("@Importe", Importe)

            da.SelectCommand = cmd
            da.Fill(DS, "RMABE03")

        End Using

        Return DS
    End Function

    ''' <summary>
    ''' Unlike the other registering methods, Secuencia is passed second and Serie third.
    ''' </summary>
    Public Function DSRegistrarAddenda04(ByVal SVR As String, ByVal Factura As Integer, ByVal Secuencia As Integer, ByVal Serie As String, ByVal RetTra As String,
                                         ByVal Tipo As String, ByVal Tasa As Decimal, ByVal Importe As Decimal) As DataSet
        Dim DS As New DataSet
        Dim cn As New OleDb.OleDbConnection

        gBDD = "Addendas"
        gSVR = SVR
        PrepararConexion(cn)

        Using cx As New OleDb.OleDbConnection(cn.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = cx
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_RENMENORegistrarAddenda04"
            cmd.Parameters.AddWithValue("@Factura", Factura)
            ' This Factura, Secuencia, Serie order must match sp_RENMENORegistrarAddenda04
            ' exactly; copying the Factura, Serie order used elsewhere would shift every later
            ' value by one slot.
            cmd.Parameters.AddWithValue("@Secuencia", Secuencia)
            cmd.Parameters.AddWithValue("@Serie", Serie)
            cmd.Parameters.AddWithValue("@RetTra", RetTra)
            cmd.Parameters.AddWithValue("@Tipo", Tipo)
            ' RetTra and Tipo are free text here, so any check on their values is left to the
            ' procedure.
            cmd.Parameters.AddWithValue("@Tasa", Tasa)
            cmd.Parameters.AddWithValue("@Importe", Importe)

            da.SelectCommand = cmd
            ' As with the other registering calls, RMABE04 exists in DS only when the procedure
            ' returns a result set.
            da.Fill(DS, "RMABE04")

        End Using

        Return DS
    End Function
End Class
End Namespace
