Imports System.Data.OleDb
Namespace clsAVI7N
''' <summary>
''' Gathers the data needed to print an electronic invoice, either its full detail or its stored
''' files. The detail method chains lookups, using the first invoice row to choose the warehouse,
''' sale and customer that are queried next.
''' </summary>
Public Class clsDSFactura40
    ''' <summary>
    ''' Devuelve los datos para la generación del PDF de la factura electrónica 4.0 
    '''</summary> 
    ''' _____________________________________________________________________________________________
    ''' <comentarios>
    ''' 2023-11-12	Se añadieron las tablas "Generales" y "Almacen"
    ''' para solventar el problema de no poder imprimir facturas que se 
    ''' hayan generado en otras cajas.
    '''</comentarios>
    Public Function DSConsultarInformacion(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer) As DataSet
        Dim myDS As New DataSet
        Dim cnn As New OleDbConnection
        Dim IdVentaE As Integer = 0
        Dim Almacen As Integer = 0
        Dim numeroCliente As Integer = 0

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(cnn)

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            ' sp_ReporteDeFacturacion40 fills Factura first because every later lookup in this
            ' method depends on its first row.
            cmd.CommandText = "sp_ReporteDeFacturacion40"
            ' The invoice id stays on the command, so sp_ReporteDeUUIDRelacionados40 below is
            ' called with the same single argument.
            cmd.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Factura")

            cmd.CommandText = "sp_ReporteDeUUIDRelacionados40"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Relacionados")
        End Using


        'Obtener el valor de almacén
        If myDS.Tables.Contains("Factura") AndAlso myDS.Tables("Factura").Rows.Count > 0 Then
            ' Only the first invoice row is read. When there are no rows, none of the Generales,
            ' Almacen, Impuestos or Cliente tables are created, so callers must check
            ' Tables.Contains before reading them.
            Almacen = myDS.Tables("Factura").Rows(0)("Almacen")

            Using cnn1 As New OleDbConnection(cnn.ConnectionString)
                Dim DA As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn1
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 60
                cmd.CommandText = "sp_ConsultaDatosGeneralesPorAlmacen"
                ' Both sp_ConsultaDatosGeneralesPorAlmacen and sp_DatosAlmacen get only the
                ' warehouse taken from the invoice, not one supplied by the caller.
                cmd.Parameters.AddWithValue("@Almacen", Almacen)
                DA.SelectCommand = cmd
                DA.Fill(myDS, "Generales")

                cmd.CommandText = "sp_DatosAlmacen"
                DA.SelectCommand = cmd
                DA.Fill(myDS, "Almacen")
            End Using
        End If

        If myDS.Tables.Contains("Factura") AndAlso myDS.Tables("Factura").Rows.Count > 0 Then
            ' Taxes are looked up by the sale id found on the invoice row, not by the invoice id
            ' passed in.
            IdVentaE = myDS.Tables("Factura").Rows(0)("IdVentaE")

            Using cnn1 As New OleDbConnection(cnn.ConnectionString)
                Dim DA As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn1
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 60
                cmd.CommandText = "sp_ReporteDeImpuestosFacturacion40"
                cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
                DA.SelectCommand = cmd
                DA.Fill(myDS, "Impuestos")
            End Using
        End If

        If myDS.Tables.Contains("Factura") AndAlso myDS.Tables("Factura").Rows.Count > 0 Then
            ' The customer comes from the invoice's Receptor_numero column, so the Cliente table
            ' describes the invoice's receiver.
            numeroCliente = myDS.Tables("Factura").Rows(0)("Receptor_numero")

            Using cnn1 As New OleDbConnection(cnn.ConnectionString)
                Dim DA As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                cmd.Connection = cnn1
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 60
                cmd.CommandText = "sp_DatosCliente"
                cmd.Parameters.AddWithValue("@Cliente", numeroCliente)
                DA.SelectCommand = cmd
                DA.Fill(myDS, "Cliente")
            End Using
        End If

        ' Each follow-up query opened its own connection. The DataSet returned is already
        ' disconnected from all of them.
        Return myDS
    End Function
    ''' <summary>
    ''' Consulta los datos para la generación del PDF de la factura Electrónica 4.0
    ''' </summary>
    Public Function DSArchivosPDFyXMLxACO(ByVal BDD As String, ByVal SVR As String, ByVal IdFacturaE As Integer) As DataSet
        ' Returns the invoice's stored files in Archivos alongside the same invoice detail in
        ' Factura. Both procedures receive IdFacturaE as their only argument, first added under
        ' the name @IdFactura.
        Dim myDS As New DataSet
        Dim cnn As New OleDbConnection

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnn)

        Using cnn1 As New OleDbConnection(cnn.ConnectionString)
            Dim DA As New OleDbDataAdapter
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn1
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 60

            cmd.CommandText = "sp_ObtieneArchivosPDFyXMLxIdFactura"
            cmd.Parameters.AddWithValue("@IdFactura", IdFacturaE)
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Archivos")

            cmd.CommandText = "sp_ReporteDeFacturacion40"
            DA.SelectCommand = cmd
            DA.Fill(myDS, "Factura")

            ' Returning inside the Using block still disposes the connection before the caller
            ' receives the DataSet.
            Return myDS
        End Using
    End Function

End Class
End Namespace
