' Loads a stored purchase into this control and lets the user add product lines to it.
' MoverCompraALaPantalla copies the first CompraE row of a DataSet into the header, quantity,
' amount and payment boxes, and LimpiarControlesCompra sets many of those boxes back to empty or
' zero. ComplementaCompraDetalle passes the currency boxes, connection and purchase values to a
' modal product capture form, then moves the grid selection to the last row when that form reports
' an add. MostrarImpuestosDelProducto ticks the rows of the retained and transferred tax catalog
' grids that one detail line uses. InicializarControl refills those catalog grids while Cargando
' is True.
Partial Public Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Column index in dgvImpuestosR and dgvImpuestosT where MostrarImpuestosDelProducto stores the
    ''' value copied from column 5 of the matching per-line tax row.
    ''' </summary>
    Const gp_Familia As Integer = 11

#Region "Metodos"  '''''''''''''''''''''''''''''''''''''''''METODOS''''''''''''''''''''''''''''''''''''''''''''METODOS  (6
    ''' <summary>
    ''' Opens the product capture form for detail line IdCompraD and product Producto. A non-numeric
    ''' exchange rate stays 0, and a blank currency code or description stays Nothing, so the form
    ''' receives those defaults instead of an error.
    ''' </summary>
    Private Sub ComplementaCompraDetalle(IdCompraD As Integer, Producto As String)
        Dim TipoDeCambio As Decimal = 0
        Dim Moneda As String = Nothing
        Dim TipoMoneda As String = Nothing


        If IsNumeric(tbTipoCambio.Text) Then
            TipoDeCambio = CDec(tbTipoCambio.Text)
        End If

        If tbMON.Text.Trim.Length > 0 Then
            Moneda = tbMON.Text.Trim
        End If

        If tbMoneda.Text.Trim.Length > 0 Then TipoMoneda = tbMoneda.Text.Trim

        ' Using disposes the form once ShowDialog returns, so the Salir flag must be read inside
        ' this block.
        Using frmProducto As New frmCapturarProducto
        ' The wait cursor covers the form setup, DoEvents lets it repaint, and the normal cursor
        ' is restored before the modal dialog opens.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        With frmProducto
            .UcProducto1.ProcesoDeOperacion = 3
            .UcProducto1.SRV = pServidor
            .UcProducto1.BDD = pBaseDeDatos
            .UcProducto1.AlmacenCompra = pAlmacenCompra
            .UcProducto1.IdCompraE = pIdCompraE
            .UcProducto1.TipoDeCambio = TipoDeCambio
            .UcProducto1.Moneda = Moneda
            .UcProducto1.TipoMoneda = TipoMoneda
            .UcProducto1.DGyCP = pDGyCP
            .UcProducto1.FormaDeIngreso = "I" ' "Introduciendo Productos" 
            .UcProducto1.NombreDeUsuario = pNombreDeUsuario.Trim
            ' InicializarControl is called after the connection, purchase, currency and user
            ' values are assigned; IdCompraD and Producto are set only after that call.
            .UcProducto1.InicializarControl()
            .UcProducto1.IdCompraD = IdCompraD
            .UcProducto1.Producto = Producto.Trim
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            .ShowDialog(Me)

            ' Salir equal to "A" moves the selection off the current row onto the last row of
            ' dgvProductos; this relies on the grid having a current row.
            If .UcProducto1.Salir = "A" Then 'Si va a Agregar
                dgvProductos.ClearSelection()
                dgvProductos.CurrentRow.Selected = False
                dgvProductos.Rows(dgvProductos.Rows.Count - 1).Selected = True
            End If

        End With
        End Using


    End Sub

    ''' <summary>
    ''' Blanks the identifier, date and currency boxes, empties the product grid, sets piece counts
    ''' to "0.000" and sets money amounts to "0.00".
    ''' </summary>
    Private Sub LimpiarControlesCompra()
        tbIdCompraE.Text = Nothing
        tbAlmacenNombre.Text = Nothing
        tbFecha.Text = Nothing
        tbDocumento.Text = Nothing
        tbDOC.Text = Nothing
        tbSFactura.Text = Nothing
        tbNFactura.Text = Nothing
        tbOrdenDeCompra.Text = Nothing
        tbMoneda.Text = Nothing
        tbMON.Text = Nothing
        tbTipoCambio.Text = Nothing
        tbFechaPedido.Text = Nothing
        tbTotalPedido.Text = Nothing
        tbFechaSurtido.Text = Nothing
        tbTotalSurtido.Text = Nothing

        ' The DataSource is cleared first because Rows.Clear throws on a bound grid, so unbinding
        ' and then clearing empties the grid whether or not it was bound.
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()

        tbTotImpRet.Text = "0"
        tbTotImpTra.Text = "0"
        tbPiezasSurtidas.Text = "0.000"
        tbPiezasDProveedor.Text = "0.000"
        tbPiezasVendidas.Text = "0.000"
        tbPiezasDCliente.Text = "0.000"
        tbPiezasAInventario.Text = "0.000"
        tbPiezasRInventario.Text = "0.000"
        tbPiezasExistencia.Text = "0.000"
        tbPiezasApartado.Text = "0.000"


        tbSubTotal.Text = "0.00"
        tbDescuento.Text = "0.00"
        tbTotalImpRet.Text = "0.00"
        tbTotalImpTra.Text = "0.00"
        tbFlete.Text = "0.00"
        tbTotalCompra.Text = "0.00"

        tbAnticipo.Text = "0.00"
        tbACredito.Text = "0.00"
        tbTotalPagado.Text = "0.00"
        tbSaldo.Text = "0.00"

        tbTotalCompraMN.Text = "0.00"
        tbAnticipoMN.Text = "0.00"
        tbACreditoMN.Text = "0.00"
        tbTotalPagadoMN.Text = "0.00"
        tbSaldoMN.Text = "0.00"


    End Sub

    ''' <summary>
    ''' Refills the tax catalog grids from pDGyCP the same way InicializarControl does.
    ''' </summary>
    Private Sub LimpiarGridsDeIntereses()
        LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)
    End Sub

    ''' <summary>
    ''' TabStop follows ReadOnly, so keyboard focus skips discount and freight whenever they cannot
    ''' be edited.
    ''' </summary>
    Private Sub HabilitarControlesTotalesDDP(Habilitar As Boolean)
        If Habilitar Then
            tbDescuento.ReadOnly = False
            tbDescuento.TabStop = True
            tbFlete.ReadOnly = False
            tbFlete.TabStop = True
        Else
            tbDescuento.ReadOnly = True
            tbDescuento.TabStop = False
            tbFlete.ReadOnly = True
            tbFlete.TabStop = False
        End If
    End Sub

    ''' <summary>
    ''' Cargando is True only while the tax grids are filled and MostrarTotalesME runs with False.
    ''' </summary>
    Public Sub InicializarControl()
        Cargando = True
        LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)
        MostrarTotalesME(False)
        Cargando = False
    End Sub

    ''' <summary>
    ''' Reads the taxes of detail line IdCompraD from dgvImpRet and dgvImpTra, whose column 0 holds
    ''' the detail id. A catalog row matches when its columns 3, 7 and 6 equal the line row's
    ''' columns 6, 3 and 4. A match ticks the catalog row in column 0 and copies the line's column 5
    ''' into column gp_Familia. The line row also gets the catalog's column 2 in its column 7.
    ''' </summary>
    Private Sub MostrarImpuestosDelProducto(IdCompraD As Integer)

        If dgvImpRet.Rows.Count > 0 Then
            For Each drIR As DataGridViewRow In dgvImpRet.Rows

                If drIR.Cells(0).Value = IdCompraD Then
                    For Each drT As DataGridViewRow In dgvImpuestosR.Rows

                        ' And evaluates all three comparisons, and every catalog row that meets
                        ' them is ticked, so duplicate catalog entries are all marked.
                        If drT.Cells(3).Value = drIR.Cells(6).Value And
                            drT.Cells(7).Value = drIR.Cells(3).Value And
                            drT.Cells(6).Value = drIR.Cells(4).Value Then

                            drT.Cells(0).Value = True
                            drT.Cells(gp_Familia).Value = drIR.Cells(5).Value
                            drIR.Cells(7).Value = drT.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            ' If dgvImpRet has no rows, the retained catalog grid is emptied. If it has rows but
            ' none for IdCompraD, the catalog is left unchanged, including any earlier ticks.
            dgvImpuestosR.Rows.Clear()
        End If

        ' Same matching for transferred taxes, reading dgvImpTra and marking dgvImpuestosT.
        If dgvImpTra.Rows.Count > 0 Then
            For Each drIT As DataGridViewRow In dgvImpTra.Rows
                If drIT.Cells(0).Value = IdCompraD Then
                    For Each drT As DataGridViewRow In dgvImpuestosT.Rows

                        If drT.Cells(3).Value = drIT.Cells(6).Value And
                            drT.Cells(7).Value = drIT.Cells(3).Value And
                            drT.Cells(6).Value = drIT.Cells(4).Value Then

                            drT.Cells(0).Value = True
                            drT.Cells(gp_Familia).Value = drIT.Cells(5).Value
                            drIT.Cells(7).Value = drT.Cells(2).Value
                        End If
                    Next
                End If
            Next
        Else
            dgvImpuestosT.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Fills the screen from the first row of table CompraE, so dsData must hold that table with at
    ''' least one row; ViaXML is also set from that row.
    ''' </summary>
    Private Sub MoverCompraALaPantalla(ByVal dsData As DataSet)
        Dim drCompraE As DataRow = dsData.Tables("CompraE").Rows(0)

        ViaXML = drCompraE.Item("ViaXML")
        tbProveedor.Text = drCompraE.Item("Proveedor")
        tbNombreProveedor.Text = drCompraE.Item("ProveedorNombre").ToString.Trim
        tbIdCompraE.Text = drCompraE.Item("IdCompraE")
        tbAlmacenNombre.Text = drCompraE.Item("AlmacenNombreCompra")
        tbFecha.Text = drCompraE.Item("Fecha")

        tbDOC.Text = drCompraE.Item("TipoDeDocumento").ToString.Trim
        tbDocumento.Text = drCompraE.Item("TipoDeDocumentoDescripcion").ToString.Trim
        tbSFactura.Text = drCompraE.Item("SFactura").ToString.Trim
        tbNFactura.Text = drCompraE.Item("NFactura").ToString.Trim
        tbRemision.Text = drCompraE.Item("Remision").ToString.Trim
        tbOrdenDeCompra.Text = drCompraE.Item("OrdenDeCompra").ToString.Trim
        If IsDBNull(drCompraE.Item("FechaFactura")) Then
            tbFechaFactura.Text = Nothing
        Else
            ' Date and time are stored in separate columns and are joined with a space, then
            ' parsed by CDate; a null HoraFactura leaves just the date text.
            tbFechaFactura.Text = CDate(drCompraE.Item("FechaFactura").ToString & " " & drCompraE.Item("HoraFactura").ToString)
        End If
        tbMON.Text = drCompraE.Item("Moneda")
        tbMoneda.Text = drCompraE.Item("MonedaDescripcion")
        tbTipoCambio.Text = drCompraE.Item("TipoCambio")
        tbUUID.Text = drCompraE.Item("UUID").ToString.Trim

        If IsDBNull(drCompraE.Item("FechaPedido")) Then
            tbFechaPedido.Text = Nothing
        Else
            tbFechaPedido.Text = drCompraE.Item("FechaPedido")
        End If
        ' This pattern shows thousands separators and two to four decimals: 1234.5 shows as
        ' 1,234.50 and 1234.56789 as 1,234.5679.
        tbTotalPedido.Text = Format(drCompraE.Item("TotalPedido"), "###,###,###,##0.00##")
        If IsDBNull(drCompraE.Item("FechaSurtido")) Then
            tbFechaSurtido.Text = Nothing
        Else
            tbFechaSurtido.Text = drCompraE.Item("FechaSurtido")
        End If
        tbTotalSurtido.Text = Format(drCompraE.Item("TotalSurtido"), "###,###,###,##0.00##")
        tbTotalSurtidoMN.Text = Format(drCompraE.Item("TotalSurtidoMN"), "###,###,###,##0.00##")

        ' Piece counts always show three decimals, so 12 shows as 12.000.
        tbPiezasSurtidas.Text = Format(drCompraE.Item("PiezasTSurtidas"), "###,###,###,##0.000")
        tbPiezasDProveedor.Text = Format(drCompraE.Item("PiezasTDProveedor"), "###,###,###,##0.000")
        tbPiezasVendidas.Text = Format(drCompraE.Item("PiezasTVendidas"), "###,###,###,##0.000")
        tbPiezasDCliente.Text = Format(drCompraE.Item("PiezasTDCliente"), "###,###,###,##0.000")
        tbPiezasAInventario.Text = Format(drCompraE.Item("PiezasTAInventario"), "###,###,###,##0.000")
        tbPiezasRInventario.Text = Format(drCompraE.Item("PiezasTRInventario"), "###,###,###,##0.000")
        tbPiezasExistencia.Text = Format(drCompraE.Item("PiezasTExistencia"), "###,###,###,##0.000")
        tbPiezasApartado.Text = Format(drCompraE.Item("PiezasTApartado"), "###,###,###,##0.000")


        ' The subtotal is rebuilt as ImporteCompra + ImpRetTotal − ImpTraTotal: 1160, 0 retained
        ' and 160 transferred give 1,000.00.
        tbSubTotal.Text = Format(drCompraE.Item("ImporteCompra") + drCompraE.Item("ImpRetTotal") - drCompraE.Item("ImpTraTotal"), "###,###,###,##0.00##")
        tbPorcDescuento.Text = Format(drCompraE.Item("PorcentajeDescuento"), "###,###,###,##0.00##")
        tbDescuento.Text = Format(drCompraE.Item("ImporteDescuento"), "###,###,###,##0.00##")
        tbTotalImpRet.Text = Format(drCompraE.Item("ImpRetTotal"), "###,###,###,##0.00##")
        tbTotalImpTra.Text = Format(drCompraE.Item("ImpTraTotal"), "###,###,###,##0.00##")
        tbFlete.Text = Format(drCompraE.Item("Flete"), "###,###,###,##0.00##")
        tbSubTotalMN.Text = Format(drCompraE.Item("ImporteCompraMN") + drCompraE.Item("ImpRetTotalMN") - drCompraE.Item("ImpTraTotalMN"), "###,###,###,##0.00##")
        ' These three MN amounts have a fixed two decimals, while the MN boxes around them can
        ' show up to four.
        tbDescuentoMN.Text = Format(drCompraE.Item("ImporteDescuentoMN"), "###,###,###,##0.00")
        tbTotalImpRetMN.Text = Format(drCompraE.Item("ImpRetTotalMN"), "###,###,###,##0.00")
        tbTotalImpTraMN.Text = Format(drCompraE.Item("ImpTraTotalMN"), "###,###,###,##0.00")
        tbfleteMN.Text = Format(drCompraE.Item("FleteMN"), "###,###,###,##0.00##")

        tbTotalCompra.Text = Format(drCompraE.Item("ImporteCompra"), "###,###,###,##0.00##")
        tbTotalCompraMN.Text = Format(drCompraE.Item("ImporteCompraMN"), "###,###,###,##0.00##")

        ' Under PUE, advance, credit and balance show zero and only the paid amounts come from the
        ' row. A method other than PUE or PPD leaves the payment boxes unchanged.
        If drCompraE.Item("MetodoDePago") = "PUE" Then

            tbAnticipo.Text = Format(0, "###,###,###,##0.00##")
            tbAnticipoMN.Text = Format(0, "###,###,###,##0.00##")
            tbACredito.Text = Format(0, "###,###,###,##0.00##")
            tbACreditoMN.Text = Format(0, "###,###,###,##0.00##")

            tbTotalPagado.Text = Format(drCompraE.Item("Pagado"), "###,###,###,##0.00##")
            tbTotalPagadoMN.Text = Format(drCompraE.Item("PagadoMN"), "###,###,###,##0.00##")

            tbSaldo.Text = Format(0, "###,###,###,##0.00##")
            tbSaldoMN.Text = Format(0, "###,###,###,##0.00##")
        ElseIf drCompraE.Item("MetodoDePago") = "PPD" Then
            tbAnticipo.Text = Format(drCompraE.Item("Anticipo"), "###,###,###,##0.00##")
            ' Under PPD, the MN advance and credit are computed by multiplying by TipoCambio
            ' instead of being read from MN columns.
            tbAnticipoMN.Text = Format(drCompraE.Item("Anticipo") * drCompraE.Item("TipoCambio"), "###,###,###,##0.00##")
            tbACredito.Text = Format(drCompraE.Item("ACredito"), "###,###,###,##0.00##")
            tbACreditoMN.Text = Format(drCompraE.Item("ACredito") * drCompraE.Item("TipoCambio"), "###,###,###,##0.00##")

            tbTotalPagado.Text = Format(drCompraE.Item("Pagado"), "###,###,###,##0.00##")
            tbTotalPagadoMN.Text = Format(drCompraE.Item("PagadoMN"), "###,###,###,##0.00##")


            ' The balance is credit minus paid. The MN balance is the converted credit minus the
            ' stored PagadoMN: ACredito 500, TipoCambio 20 and PagadoMN 4000 give 10000 − 4000 =
            ' 6,000.00.
            tbSaldo.Text = Format((drCompraE.Item("ACredito") - drCompraE.Item("Pagado")), "###,###,###,##0.00##")
            tbSaldoMN.Text = Format(((drCompraE.Item("ACredito") * drCompraE.Item("TipoCambio")) - drCompraE.Item("PagadoMN")), "###,###,###,##0.00##")

        End If

    End Sub

#End Region

End Class
