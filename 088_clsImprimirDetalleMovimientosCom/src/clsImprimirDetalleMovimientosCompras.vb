''' <summary>
''' Opens the purchases movements printout (frmDetalleDeMovimientos) for a warehouse, written from
''' its caller, Compras > Reportes > Detalle de movimientos: it hands the form the connection, the
''' warehouse, the printing choices and the report prefix and shows it as a dialog.
''' </summary>
Public Class clsImprimirDetalleMovimientosCompras

    Public Sub ImprimirDetalleDeMovimientos(ByVal SVR As String, ByVal BDD As String, ByVal Almacen As Integer,
                                            ByVal AlmacenNombre As Object, ByVal MI As Boolean, ByVal Copias As Integer,
                                            ByVal Prefijo As String)
        Using frm As New frmDetalleDeMovimientos
            frm.SVR = SVR
            frm.BDD = BDD
            frm.ALM = Almacen
            frm.ALMN = AlmacenNombre
            frm.MI = MI
            frm.Copias = Copias
            frm.PFijo = Prefijo
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        End Using
    End Sub
End Class
