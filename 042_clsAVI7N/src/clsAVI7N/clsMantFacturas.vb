' Wraps the invoice stored procedures: a lookup of a sale's original folio, series, date and
' amount, and several cancellation calls. The cancellations differ mainly in how the invoice is
' identified: by Almacen and IdVenta, by Almacen, Serie and Folio, or by Credito and
' NumeroDeAbono. Every method sets gBDD and gSVR, prepares a stored-procedure command, binds its
' values in procedure order and opens the connection. Each then returns a reader opened with
' CloseConnection, so the caller must close every reader to release its connection. No instance
' state is kept between calls.
Imports System.Data.OleDb
Imports clsProcGenerales
Imports System.Data.SqlClient

Namespace clsAVI7N
Public Class clsMantFacturas

    'Busca datos de la venta 
    Public Function ConsultaFolioSerieFechaYMontoOriginal(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdVenta As Integer) As OleDb.OleDbDataReader

        ' The sale is identified by the pair Almacen and IdVenta, both sent as integers in that
        ' order.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_ObtenerFolioSerieFechaYMontoOriginal")
        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBDD.Parameters.AddWithValue("@IdVenta", IdVenta)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    'Cancela la factura y la elimina del proceso del corte
    Public Function CancelarFacturaEmitida(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdVenta As Integer, ByVal FechaDeAcuse As String, ByVal ClaveDeCancelacion As String, ByVal TipoDeCancelacion As String, ByVal MotivoDeCancelacion As Object) As OleDb.OleDbDataReader

        ' FechaDeAcuse, ClaveDeCancelacion and TipoDeCancelacion are all sent as text. No date
        ' conversion happens here, so the acknowledgement date reaches the procedure as the exact
        ' string given. MotivoDeCancelacion is typed As Object and may be DBNull.Value to send
        ' NULL.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_CancelarFacturaEmitida")
        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBDD.Parameters.AddWithValue("@IdVenta", IdVenta)
        ComandoBDD.Parameters.AddWithValue("@FechaDeAcuse", FechaDeAcuse)
        ComandoBDD.Parameters.AddWithValue("@ClaveDeCancelacion", ClaveDeCancelacion)
        ComandoBDD.Parameters.AddWithValue("@TipoDeCancelacion", TipoDeCancelacion)
        ComandoBDD.Parameters.AddWithValue("@MotivoDeCancelacion", MotivoDeCancelacion)

        AbrirConexion(ConexionBDD)

        ' The connection opened just above is closed only when the caller closes this reader.
        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Takes the same six values, in the same order, as CancelarFacturaEmitida and differs only in
    ''' the procedure it calls. A caller can switch between the two without changing its argument
    ''' list.
    ''' </summary>
    Public Function CancelarFacturaMultipleEmitida(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal IdVenta As Integer, ByVal FechaDeAcuse As String, ByVal ClaveDeCancelacion As String, ByVal TipoDeCancelacion As String, ByVal MotivoDeCancelacion As Object) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_CancelarFacturaMultipleEmitida")
        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBDD.Parameters.AddWithValue("@IdVenta", IdVenta)
        ComandoBDD.Parameters.AddWithValue("@FechaDeAcuse", FechaDeAcuse)
        ComandoBDD.Parameters.AddWithValue("@ClaveDeCancelacion", ClaveDeCancelacion)
        ComandoBDD.Parameters.AddWithValue("@TipoDeCancelacion", TipoDeCancelacion)
        ComandoBDD.Parameters.AddWithValue("@MotivoDeCancelacion", MotivoDeCancelacion)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' A global invoice is addressed by Serie and Folio, both strings, instead of IdVenta. They are
    ''' the second and third positional values, after Almacen, so their order must not be swapped.
    ''' </summary>
    Public Function CancelarFacturaGlobalEmitida(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Serie As String, ByVal Folio As String, ByVal FechaDeAcuse As String, ByVal ClaveDeCancelacion As String, ByVal TipoDeCancelacion As String, ByVal MotivoDeCancelacion As Object) As OleDb.OleDbDataReader

        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_CancelarFacturaGlobalEmitida")
        ComandoBDD.Parameters.AddWithValue("@Almacen", Almacen)
        ComandoBDD.Parameters.AddWithValue("@Serie", Serie)
        ComandoBDD.Parameters.AddWithValue("@Folio", Folio)
        ComandoBDD.Parameters.AddWithValue("@FechaDeAcuse", FechaDeAcuse)
        ComandoBDD.Parameters.AddWithValue("@ClaveDeCancelacion", ClaveDeCancelacion)
        ComandoBDD.Parameters.AddWithValue("@TipoDeCancelacion", TipoDeCancelacion)
        ComandoBDD.Parameters.AddWithValue("@MotivoDeCancelacion", MotivoDeCancelacion)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    'Cancela la factura PPD y la elimina del proceso del corte en caso de que no tenga abonos relacionados
    Public Function CancelarFacturaEmitidaPPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal FechaDeAcuse As String, ByVal ClaveDeCancelacion As String, ByVal TipoDeCancelacion As String, ByVal MotivoDeCancelacion As Object) As OleDb.OleDbDataReader

        ' The PPD cancellation sends no Almacen. The invoice is located by Credito and
        ' NumeroDeAbono, which are the first two positional values, followed by the same four
        ' cancellation values as the other methods.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_CancelarFacturaEmitidaPPD")
        ComandoBDD.Parameters.AddWithValue("@Credito", Credito)
        ComandoBDD.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ComandoBDD.Parameters.AddWithValue("@FechaDeAcuse", FechaDeAcuse)
        ComandoBDD.Parameters.AddWithValue("@ClaveDeCancelacion", ClaveDeCancelacion)
        ComandoBDD.Parameters.AddWithValue("@TipoDeCancelacion", TipoDeCancelacion)
        ComandoBDD.Parameters.AddWithValue("@MotivoDeCancelacion", MotivoDeCancelacion)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    'Cancela la factura PPD en caso de que tenga abonos relacionados para reenviarlos de nuevo
    Public Function CancelarPagoPPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer) As OleDb.OleDbDataReader

        ' Sends only the credit and payment number. Unlike the cancellation methods above, it
        ' passes no acknowledgement date, key, type or reason.
        Dim ConexionBDD As New OleDb.OleDbConnection
        Dim ComandoBDD As New OleDb.OleDbCommand

        ConexionBDD = Nothing
        ComandoBDD = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(ConexionBDD)
        PrepararComandoPA(ConexionBDD, ComandoBDD, "sp_CancelarPagoPPD")
        ComandoBDD.Parameters.AddWithValue("@Credito", Credito)
        ComandoBDD.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)

        AbrirConexion(ConexionBDD)

        Return ComandoBDD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

End Class
End Namespace
