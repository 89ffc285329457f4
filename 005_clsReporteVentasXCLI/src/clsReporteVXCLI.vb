''' <summary>
''' The sales-by-client report (Ventas > Reportes > Productos vendidos): ReporteVentasXCLI hands the
''' session's connection, store, currency and user to the report control and shows its window.
''' </summary>
Public Class clsReporteVXCLI
    Public Sub ReporteVentasXCLI(ByVal SVR As String, ByVal BDD As String, ByVal DGyCP As DataSet, ByVal Almacen As Integer,
                                 ByVal AlmacenNombre As String, ByVal Moneda As String, ByVal TipoCambio As Decimal,
                                 ByVal FechaDeOperacion As Date, ByVal NombreDeUsuario As String)
        Dim Formulario As New frmReporteVXCLI
        With Formulario.UcReporteVXCLI1
            .SVR = SVR
            .BDD = BDD
            .DGyCP = DGyCP
            .Almacen = Almacen
            .AlmacenNombre = AlmacenNombre
            .Moneda = Moneda
            .TipoCambio = TipoCambio
            .FechaDeOperacion = FechaDeOperacion
            .NombreDeUsuario = NombreDeUsuario
            ' The filter keeps the user's last choices under this screen's name.
            .Formulario = "VXC"
            .InicializarControl()
        End With
        Formulario.StartPosition = FormStartPosition.CenterScreen
        Formulario.WindowState = FormWindowState.Normal
        Formulario.Show()
    End Sub
End Class
