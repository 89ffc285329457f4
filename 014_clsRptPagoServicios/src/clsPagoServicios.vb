''' <summary>
''' The report of services paid at the tills (Ventas > Pagar servicios > Reportes de pago de
''' servicios), written from 046's call: it hands the session's connection, warehouse and report
''' prefix to frmPagoServicios and shows it.
''' </summary>
Public Class clsPagoServicios
    Public Sub ImprimirPagoDeServicios(ByVal SVR As String, ByVal BDD As String, ByVal Almacen As Integer, ByVal Prefijo As String)
        Dim Formulario As New frmPagoServicios
        Formulario.SVR = SVR
        Formulario.BDD = BDD
        Formulario.ALM = Almacen
        Formulario.PFIJO = Prefijo
        Formulario.StartPosition = FormStartPosition.CenterScreen
        Formulario.Show()
    End Sub
End Class
