' Serves credit note data: a paged list for a customer, plus the DataSets for printing a note and
' for fetching its PDF and XML files. PaginarNDCCliente uses OleDb classes and returns the total
' page count through a ByRef output parameter. The other two functions feed PrepararConexion's
' connection string to SqlConnection objects, opening a fresh connection for each group of
' queries. Values read in one group, the note's Almacen and Receptor_numero, become parameters of
' later groups, so the groups must run in this order.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports clsProcGenerales.clsProcGenerales_ADO

Namespace clsGARLERA7N
Public Class clsMantNDCCliente

    ''' <summary>
    ''' PageNumber, PageSize, Descripcion and TNC are Object, so callers may pass strings or other
    ''' values; Descripcion and TNC are sent unchanged.
    ''' </summary>
    Public Function PaginarNDCCliente(BDD As String, SVR As String, PageNumber As Object, PageSize As Object,
                               ByRef PageCount As Integer, Cliente As Integer, Descripcion As Object, FecDsd As Date, FecHst As Date,
                               TNC As Object) As DataSet
        Dim ds = New DataSet
        Dim objdbconexion = New OleDbConnection
        ' Defaults used when the page arguments are not numeric: page 1 and 50 rows per page.
        Dim Pagenum As Integer = 1
        Dim Pagesiz As Integer = 50

        If IsNumeric(PageNumber) Then
            ' Non-numeric input keeps the default: "abc" leaves page 1, while "3" gives 3. A value
            ' such as "2.5" passes IsNumeric but fails Integer.TryParse, which sets the result to
            ' 0.
            Integer.TryParse(PageNumber, Pagenum)
        End If

        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, Pagesiz)
        End If

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(objdbconexion)
        Using conSQL As New OleDbConnection(objdbconexion.ConnectionString)
            Dim daSQL As New OleDbDataAdapter()
            Dim cmdSQL As New OleDbCommand()
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandText = "sp_PaginarNDCCliente"
            cmdSQL.Parameters.AddWithValue("@PageSize", Pagesiz)
            cmdSQL.Parameters.AddWithValue("@PageNum", Pagenum)
            ' The current PageCount is passed only to create the parameter; as an Output
            ' parameter, its value is set by the procedure.
            cmdSQL.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmdSQL.Parameters.AddWithValue("@Cliente", Cliente)
            cmdSQL.Parameters.AddWithValue("@Descripcion", Descripcion)

            ' A date is sent only when its year is after 2022, as dd-MM-yyyy text, so 5 March 2024
            ' becomes "05-03-2024". An earlier date, including the default Date, sends DBNull
            ' instead.
            If Year(FecDsd) > 2022 Then
                cmdSQL.Parameters.AddWithValue("@FecDsd", Strings.Format(FecDsd, "dd-MM-yyyy"))
            Else
                cmdSQL.Parameters.AddWithValue("@FecDsd", DBNull.Value)
            End If

            If Year(FecHst) > 2022 Then
                cmdSQL.Parameters.AddWithValue("@FecHst", Strings.Format(FecHst, "dd-MM-yyyy"))
            Else
                cmdSQL.Parameters.AddWithValue("@FecHst", DBNull.Value)
            End If

            cmdSQL.Parameters.AddWithValue("@TNC", TNC)

            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "NDC")

            ' Output parameter values are populated only after the command has run, so this read
            ' follows Fill. The Object value is converted to Integer for the ByRef argument.
            PageCount = daSQL.SelectCommand.Parameters("@PageCount").Value
        End Using
        PaginarNDCCliente = ds
    End Function

    Function DSConsultarInformacion(BDD As String, SVR As String, NDC As Integer) As DataSet
        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0
        Dim ds = New DataSet
        Dim objdbconexion = New OleDbConnection
        gSVR = SVR
        gBDD = BDD
        PrepararConexion(objdbconexion)
        ' The connection string comes from an OleDbConnection but is used by SqlConnection here
        ' and in the next three blocks.
        Using conSQL As New SqlConnection(objdbconexion.ConnectionString)
            Dim daSQL As New SqlDataAdapter
            Dim cmdSQL As New SqlCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            cmdSQL.CommandText = "sp_ConsultaDatosGenerales"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Generales")

            cmdSQL.CommandText = "sp_DatosNotaDeCreditoE"
            cmdSQL.Parameters.Add("@IdNDCE", System.Data.SqlDbType.Int).Value = NDC
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "NDC")
            If ds.Tables("NDC").Rows.Count > 0 Then
                ' When the note is not found, Almacen and Cliente stay 0 and the later lookups run
                ' with 0.
                Almacen = ds.Tables("NDC").Rows(0)("Almacen")
                Cliente = ds.Tables("NDC").Rows(0)("Receptor_numero")
            End If
        End Using
        Using conSQL As New SqlConnection(objdbconexion.ConnectionString)
            Dim daSQL As New SqlDataAdapter
            Dim cmdSQL As New SqlCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            cmdSQL.CommandText = "sp_ReporteDeUUIDRelacionadosNDC40"
            ' Both sp_ReporteDeUUIDRelacionadosNDC40 and sp_ReporteDeImpuestosNotaDeCredito40 run
            ' with this @NotaDeCredito parameter.
            cmdSQL.Parameters.Add("@NotaDeCredito", System.Data.SqlDbType.Int).Value = NDC
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Relacionados")

            cmdSQL.Dispose()

            cmdSQL.CommandText = "sp_ReporteDeImpuestosNotaDeCredito40"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Impuestos")

            cmdSQL.Dispose()
        End Using
        Using conSQL As New SqlConnection(objdbconexion.ConnectionString)
            Dim daSQL As New SqlDataAdapter
            Dim cmdSQL As New SqlCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            cmdSQL.CommandText = "sp_DatosAlmacen"
            ' AddWithValue first stores the SqlDbType.Int enum as the value; the assignment then
            ' replaces it with Almacen.
            cmdSQL.Parameters.AddWithValue("@Almacen", SqlDbType.Int).Value = Almacen
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Almacen")

            ' Clearing drops @Almacen, so sp_DatosNotaDeCreditoE receives only @IdNDCE.
            cmdSQL.Parameters.Clear()
            cmdSQL.CommandText = "sp_DatosNotaDeCreditoE"
            cmdSQL.Parameters.Add("@IdNDCE", SqlDbType.Int).Value = NDC
            daSQL.SelectCommand = cmdSQL
            ' The NDC table already exists, so these rows are appended after those from the first
            ' block, and Rows(0) remains the first block's row.
            daSQL.Fill(ds, "NDC")
            If ds.Tables("NDC").Rows.Count > 0 Then
                Cliente = ds.Tables("NDC").Rows(0)("Receptor_numero")
            End If
        End Using
        Using conSQL As New SqlConnection(objdbconexion.ConnectionString)
            Dim daSQL As New SqlDataAdapter
            Dim cmdSQL As New SqlCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            cmdSQL.CommandText = "sp_DatosCliente"
            cmdSQL.Parameters.Add("@Cliente", SqlDbType.Int).Value = Cliente
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Cliente")

            cmdSQL.Dispose()
        End Using
        DSConsultarInformacion = ds
    End Function

    ''' <summary>
    ''' Unlike the other functions, this one does not assign gBDD and gSVR, so they keep the values
    ''' set by an earlier call.
    ''' </summary>
    Function DSArchivosPDFyXMLxACO(NDC As Integer) As DataSet
        Dim Almacen As Integer = 0
        Dim ds = New DataSet
        Dim objdbconexion = New OleDbConnection
        PrepararConexion(objdbconexion)
        Using conSQL As New SqlConnection(objdbconexion.ConnectionString)
            Dim daSQL As New SqlDataAdapter
            Dim cmdSQL As New SqlCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            cmdSQL.CommandText = "sp_DatosNotaDeCreditoE"
            cmdSQL.Parameters.Add("@IdNDCE", SqlDbType.Int).Value = NDC
            daSQL.SelectCommand = cmdSQL
            ' The note's own row goes into a table named Factura, and
            ' sp_ObtieneArchivosPDFyXMLxNDC reuses its @IdNDCE. The row's Almacen, or 0 when there
            ' is no row, feeds sp_DatosAlmacen in the next block.
            daSQL.Fill(ds, "Factura")
            If ds.Tables("Factura").Rows.Count > 0 Then
                Almacen = ds.Tables("Factura").Rows(0)("Almacen")
            End If

            cmdSQL.CommandText = "sp_ObtieneArchivosPDFyXMLxNDC"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Archivos")
        End Using
        Using conSQL As New SqlConnection(objdbconexion.ConnectionString)
            Dim daSQL As New SqlDataAdapter
            Dim cmdSQL As New SqlCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            cmdSQL.CommandText = "sp_DatosAlmacen"
            cmdSQL.Parameters.Add("@Almacen", SqlDbType.Int).Value = Almacen
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Almacen")
        End Using
        DSArchivosPDFyXMLxACO = ds
    End Function

End Class
End Namespace
