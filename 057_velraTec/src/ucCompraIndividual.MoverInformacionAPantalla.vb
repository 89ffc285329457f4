Imports velraTec.clsProcGenerales
Imports velraTec.clsLlenarCombos

Partial Public Class ucCompraIndividual
    Inherits UserControl


#Region "MOVER INFORMACION A PANTALLA"

    ''' <summary>
    ''' Fills the purchase header from the first row of the CompraE table only, so that table must
    ''' exist and hold at least one row or the indexing fails. The radio button and currency
    ''' controls set here are read again further down, and also by
    ''' MoverInformacionDeProductosAPantalla, so this method has to run before the product grid is
    ''' filled.
    ''' </summary>
    Private Sub MoverCompraALaPantalla(dsData As DataSet)

        Dim drInfoCompraE As DataRow
        drInfoCompraE = dsData.Tables("CompraE").Rows(0)

        ' ViaXML is a field of the control, so it keeps this purchase's flag after the method
        ' returns. The same column is read again at the end of the method to decide whether
        ' ProtegerCamposPorXML runs.
        ViaXML = drInfoCompraE("ViaXML")

        tbProveedor.Text = drInfoCompraE("Proveedor")
        tbNombreProveedor.Text = drInfoCompraE("ProveedorNombre").ToString().Trim()
        tbIdCompraE.Text = drInfoCompraE("IdCompraE")

        ' IIf evaluates both arguments before choosing. A null Fecha shows the current date and
        ' time instead of leaving the picker at its previous value.
        dtpFecha.Value = IIf(IsDBNull(drInfoCompraE("Fecha")), Now, drInfoCompraE("Fecha"))

        ' After trimming, any non-empty text compares greater than "". Only then is the combo set,
        ' so a blank TipoDeDocumento leaves the combo's previous selection in place.
        If drInfoCompraE("TipoDeDocumento").ToString().Trim() > "" Then cmbTipoDeDocumento.SelectedValue = drInfoCompraE("TipoDeDocumento").ToString().Trim()

        tbSFactura.Text = drInfoCompraE("SFactura").ToString.Trim
        tbNFactura.Text = drInfoCompraE("NFactura").ToString.Trim
        tbRemision.Text = drInfoCompraE("Remision").ToString.Trim
        tbOrdenDeCompra.Text = drInfoCompraE("OrdenDeCompra").ToString.Trim

        ' The combo selection is cleared first, so a purchase in national currency does not keep a
        ' foreign currency chosen by an earlier load.
        cmbMoneda.SelectedIndex = -1
        ' When Moneda equals pMON, the read-only text box replaces the combo. Otherwise the combo
        ' is shown and selected. Both branches show the rate with two to four decimals, e.g. 17.5
        ' becomes "17.50" and 17.12345 becomes "17.1235".
        If drInfoCompraE("Moneda") = pMON Then
            chbMonedaNacional.Checked = True
            tbMonedaNacional.Text = drInfoCompraE("Moneda")
            tbMonedaNacional.Visible = True
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            tbTipoCambio.Text = Format(drInfoCompraE("TipoCambio"), "###,###,###,##0.00##")
        Else
            chbMonedaNacional.Checked = False
            tbMonedaNacional.Visible = False
            cmbMoneda.SelectedValue = drInfoCompraE("Moneda")
            cmbMoneda.Visible = True
            tbTipoCambio.Text = Format(drInfoCompraE("TipoCambio"), "###,###,###,##0.00##")
        End If

        ' Null order, supply and invoice dates are shown as the picker's MinDate, since a
        ' DateTimePicker cannot hold an empty value.
        If IsDBNull(drInfoCompraE("FechaPedido")) Then
            dtpFechaPedido.Value = dtpFechaPedido.MinDate
        Else
            dtpFechaPedido.Value = drInfoCompraE("FechaPedido")
        End If
        tbTotalPedido.Text = Format(drInfoCompraE("TotalPedido"), "###,###,###,##0.00##")

        If IsDBNull(drInfoCompraE("FechaSurtido")) Then
            dtpFechaSurtido.Value = dtpFechaSurtido.MinDate
        Else
            dtpFechaSurtido.Value = drInfoCompraE("FechaSurtido")
        End If

        tbTotalSurtido.Text = Format(drInfoCompraE("TotalSurtido"), "###,###,###,##0.00##")
        tbTotalSurtidoMN.Text = Format(drInfoCompraE("TotalSurtidoMN"), "###,###,###,##0.00##")

        If IsDBNull(drInfoCompraE("FechaFactura")) Then
            dtpFechaFactura.Value = dtpFechaFactura.MinDate
        Else
            ' The invoice date and time are joined as text and implicitly converted to a date.
            ' Both columns must therefore give text that the current culture can parse as one date
            ' and time.
            dtpFechaFactura.Value = drInfoCompraE("FechaFactura").ToString & " " & drInfoCompraE("HoraFactura").ToString
        End If

        ' The mask is emptied so the stored UUID goes in whole. Setting the mask again lays that
        ' text out as 8-4-4-4-12, and the leading ">" shows it in upper case.
        mtbUUID.Mask = ""
        mtbUUID.Text = drInfoCompraE("UUID").ToString.Trim
        mtbUUID.Mask = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&" 'Format como mascara para captura de UUID

        ' This radio choice is read by the totals block just below, so it must be set before those
        ' totals are computed.
        If drInfoCompraE("ImpuestosIncluidos") = True Then
            rbtnImpuestosIncluidos.Checked = True
        Else
            rbtnPrecioMasImpuestos.Checked = True
        End If

        ' Piece counts always show three decimals, e.g. 12 becomes "12.000".
        tbPiezasSurtidas.Text = Format(drInfoCompraE("PiezasTSurtidas"), "###,###,###,##0.000")
        tbPiezasDProveedor.Text = Format(drInfoCompraE("PiezasTDProveedor"), "###,###,###,##0.000")
        tbPiezasVendidas.Text = Format(drInfoCompraE("PiezasTVendidas"), "###,###,###,##0.000")
        tbPiezasDCliente.Text = Format(drInfoCompraE("PiezasTDCliente"), "###,###,###,##0.000")
        tbPiezasAInventario.Text = Format(drInfoCompraE("PiezasTAInventario"), "###,###,###,##0.000")
        tbPiezasRInventario.Text = Format(drInfoCompraE("PiezasTRInventario"), "###,###,###,##0.000")
        tbPiezasExistencia.Text = Format(drInfoCompraE("PiezasTExistencia"), "###,###,###,##0.000")
        tbPiezasApartado.Text = Format(drInfoCompraE("PiezasTApartado"), "###,###,###,##0.000")

        ' With taxes included, CostoFinal is treated as the gross amount: CostoFinal 116 with
        ' ImpTraTotal 16 shows subtotal 100 and total 116. In the other branch CostoFinal is the
        ' subtotal and the total adds the taxes: 100 + 16 = 116. Only transferred taxes enter this
        ' arithmetic. Withheld taxes are just displayed.
        If rbtnImpuestosIncluidos.Checked Then
            tbSubTotal.Text = Format(drInfoCompraE("CostoFinal") - drInfoCompraE("ImpTraTotal"), "###,###,###,##0.00")
            tbDescuento.Text = Format(drInfoCompraE("ImporteDescuento"), "###,###,###,##0.00")
            tbTotalImpRet.Text = Format(drInfoCompraE("ImpRetTotal"), "###,###,###,##0.00")
            tbTotalImpTra.Text = Format(drInfoCompraE("ImpTraTotal"), "###,###,###,##0.00")

            tbSubTotalMN.Text = Format(drInfoCompraE("CostoFinalMN") - drInfoCompraE("ImpTraTotalMN"), "###,###,###,##0.00")
            tbDescuentoMN.Text = Format(drInfoCompraE("ImporteDescuentoMN"), "###,###,###,##0.00")
            tbTotalImpRetMN.Text = Format(drInfoCompraE("ImpRetTotalMN"), "###,###,###,##0.00")
            tbTotalImpTraMN.Text = Format(drInfoCompraE("ImpTraTotalMN"), "###,###,###,##0.00")

            tbPorcDescuento.Text = Format(drInfoCompraE("PorcentajeDescuento"), "###,###,###,##0.00")
            tbfleteMN.Text = Format(drInfoCompraE("FleteMN"), "###,###,###,##0.00")

            tbTotalCompra.Text = Format(drInfoCompraE("CostoFinal"), "###,###,###,##0.00")
            tbTotalCompraMN.Text = Format(drInfoCompraE("CostoFinalMN"), "###,###,###,##0.00")
        Else
            tbSubTotal.Text = Format(drInfoCompraE("CostoFinal"), "###,###,###,##0.00")
            tbDescuento.Text = Format(drInfoCompraE("ImporteDescuento"), "###,###,###,##0.00")
            tbTotalImpRet.Text = Format(drInfoCompraE("ImpRetTotal"), "###,###,###,##0.00")
            tbTotalImpTra.Text = Format(drInfoCompraE("ImpTraTotal"), "###,###,###,##0.00")

            tbSubTotalMN.Text = Format(drInfoCompraE("CostoFinalMN"), "###,###,###,##0.00")
            tbDescuentoMN.Text = Format(drInfoCompraE("ImporteDescuentoMN"), "###,###,###,##0.00")
            tbTotalImpRetMN.Text = Format(drInfoCompraE("ImpRetTotalMN"), "###,###,###,##0.00")
            tbTotalImpTraMN.Text = Format(drInfoCompraE("ImpTraTotalMN"), "###,###,###,##0.00")

            tbPorcDescuento.Text = Format(drInfoCompraE("PorcentajeDescuento"), "###,###,###,##0.00")
            tbfleteMN.Text = Format(drInfoCompraE("FleteMN"), "###,###,###,##0.00")

            tbTotalCompra.Text = Format(drInfoCompraE("CostoFinal") + drInfoCompraE("ImpTraTotal"), "###,###,###,##0.00")
            tbTotalCompraMN.Text = Format(drInfoCompraE("CostoFinalMN") + drInfoCompraE("ImpTraTotalMN"), "###,###,###,##0.00")
        End If

        ' A null MetodoDePago zeroes every payment box. "PUE" shows only the amounts paid, with no
        ' advance, credit or balance. Any other non-null value matches neither branch and leaves
        ' these boxes as they were.
        If Not IsDBNull(drInfoCompraE("MetodoDePago")) Then
            If drInfoCompraE("MetodoDePago") = "PUE" Then
                tbAnticipo.Text = Format(0, "###,###,###,##0.00##")
                tbAnticipoMN.Text = Format(0, "###,###,###,##0.00##")
                tbACredito.Text = Format(0, "###,###,###,##0.00##")
                tbACreditoMN.Text = Format(0, "###,###,###,##0.00##")
                tbTotalPagado.Text = Format(drInfoCompraE("Pagado"), "###,###,###,##0.00##")
                tbTotalPagadoMN.Text = Format(drInfoCompraE("PagadoMN"), "###,###,###,##0.00##")
                tbSaldo.Text = Format(0, "###,###,###,##0.00##")
                tbSaldoMN.Text = Format(0, "###,###,###,##0.00##")
            ElseIf drInfoCompraE("MetodoDePago") = "PPD" Then
                tbAnticipo.Text = Format(drInfoCompraE("Anticipo"), "###,###,###,##0.00##")
                tbAnticipoMN.Text = Format(drInfoCompraE("Anticipo") * drInfoCompraE("TipoCambio"), "###,###,###,##0.00##")
                tbACredito.Text = Format(drInfoCompraE("ACredito"), "###,###,###,##0.00##")
                tbACreditoMN.Text = Format(drInfoCompraE("ACredito") * drInfoCompraE("TipoCambio"), "###,###,###,##0.00##")
                tbTotalPagado.Text = Format(drInfoCompraE("Pagado"), "###,###,###,##0.00##")
                tbTotalPagadoMN.Text = Format(drInfoCompraE("PagadoMN"), "###,###,###,##0.00##")
                tbSaldo.Text = Format(drInfoCompraE("ACredito") - drInfoCompraE("Pagado"), "###,###,###,##0.00##")
                tbSaldoMN.Text = Format((drInfoCompraE("ACredito") * drInfoCompraE("TipoCambio")) - drInfoCompraE("PagadoMN"), "###,###,###,##0.00##")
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


        ' This runs only after every field has been filled, so it acts on the loaded values.
        If CBool(drInfoCompraE("ViaXML")) Then ProtegerCamposPorXML()

    End Sub

    ''' <summary>
    ''' Fills the payment terms from the first CXP row. A missing or empty CXP table changes
    ''' nothing, so the boxes keep whatever they showed before.
    ''' </summary>
    Private Sub MoverInformacionCXPAPantalla(dsCompra As DataSet)

        Dim drCXP As DataRow

        If dsCompra.Tables.Contains("CXP") AndAlso dsCompra.Tables("CXP").Rows.Count > 0 Then
            drCXP = dsCompra.Tables("CXP").Rows(0)

            tbTotalAPagar.Text = Format(drCXP("ImporteCompra"), "###,###,###,##0.00")
            tbMetodoDePago.Text = drCXP("MetodoDePagoDescripcion").ToString.Trim
            tbMDP.Text = drCXP("MetodoDePago").ToString.Trim
            tbFormaDePago.Text = drCXP("FormaDePagoDescripcion").ToString.Trim
            tbFDP.Text = drCXP("FormaDePago").ToString.Trim

            ' Under PPD the whole ImporteCompra is shown as credit, with zero advance plus the
            ' installment count, period and start. Any other method zeroes or blanks those
            ' schedule boxes. The advance is zero in both branches.
            If drCXP("MetodoDePago") = "PPD" Then
                tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00")
                tbCreditoPor.Text = Format(drCXP("ImporteCompra"), "###,###,###,##0.00")
                tbAbonos.Text = drCXP("CantidadDeAbonos")
                tbAPagarCada.Text = drCXP("PeriodoDeTiempoDescripcion").ToString.Trim
                tbAPC.Text = drCXP("PeriodoDeTiempo")
                tbAPartirDe.Text = drCXP("APartirDe")
            Else
                tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00")
                tbCreditoPor.Text = Format(0, "###,###,###,##0.00")
                ' The integer 0 is implicitly converted, so the box shows "0".
                tbAbonos.Text = 0
                tbAPagarCada.Text = ""
                tbAPC.Text = ""
                tbAPartirDe.Text = ""
            End If
        End If


    End Sub

    ''' <summary>
    ''' Lists the installment calendar. The grid is cleared before the check, so a missing or empty
    ''' Calendario table leaves an empty grid rather than the previous purchase's rows.
    ''' </summary>
    Private Sub MoverInformacionDePagosAPantalla(dsCompra As DataSet)

        dgvPagos.Rows.Clear()
        If dsCompra.Tables.Contains("Calendario") AndAlso dsCompra.Tables("Calendario").Rows.Count > 0 Then

            For Each drFila As DataRow In dsCompra.Tables("Calendario").Rows
                With dgvPagos
                    'IdAbonoE, FechaDePago, TotalAPagar, PagadoT, Detalles
                    Dim aPago(8) As Object
                    aPago(0) = drFila("IdAbonoE")
                    aPago(1) = drFila("FechaDePago")
                    aPago(2) = drFila("TotalAPagar")
                    aPago(3) = drFila("Pagado")
                    ' The fifth cell always gets the fixed text "Consultar". The remaining array
                    ' slots stay Nothing.
                    aPago(4) = "Consultar"
                    .Rows.Add(aPago)
                End With
            Next
        End If

        ' Columns are resized after all rows are in, so widths fit the longest values.
        dgvPagos.AutoResizeColumns()

    End Sub

    ''' <summary>
    ''' Fills the product grid. The grid is hidden and the label repainted, and DoEvents lets the
    ''' label show before the loop starts. DoEvents also lets other queued events of the form run at
    ''' that point.
    ''' </summary>
    Private Sub MoverInformacionDeProductosAPantalla(dsData As DataSet)

        dgvProductos.Visible = False
        lblCargandoInformacion.Visible = True
        lblCargandoInformacion.Refresh()

        System.Windows.Forms.Application.DoEvents()

        dgvProductos.Rows.Clear()
        ' CargandoGrid stays True while the rows are added and is set back to False once the
        ' columns are adjusted. Any code reading it during that span sees the grid as loading.
        CargandoGrid = True

        For Each drFila As DataRow In dsData.Tables("Productos").Rows
            With dgvProductos
                ' The array has 22 slots. Some are filled by literal positions and some by the gp_
                ' constants, and every slot not assigned stays Nothing. Costs show two to six
                ' decimals, e.g. 0.1234567 becomes "0.123457".
                Dim aProducto(21) As Object
                aProducto(0) = drFila("IdCompraD")
                aProducto(2) = drFila("PiezasSurtidas")
                aProducto(3) = drFila("Producto").ToString.Trim
                aProducto(4) = drFila("Descripcion").ToString.Trim
                aProducto(5) = drFila("Presentacion").ToString.Trim
                aProducto(6) = drFila("ContenidoDeLaPresentacion").ToString.Trim
                aProducto(7) = drFila("ClaveUnidad").ToString.Trim
                aProducto(9) = Format(drFila("Costo"), "###,###,###,##0.00####")
                aProducto(10) = Format(drFila("CostoMN"), "###,###,###,##0.00####")
                aProducto(11) = drFila("PorcentajeDescuento")
                aProducto(gp_ImpuestoT) = drFila("ImpTraTotal")
                aProducto(gp_ImpuestoTMN) = drFila("ImpTraTotalMN")
                aProducto(16) = Format(drFila("CostoTotal"), "###,###,###,##0.00####")
                aProducto(gp_TotalMN) = Format(drFila("CostoTotalMN"), "###,###,###,##0.00####")
                aProducto(gp_ClaveSAT) = drFila("ClaveProdServ")
                .Rows.Add(aProducto)
            End With
        Next

        ' Whether the foreign-currency columns show depends on chbMonedaNacional, so the
        ' header must already be loaded. Columns 9, 12, gp_ImpuestoT and 16 are hidden for
        ' national currency and shown otherwise.
        If chbMonedaNacional.Checked Then
            dgvProductos.Columns(9).Visible = False
            dgvProductos.Columns(12).Visible = False
            dgvProductos.Columns(gp_ImpuestoT).Visible = False
            dgvProductos.Columns(16).Visible = False
        Else
            dgvProductos.Columns(9).Visible = True
            dgvProductos.Columns(12).Visible = True
            dgvProductos.Columns(gp_ImpuestoT).Visible = True
            dgvProductos.Columns(16).Visible = True
        End If

        CargandoGrid = False

        dgvProductos.AutoResizeColumns()
        dgvProductos.Refresh()
        lblCargandoInformacion.Visible = False
        dgvProductos.Visible = True

    End Sub

    ''' <summary>
    ''' Splits tax rows into withheld ("R") and transferred ("T") grids. Rows with any other
    ''' TipoDeImpuesto are skipped. Both grids are cleared before the check, so a missing or empty
    ''' table leaves them empty.
    ''' </summary>
    Private Sub MoverInformacionDeImpuestosAPantalla(dsCompra As DataSet)

        dgvImpRet.Rows.Clear()
        dgvImpTra.Rows.Clear()
        If dsCompra.Tables.Contains("ImpuestosRyT") AndAlso dsCompra.Tables("ImpuestosRyT").Rows.Count > 0 Then


            ' Both variables are declared outside the loop, so their values carry from one row to
            ' the next unless CalcularImpuestos resets them.
            Dim auxImpuesto As Decimal = 0
            Dim ImporteImpuesto As Decimal = 0
            For Each drImpuesto As DataRow In dsCompra.Tables("ImpuestosRyT").Rows
                If drImpuesto("TipoDeImpuesto") = "R" Then
                    Dim aImpRet(8) As Object
                    aImpRet(0) = drImpuesto("IdCompraD")
                    aImpRet(1) = drImpuesto("Base")
                    aImpRet(2) = drImpuesto("Impuesto").ToString.Trim
                    aImpRet(3) = drImpuesto("Factor").ToString.Trim
                    aImpRet(4) = drImpuesto("ValorMaximo").ToString.Trim
                    aImpRet(5) = drImpuesto("Importe")
                    aImpRet(6) = drImpuesto("ClaveImpuesto").ToString.Trim
                    aImpRet(7) = drImpuesto("Porcentaje")
                    dgvImpRet.Rows.Add(aImpRet)

                ElseIf drImpuesto("TipoDeImpuesto") = "T" Then
                    Dim aImpTra(8) As Object
                    aImpTra(0) = drImpuesto("IdCompraD")
                    aImpTra(1) = drImpuesto("Base")
                    aImpTra(2) = drImpuesto("Impuesto")
                    aImpTra(3) = drImpuesto("Factor").ToString.Trim
                    aImpTra(4) = drImpuesto("ValorMaximo").ToString.Trim
                    ' For transferred taxes the amount column takes ImporteImpuesto as it stands
                    ' after CalcularImpuestos returns, not the row's own Importe as the withheld
                    ' branch does.
                    CalcularImpuestos(drImpuesto("IdCompraD"),
                                      drImpuesto("Factor").ToString.Trim,
                                      drImpuesto("ValorMaximo"),
                                      auxImpuesto, ImporteImpuesto)
                    aImpTra(5) = ImporteImpuesto
                    aImpTra(6) = drImpuesto("ClaveImpuesto").ToString.Trim
                    aImpTra(7) = drImpuesto("Porcentaje")
                    dgvImpTra.Rows.Add(aImpTra)

                End If

            Next
        End If


    End Sub

    ''' <summary>
    ''' Shows or hides the foreign-currency totals and payment boxes as one group. Their
    ''' national-currency counterparts are not touched.
    ''' </summary>
    Private Sub MostrarTotalesME(Mostrar As Boolean)
        tbSubTotal.Visible = Mostrar
        tbDescuento.Visible = Mostrar
        tbTotalImpRet.Visible = Mostrar
        tbTotalImpTra.Visible = Mostrar
        tbFlete.Visible = Mostrar
        tbTotalCompra.Visible = Mostrar
        tbAnticipo.Visible = Mostrar
        tbACredito.Visible = Mostrar
        tbTotalPagado.Visible = Mostrar
        tbSaldo.Visible = Mostrar
    End Sub
#End Region

End Class
