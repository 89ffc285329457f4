' Assembles the DataSets for an invoice printout and for fetching its stored PDF and XML files,
' running stored procedures through one OleDbDataAdapter on a connection rebuilt from
' PrepararConexion's connection string. DSConsultarInformacion reads general data, the invoice,
' its related UUIDs and its taxes. It then uses the first invoice row's Receptor_numero to look up
' the customer on a new command. DSArchivosPDFyXMLxACO fills the file table and then the invoice
' table. Both functions set gBDD and gSVR before preparing the connection.
Imports System.Data.OleDb
Namespace clsGARLERA7N
Public Class clsDSFactura40
    Public Function DSConsultarInformacion(BDD As String, SVR As String, IdVentaE As Integer, Consecutivo As Integer) As DataSet
        Dim dsReporte As DataSet
        Dim Cliente As Integer = 0
        Dim ds = New DataSet
        Dim objdbconexion = New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(objdbconexion)
        Using conSQL As New OleDbConnection(objdbconexion.ConnectionString)
            Dim daSQL As New OleDbDataAdapter
            Dim cmdSQL As New OleDbCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            'Encabezado
            cmdSQL.CommandText = "sp_ConsultaDatosGenerales"
            ' sp_ConsultaDatosGenerales runs with no parameters, since none have been added yet.
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Generales")

            'Factura
            cmdSQL.CommandText = "sp_ReporteDeFacturacion40"
            cmdSQL.Parameters.AddWithValue("@IdVenta", IdVentaE)
            cmdSQL.Parameters.AddWithValue("@Consecutivo", Consecutivo)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Factura")

            'UUIDrelacionados
            cmdSQL.CommandText = "sp_ReporteDeUUIDRelacionados40"
            ' Reuses @IdVenta and @Consecutivo from the Factura query.
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Relacionados")

            'Impuestos
            cmdSQL.CommandText = "sp_ReporteDeImpuestosFacturacion40"
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Impuestos")

            cmdSQL.Dispose()

            ' With no invoice rows, Cliente stays 0 and sp_DatosCliente still runs with @Cliente =
            ' 0.
            If ds.Tables("Factura").Rows.Count > 0 Then
                Cliente = ds.Tables("Factura").Rows(0)("Receptor_numero")
            End If

            ' A new command starts with an empty parameter list, so sp_DatosCliente receives only
            ' @Cliente.
            cmdSQL = New OleDbCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            'Cliente
            cmdSQL.CommandText = "sp_DatosCliente"
            cmdSQL.Parameters.AddWithValue("@Cliente", Cliente)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Cliente")

            cmdSQL.Dispose()

            dsReporte = ds
        End Using
        Return dsReporte
    End Function
    Public Function DSArchivosPDFyXMLxACO(BDD As String, SVR As String, IdFactura As Integer, Consecutivo As Integer) As DataSet
        Dim dsReporte As DataSet
        Dim ds = New DataSet
        Dim objdbconexion = New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(objdbconexion)
        Using conSQL As New OleDbConnection(objdbconexion.ConnectionString)
            Dim daSQL As New OleDbDataAdapter
            Dim cmdSQL As New OleDbCommand
            cmdSQL.Connection = conSQL
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.CommandTimeout = 60

            cmdSQL.CommandText = "sp_ObtieneArchivosPDFyXMLxIdFactura"
            cmdSQL.Parameters.AddWithValue("@IdFactura", IdFactura)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Archivos")

            'Factura
            cmdSQL.CommandText = "sp_ReporteDeFacturacion40"
            ' sp_ReporteDeFacturacion40 here receives @IdFactura and @Consecutivo, not the
            ' @IdVenta used by DSConsultarInformacion.
            cmdSQL.Parameters.AddWithValue("@Consecutivo", Consecutivo)
            daSQL.SelectCommand = cmdSQL
            daSQL.Fill(ds, "Factura")

            dsReporte = ds
        End Using
        Return dsReporte
    End Function
End Class
End Namespace
