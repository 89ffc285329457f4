Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Xml.XPath

Partial Public Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills the header, totals and payment boxes from the first row of the CompraE table. The
    ''' table must hold at least one row, and any extra rows are ignored. Non-null columns are
    ''' converted implicitly when they are assigned to Text.
    ''' </summary>
    Private Sub MoverCompraALaPantalla(dsData As DataSet)
        Dim drCompraE As DataRow = dsData.Tables("CompraE").Rows(0)

        ViaXML = drCompraE("ViaXML")

        tbAlmacenNombre.Text = drCompraE("AlmacenNombreCompra")
        tbProveedor.Text = drCompraE("Proveedor")
        tbNombreProveedor.Text = drCompraE("ProveedorNombre").ToString.Trim
        tbIdCompraE.Text = drCompraE("IdCompraE")
        ' IIf evaluates both branches every time. A null Fecha shows today's date in yyyy-MM-dd
        ' form.
        tbFecha.Text = IIf(IsDBNull(drCompraE("Fecha")), Format(Now, "yyyy-MM-dd"), drCompraE("Fecha"))
        tbDOC.Text = drCompraE("TipoDeDocumento").ToString.Trim
        tbDocumento.Text = drCompraE("TipoDeDocumentoDescripcion").ToString.Trim

        tbSFactura.Text = drCompraE("SFactura").ToString.Trim
        tbNFactura.Text = drCompraE("NFactura").ToString.Trim
        tbRemision.Text = drCompraE("Remision").ToString.Trim
        tbOrdenDeCompra.Text = drCompraE("OrdenDeCompra").ToString.Trim
        tbMON.Text = drCompraE("Moneda")
        tbMoneda.Text = drCompraE("MonedaDescripcion")
        tbTipoCambio.Text = drCompraE("TipoCambio")

        If IsDBNull(drCompraE("FechaPedido")) Then
            tbFechaPedido.Text = Nothing
        Else
            tbFechaPedido.Text = drCompraE("FechaPedido")
        End If
        ' The pattern "###,###,###,##0.00##" shows two to four decimals with group separators. For
        ' example, 1234.5 becomes 1,234.50 and 0.123456 becomes 0.1235.
        tbTotalPedido.Text = Format(drCompraE("TotalPedido"), "###,###,###,##0.00##")

        If IsDBNull(drCompraE("FechaSurtido")) Then
            tbFechaSurtido.Text = Nothing
        Else
            tbFechaSurtido.Text = drCompraE("FechaSurtido")
        End If
        tbTotalSurtido.Text = Format(drCompraE("TotalSurtido"), "###,###,###,##0.00##")
        tbTotalSurtidoMN.Text = Format(drCompraE("TotalSurtidoMN"), "###,###,###,##0.00##")

        If IsDBNull(drCompraE("FechaFactura")) Then
            tbFechaFactura.Text = Nothing
        Else
            ' Date and time are stored in separate columns. They are joined with a space and
            ' parsed by CDate, so the box shows one combined date-time value.
            tbFechaFactura.Text = CDate(drCompraE("FechaFactura").ToString & " " & drCompraE("HoraFactura").ToString)
        End If
        ' The mask is removed while the text is assigned, so the stored UUID goes in as given. It
        ' is then put back so the value displays in 8-4-4-4-12 groups, and the leading > shows
        ' letters in upper case.
        tbUUID.Mask = ""
        tbUUID.Text = drCompraE("UUID").ToString.Trim
        tbUUID.Mask = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"

        ' The totals block below branches on this radio choice, so the radio must be set before
        ' that block runs.
        If drCompraE("ImpuestosIncluidos") = True Then
            rbtnImpuestosIncluidos.Checked = True
        Else
            rbtnPrecioMasImpuestos.Checked = True
        End If

        ' Piece totals use three decimals, so 12.5 shows as 12.500.
        tbPiezasSurtidas.Text = Format(drCompraE("PiezasTSurtidas"), "###,###,###,##0.000")
        tbPiezasDProveedor.Text = Format(drCompraE("PiezasTDProveedor"), "###,###,###,##0.000")
        tbPiezasVendidas.Text = Format(drCompraE("PiezasTVendidas"), "###,###,###,##0.000")
        tbPiezasDCliente.Text = Format(drCompraE("PiezasTDCliente"), "###,###,###,##0.000")
        tbPiezasAInventario.Text = Format(drCompraE("PiezasTAInventario"), "###,###,###,##0.000")
        tbPiezasRInventario.Text = Format(drCompraE("PiezasTRInventario"), "###,###,###,##0.000")
        tbPiezasExistencia.Text = Format(drCompraE("PiezasTExistencia"), "###,###,###,##0.000")
        tbPiezasApartado.Text = Format(drCompraE("PiezasTApartado"), "###,###,###,##0.000")

        If rbtnImpuestosIncluidos.Checked = True Then
            ' The subtotal is ImporteCompra plus retained minus transferred taxes. For example,
            ' ImporteCompra 1,160.00 with ImpRetTotal 0 and ImpTraTotal 160.00 shows 1,000.00.
            ' CostoFinal is shown unchanged as the total.
            tbSubTotal.Text = Format(drCompraE("ImporteCompra") + drCompraE("ImpRetTotal") - drCompraE("ImpTraTotal"), "###,###,###,##0.00")
            tbPorcDescuento.Text = Format(drCompraE("PorcentajeDescuento"), "###,###,###,##0.00")
            tbDescuento.Text = Format(drCompraE("ImporteDescuento"), "###,###,###,##0.00")
            tbTotalImpRet.Text = Format(drCompraE("ImpRetTotal"), "###,###,###,##0.00")
            tbTotalImpTra.Text = Format(drCompraE("ImpTraTotal"), "###,###,###,##0.00")
            tbFlete.Text = Format(drCompraE("Flete"), "###,###,###,##0.00")

            tbSubTotalMN.Text = Format(drCompraE("ImporteCompraMN") + drCompraE("ImpRetTotalMN") - drCompraE("ImpTraTotalMN"), "###,###,###,##0.00")
            tbDescuentoMN.Text = Format(drCompraE("ImporteDescuentoMN"), "###,###,###,##0.00")
            tbTotalImpRetMN.Text = Format(drCompraE("ImpRetTotalMN"), "###,###,###,##0.00")
            tbTotalImpTraMN.Text = Format(drCompraE("ImpTraTotalMN"), "###,###,###,##0.00")
            tbfleteMN.Text = Format(drCompraE("FleteMN"), "###,###,###,##0.00")

            tbTotalCompra.Text = Format(drCompraE("CostoFinal"), "###,###,###,##0.00")
            tbTotalCompraMN.Text = Format(drCompraE("CostoFinalMN"), "###,###,###,##0.00")
        Else
            ' In the price-plus-taxes case, tbSubTotal and tbSubTotalMN are not set here. The
            ' transferred taxes are added on top of CostoFinal: CostoFinal 1,000.00 plus
            ' ImpTraTotal 160.00 shows 1,160.00.
            tbDescuento.Text = Format(drCompraE("ImporteDescuento"), "###,###,###,##0.00")
            tbTotalImpRet.Text = Format(drCompraE("ImpRetTotal"), "###,###,###,##0.00")
            tbTotalImpTra.Text = Format(drCompraE("ImpTraTotal"), "###,###,###,##0.00")
            tbFlete.Text = Format(drCompraE("Flete"), "###,###,###,##0.00")

            tbDescuentoMN.Text = Format(drCompraE("ImporteDescuentoMN"), "###,###,###,##0.00")
            tbTotalImpRetMN.Text = Format(drCompraE("ImpRetTotalMN"), "###,###,###,##0.00")
            tbTotalImpTraMN.Text = Format(drCompraE("ImpTraTotalMN"), "###,###,###,##0.00")

            tbPorcDescuento.Text = Format(drCompraE("PorcentajeDescuento"), "###,###,###,##0.00")
            tbfleteMN.Text = Format(drCompraE("FleteMN"), "###,###,###,##0.00")

            tbTotalCompra.Text = Format(drCompraE("CostoFinal") + drCompraE("ImpTraTotal"), "###,###,###,##0.00")
            tbTotalCompraMN.Text = Format(drCompraE("CostoFinalMN") + drCompraE("ImpTraTotalMN"), "###,###,###,##0.00")
        End If

        ' A null MetodoDePago zeroes every payment box. A value other than PUE or PPD leaves the
        ' boxes holding whatever they showed before.
        If Not IsDBNull(drCompraE("MetodoDePago")) Then
            ' PUE has no advance, credit or balance; only the paid amounts come from the row.
            If drCompraE("MetodoDePago") = "PUE" Then
                tbAnticipo.Text = Format(0, "###,###,###,##0.00##")
                tbAnticipoMN.Text = Format(0, "###,###,###,##0.00##")
                tbACredito.Text = Format(0, "###,###,###,##0.00##")
                tbACreditoMN.Text = Format(0, "###,###,###,##0.00##")
                tbTotalPagado.Text = Format(drCompraE("Pagado"), "###,###,###,##0.00##")
                tbTotalPagadoMN.Text = Format(drCompraE("PagadoMN"), "###,###,###,##0.00##")
                tbSaldo.Text = Format(0, "###,###,###,##0.00##")
                tbSaldoMN.Text = Format(0, "###,###,###,##0.00##")
            ElseIf drCompraE("MetodoDePago") = "PPD" Then
                ' For PPD, the local-currency advance and credit are computed here as amount times
                ' TipoCambio. The paid amount uses the stored PagadoMN instead.
                tbAnticipo.Text = Format(drCompraE("Anticipo"), "###,###,###,##0.00##")
                tbAnticipoMN.Text = Format(drCompraE("Anticipo") * drCompraE("TipoCambio"), "###,###,###,##0.00##")
                tbACredito.Text = Format(drCompraE("ACredito"), "###,###,###,##0.00##")
                tbACreditoMN.Text = Format(drCompraE("ACredito") * drCompraE("TipoCambio"), "###,###,###,##0.00##")
                tbTotalPagado.Text = Format(drCompraE("Pagado"), "###,###,###,##0.00##")
                tbTotalPagadoMN.Text = Format(drCompraE("PagadoMN"), "###,###,###,##0.00##")
                ' The balance is credit minus paid. ACredito 5,000.00 and Pagado 2,000.00 give
                ' 3,000.00. With TipoCambio 17 and PagadoMN 34,000.00, the local balance is
                ' 85,000.00 minus 34,000.00, which is 51,000.00.
                tbSaldo.Text = Format(drCompraE("ACredito") - drCompraE("Pagado"), "###,###,###,##0.00##")
                tbSaldoMN.Text = Format((drCompraE("ACredito") * drCompraE("TipoCambio")) - drCompraE("PagadoMN"), "###,###,###,##0.00##")
            End If
        Else
            tbAnticipo.Text = Format(0, "###,###,###,##0.00##")
            tbAnticipoMN.Text = Format(0, "###,###,###,##0.00##")
            tbACredito.Text = Format(0, "###,###,###,##0.00##")
            tbACreditoMN.Text = Format(0, "###,###,###,##0.00##")
            tbTotalPagado.Text = Format(0, "###,###,###,##0.00##")
            tbTotalPagadoMN.Text = Format(0, "###,###,###,##0.00##")
            tbSaldo.Text = Format(0, "###,###,###,##0.00##")
            tbSaldoMN.Text = Format(0, "###,###,###,##0.00##")
        End If

    End Sub

    ''' <summary>
    ''' Shows the payables terms from the first CXP row. When the table is missing or empty nothing
    ''' is touched, so the boxes keep their previous contents.
    ''' </summary>
    Private Sub MoverInformacionCXPAPantalla(dsCompra As DataSet)
        Dim drCXP As DataRow = Nothing

        If dsCompra.Tables.Contains("CXP") AndAlso dsCompra.Tables("CXP").Rows.Count > 0 Then
            drCXP = dsCompra.Tables("CXP").Rows(0)
            tbTotalAPagar.Text = Format(drCXP("ImporteCompra"), "###,###,###,##0.00##")
            tbMetodoDePago.Text = drCXP("MetodoDePagoDescripcion").ToString.Trim
            tbMDP.Text = drCXP("MetodoDePago").ToString.Trim
            tbFormaDePago.Text = drCXP("FormaDePagoDescripcion").ToString.Trim
            tbFDP.Text = drCXP("FormaDePago").ToString.Trim

            ' For PPD, the whole ImporteCompra is shown as credit with a zero advance, along with
            ' the number of instalments, the period and the start value. Any other method blanks
            ' those boxes and shows zero instalments.
            If drCXP("MetodoDePago") = "PPD" Then
                tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00##")
                tbCreditoPor.Text = Format(drCXP("ImporteCompra"), "###,###,###,##0.00##")
                tbAbonos.Text = drCXP("CantidadDeAbonos")
                tbAPagarCada.Text = drCXP("PeriodoDeTiempoDescripcion").ToString.Trim
                tbAPC.Text = drCXP("PeriodoDeTiempo")
                tbAPartirDe.Text = drCXP("APartirDe")
            Else
                tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00##")
                tbCreditoPor.Text = Format(0, "###,###,###,##0.00##")
                tbAbonos.Text = 0
                tbAPagarCada.Text = ""
                tbAPC.Text = ""
                tbAPartirDe.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the payment schedule grid. The grid is cleared first in every case, so a missing or
    ''' empty Calendario table leaves it empty.
    ''' </summary>
    Private Sub MoverInformacionDePagosAPantalla(dsCompra As DataSet)
        Dim drCalendario As DataRow = Nothing

        dgvPagos.Rows.Clear()

        If dsCompra.Tables.Contains("Calendario") AndAlso dsCompra.Tables("Calendario").Rows.Count > 0 Then
            For Each drCalendario In dsCompra.Tables("Calendario").Rows
                With dgvPagos
                    ' Cell values are passed by position and must match the grid's column order.
                    ' The fifth cell always gets the literal text Consultar.
                    .Rows.Add(
                    drCalendario("IdAbonoE"),
                    drCalendario("FechaDePago"),
                    drCalendario("TotalAPagar"),
                    drCalendario("Pagado"),
                    "Consultar")
                End With
            Next
        End If
        ' Sizing runs after all rows are added, so column widths fit the loaded content.
        dgvPagos.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Loads the product lines into dgvProductos while the grid is hidden behind a loading label,
    ''' then sets which currency columns are visible.
    ''' </summary>
    Private Sub MoverInformacionDeProductosAPantalla(dsData As DataSet)
        Dim drDetalle As DataRow

        ' Iniciar el indicador de procesamiento
        dgvProductos.Visible = False
        lblCargandoInformacion.Visible = True
        lblCargandoInformacion.Refresh()  ' Forzar actualización de la UI
        ' The loop below runs on the UI thread, so without Refresh and DoEvents the label would
        ' not be painted until the loop finished.
        Application.DoEvents()  ' Permitir que la UI se actualice

        dgvProductos.Rows.Clear()

        ' CargandoGrid stays True for the whole row-adding loop and is set back to False only
        ' after column visibility is set.
        CargandoGrid = True
        For Each drDetalle In dsData.Tables("Productos").Rows
            ' Rows whose IdCompraD is not numeric, including nulls, are skipped.
            If IsNumeric(drDetalle("IdCompraD")) Then
                With dgvProductos
                    ' Fila(25) has 26 slots, one per grid cell. Slots that are not assigned, such
                    ' as index 1, stay Nothing, and those cells are left empty.
                    Dim Fila(25) As Object
                    Fila(0) = drDetalle("IdCompraD")
                    Fila(2) = drDetalle("PiezasSurtidas")
                    Fila(3) = drDetalle("Producto").ToString.Trim
                    Fila(4) = drDetalle("Descripcion").ToString.Trim
                    Fila(5) = drDetalle("Presentacion").ToString.Trim
                    Fila(6) = drDetalle("ContenidoDeLaPresentacion").ToString.Trim
                    Fila(7) = drDetalle("ClaveUnidad").ToString.Trim
                    ' Costs and taxes use two to six decimals so unit costs keep their precision;
                    ' for example, 12.3456789 shows as 12.345679.
                    Fila(gp_Precio) = Format(drDetalle("Costo"), "###,###,###,##0.00####")
                    Fila(gp_PrecioMN) = Format(drDetalle("CostoMN"), "###,###,###,##0.00####")
                    Fila(gp_Descuento) = drDetalle("PorcentajeDescuento")
                    Fila(gp_ImpuestoT) = Format(drDetalle("ImpTraTotal"), "###,###,###,##0.00####")
                    Fila(gp_ImpuestoTMN) = Format(drDetalle("ImpTraTotalMN"), "###,###,###,##0.00####")
                    ' Column 16 holds the line total, and SumarizaDetalleDeProductos reads it back
                    ' from this same index.
                    Fila(16) = Format(drDetalle("CostoTotal"), "###,###,###,##0.00####")
                    Fila(gp_TotalMN) = Format(drDetalle("CostoTotalMN"), "###,###,###,##0.00####")
                    Fila(gp_ClaveSAT) = drDetalle("ClaveProdServ")
                    .Rows.Add(Fila)
                End With
            End If
        Next

        ' Visibility is set both ways on every load. When tbMON matches pMON, the price,
        ' transferred-tax, column 16, sale-price, estimated-total and percentage columns are
        ' hidden; otherwise they are shown again.
        If tbMON.Text = pMON Then
            dgvProductos.Columns(gp_Precio).Visible = False
            dgvProductos.Columns(gp_ImpuestoT).Visible = False
            dgvProductos.Columns(16).Visible = False
            dgvProductos.Columns(gp_PrecioVenta).Visible = False
            dgvProductos.Columns(gp_TotalVentaEstimado).Visible = False
            dgvProductos.Columns(gp_PorcUti).Visible = False
        Else
            dgvProductos.Columns(gp_Precio).Visible = True
            dgvProductos.Columns(gp_ImpuestoT).Visible = True
            dgvProductos.Columns(16).Visible = True
            dgvProductos.Columns(gp_PrecioVenta).Visible = True
            dgvProductos.Columns(gp_TotalVentaEstimado).Visible = True
            dgvProductos.Columns(gp_PorcUti).Visible = True
        End If

        Me.CargandoGrid = False
        dgvProductos.AutoResizeColumns()
        dgvProductos.Refresh()  ' Asegurarse que el grid se muestra actualizado
        lblCargandoInformacion.Visible = False
        dgvProductos.Visible = True
    End Sub


    ''' <summary>
    ''' Splits the ImpuestosRyT rows into the retained and transferred tax grids by TipoDeImpuesto,
    ''' and ignores rows of any other type. Both grids are cleared before the check, so a missing or
    ''' empty table leaves them empty.
    ''' </summary>
    Private Sub MoverInformacionDeImpuestosAPantalla(dsCompra As DataSet)
        Dim drProductoImpuestos As DataRow
        Dim Importe As Decimal
        Dim ImporteT As Decimal

        dgvImpRet.Rows.Clear()
        dgvImpTra.Rows.Clear()
        If dsCompra.Tables.Contains("ImpuestosRyT") AndAlso dsCompra.Tables("ImpuestosRyT").Rows.Count > 0 Then

            ' Importe and ImporteT are zeroed once before the loop, not once per row.
            Importe = 0
            ImporteT = 0
            'Muevo a los grids de consultar los impuestos retenidos y trasladados
            For Each drProductoImpuestos In dsCompra.Tables("ImpuestosRyT").Rows
                ' Retained taxes are copied as stored, including the row's own Importe in cell 5.
                If drProductoImpuestos("TipoDeImpuesto") = "R" Then
                    dgvImpRet.Rows.Add(
                        drProductoImpuestos("IdCompraD"),               '0
                        drProductoImpuestos("Base"),                    '1
                        drProductoImpuestos("Impuesto").ToString.Trim, '2
                        drProductoImpuestos("Factor").ToString.Trim,   '3
                        drProductoImpuestos("ValorMaximo").ToString.Trim,   '4
                        drProductoImpuestos("Importe"),                         '5
                        drProductoImpuestos("ClaveImpuesto").ToString.Trim,   '6
                        drProductoImpuestos("Porcentaje")               '7
                        )
                ElseIf drProductoImpuestos("TipoDeImpuesto") = "T" Then

                    ' For transferred taxes, cell 5 receives whatever ImporteT holds after this
                    ' call, not the Importe column of the row.
                    CalcularImpuestos(drProductoImpuestos("IdCompraD"), drProductoImpuestos("Factor").ToString.Trim, drProductoImpuestos("ValorMaximo"), Importe, ImporteT)

                    dgvImpTra.Rows.Add(
                        drProductoImpuestos("IdCompraD"),               '0
                        drProductoImpuestos("Base"),                    '1
                        drProductoImpuestos("Impuesto"),                    '2
                        drProductoImpuestos("Factor").ToString.Trim,   '3
                        drProductoImpuestos("ValorMaximo").ToString.Trim,   '4
                        ImporteT,                         '5
                        drProductoImpuestos("ClaveImpuesto").ToString.Trim,   '6
                        drProductoImpuestos("Porcentaje")               '7
                        )
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Totals the given product grid and writes the sums into this control's summary boxes. It
    ''' reads quantity from column 2, transferred tax from gp_ImpuestoT and the line total from
    ''' column 16. Each local-currency figure is the row's amount times the exchange rate.
    ''' </summary>
    Public Sub SumarizaDetalleDeProductos(Grid As DataGridView)
        Dim Cantidad As Decimal = 0, ImporteT As Decimal = 0, ImporteR As Decimal = 0, Importe As Decimal = 0, ImporteTC As Decimal = 0, ImporteRC As Decimal = 0, ImporteC As Decimal = 0, TipoDeCambio As Decimal = 1
        Dim iRow As Integer
        Dim CantidadFila As Decimal, ImporteFilaT As Decimal, ImporteFilaR As Decimal, ImporteFila As Decimal
        Dim ImporteFilaTC As Decimal, ImporteFilaRC As Decimal, ImporteFilaC As Decimal

        ' TipoDeCambio stays 1 when tbTipoCambio is not numeric, so the local totals then equal
        ' the foreign ones.
        If IsNumeric(tbTipoCambio.Text) Then
            Decimal.TryParse(tbTipoCambio.Text, TipoDeCambio)
        End If

        For iRow = 0 To Grid.Rows.Count - 1
            ' All per-row values are reset, so a non-numeric cell counts as zero instead of
            ' carrying over the previous row's value.
            CantidadFila = 0 : ImporteFilaT = 0 : ImporteFilaR = 0 : ImporteFila = 0 : ImporteFilaTC = 0 : ImporteFilaRC = 0 : ImporteFilaC = 0
            If IsNumeric(Grid.Item(2, iRow).Value) Then
                CantidadFila = Grid.Item(2, iRow).Value
            End If
            If IsNumeric(Grid.Item(gp_ImpuestoT, iRow).Value) Then
                ImporteFilaT = Grid.Item(gp_ImpuestoT, iRow).Value
            End If

            ' Cells hold formatted text such as 1,160.00. Under the current culture, IsNumeric
            ' accepts the group separators and the implicit conversion turns the text into a
            ' Decimal.
            If IsNumeric(Grid.Item(16, iRow).Value) Then
                ImporteFila = Grid.Item(16, iRow).Value
            End If

            ' For example, a line total of 1,160.00 with 160.00 transferred tax at rate 17 adds
            ' 19,720.00 and 2,720.00 to the local sums.
            ImporteFilaRC = ImporteFilaR * TipoDeCambio
            ImporteFilaTC = ImporteFilaT * TipoDeCambio
            ImporteFilaC = ImporteFila * TipoDeCambio

            Cantidad = Cantidad + CantidadFila
            ImporteR = ImporteR + ImporteFilaR
            ImporteT = ImporteT + ImporteFilaT
            Importe = Importe + ImporteFila
            ImporteRC = ImporteRC + ImporteFilaRC
            ImporteTC = ImporteTC + ImporteFilaTC
            ImporteC = ImporteC + ImporteFilaC
        Next

        tbPiezasSurtidas.Text = Format(Cantidad, "###,###,###,##0.000")
        tbTotalImpRet.Text = Format(ImporteR, "###,###,###,##0.00")
        tbTotalImpTra.Text = Format(ImporteT, "###,###,###,##0.00")
        ' The subtotal takes the taxes back out of the line totals. In the example, 1,160.00 minus
        ' 160.00 gives 1,000.00, and 17,000.00 in local currency at rate 17.
        tbSubTotal.Text = Format(Importe - (ImporteT + ImporteR), "###,###,###,##0.00")

        tbTotalImpRetMN.Text = Format(ImporteRC, "###,###,###,##0.00")
        tbTotalImpTraMN.Text = Format(ImporteTC, "###,###,###,##0.00")
        tbSubTotalMN.Text = Format(ImporteC - (ImporteTC + ImporteRC), "###,###,###,##0.00")

        ' CalcularTotalCompra runs only after all the summary boxes above hold the new sums.
        CalcularTotalCompra()

    End Sub

End Class
