''' <summary>
''' The supplier-order printout that 089's module creates (oImpPedido); 089 prints the order ticket
''' itself, and nothing calls a member of this class yet.
''' </summary>
Public Class clsRptPedidos
End Class
