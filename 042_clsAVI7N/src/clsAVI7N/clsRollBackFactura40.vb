Imports System.Data.OleDb

Namespace clsAVI7N
''' <summary>
''' Rolls back electronic invoices by running one of three stored procedures and returning its
''' unread OleDbDataReader. Each method writes BDD and SVR into the shared gBDD and gSVR, lets
''' PrepararConexion and PrepararComandoPA prepare the connection and command, adds the key values,
''' opens through AbrirConexion and executes, so the caller owns the reader and must read and close
''' it.
''' </summary>
Public Class clsRollBackFactura40
    Public Function RollBackFactura40(ByVal BDD As String, _
                                      ByVal SVR As String, _
                                      ByVal IdVentaE As Integer) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        ' cmd.Parameters is used right after PrepararComandoPA, so the helpers must supply real
        ' objects in place of these Nothing values.
        cn = Nothing : cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cmd, "sp_RollBackFactura40")
        cmd.Parameters.AddWithValue("@IdVentaE", IdVentaE)
        AbrirConexion(cn)
        Return cmd.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function
    Public Function RollBackFactura40PPD(ByVal BDD As String, _
                                         ByVal SVR As String, _
                                         ByVal Credito As Integer, _
                                         ByVal NumeroDeAbono As Integer) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        cn = Nothing : cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cmd, "sp_RollBackFactura40PPD")
        ' The partial-payment rollback is keyed by a credit and a payment number, added in that
        ' order because OLE DB binds procedure parameters by position.
        cmd.Parameters.AddWithValue("@Credito", Credito)
        cmd.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        AbrirConexion(cn)
        Return cmd.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function


    Public Function RollBackFacturas40G(ByVal BDD As String, _
                                      ByVal SVR As String, _
                                      ByVal IdFacturaE As Integer) As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        cn = Nothing : cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cn)
        PrepararComandoPA(cn, cmd, "sp_RollBackFacturas40G")
        cmd.Parameters.AddWithValue("@IdFacturaE", IdFacturaE)
        AbrirConexion(cn)
        Return cmd.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    End Function
End Class
End Namespace
