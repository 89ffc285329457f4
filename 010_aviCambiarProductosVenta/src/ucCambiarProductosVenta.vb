''' <summary>
''' Exchanges a product of a sale already made for another (Ventas > Notas de crédito and Terceros >
''' Clientes > Cambiar productos de una venta). The host sets the connection, warehouse and user and
''' calls InicializarControl. The sales of a till on a day are listed (Buscar); entering a sale lists
''' its lines; Cambiar takes the selected line's product out of the sale and puts the product typed
''' in its place with the same quantity, price and discount, through the procedures the till uses
''' for its lines (042 clsMantOpCaja).
''' </summary>
Public Class ucCambiarProductosVenta

    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pDGyCP As DataSet = Nothing
    Private pAlmacen As Integer = 0
    Private pUsuario As String = ""

    Private oMantOpCaja As New clsALVIVIO.clsMantOpCaja
    Private oMantProductos As New clsAVI7N.clsMantProductos

    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Starts on today's date with both grids empty.
    ''' </summary>
    Public Sub InicializarControl()
        dtpFecha.Value = Today
        dgvVentas.DataSource = Nothing
        dgvArticulos.DataSource = Nothing
        tbProductoNuevo.Text = ""
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        BuscarVentas()
    End Sub

    Private Sub btnCambiar_Click(sender As Object, e As EventArgs) Handles btnCambiar.Click
        CambiarProducto()
    End Sub

    ''' <summary>
    ''' Entering a sale row lists that sale's lines.
    ''' </summary>
    Private Sub dgvVentas_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.RowEnter
        Dim Ventas As DataTable = TryCast(dgvVentas.DataSource, DataTable)
        If Ventas Is Nothing OrElse e.RowIndex < 0 OrElse e.RowIndex >= Ventas.Rows.Count Then Exit Sub
        MostrarArticulos(Ventas.Rows(e.RowIndex)("IdVentaE"))
    End Sub

    ''' <summary>
    ''' Lists the sales of the till typed on the chosen day (sp_VentasPorAlmacenCajaYFecha).
    ''' </summary>
    Private Sub BuscarVentas()
        If Not IsNumeric(tbCaja.Text) Then
            MsgBox("Capture el número de caja.", MsgBoxStyle.Exclamation, "CAJA NO CAPTURADA")
            tbCaja.Focus()
            Exit Sub
        End If

        Dim Ventas As New DataTable
        Using dr As OleDb.OleDbDataReader = oMantOpCaja.DatosVentasDiariasXAlmacenCajaFecha(pBaseDeDatos, pServidor, pAlmacen, CInt(tbCaja.Text), dtpFecha.Value.Date)
            Ventas.Load(dr)
        End Using
        dgvArticulos.DataSource = Nothing
        dgvVentas.DataSource = Ventas
        If Ventas.Rows.Count = 0 Then
            MsgBox("No se encontraron ventas de la caja [" & tbCaja.Text.Trim & "] del día " & Format(dtpFecha.Value, "dd/MM/yyyy") & ".", MsgBoxStyle.Information, "VENTAS NO ENCONTRADAS")
        End If
    End Sub

    Private Sub MostrarArticulos(ByVal IdVentaE As Integer)
        Dim Articulos As New DataTable
        Using dr As OleDb.OleDbDataReader = oMantOpCaja.DatosVentaDetalle(pBaseDeDatos, pServidor, IdVentaE)
            Articulos.Load(dr)
        End Using
        dgvArticulos.DataSource = Articulos
    End Sub

    ''' <summary>
    ''' The selected line's product leaves the sale (sp_EliminarElProductoDeLaVenta) and the new
    ''' product takes its place (sp_ConsecutivoVentaDetalle, sp_RegrabarVentaDetalle) with the line's
    ''' quantity, currency, price, discount and price list; the line's taxes move with it to the new
    ''' line (sp_BorrarImpuestosVentaPorProducto, then the till's sp_GrabarDetalleImpuestosPorProducto).
    ''' A cancelled sale, an empty or unknown product, or the same product are refused; the user
    ''' confirms the exchange first.
    ''' </summary>
    Private Sub CambiarProducto()
        If dgvVentas.CurrentRow Is Nothing OrElse dgvArticulos.CurrentRow Is Nothing Then
            MsgBox("Seleccione la venta y el producto que se va a cambiar.", MsgBoxStyle.Exclamation, "SELECCIONE UN PRODUCTO")
            Exit Sub
        End If
        Dim Venta As DataRow = CType(dgvVentas.DataSource, DataTable).Rows(dgvVentas.CurrentRow.Index)
        Dim Linea As DataRow = CType(dgvArticulos.DataSource, DataTable).Rows(dgvArticulos.CurrentRow.Index)
        Dim Nuevo As String = tbProductoNuevo.Text.Trim

        If CBool(Venta("Operacion cancelada")) Then
            MsgBox("La venta está cancelada; sus productos no se pueden cambiar.", MsgBoxStyle.Exclamation, "VENTA CANCELADA")
            Exit Sub
        End If
        If Nuevo = "" Then
            MsgBox("Capture el producto por el que se cambiará.", MsgBoxStyle.Exclamation, "PRODUCTO NO CAPTURADO")
            tbProductoNuevo.Focus()
            Exit Sub
        End If
        If Nuevo = Linea("Producto").ToString.Trim Then
            MsgBox("El producto nuevo es el mismo que el vendido.", MsgBoxStyle.Exclamation, "MISMO PRODUCTO")
            Exit Sub
        End If

        Dim Descripcion As String = Nothing
        Using dr As OleDb.OleDbDataReader = oMantProductos.NombreDelProducto(pBaseDeDatos, pServidor, Nuevo)
            If dr.Read() Then Descripcion = dr("Descripcion").ToString.Trim
        End Using
        If Descripcion Is Nothing Then
            MsgBox("No se encontró el producto [" & Nuevo & "].", MsgBoxStyle.Exclamation, "PRODUCTO NO ENCONTRADO")
            Exit Sub
        End If

        If MsgBox("El producto [" & Linea("Producto").ToString.Trim & "] de la operación [" & Venta("Operacion") & "] se cambiará por [" & Nuevo & "] " & Descripcion & "." &
                  ControlChars.CrLf & ControlChars.CrLf & "¿Desea hacer el cambio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "CAMBIAR PRODUCTO") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Dim IdVentaE As Integer = Venta("IdVentaE")
        Dim Impuestos As New DataTable
        Using dr As OleDb.OleDbDataReader = oMantOpCaja.ImpuestosVenta(pBaseDeDatos, pServidor, IdVentaE)
            Impuestos.Load(dr)
        End Using
        oMantOpCaja.EliminarElProductoDeLaVenta(pBaseDeDatos, pServidor, Venta("Almacen"), Venta("Caja"), Venta("Operacion"), Linea("Producto").ToString.Trim).Close()
        oMantOpCaja.BorrarImpuestosVentaPorProducto(pBaseDeDatos, pServidor, IdVentaE, Linea("IdVentaD")).Close()
        Dim IdVentaD As Integer = 0
        Using dr As OleDb.OleDbDataReader = oMantOpCaja.ConsecutivoVentaDetalle(pBaseDeDatos, pServidor, IdVentaE, Nuevo)
            If dr.Read() AndAlso dr("Resultado") = "OK" Then IdVentaD = dr("IdVentaD")
        End Using
        If IdVentaD = 0 Then
            MsgBox("No se pudo agregar el producto [" & Nuevo & "] a la venta. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL CAMBIAR PRODUCTO")
            Exit Sub
        End If
        oMantOpCaja.RegrabarVentaDetalle(pBaseDeDatos, pServidor, IdVentaE, IdVentaD, Descripcion, Linea("Cantidad"), Linea("Moneda").ToString, Linea("TipoCambio"),
                                         Linea("PrecioFinal"), Linea("PrecioFinalMN"), Linea("PorcentajeDeDescuento"), Linea("Lista de precios"),
                                         Linea("NumeroDeSerie"), Linea("IdCompraE"), Linea("IdCompraD")).Close()
        For Each Impuesto As DataRow In Impuestos.Select("IdVentaD = " & Linea("IdVentaD"))
            oMantOpCaja.GrabarVentaDetalleDeImpuestosPorProducto(pBaseDeDatos, pServidor, IdVentaE, IdVentaD, Impuesto("TipoDeImpuesto"), Impuesto("Impuesto"), Impuesto("Tasa"), Impuesto("ClaveImpuesto"),
                                                                 Impuesto("Porcentaje"), Impuesto("Base"), Impuesto("BaseMN"), Impuesto("Importe"), Impuesto("ImporteMN")).Close()
        Next

        MostrarArticulos(IdVentaE)
        tbProductoNuevo.Text = ""
        MsgBox("El producto se cambió correctamente.", MsgBoxStyle.Information, "PRODUCTO CAMBIADO")
    End Sub
End Class
