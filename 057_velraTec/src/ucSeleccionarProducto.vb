''' <summary>
''' Remembers the row of the last grid cell the user entered and, when Aceptar is clicked, reads the
''' sale ids from that row's first two columns into the read-only properties. The caller should read
''' IdVentaE and IdVentaD only after the click, because both stay 0 until then.
''' </summary>
Public Class ucSeleccionarProducto

    Private pColumna As Integer = 0
    ''' <summary>
    ''' Set by CellEnter; it stays 0 if no cell was entered, so Aceptar then reads the first row.
    ''' </summary>
    Private pRenglon As Integer = 0
    Private pIdVentaE, pIdVentaD As Integer

    ''' <summary>
    ''' Column indexes in the same order as the designer's AddRange, so dgp_Columnas is 13. User
    ''' column reordering changes display order only, not these indexes.
    ''' </summary>
    Private Const dgp_IdVentaE As Integer = 0
    Private Const dgp_IdVentaD As Integer = dgp_IdVentaE + 1
    Private Const dgp_Producto As Integer = dgp_IdVentaD + 1
    Private Const dgp_Descripcion As Integer = dgp_Producto + 1
    Private Const dgp_Cantidad As Integer = dgp_Descripcion + 1
    Private Const dgp_PrecioFinal As Integer = dgp_Cantidad + 1
    Private Const dgp_PrecioFinalMN As Integer = dgp_PrecioFinal + 1
    Private Const dgp_ImporteVenta As Integer = dgp_PrecioFinalMN + 1
    Private Const dgp_ImporteVentaMN As Integer = dgp_ImporteVenta + 1
    Private Const dgp_IdPedidoE As Integer = dgp_ImporteVentaMN + 1
    Private Const dgp_IdPedidoD As Integer = dgp_IdPedidoE + 1
    Private Const dgp_IdCompraE As Integer = dgp_IdPedidoD + 1
    Private Const dgp_IdCompraD As Integer = dgp_IdCompraE + 1
    Private Const dgp_Columnas As Integer = dgp_IdCompraD + 1
    Public ReadOnly Property IdVentaE As Integer
        Get
            Return pIdVentaE
        End Get
    End Property
    Public ReadOnly Property IdVentaD As Integer
        Get
            Return pIdVentaD
        End Get
    End Property

    Private Sub dgvProductos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        tbIdVentaD.Text = "A"
        ' Integer.Parse needs each cell to hold numeric text. An empty or non-numeric cell throws
        ' before the ids are set.
        pIdVentaE = Integer.Parse(dgvProductos.Item(dgp_IdVentaE, pRenglon).Value)
        pIdVentaD = Integer.Parse(dgvProductos.Item(dgp_IdVentaD, pRenglon).Value)

    End Sub

End Class
