Imports System.Data.OleDb
Namespace clsAVI7N
''' <summary>
''' Gathers data for printing electronic payment receipts on credit: the credit's account record,
''' the receipt, its related documents and taxes, the warehouse, the customer, and the stored files.
''' Every method fills its tables in several connection blocks. Parameters build up on one command
''' inside a block. The warehouse used later is read from the first DatosCredito row.
''' </summary>
Public Class clsDSFactura40PPD
    ''' <summary>
    ''' Devuelve los datos para la generación del PDF de la factura electrónica 4.0
    ''' </summary>
    ''' <param name="BDD">Nombre de la Base de datos</param>
    ''' <param name="SVR">Servidor de SQL Server</param>
    ''' <param name="Cliente">Identificador del cliente</param>
    ''' <param name="NumeroDePago">Número del pago recibido</param>
    ''' <param name="Credito">Identificador del crédito que pagó</param>
    ''' <param name="NumeroDeAbono">Número consecutivo del abono (cliente-credito-numeroDeAbono)</param>
    ''' <returns>Dataset con información para generar el PDF</returns>
    Public Function DSConsultarInformacion(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As DataSet
        Dim myDS As New DataSet
        Dim cnn As New OleDbConnection
        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim Operacion As Long = 0


        PrepararConexion(cnn)

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            ' CommandTimeout is in seconds; each block's command allows 60 before the provider
            ' raises a timeout.
            cmd.CommandTimeout = 60

            ' sp_ConsultaDatosGenerales runs before any parameter is added, so it is called with
            ' no arguments.
            cmd.CommandText = "sp_ConsultaDatosGenerales"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Generales")

            cmd.CommandText = "sp_ConsultaCuentasPorCobrarXCredito"
            ' From here on, parameters accumulate. DatosCredito is called with Credito, and
            ' Factura, Relacionados and Impuestos are called with Credito and then NumeroDeAbono.
            cmd.Parameters.AddWithValue("@Credito", Credito)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "DatosCredito")


            cmd.CommandText = "sp_ReporteDeFacturacion40PPD"
            cmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Factura")

            cmd.CommandText = "sp_ReporteDeUUIDRelacionados40PPD"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Relacionados")



            cmd.CommandText = "sp_ReporteDeImpuestosFacturacion40PPD"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Impuestos")

            cmd.Dispose()
        End Using

        ' Only the first DatosCredito row is read. Its values go through ToString and Trim and are
        ' then converted to the numeric variables; for example, an Almacen value of 12 becomes
        ' "12" and then 12 again. When the credit has no row, Almacen stays 0 and sp_DatosAlmacen
        ' below is still called, with 0.
        If myDS.Tables("DatosCredito").Rows.Count > 0 Then
            Almacen = myDS.Tables("DatosCredito").Rows(0)("Almacen").ToString.Trim
            Caja = myDS.Tables("DatosCredito").Rows(0)("Caja").ToString.Trim
            Operacion = myDS.Tables("DatosCredito").Rows(0)("Operacion").ToString.Trim
        End If

        ' Each later lookup opens its own connection from the saved connection string and releases
        ' it at End Using.
        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_DatosAlmacen"
            ' A fresh command keeps the Credito and NumeroDeAbono arguments above from being sent
            ' to sp_DatosAlmacen, which gets only the warehouse.
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Almacen")
        End Using

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosCliente"
            ' The customer is the Cliente argument, not a value read from the credit or the
            ' receipt.
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Cliente")
            cmd.Dispose()
        End Using

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ReporteDePagoYDoctosRelacionados40PPD"
            ' The four arguments go in the order Cliente, NumeroDePago, Credito, NumeroDeAbono.
            ' They are on a fresh command, so nothing added earlier is sent along.
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            cmd.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
            cmd.Parameters.AddWithValue("@Credito", Credito)
            cmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "PagYDocRel")
            cmd.Dispose()

            ' The returned DataSet holds Generales, DatosCredito, Factura, Relacionados,
            ' Impuestos, Almacen, Cliente and PagYDocRel, each filled from its own procedure.
            Return myDS
        End Using
    End Function
    ''' <summary>
    ''' Follows the same lookup chain as DSConsultarInformacion, except that the receipt's taxes are
    ''' not loaded in the first block. Instead, ImpuestosDR and ImpuestosP are filled at the end,
    ''' and DatosCredito is checked for existence before its row is read.
    ''' </summary>
    Public Function DSConsultarInformacion40(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As DataSet

        Dim myDS As New DataSet
        Dim cnn As New OleDbConnection
        PrepararConexion(cnn)

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_ConsultaDatosGenerales"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Generales")

            cmd.CommandText = "sp_ConsultaCuentasPorCobrarXCredito"
            cmd.Parameters.AddWithValue("@Credito", Credito)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "DatosCredito")


            cmd.CommandText = "sp_ReporteDeFacturacion40PPD"
            cmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Factura")

            cmd.CommandText = "sp_ReporteDeUUIDRelacionados40PPD"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Relacionados")

            cmd.Dispose()
        End Using


        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim Operacion As Long = 0


        ' Secuencia is never changed after this, so both tax procedures at the end always receive
        ' 0 for it.
        Dim Secuencia As Integer = 0

        ' This method checks that DatosCredito exists before reading it. With no table or no row,
        ' Almacen stays 0 for the sp_DatosAlmacen call.
        If myDS.Tables.Contains("DatosCredito") AndAlso myDS.Tables("DatosCredito").Rows.Count > 0 Then
            Almacen = myDS.Tables("DatosCredito").Rows(0)("Almacen").ToString.Trim
            Caja = myDS.Tables("DatosCredito").Rows(0)("Caja").ToString.Trim
            Operacion = myDS.Tables("DatosCredito").Rows(0)("Operacion").ToString.Trim
        End If

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_DatosAlmacen"
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Almacen")
        End Using

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_DatosCliente"
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Cliente")
            cmd.Dispose()
        End Using

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ReporteDePagoYDoctosRelacionados40PPD"
            ' These are the same four arguments, in the same order, as the PagYDocRel call in
            ' DSConsultarInformacion.
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            cmd.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
            cmd.Parameters.AddWithValue("@Credito", Credito)
            cmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "PagYDocRel")
            cmd.Dispose()
        End Using

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60
            cmd.CommandText = "sp_ReporteDeImpuestosDRFacturacion40PPD"
            ' These two procedures take Cliente, NumeroDePago and Secuencia, not Credito or
            ' NumeroDeAbono. ImpuestosP reuses the same three arguments on the same command.
            cmd.Parameters.AddWithValue("@Cliente", Cliente)
            cmd.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
            cmd.Parameters.AddWithValue("@Secuencia", Secuencia)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "ImpuestosDR")

            cmd.CommandText = "sp_ReporteDeImpuestosPFacturacion40PPD"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "ImpuestosP")

            cmd.Dispose()
        End Using

        ' Tables returned: Generales, DatosCredito, Factura, Relacionados, Almacen, Cliente,
        ' PagYDocRel, ImpuestosDR and ImpuestosP.
        Return myDS
    End Function
    ''' <summary>
    ''' Returns the stored files for one receipt together with its credit record, receipt detail and
    ''' warehouse data.
    ''' </summary>
    Public Function DSArchivosPDFyXML40PPDxACO(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As DataSet
        Dim myDS As New DataSet
        Dim cnn As New OleDbConnection
        PrepararConexion(cnn)

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_ConsultaCuentasPorCobrarXCredito"
            ' DatosCredito is called with Credito alone. Archivos and Factura then both receive
            ' Credito and NumeroDeAbono, the same pair sp_ReporteDeFacturacion40PPD gets in the
            ' methods above.
            cmd.Parameters.AddWithValue("@Credito", Credito)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "DatosCredito")

            cmd.CommandText = "sp_ObtieneArchivosPDF40PPDyXMLxACO"
            cmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Archivos")

            cmd.CommandText = "sp_ReporteDeFacturacion40PPD"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Factura")
        End Using

        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim Operacion As Long = 0

        ' Only Almacen from the first credit row is used next. When there is no row, it stays 0
        ' and sp_DatosAlmacen is called with 0.
        If myDS.Tables("DatosCredito").Rows.Count > 0 Then
            Almacen = myDS.Tables("DatosCredito").Rows(0)("Almacen").ToString.Trim
            Caja = myDS.Tables("DatosCredito").Rows(0)("Caja").ToString.Trim
            Operacion = myDS.Tables("DatosCredito").Rows(0)("Operacion").ToString.Trim
        End If

        ' A new command is built so sp_DatosAlmacen is not also sent Credito and NumeroDeAbono.
        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_DatosAlmacen"
            cmd.Parameters.AddWithValue("@Almacen", Almacen)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Almacen")
        End Using

        ' Tables returned: DatosCredito, Archivos, Factura and Almacen.
        Return myDS
    End Function
End Class
End Namespace
