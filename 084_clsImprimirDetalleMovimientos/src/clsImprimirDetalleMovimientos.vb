''' <summary>
''' Opens the register's movements printout (frmDetalleDeMovimientos) for a warehouse and register,
''' written from its caller, 060's till list: it hands the form the connection, the warehouse, the
''' register, the printing choices and the report prefix, shows it as a dialog and answers how it
''' was closed.
''' </summary>
Public Class clsImprimirDetalleMovimientos

    Public Function ImprimirDetalleDeMovimientos(ByVal SVR As String, ByVal BDD As String, ByVal Almacen As Integer,
                                                 ByVal AlmacenNombre As Object, ByVal Caja As Integer, ByVal MI As Boolean,
                                                 ByVal Impresora As Object, ByVal Copias As Integer, ByVal Prefijo As String) As Integer
        Using frm As New frmDetalleDeMovimientos
            frm.SVR = SVR
            frm.BDD = BDD
            frm.ALM = Almacen
            frm.ALMN = AlmacenNombre
            frm.CJA = Caja
            frm.MI = MI
            frm.ID = Impresora
            frm.Copias = Copias
            frm.PFijo = Prefijo
            frm.StartPosition = FormStartPosition.CenterScreen
            Return frm.ShowDialog()
        End Using
    End Function
End Class
