Imports System.Data.OleDb

''' <summary>
''' The piece of ucReimprimirVenta that its handlers call and the first commit does not hold,
''' written from those calls and from 077's screen of the same shape: the pages of sales (042
''' clsMantOpCaja.PaginarVentasParaReimpresion), a sale's lines and instalments, 061's payment
''' breakdown, the ticket reprinted through 107 at the width chosen in frmSeleccionarImpresora, the
''' note through 007, and the handlers of the warehouse and till choices.
''' </summary>
Partial Public Class ucReimprimirVenta

    ''' <summary>The client is shown for consultation, as 077 shows it (ConsultandoRegistro).</summary>
    Private Enum TipoDeOperacion
        ClientesFactura = 8
    End Enum

    Private Sub chbSeleccionarCaja_CheckedChanged(sender As Object, e As EventArgs) Handles chbSeleccionarCaja.CheckedChanged
        cmbCajas.Enabled = chbSeleccionarCaja.Checked
        If Not chbSeleccionarCaja.Checked Then
            cmbCajas.SelectedIndex = -1
        ElseIf cmbCajas.SelectedIndex < 0 AndAlso cmbCajas.Items.Count > 0 Then
            cmbCajas.SelectedIndex = 0
        End If
        Try
            SaveSetting("AVI7", "ReImpVta", "SelCaj", chbSeleccionarCaja.Checked)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Local: this warehouse, fixed. Otro: any warehouse from the list. Todos: no warehouse filter.
    ''' </summary>
    Private Sub rbtnAlmacen_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnLocal.CheckedChanged, rbtnOtro.CheckedChanged, rbtnTodos.CheckedChanged
        If rbtnLocal.Checked Then
            cmbAlmacenes.Enabled = False
            Try
                cmbAlmacenes.SelectedValue = pAlmacen
            Catch ex As Exception
            End Try
        ElseIf rbtnOtro.Checked Then
            cmbAlmacenes.Enabled = True
        ElseIf rbtnTodos.Checked Then
            cmbAlmacenes.Enabled = False
            cmbAlmacenes.SelectedIndex = -1
        End If
    End Sub

    Private Sub AccionTeclaInicio()
        MostrarVentas(1)
    End Sub

    Private Sub AccionFlechaIzquierda()
        MostrarVentas(Math.Max(CInt(Val(tbPagina.Text)) - 1, 1))
    End Sub

    Private Sub AccionFlechaDerecha()
        MostrarVentas(Math.Min(CInt(Val(tbPagina.Text)) + 1, Math.Max(CInt(Val(tbPaginas.Text)), 1)))
    End Sub

    Private Sub AccionTeclaFin()
        MostrarVentas(Math.Max(CInt(Val(tbPaginas.Text)), 1))
    End Sub

    ''' <summary>
    ''' Lists page Pagina of the sales that meet the screen's filters: warehouse (none with Todos),
    ''' till when one is chosen, dates when included, customer, invoiced or not, and currency.
    ''' </summary>
    Private Sub MostrarVentas(ByVal Pagina As Integer)
        Dim Paginas As Integer = 1
        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim FechaDesde As Object = Nothing
        Dim FechaHasta As Object = Nothing
        Dim Cliente As Integer = 0
        Dim Facturadas As Integer = 2
        Dim Moneda As Object = If(chbMonedaNacional.Checked, pMON, cmbMoneda.SelectedValue)

        If Not rbtnTodos.Checked AndAlso cmbAlmacenes.SelectedIndex >= 0 Then Almacen = cmbAlmacenes.SelectedValue
        If Not rbtnTodos.Checked AndAlso Almacen = 0 Then Almacen = pAlmacen
        If chbSeleccionarCaja.Checked AndAlso cmbCajas.SelectedIndex >= 0 Then Caja = cmbCajas.SelectedValue
        If chbIncluirFechas.Checked Then
            FechaDesde = dtpFechaDesde.Value.Date
            FechaHasta = dtpFechaHasta.Value.Date
        End If
        If IsNumeric(tbCliente.Text) Then Cliente = CInt(tbCliente.Text)
        If cmbFacturadas.Text = "Si" Then Facturadas = 1
        If cmbFacturadas.Text = "No" Then Facturadas = 0

        Dim DS As DataSet = oMantOpCaja.PaginarVentasParaReimpresion(pBaseDeDatos, pServidor, Pagina, lTamañoDePagina, Paginas, Almacen, Caja,
                                                                     FechaDesde, FechaHasta, Cliente, Facturadas, Moneda)
        dgvVentas.Rows.Clear()
        dgvArticulos.Rows.Clear()
        dgvPagos.Rows.Clear()
        LlenarGridVentas(DS)
        lPagina = Pagina
        tbPagina.Text = Pagina
        tbPaginas.Text = Paginas
        If DS.Tables("Registros").Rows.Count = 0 Then
            MsgBox("No se encontraron ventas con los datos indicados.", MsgBoxStyle.Information, "VENTAS NO ENCONTRADAS")
        End If
    End Sub

    ''' <summary>
    ''' Shows how the sale (IdAbonoE 0) or one of its instalments was paid, in 061's breakdown.
    ''' </summary>
    Private Sub MostrarFormasDePago(ByVal IdVentaE As Int32, ByVal IdAbonoE As Int32)
        Dim Frm As New frmFormasDePago
        With Frm
            .UcConsultaFDPAbonoVenta1.Servidor = pServidor
            .UcConsultaFDPAbonoVenta1.BaseDeDatos = pBaseDeDatos
            .UcConsultaFDPAbonoVenta1.IdVentaE = IdVentaE
            .UcConsultaFDPAbonoVenta1.IdAbonoE = IdAbonoE
            .UcConsultaFDPAbonoVenta1.MonedaNacional = pMON
            .UcConsultaFDPAbonoVenta1.MonedaVenta = If(tbMonedaVenta.Text.Trim = "", pMON, tbMonedaVenta.Text)
            .UcConsultaFDPAbonoVenta1.InicializarControl()
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The instalments of the sale in the current row (sp_ConsultaAbonosXCredito), each with what
    ''' was paid on it.
    ''' </summary>
    Private Sub VerAbonos()
        Dim IdVentaE As Integer = 0
        If IsNumeric(dgvVentas(0, RenglonV).Value) Then IdVentaE = dgvVentas(0, RenglonV).Value
        dgvPagos.Rows.Clear()
        Using dr As OleDbDataReader = New clsALVIVIO.clsMantCXC().ConsultaAbonosXCredito(pBaseDeDatos, pServidor, IdVentaE)
            While dr.Read()
                dgvPagos.Rows.Add(New Object() {dr("IdVentaE"), dr("IdAbonoE"), dr("FechaDeCobro"), dr("TotalACobrar"), dr("TotalACobrarMN"),
                                  dr("Monto"), dr("MontoMN"), dr("FechaPago"), dr("Pagado"), dr("PagadoMN"), dr("Cambio"), dr("CambioMN")})
            End While
        End Using
    End Sub

    ''' <summary>
    ''' One row per sale in the order of the grid's columns, with the links of its lines, ticket,
    ''' note and (a credit sale) instalments.
    ''' </summary>
    Private Sub LlenarGridVentas(ByVal DS As DataSet)
        For Each Renglon As DataRow In DS.Tables("Registros").Rows
            dgvVentas.Rows.Add(New Object() {Renglon("IdVentaE"), Renglon("Almacen"), Renglon("Caja"), Renglon("Operacion"), Renglon("Credito"),
                               Renglon("CreditoCliente"), Renglon("Fecha de Venta"), Format(CDate(Renglon("Hora de Venta")), "HH:mm:ss"), Renglon("Moneda"),
                               Renglon("TipoCambio"), Renglon("MetodoDePago").ToString.Trim, "Ver", Renglon("Cliente"), Renglon("ClienteNombre").ToString.Trim,
                               Renglon("RFC").ToString.Trim, Renglon("ImporteVenta"), Renglon("ImporteVentaMN"), Renglon("Letra de factura").ToString.Trim,
                               Renglon("Numero de factura").ToString.Trim, Renglon("VersionDeFactura"), Renglon("Operacion cancelada"), "Articulos",
                               "Ticket", "Nota", "", If(Renglon("MetodoDePago").ToString.Trim = "PPD", "Abonos", "")})
        Next
    End Sub

    Private Sub MostrarArticulos(ByVal IdVentaE As Integer)
        dgvArticulos.Rows.Clear()
        Using dr As OleDbDataReader = oMantOpCaja.DatosVentaDetalle(pBaseDeDatos, pServidor, IdVentaE)
            While dr.Read()
                dgvArticulos.Rows.Add(New Object() {dr("IdVentaE"), dr("IdVentaD"), dr("ClaveProdServ").ToString.Trim, dr("Producto").ToString.Trim,
                                      dr("Descripcion").ToString.Trim, Format(dr("Cantidad"), "###,###,###,##0.000"), Format(dr("PiezasDCliente"), "###,###,###,##0.00"),
                                      dr("Moneda").ToString.Trim, Format(dr("PrecioFinal"), "###,###,###,##0.00"), Format(dr("PrecioFinalMN"), "###,###,###,##0.00"),
                                      Format(dr("ImporteVenta"), "###,###,###,##0.00"), Format(dr("ImporteVentaMN"), "###,###,###,##0.00"),
                                      dr("Lista de precios"), dr("IdCompraE"), dr("IdCompraD")})
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Asks the ticket's width (frmSeleccionarImpresora, which keeps it) and shows the sale's ticket
    ''' at that width through 107's printout.
    ''' </summary>
    Private Sub ReimprimirTicket(ByVal IdVentaE As Integer)
        Dim Ancho As New frmSeleccionarImpresora
        ' The dialog's width choices start hidden and disabled; the caller shows them, as 016's do.
        For Each Opcion In {Ancho.rbtnITT48, Ancho.rbtnITT58, Ancho.rbtnITT80}
            Opcion.Visible = True
            Opcion.Enabled = True
        Next
        Ancho.StartPosition = FormStartPosition.CenterScreen
        Ancho.ShowDialog(Me)
        If Ancho.tbSalir.Text = "A" Then
            Dim oTicket As New clsImprimirTicket.clsImprimirTicket
            oTicket.ImprimirTicket(pServidor, pBaseDeDatos, IdVentaE, True, "", Ancho.rbtnITT48.Checked, Ancho.rbtnITT58.Checked, Ancho.rbtnITT80.Checked,
                                   "", False, False, False, 1, pPrefijo)
        End If
        Ancho.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the sale's note through 007; the grid always passes no return (IdDevo 0).
    ''' </summary>
    Private Sub ReimprimirNota(ByVal IdVentaE As Integer, ByVal IdDevo As Integer)
        Dim oNota As New clsImprimirNota.clsImprimirNota
        oNota.ImprimirNota(pServidor, pBaseDeDatos, IdVentaE, pPrefijo)
    End Sub

    Private Sub MostrarArticulo(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Producto As String, ByVal MON As String, ByVal TDC As Decimal, ByVal DDM As String)

        ' 11AGO20. Se cambió la forma de llamar a la pantalla de captura de productos para que tenga la misma información que se tomó de la compra.
        Dim FrmProductos As New frmProducto
        With FrmProductos
            .Text = "PRODUCTOS"
            .UcProducto1.ProcesoDeOperacion = 8 ' Resguardo del producto que existe en el sistema para que pueda ser devuelta si es que se cancela el producto en la pantalla siguiente
            .UcProducto1.SRV = pServidor
            .UcProducto1.BDD = pBaseDeDatos
            .UcProducto1.AlmacenCompra = pAlmacen
            .UcProducto1.IdCompraE = IdCompraE
            .UcProducto1.TipoDeCambio = TDC
            .UcProducto1.Moneda = MON
            .UcProducto1.TipoMoneda = DDM
            .UcProducto1.DGyCP = pDGyCP
            .UcProducto1.FormaDeIngreso = "CP"
            .UcProducto1.NombreDeUsuario = pUsuario.Trim
            .UcProducto1.InicializarControl()
            .UcProducto1.IdCompraD = IdCompraD
            .UcProducto1.Producto = Producto.Trim
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .ShowDialog(Me)
        End With

    End Sub
End Class
