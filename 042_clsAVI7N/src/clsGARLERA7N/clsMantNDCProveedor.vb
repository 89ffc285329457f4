' Wraps the stored procedures that save, update, apply, delete, page through, read and attach PDF
' and XML files to a supplier's NDC records. Every method first copies BDD and SVR into the shared
' gBDD and gSVR, then calls PrepararConexion and PrepararComandoPA, adds named parameters and
' opens the connection, so those shared values always hold what the latest call passed. Most
' methods return an OleDbDataReader opened with CommandBehavior.CloseConnection, and the caller
' must close it to release the connection. PaginarNDCProveedor instead fills a DataSet and reports
' the page count through a ByRef argument. RegistrarPDFyXML reads the procedure's single result
' row and closes everything itself.
Imports System.Data.OleDb

Namespace clsGARLERA7N
Public Class clsMantNDCProveedor
    Public Function GrabarNDCProveedor(BDD As String, SVR As String, Proveedor As Integer, Descripcion As String,
                                       Fecha As Object, TipoDeDocumento As Object, SFactura As Object,
                                       NFactura As Object, Moneda As Object, TipoCambio As Decimal, UUID As Object,
                                       Valor As Decimal, Usuario As Object) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        ' Both variables are reset to Nothing right after creation, and the code that follows
        ' works only because PrepararConexion and PrepararComandoPA supply the connection and
        ' command objects it then uses.
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_GrabarNDCProveedor")
        cmmGarlera.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmmGarlera.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmmGarlera.Parameters.AddWithValue("@Fecha", Fecha)
        cmmGarlera.Parameters.AddWithValue("@TipoDeDocumento", TipoDeDocumento)
        cmmGarlera.Parameters.AddWithValue("@SFactura", SFactura)
        cmmGarlera.Parameters.AddWithValue("@NFactura", NFactura)
        cmmGarlera.Parameters.AddWithValue("@Moneda", Moneda)
        cmmGarlera.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmmGarlera.Parameters.AddWithValue("@UUID", UUID)
        cmmGarlera.Parameters.AddWithValue("@Valor", Valor)
        cmmGarlera.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(cnnGarlera)
        ' The connection stays open after this returns and closes only when the caller closes the
        ' reader, so an unclosed reader keeps one connection in use.
        Return cmmGarlera.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function RegrabarNDCProveedor(BDD As String, SVR As String, Proveedor As Integer, IdNDCE As Integer, Descripcion As String,
                                       Fecha As Object, TipoDeDocumento As Object, SFactura As Object,
                                       NFactura As Object, Moneda As Object, TipoCambio As Decimal, UUID As Object,
                                       Valor As Decimal, Usuario As Object) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_RegrabarNDCProveedor")
        cmmGarlera.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmmGarlera.Parameters.AddWithValue("@IdNDC", IdNDCE)
        cmmGarlera.Parameters.AddWithValue("@Descripcion", Descripcion)
        cmmGarlera.Parameters.AddWithValue("@Fecha", Fecha)
        cmmGarlera.Parameters.AddWithValue("@TipoDeDocumento", TipoDeDocumento)
        cmmGarlera.Parameters.AddWithValue("@SFactura", SFactura)
        cmmGarlera.Parameters.AddWithValue("@NFactura", NFactura)
        cmmGarlera.Parameters.AddWithValue("@Moneda", Moneda)
        cmmGarlera.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        cmmGarlera.Parameters.AddWithValue("@UUID", UUID)
        cmmGarlera.Parameters.AddWithValue("@Valor", Valor)
        cmmGarlera.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(cnnGarlera)
        Return cmmGarlera.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Valor is typed Integer here, unlike the Decimal amount in GrabarNDCProveedor, so a caller
    ''' passing a fractional amount has it converted to a whole number before it reaches
    ''' sp_AplicarNDCProveedor.
    ''' </summary>
    Public Function AplicarNotaDeCredito(BDD As String, SVR As String, Proveedor As Integer, IdNDCE As Integer, IdCompraE As Integer, Valor As Integer) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_AplicarNDCProveedor")
        cmmGarlera.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmmGarlera.Parameters.AddWithValue("@IdNDCE", IdNDCE)
        cmmGarlera.Parameters.AddWithValue("@IdCompraE", IdCompraE)
        cmmGarlera.Parameters.AddWithValue("@Valor", Valor)

        AbrirConexion(cnnGarlera)
        Return cmmGarlera.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Public Function BorrarNDCProveedor(BDD As String, SVR As String, Proveedor As Integer, IdNDCE As Integer) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_BorrarNDCProveedor")
        cmmGarlera.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmmGarlera.Parameters.AddWithValue("@IdNDCE", IdNDCE)

        AbrirConexion(cnnGarlera)
        Return cmmGarlera.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Pages are requested by number and size, and the total page count returned by the procedure
    ''' comes back through PageCount, so callers read PageCount after the call rather than counting
    ''' rows in the DataSet.
    ''' </summary>
    Public Function PaginarNDCProveedor(BDD As String, SVR As String, PageNumber As Object, PageSize As Object, ByRef PageCount As Integer, Proveedor As Integer,
                                        Descripcion As Object, FecDsd As Date, FecHst As Date, TNC As Object) As DataSet
        Dim ExistenDatosPag As New DataSet
        Dim cnnGarlera As New OleDbConnection
        Dim intPageNum As Integer = 1
        Dim intPageSize As Integer = 50
        Dim Fecha As Date
        Dim FechaFrmt As String

        ' Defaults of page 1 and size 50 apply when PageNumber or PageSize is Nothing or not
        ' numeric; for example, PageNumber "3" becomes 3, while "abc" leaves it at 1.
        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, intPageNum)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, intPageSize)
        End If
        gSVR = SVR
        gBDD = BDD

        ' Only the connection string of cnnGarlera is used. The Using block disposes its own
        ' connection, and Fill opens and closes that connection itself.
        PrepararConexion(cnnGarlera)
        Using cnnGarlera2 As New OleDbConnection(cnnGarlera.ConnectionString)
            Dim ExistenDatosAdap As New OleDbDataAdapter
            Dim ExistenDatosCmd As New OleDbCommand

            ExistenDatosCmd.Connection = cnnGarlera2
            ExistenDatosCmd.CommandType = CommandType.StoredProcedure
            ExistenDatosCmd.CommandText = "sp_PaginarNDCProveedor"
            ExistenDatosCmd.Parameters.AddWithValue("@PageSize", intPageSize)
            ExistenDatosCmd.Parameters.AddWithValue("@PageNum", intPageNum)
            ' @PageCount is output-only, so the PageCount value passed in is not used, and the
            ' value the procedure sets is read back only after Fill has finished.
            ExistenDatosCmd.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            ExistenDatosCmd.Parameters.AddWithValue("@Proveedor", Proveedor)
            ExistenDatosCmd.Parameters.AddWithValue("@Descripcion", Descripcion)
            Fecha = FecDsd
            ' A date in 2022 or earlier, such as an unset Date whose year is 1, is sent as DBNull;
            ' a later date goes as dd-MM-yyyy text, so 5 March 2023 becomes "05-03-2023".
            If Year(Fecha) > 2022 Then
                FechaFrmt = Format(Fecha, "dd-MM-yyyy")
                ExistenDatosCmd.Parameters.AddWithValue("@FecDsd", FechaFrmt)
            Else
                ExistenDatosCmd.Parameters.AddWithValue("@FecDsd", DBNull.Value)
            End If
            ' The end date goes through the same year test and formatting as the start date, so
            ' either bound can be left open on its own.
            Fecha = FecHst
            If Year(Fecha) > 2022 Then
                FechaFrmt = Format(Fecha, "dd-MM-yyyy")
                ExistenDatosCmd.Parameters.AddWithValue("@FecHst", FechaFrmt)
            Else
                ExistenDatosCmd.Parameters.AddWithValue("@FecHst", DBNull.Value)
            End If
            ExistenDatosCmd.Parameters.AddWithValue("@TNC", TNC)

            ExistenDatosAdap.SelectCommand = ExistenDatosCmd
            ' Fill opens and closes cnnGarlera2 itself, and the rows land in a table named "NDC"
            ' that callers must look up by that name.
            ExistenDatosAdap.Fill(ExistenDatosPag, "NDC")
            ' The output parameter is read here rather than before Fill, because its value is only
            ' available once the result rows have been read.
            PageCount = CInt(ExistenDatosAdap.SelectCommand.Parameters("@PageCount").Value)
        End Using
        Return ExistenDatosPag
    End Function
    Public Function DatosNDCProveedor(BDD As String, SVR As String, Proveedor As Integer, IdNDCE As Integer) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_DatosNDCProveedor")
        cmmGarlera.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmmGarlera.Parameters.AddWithValue("@IdNDCE", IdNDCE)

        AbrirConexion(cnnGarlera)
        Return cmmGarlera.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns True only when the procedure's first row has "OK" in its Resultado column. On any
    ''' other value it returns False and fills MsgError from "Codigo de error". When no row comes
    ''' back, it returns False and leaves MsgError as the caller passed it.
    ''' </summary>
    Public Function RegistrarPDFyXML(BDD As String, SVR As String, Proveedor As Integer, IdNDCE As Integer,
                                   NombrePDF As Object, ArchivoPDF As Byte(), NombreXML As Object,
                                   ArchivoXML As Byte(), ByRef MsgError As String) As Boolean

        Dim Resultado As Boolean = False
        Dim DrEncabezadoPaquete As OleDb.OleDbDataReader = Nothing
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        Dim pmtArchivoPDF As OleDb.OleDbParameter = Nothing
        Dim pmtArchivoXML As OleDb.OleDbParameter = Nothing

        ' Each file goes in as a LongVarBinary parameter whose Size is the array length, or 0 when
        ' no array is given; for example, a 2048-byte PDF gets Size 2048.
        pmtArchivoPDF = New OleDb.OleDbParameter()
        pmtArchivoPDF.ParameterName = "@ArchivoPDF"
        If IsNothing(ArchivoPDF) Then
            pmtArchivoPDF.Size = 0
        Else
            pmtArchivoPDF.Size = ArchivoPDF.Length
        End If
        pmtArchivoPDF.OleDbType = OleDb.OleDbType.LongVarBinary
        pmtArchivoPDF.Value = ArchivoPDF

        ' The XML parameter is built the same way as the PDF one and is independent of it, so
        ' either file may be missing.
        pmtArchivoXML = New OleDb.OleDbParameter()
        pmtArchivoXML.ParameterName = "@ArchivoXML"
        If IsNothing(ArchivoXML) Then
            pmtArchivoXML.Size = 0
        Else
            pmtArchivoXML.Size = ArchivoXML.Length
        End If
        pmtArchivoXML.OleDbType = OleDb.OleDbType.LongVarBinary
        pmtArchivoXML.Value = ArchivoXML

        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_GrabarNDCProveedorPDF_XML")
        cmmGarlera.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmmGarlera.Parameters.AddWithValue("@IdNDCE", IdNDCE)
        cmmGarlera.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, True))
        ' The two prebuilt binary parameters go between the name parameters, keeping each name
        ' immediately before its file in the parameter list.
        cmmGarlera.Parameters.Add(pmtArchivoPDF)
        cmmGarlera.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, True))
        cmmGarlera.Parameters.Add(pmtArchivoXML)

        AbrirConexion(cnnGarlera)
        ' This reader is opened without CloseConnection, so the reader and the connection both
        ' have to be closed explicitly further down.
        DrEncabezadoPaquete = cmmGarlera.ExecuteReader()
        If DrEncabezadoPaquete.HasRows Then
            DrEncabezadoPaquete.Read()
            If DrEncabezadoPaquete.Item("Resultado") = "OK" Then
                Resultado = True
            Else
                Resultado = False
                MsgError = DrEncabezadoPaquete.Item("Codigo de error")
            End If
        End If
        ' The reader is closed before the connection, and both closes happen on the row and no-row
        ' paths, though not when an exception is thrown.
        DrEncabezadoPaquete.Close()
        cnnGarlera.Close()
        Return Resultado
    End Function
    ''' <summary>
    ''' Returns the stored PDF and XML for one NDC as a reader that closes its connection when the
    ''' caller closes it.
    ''' </summary>
    Public Function RecuperarPDFyXML(BDD As String, SVR As String, Proveedor As Integer, IdNDCE As Integer) As OleDbDataReader
        Dim cnnGarlera As New OleDbConnection
        Dim cmmGarlera As New OleDbCommand
        cnnGarlera = Nothing
        cmmGarlera = Nothing

        gSVR = SVR
        gBDD = BDD
        PrepararConexion(cnnGarlera)
        PrepararComandoPA(cnnGarlera, cmmGarlera, "sp_RecuperarNDCProveedorPDF_XML")
        cmmGarlera.Parameters.AddWithValue("@Proveedor", Proveedor)
        cmmGarlera.Parameters.AddWithValue("@IdNDCE", IdNDCE)

        AbrirConexion(cnnGarlera)
        Return cmmGarlera.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace
