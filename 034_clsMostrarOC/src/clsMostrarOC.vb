''' <summary>
''' Shows a supplier's purchase order (an order and one of its suppliers) in frmOrdenDeCompra, which
''' exports it as a PDF and offers it by mail or WhatsApp. Written from its callers (016, 087, 089).
''' </summary>
Public Class clsMostrarOC
    Public Sub MostrarOrdenDeCompra(ByVal Servidor As String, ByVal BaseDeDatos As String, ByVal DGyCP As DataSet,
                                    ByVal IdPedidoE As Integer, ByVal Proveedor As Integer, ByVal Prefijo As Object)
        Dim frmOC As New frmOrdenDeCompra
        With frmOC
            .Servidor = Servidor
            .BaseDeDatos = BaseDeDatos
            .DGyCP = DGyCP
            .IdPedidoE = IdPedidoE
            .Proveedor = Proveedor
            .PFIJO = Prefijo
            .GenerarReporteOrdenDeCompra()
        End With
    End Sub
End Class
