' Reads, saves, deletes and pages exchange-rate history for currencies through stored procedures.
' The first four methods share one shape: they set the shared gBDD and gSVR names, prepare the
' connection and command, bind parameters, open the connection, and return the reader from
' EjecutarLector, which the caller must close. The paging method instead fills a table named HTDC
' on its own connection. It reports the page count through a ByRef argument.
Imports clsProcGenerales
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Double


Namespace clsALVIVIO
Public Class clsMantHistoricoMonedas
    ''' <summary>
    ''' A rate entry is identified by currency, date and time together. The three values are bound
    ''' in that order, and OleDb matches them to the procedure by position, not by name.
    ''' </summary>
    Public Function BorrarTipoDeCambio(ByVal BDD As String, ByVal SVR As String, ByVal Moneda As String, ByVal Fecha As Date, ByVal Hora As Date) As OleDbDataReader
        Dim cnn As OleDbConnection = New OleDbConnection
        Dim cmm As OleDbCommand = New OleDbCommand
        Dim oReader As OleDbDataReader

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD : gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_BorrarTipoDeCambio")

        cmm.Parameters.AddWithValue("@Moneda", Moneda)
        cmm.Parameters.AddWithValue("@Fecha", Fecha)
        cmm.Parameters.AddWithValue("@Hora", Hora)

        AbrirConexion(cnn)
        oReader = EjecutarLector(cnn, cmm)

        Return oReader
    End Function
    Public Function TipoDeCambioPorFecha(ByVal BDD As String, ByVal SVR As String, ByVal FechaDeOperacion As Object) As OleDbDataReader
        If IsDate(FechaDeOperacion) Then Format(FechaDeOperacion, "dd-MM-yyyy")
        Dim cnn As OleDbConnection = New OleDbConnection
        Dim cmm As OleDbCommand = New OleDbCommand
        Dim oReader As OleDbDataReader

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD : gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_HTMTipoDeCambioPorFecha")
        cmm.Parameters.AddWithValue("@Fecha", FechaDeOperacion)
        AbrirConexion(cnn)
        oReader = EjecutarLector(cnn, cmm)
        Return oReader
    End Function
    Public Function TipoDeCambioPorMoneda(ByVal BDD As String, ByVal SVR As String, ByVal Moneda As Object) As OleDbDataReader
        Dim cnn As OleDbConnection = New OleDbConnection
        Dim cmm As OleDbCommand = New OleDbCommand
        Dim oReader As OleDbDataReader

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD : gSVR = SVR

        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_HTMTipoDeCambioPorMoneda")
        cmm.Parameters.AddWithValue("@Moneda", Moneda)
        AbrirConexion(cnn)
        oReader = EjecutarLector(cnn, cmm)
        Return oReader
    End Function
    Public Function GrabarTipoDeCambio(ByVal BDD As String, ByVal SVR As String, ByVal Moneda As String, ByVal Fecha As Date, ByVal Hora As Date, ByVal VC As Decimal, ByVal VV As Decimal, ByVal UVC As Boolean, ByVal UVV As Boolean, ByVal UVP As Boolean) As OleDbDataReader
        Dim cnn As OleDbConnection = New OleDbConnection
        Dim cmm As OleDbCommand = New OleDbCommand
        Dim oReader As OleDbDataReader

        cnn = Nothing
        cmm = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarTipoDeCambioXFYH")
        cmm.Parameters.AddWithValue("@Moneda", Moneda)
        cmm.Parameters.AddWithValue("@Fecha", Fecha)
        cmm.Parameters.AddWithValue("@Hora", Hora)
        cmm.Parameters.AddWithValue("@ValorCompra", VC)
        cmm.Parameters.AddWithValue("@ValorVenta", VV)
        cmm.Parameters.AddWithValue("@UsarVC", UVC)
        cmm.Parameters.AddWithValue("@UsarVV", UVV)
        cmm.Parameters.AddWithValue("@UsarVP", UVP)

        AbrirConexion(cnn)
        oReader = EjecutarLector(cnn, cmm)

        Return oReader
    End Function
    ''' <summary>
    ''' Returns one page of the history for a currency and date in table HTDC, and writes the
    ''' procedure's page count back into PageCount.
    ''' </summary>
    Public Function PaginarTiposDeCambioPorMonedaYFecha(ByVal BDD As String, ByVal SVR As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Moneda As Object, ByVal Fecha As Object) As DataSet
        Dim dtsDataSet As DataSet = New DataSet
        Dim cnn As OleDbConnection = New OleDbConnection
        ' These defaults, page 1 with 50 rows, apply when PageNumber or PageSize is not numeric,
        ' including Nothing. A numeric value that is not a whole number, such as 2.5, passes
        ' IsNumeric, but Integer.TryParse then fails and sets the target to 0 rather than keeping
        ' the default.
        Dim intPageNumber As Integer = 1
        Dim intPageSize As Integer = 50

        If IsNumeric(PageNumber) Then Integer.TryParse(CStr(PageNumber), intPageNumber)
        If IsNumeric(PageSize) Then Integer.TryParse(CStr(PageSize), intPageSize)

        gSVR = SVR : gBDD = BDD
        ' PrepararConexion is called here only to build the connection string, and cnn itself is
        ' not opened in this method.
        PrepararConexion(cnn)

        ' This is a separate connection built from that string, and the Using block disposes it at
        ' the end. Fill opens and closes a closed connection by itself, so no AbrirConexion call
        ' is needed.
        Using cnx As OleDbConnection = New OleDbConnection(cnn.ConnectionString)
            Dim sda As OleDbDataAdapter = New OleDbDataAdapter()
            Dim cmd As OleDbCommand = New OleDbCommand()
            cmd.Connection = cnx
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "sp_PaginarHistorialTiposDeCambioXMYF"
            cmd.Parameters.AddWithValue("@PageSize", intPageSize)
            cmd.Parameters.AddWithValue("@PageNum", intPageNumber)
            ' The incoming PageCount only fixes the parameter's Integer type; the procedure
            ' supplies the real value.
            cmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmd.Parameters.AddWithValue("@Moneda", Moneda)
            cmd.Parameters.AddWithValue("@Fecha", Fecha)
            sda.SelectCommand = cmd
            sda.Fill(dtsDataSet, "HTDC")
            ' Output values are available only after the reader used by Fill is closed, and Fill
            ' has closed it by this point.
            PageCount = CInt(sda.SelectCommand.Parameters("@PageCount").Value)
        End Using

        Return dtsDataSet
    End Function
End Class
End Namespace
