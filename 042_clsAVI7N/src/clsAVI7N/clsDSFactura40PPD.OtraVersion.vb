' Gathers the result sets of several stored procedures for a PPD invoice report into one DataSet,
' one named table per call, and returns it. Each method has PrepararConexion prepare a connection
' string, then opens a fresh OleDbConnection for each group of queries. The first group reads the
' credit row, and its Almacen value is parsed and passed to sp_DatosAlmacen, so the credit lookup
' has to run before the warehouse query. Within a group one command object is reused, so
' parameters added for one procedure stay attached to every later procedure in that group.
Imports System.Data.OleDb
Namespace clsAVI7N
''' <summary>
''' Holds no fields; each method builds its own DataSet and connections independently.
''' </summary>
Public Class clsDSFactura40PPD
    ''' <summary>
    ''' Returns the tables Generales, DatosCredito, Factura, Relacionados, Impuestos, Almacen,
    ''' Cliente and PagYDocRel; Cliente, NumeroDePago, Credito and NumeroDeAbono reach the database
    ''' only as stored-procedure parameters.
    ''' </summary>
    Public Function DSConsultarInformacion(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As DataSet
        Dim ds As New DataSet
        Dim ConexionSQL As New OleDbConnection
        ' Starts at 0 and keeps that value when the credit query returns no rows, so
        ' sp_DatosAlmacen is then asked for warehouse 0.
        Dim Almacen As Integer = 0
        Dim Caja As Integer
        Dim Operacion As Long

        ' ConexionSQL is never opened; only its ConnectionString, as left by PrepararConexion, is
        ' copied into each Using block's connection.
        PrepararConexion(ConexionSQL)

        'Reporte de Facturación 4.0 PPD
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand

            'Datos de la Empresa
            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_ConsultaDatosGenerales"
            Adaptador.SelectCommand = Comando
            ' Fill opens the closed connection for the call and closes it again, so no explicit
            ' Open is needed; this procedure runs with no parameters because none have been added
            ' yet.
            Adaptador.Fill(ds, "Generales")

            'Busco el Número de Firma que se le asigna al Cliente
            Comando.CommandText = "sp_ConsultaCuentasPorCobrarXCredito"
            ' Parameters are never cleared, so @Credito added here is also sent to the invoice,
            ' related-CFDI and tax procedures that follow in this block.
            Comando.Parameters.AddWithValue("@Credito", Credito)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "DatosCredito")

            'Recupero la Factura
            Comando.CommandText = "sp_ReporteDeFacturacion40PPD"
            ' From here on every call in this block carries both @Credito and @NumeroDeAbono.
            Comando.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Factura")

            'Recupero los CFDIs Relacionados
            Comando.CommandText = "sp_ReporteDeUUIDRelacionados40PPD"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Relacionados")

            'Recupero el Impuesto
            Comando.CommandText = "sp_ReporteDeImpuestosFacturacion40PPD"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Impuestos")

            Comando.Dispose()

        End Using

        'Almacén
        If ds.Tables("DatosCredito").Rows.Count > 0 Then
            ' Only the first row is read, and each value is converted through ToString and Trim,
            ' e.g. an Almacen of " 3 " becomes 3; a DBNull gives an empty string, which CInt
            ' rejects with an InvalidCastException.
            Almacen = CInt(ds.Tables("DatosCredito").Rows(0).Item("Almacen").ToString.Trim)
            Caja = CInt(ds.Tables("DatosCredito").Rows(0).Item("Caja").ToString.Trim)
            Operacion = CLng(ds.Tables("DatosCredito").Rows(0).Item("Operacion").ToString.Trim)
        End If

        'Datos del Almacen que Factura
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand
            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_DatosAlmacen"
            ' A new command is built here, so only @Almacen is sent; parameters from the first
            ' block do not carry over.
            Comando.Parameters.AddWithValue("@Almacen", Almacen)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Almacen")
        End Using

        'Obtengo los datos del Cliente
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand

            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_DatosCliente"
            Comando.Parameters.AddWithValue("@Cliente", Cliente)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Cliente")

            Comando.Dispose()

        End Using

        'Datos de la Póliza de Ingresos
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand
            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_ReporteDePagoYDoctosRelacionados40PPD"
            ' This procedure gets all four identifiers together: Cliente, NumeroDePago, Credito
            ' and NumeroDeAbono.
            Comando.Parameters.AddWithValue("@Cliente", Cliente)
            Comando.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
            Comando.Parameters.AddWithValue("@Credito", Credito)
            Comando.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "PagYDocRel")
            Comando.Dispose()


            ' Returning from inside Using still disposes CnnSQL, but the tables are already
            ' filled, so the caller can read them after the connection closes.
            Return ds

        End Using

    End Function

    ''' <summary>
    ''' Same sequence as DSConsultarInformacion, except that sp_ReporteDeImpuestosFacturacion40PPD
    ''' is dropped and two tax queries, ImpuestosDR and ImpuestosP, are added at the end, keyed by
    ''' client, payment number and a sequence.
    ''' </summary>
    Public Function DSConsultarInformacion40(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As DataSet
        Dim ds As New DataSet
        Dim ConexionSQL As New OleDbConnection
        ' Defaults to 0 when the credit data is missing, and that 0 is passed to sp_DatosAlmacen.
        Dim Almacen As Integer
        Dim Caja As Integer
        Dim Operacion As Long

        PrepararConexion(ConexionSQL)


        'Reporte de Facturación 4.0 PPD
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand

            'Datos de la Empresa
            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_ConsultaDatosGenerales"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Generales")

            'Busco el Número de Firma que se le asigna al Cliente
            Comando.CommandText = "sp_ConsultaCuentasPorCobrarXCredito"
            Comando.Parameters.AddWithValue("@Credito", Credito)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "DatosCredito")

            'Recupero la Factura
            Comando.CommandText = "sp_ReporteDeFacturacion40PPD"
            Comando.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Factura")

            'Recupero los CFDIs Relacionados
            Comando.CommandText = "sp_ReporteDeUUIDRelacionados40PPD"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Relacionados")

            Comando.Dispose()
        End Using

        'Almacén
        Dim SecuenciaDR As Integer = 0
        ' Fill adds no DatosCredito table when the procedure returns no result set; this check
        ' avoids reading rows from a table that does not exist.
        If ds.Tables.Contains("DatosCredito") Then
            If ds.Tables("DatosCredito").Rows.Count > 0 Then
                Almacen = CInt(ds.Tables("DatosCredito").Rows(0).Item("Almacen").ToString.Trim)
                Caja = CInt(ds.Tables("DatosCredito").Rows(0).Item("Caja").ToString.Trim)
                Operacion = CLng(ds.Tables("DatosCredito").Rows(0).Item("Operacion").ToString.Trim())
            End If
        End If

        'Datos del Almacen que Factura
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand
            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_DatosAlmacen"
            Comando.Parameters.AddWithValue("@Almacen", Almacen)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Almacen")
        End Using

        'Obtengo los datos del Cliente
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand

            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_DatosCliente"
            Comando.Parameters.AddWithValue("@Cliente", Cliente)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Cliente")

            Comando.Dispose()
        End Using

        'Datos de la Póliza de Ingresos
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand
            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_ReporteDePagoYDoctosRelacionados40PPD"
            Comando.Parameters.AddWithValue("@Cliente", Cliente)
            Comando.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
            Comando.Parameters.AddWithValue("@Credito", Credito)
            Comando.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "PagYDocRel")
            Comando.Dispose()
        End Using


        'Recupero el Detalle de los Impuestos RD
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand
            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_ReporteDeImpuestosDRFacturacion40PPD"
            Comando.Parameters.AddWithValue("@Cliente", Cliente)
            Comando.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
            ' The command is not rebuilt, so sp_ReporteDeImpuestosPFacturacion40PPD below receives
            ' the same three parameters: Cliente, NumeroDePago and Secuencia.
            Comando.Parameters.AddWithValue("@Secuencia", SecuenciaDR)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "ImpuestosDR")

            'Recupero el Impuesto Trasladado a Nivel de Pago
            Comando.CommandText = "sp_ReporteDeImpuestosPFacturacion40PPD"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "ImpuestosP")

            Comando.Dispose()
        End Using
        ' The DataSet holds Generales, DatosCredito, Factura, Relacionados, Almacen, Cliente,
        ' PagYDocRel, ImpuestosDR and ImpuestosP.
        Return ds
    End Function

    ''' <summary>
    ''' Returns DatosCredito, Archivos, Factura and Almacen for one installment of a credit; no
    ''' client or payment number is taken.
    ''' </summary>
    Public Function DSArchivosPDFyXML40PPDxACO(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As DataSet
        Dim ds As New DataSet
        Dim ConexionSQL As New OleDbConnection
        Dim Almacen As Integer

        PrepararConexion(ConexionSQL)

        'Busco el Número de Firma que se le asigna al Cliente
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand
            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_ConsultaCuentasPorCobrarXCredito"
            Comando.Parameters.AddWithValue("@Credito", Credito)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "DatosCredito")

            ' Reuses the command, so this procedure gets @Credito plus the @NumeroDeAbono added
            ' next, and sp_ReporteDeFacturacion40PPD then runs with the same pair.
            Comando.CommandText = "sp_ObtieneArchivosPDF40PPDyXMLxACO"
            Comando.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Archivos")

            'Recupero la Factura
            Comando.CommandText = "sp_ReporteDeFacturacion40PPD"
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Factura")

        End Using

        'Almacén
        If ds.Tables("DatosCredito").Rows.Count > 0 Then
            ' Runs only when at least one credit row came back, otherwise Almacen stays 0; Caja
            ' and Operacion go through the same conversions, so a non-numeric value in them also
            ' throws.
            Almacen = CInt(ds.Tables("DatosCredito").Rows(0).Item("Almacen").ToString.Trim)
            Dim Caja As Integer = CInt(ds.Tables("DatosCredito").Rows(0).Item("Caja").ToString.Trim)
            Dim Operacion As Long = CLng(ds.Tables("DatosCredito").Rows(0).Item("Operacion").ToString.Trim)
        End If

        'Datos del Almacen que Factura
        Using CnnSQL As New OleDbConnection(ConexionSQL.ConnectionString)
            Dim Adaptador As New OleDbDataAdapter
            Dim Comando As New OleDbCommand
            Comando.Connection = CnnSQL
            Comando.CommandType = CommandType.StoredProcedure
            Comando.CommandTimeout = 60
            Comando.CommandText = "sp_DatosAlmacen"
            Comando.Parameters.AddWithValue("@Almacen", Almacen)
            Adaptador.SelectCommand = Comando
            Adaptador.Fill(ds, "Almacen")
        End Using
        ' Almacen is filled on a second connection after the first one has closed, into the same
        ' DataSet as the other three tables.
        Return ds
    End Function
End Class
End Namespace
