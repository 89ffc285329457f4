' Loads the data for a sale note or a credit payment note into one DataSet through OLE DB stored
' procedures. For a sale, three procedures share the sale id and fill NDVE, NDVD and DDE. When
' NDVE has a row, the Almacen, Politica and Cliente values of its first row drive three further
' lookups into PDD, Encabezado and Cliente. As in clsMantNivelesCDP, gBDD and gSVR are set before
' PrepararConexion, and only the resulting connection string is reused.
Imports System.Data.OleDb

Namespace clsALVIVIO
Public Class clsMantNotas
    Public Function DSNotaPorVenta(ByVal BDD As String, ByVal SVR As String, ByVal IdVentaE As Integer) As DataSet
        Dim ds As New DataSet
        Dim cnxBD As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        Using connection As New OleDbConnection(cnxBD.ConnectionString)
            'Un adaptador de datos se usa como un puente entre un DataSet y una 
            'fuente de datos para recuperar y guardar datos
            Dim adapter As New OleDbDataAdapter
            ' ===================================================
            ' Definir el SQLCommand
            ' ===================================================
            ' Tabla Principal
            Dim command As New OleDbCommand
            command.Connection = connection
            command.CommandType = CommandType.StoredProcedure
            command.CommandTimeout = 60
            command.CommandText = "sp_NotaDeVentaE"
            ' This parameter is bound once and stays on the command. sp_NotaDeVentaD and
            ' spObtenerDomicilioDeEntrega below therefore also receive IdVentaE as their only
            ' parameter.
            command.Parameters.AddWithValue("@IdVentaE", IdVentaE)
            'Asignamos la Instruccion al Dataadapter 
            adapter.SelectCommand = command
            'Asignamos el DataAdapter que va a insertar datos al DataSet 
            adapter.Fill(ds, "NDVE")

            'Tabla Detalle
            'Selecction de los Datos de la Base de datos SQL Nota de venta al DataSet
            command.CommandText = "sp_NotaDeVentaD"
            'Asignamos la Instruccion al Dataadapter 
            adapter.SelectCommand = command
            'Asignamos el DataAdapter que va a insertar datos al DataSet 
            adapter.Fill(ds, "NDVD")

            ' The same adapter and command are reused, and each Fill opens the closed connection
            ' and closes it again, so the three procedures run one after another.
            command.CommandText = "spObtenerDomicilioDeEntrega"
            'Asignamos la Instruccion al Dataadapter 
            adapter.SelectCommand = command
            'Asignamos el DataAdapter que va a insertar datos al DataSet 
            adapter.Fill(ds, "DDE")
        End Using

        ' The lookups below depend on the header row. When NDVE is missing or empty, the method
        ' returns without PDD, Encabezado and Cliente tables, and rows after the first are never
        ' consulted.
        If ds.Tables.Contains("NDVE") AndAlso ds.Tables("NDVE").Rows.Count > 0 Then
            Dim NumeroDeAlmacen As Integer = 0
            Dim NumeroDeCliente As Integer = 0
            Dim PoliticaDeDevolucionDeVenta As Integer = 0
            If IsNumeric(ds.Tables("NDVE").Rows(0)("Almacen")) Then
                NumeroDeAlmacen = ds.Tables("NDVE").Rows(0)("Almacen")
            End If
            ' A null or non-numeric policy becomes 0, and that 0 is still sent to
            ' sp_PoliticasDeDevolucion. PDD is therefore filled for id 0 rather than skipped.
            If IsDBNull(ds.Tables("NDVE").Rows(0)("Politica")) Then
                PoliticaDeDevolucionDeVenta = 0
            Else
                If IsNumeric(ds.Tables("NDVE").Rows(0)("Politica")) Then
                    PoliticaDeDevolucionDeVenta = ds.Tables("NDVE").Rows(0)("Politica")
                Else
                    PoliticaDeDevolucionDeVenta = 0
                End If
            End If
            ' Each lookup gets its own connection from the same connection string, disposed by its
            ' Using block before the next one starts.
            Using connection As New OleDbConnection(cnxBD.ConnectionString)
                Dim adapter As New OleDbDataAdapter
                Dim command As New OleDbCommand
                command.Connection = connection
                command.CommandType = CommandType.StoredProcedure
                command.CommandTimeout = 60
                command.CommandText = "sp_PoliticasDeDevolucion"
                command.Parameters.AddWithValue("@IdPoliticaE", PoliticaDeDevolucionDeVenta)
                adapter.SelectCommand = command
                adapter.Fill(ds, "PDD")
            End Using

            Using connection As New OleDbConnection(cnxBD.ConnectionString)
                Dim adapter As New OleDbDataAdapter
                Dim command As New OleDbCommand
                command.Connection = connection
                command.CommandType = CommandType.StoredProcedure
                command.CommandTimeout = 60
                command.CommandText = "sp_EncabezadoDeReportes"
                command.Parameters.AddWithValue("@Almacen", NumeroDeAlmacen)
                adapter.SelectCommand = command
                adapter.Fill(ds, "Encabezado")
            End Using

            ' Cliente follows the same rule as Almacen. IsNumeric is False for DBNull or text,
            ' which leaves 0, and sp_DatosCliente then receives that 0.
            If IsNumeric(ds.Tables("NDVE").Rows(0)("Cliente")) Then
                NumeroDeCliente = ds.Tables("NDVE").Rows(0)("Cliente")
            End If

            Using connection As New OleDbConnection(cnxBD.ConnectionString)
                Dim adapter As New OleDbDataAdapter
                Dim command As New OleDbCommand
                command.Connection = connection
                command.CommandType = CommandType.StoredProcedure
                command.CommandTimeout = 60
                command.CommandText = "sp_DatosCliente"
                command.Parameters.AddWithValue("@Cliente", NumeroDeCliente)
                adapter.SelectCommand = command
                adapter.Fill(ds, "Cliente")
            End Using

        End If
        Return ds
    End Function
    ''' <summary>
    ''' Fills a Nota table from sp_NotaPorCreditoDatosCompletos for one payment number of a credit.
    ''' The integers are bound in the order Credito, then NumeroDeAbono, which is the order the OLE
    ''' DB provider hands them to the procedure.
    ''' </summary>
    Public Function DSNotaPorAbono(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, NumeroDeAbono As Integer) As DataSet
        Dim ds As New DataSet
        Dim cnxBD As New OleDbConnection
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnxBD)
        Using connection As New OleDbConnection(cnxBD.ConnectionString)
            Dim adapter As New OleDbDataAdapter
            Dim command As New OleDbCommand
            command.Connection = connection
            command.CommandType = CommandType.StoredProcedure
            command.CommandTimeout = 60
            command.CommandText = "sp_NotaPorCreditoDatosCompletos"
            command.Parameters.AddWithValue("@Credito", Credito)
            command.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
            adapter.SelectCommand = command
            adapter.Fill(ds, "Nota")
            ' The result is returned by assigning to the function name. If Fill throws, the
            ' exception leaves the method before this line, after Using has disposed the
            ' connection.
            DSNotaPorAbono = ds
        End Using
    End Function

End Class
End Namespace
