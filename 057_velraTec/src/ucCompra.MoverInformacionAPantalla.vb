' Loads one saved purchase into this user control. The first row of table "CompraE" fills the
' header fields, the "CompraD" rows fill the product grid, and the tax rows from an OleDb reader
' are appended to the retained (ConImpR) and transferred (ConImpT) tax structures. The product
' loader reads tbMonedaNacional, which the header loader sets, so the header should be moved first
' or the grid keeps its foreign-currency columns. The tax loader only appends to what the
' structures already hold and never empties them.
Imports garveVex
Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Only row 0 of "CompraE" is read, so an empty table throws here. ViaXML is stored in the
    ''' field first, and ProtegerCamposPorXML runs at the end only when the row's ViaXML is true.
    ''' </summary>
    Private Sub MoverCompraALaPantalla(ByVal dsData As DataSet)
        Dim rwCompraE As DataRow = Nothing

        rwCompraE = dsData.Tables("CompraE").Rows(0)

        ViaXML = rwCompraE("ViaXML")

        tbProveedor.Text = rwCompraE("Proveedor")
        tbNombreProveedor.Text = rwCompraE("ProveedorNombre").ToString.Trim
        tbIdCompraE.Text = rwCompraE("IdCompraE")
        ' IIf evaluates both branches before choosing. A null Fecha shows the current date and
        ' time instead of failing the DateTimePicker assignment.
        dtpFecha.Value = IIf(IsDBNull(rwCompraE("Fecha")), Now, rwCompraE("Fecha"))

        ' The string comparison is true for any non-blank code. A blank code leaves the combo's
        ' current selection as it is.
        If rwCompraE("TipoDeDocumento").ToString.Trim > "" Then
            cmbTipoDeDocumento.SelectedValue = rwCompraE("TipoDeDocumento").ToString.Trim()
        End If
        tbSFactura.Text = rwCompraE("SFactura").ToString.Trim()
        tbNFactura.Text = rwCompraE("NFactura").ToString.Trim()
        tbRemision.Text = rwCompraE("Remision").ToString.Trim()
        tbOrdenDeCompra.Text = rwCompraE("OrdenDeCompra").ToString.Trim()
        ' The currency combo is cleared first so that a currency from a previously loaded purchase
        ' does not stay selected while the national-currency branch hides the combo.
        cmbMoneda.SelectedIndex = -1
        ' When the currency equals pMON, the read-only text box shows it and the combo is hidden;
        ' otherwise the combo selects it. Both branches show the exchange rate with 2 to 6
        ' decimals, e.g. 17.5 → "17.50" and 17.123456 → "17.123456".
        If rwCompraE("Moneda") = pMON Then
            chbMonedaNacional.Checked = True
            tbMonedaNacional.Text = rwCompraE("Moneda")
            tbMonedaNacional.Visible = True
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            tbTipoCambio.Text = Format(rwCompraE("TipoCambio"), "###,###,###,##0.00####")
        Else
            chbMonedaNacional.Checked = False
            tbMonedaNacional.Text = ""
            tbMonedaNacional.Visible = False
            cmbMoneda.SelectedValue = rwCompraE("Moneda")
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            tbTipoCambio.Text = Format(rwCompraE("TipoCambio"), "###,###,###,##0.00####")
        End If
        ' A DateTimePicker cannot hold a null, so a null date is shown as the picker's MinDate.
        ' The same rule applies to FechaSurtido and FechaFactura.
        If IsDBNull(rwCompraE("FechaPedido")) Then
            dtpFechaPedido.Value = dtpFechaPedido.MinDate
        Else
            dtpFechaPedido.Value = rwCompraE("FechaPedido")
        End If
        tbTotalPedido.Text = Format(rwCompraE("TotalPedido"), "###,###,###,##0.00")
        If IsDBNull(rwCompraE("FechaSurtido")) Then
            dtpFechaSurtido.Value = dtpFechaSurtido.MinDate
        Else
            dtpFechaSurtido.Value = rwCompraE("FechaSurtido")
        End If
        tbTotalSurtido.Text = Format(rwCompraE("TotalSurtido"), "###,###,###,##0.00")
        tbTotalSurtidoMN.Text = Format(rwCompraE("TotalSurtidoMN"), "###,###,###,##0.00")
        If IsDBNull(rwCompraE("FechaFactura")) Then
            dtpFechaFactura.Value = dtpFechaFactura.MinDate
        Else
            ' The date and time columns are joined as text and implicitly converted to Date, so
            ' the result depends on how the current culture parses that combined string.
            dtpFechaFactura.Value = rwCompraE("FechaFactura").ToString & " " & rwCompraE("HoraFactura").ToString
        End If
        ' The mask is removed before the UUID is assigned so the stored text is shown without
        ' being filtered by a mask.
        UuidTextBox.Mask = ""
        UuidTextBox.Text = rwCompraE("UUID").ToString.Trim
        ' Piece totals are shown with three decimals, e.g. 1234.5 → "1,234.500".
        tbPiezasSurtidas.Text = Format(rwCompraE("PiezasTSurtidas"), "###,###,###,##0.000")
        tbPiezasDProveedor.Text = Format(rwCompraE("PiezasTDProveedor"), "###,###,###,##0.000")
        tbPiezasVendidas.Text = Format(rwCompraE("PiezasTVendidas"), "###,###,###,##0.000")
        tbPiezasDCliente.Text = Format(rwCompraE("PiezasTDCliente"), "###,###,###,##0.000")
        tbPiezasAInventario.Text = Format(rwCompraE("PiezasTAInventario"), "###,###,###,##0.000")
        tbPiezasRInventario.Text = Format(rwCompraE("PiezasTRInventario"), "###,###,###,##0.000")
        tbPiezasExistencia.Text = Format(rwCompraE("PiezasTExistencia"), "###,###,###,##0.000")
        tbPiezasApartado.Text = Format(rwCompraE("PiezasTApartado"), "###,###,###,##0.000")
        ' The subtotal is rebuilt as ImporteCompra plus retained taxes minus transferred taxes.
        ' For example, ImporteCompra 1160, ImpRetTotal 0 and ImpTraTotal 160 give "1,000.00".
        tbSubTotal.Text = Format((rwCompraE("ImporteCompra") + rwCompraE("ImpRetTotal")) - rwCompraE("ImpTraTotal"), "###,###,###,##0.00")
        tbPorcDescuento.Text = Format(rwCompraE("PorcentajeDescuento"), "###,###,###,##0.00")
        tbDescuento.Text = Format(rwCompraE("ImporteDescuento"), "###,###,###,##0.00")
        tbTotalImpRet.Text = Format(rwCompraE("ImpRetTotal"), "###,###,###,##0.00")
        tbTotalImpTra.Text = Format(rwCompraE("ImpTraTotal"), "###,###,###,##0.00")
        tbFlete.Text = Format(rwCompraE("Flete"), "###,###,###,##0.00")

        ' This is the same subtotal formula applied to the national-currency columns.
        tbSubTotalMN.Text = Format((rwCompraE("ImporteCompraMN") + rwCompraE("ImpRetTotalMN")) - rwCompraE("ImpTraTotalMN"), "###,###,###,##0.00")
        tbDescuentoMN.Text = Format(rwCompraE("ImporteDescuentoMN"), "###,###,###,##0.00")
        tbTotalImpRetMN.Text = Format(rwCompraE("ImpRetTotalMN"), "###,###,###,##0.00")
        tbTotalImpTraMN.Text = Format(rwCompraE("ImpTraTotalMN"), "###,###,###,##0.00")
        tbfleteMN.Text = Format(rwCompraE("FleteMN"), "###,###,###,##0.00")

        ' For "PUE", advance, credit and balance show zero and only the paid amounts come from the
        ' row. For any payment method other than PUE or PPD, these eight boxes keep whatever text
        ' they had before.
        If rwCompraE("MetodoDePago") = "PUE" Then
            tbAnticipo.Text = Format(0, "###,###,###,##0.00")
            tbAnticipoMN.Text = Format(0, "###,###,###,##0.00")
            tbACredito.Text = Format(0, "###,###,###,##0.00")
            tbACreditoMN.Text = Format(0, "###,###,###,##0.00")
            tbTotalPagado.Text = Format(rwCompraE("Pagado"), "###,###,###,##0.00")
            tbTotalPagadoMN.Text = Format(rwCompraE("PagadoMN"), "###,###,###,##0.00")
            tbSaldo.Text = Format(0, "###,###,###,##0.00")
            tbSaldoMN.Text = Format(0, "###,###,###,##0.00")

        ElseIf rwCompraE("MetodoDePago") = "PPD" Then
            tbAnticipo.Text = Format(rwCompraE("Anticipo"), "###,###,###,##0.00")
            ' In the PPD branch, the national-currency advance and credit are derived as amount ×
            ' TipoCambio rather than read from a stored MN column.
            tbAnticipoMN.Text = Format(rwCompraE("Anticipo") * rwCompraE("TipoCambio"), "###,###,###,##0.00")

            tbACredito.Text = Format(rwCompraE("ACredito"), "###,###,###,##0.00")
            tbACreditoMN.Text = Format(rwCompraE("ACredito") * rwCompraE("TipoCambio"), "###,###,###,##0.00")

            tbTotalPagado.Text = Format(rwCompraE("Pagado"), "###,###,###,##0.00")
            tbTotalPagadoMN.Text = Format(rwCompraE("PagadoMN"), "###,###,###,##0.00")

            ' Balance = ACredito − Pagado. In national currency it is ACredito × TipoCambio −
            ' PagadoMN; e.g. 100 × 20 − 500 gives "1,500.00".
            tbSaldo.Text = Format(rwCompraE("ACredito") - rwCompraE("Pagado"), "###,###,###,##0.00")
            tbSaldoMN.Text = Format((rwCompraE("ACredito") * rwCompraE("TipoCambio")) - rwCompraE("PagadoMN"), "###,###,###,##0.00")
        End If

        ' The ViaXML column is used directly as a Boolean, so a null value here would fail the
        ' conversion.
        If rwCompraE("ViaXML") Then
            ProtegerCamposPorXML()
        End If
    End Sub

    ''' <summary>
    ''' The grid is hidden and the loading label is shown. Refresh and DoEvents make the label paint
    ''' before the row loop blocks the UI thread.
    ''' </summary>
    Private Sub MoverInformacionDeProductosAPantalla(ByVal dsData As DataSet)
        dgvProductos.Visible = False
        lblCargandoInformacion.Visible = True
        lblCargandoInformacion.Refresh()
        Application.DoEvents()

        ' Existing rows are cleared so that loading another purchase replaces the grid instead of
        ' appending to it.
        dgvProductos.Rows.Clear()

        Dim gImpuestoR As Decimal = 0.0
        Dim gImpuestoRMN As Decimal = 0.0
        Dim gImpuestoT As Decimal = 0.0
        Dim gImpuestoTMN As Decimal = 0.0
        Dim gTotal As Decimal = 0.0
        Dim gTotalMN As Decimal = 0.0

        Dim DescuentoXPartida As Decimal
        If IsNumeric(tbDescuento.Text) Then
            DescuentoXPartida = CDec(tbDescuento.Text)
        End If

        ' CargandoGrid stays True for the whole fill and column-visibility step, and is reset
        ' before resizing.
        CargandoGrid = True
        For Each rwProductos As DataRow In dsData.Tables("CompraD").Rows
            ' Detail rows whose IdCompraD is not numeric, such as a null, are skipped without
            ' producing a grid row.
            If IsNumeric(rwProductos("IdCompraD")) Then
                With dgvProductos
                    ' New Object(21) creates 22 empty cells (indices 0–21). Cells are then set by
                    ' index on the last row, so columns not assigned below, such as 1 and 8, stay
                    ' empty.
                    .Rows.Add(New Object(21) {})

                    dgvProductos.Item(0, .Rows.Count - 1).Value = rwProductos("IdCompraD")
                    dgvProductos.Item(2, .Rows.Count - 1).Value = rwProductos("PiezasSurtidas")
                    dgvProductos.Item(3, .Rows.Count - 1).Value = rwProductos("Producto").ToString.Trim
                    dgvProductos.Item(4, .Rows.Count - 1).Value = rwProductos("Descripcion").ToString.Trim
                    dgvProductos.Item(5, .Rows.Count - 1).Value = rwProductos("Presentacion").ToString.Trim
                    dgvProductos.Item(6, .Rows.Count - 1).Value = rwProductos("ContenidoDeLaPresentacion").ToString.Trim()
                    dgvProductos.Item(7, .Rows.Count - 1).Value = rwProductos("ClaveUnidad").ToString.Trim
                    ' Columns are addressed partly by literal index (9, 16) and partly by gp_
                    ' constants. Costs and taxes are shown with 2 to 6 decimals.
                    dgvProductos.Item(9, .Rows.Count - 1).Value = Format(rwProductos("Costo"), "###,###,###,##0.00####")
                    dgvProductos.Item(gp_PrecioMN, .Rows.Count - 1).Value = Format(rwProductos("CostoMN"), "###,###,###,##0.00####")
                    ' The discount percentage is stored unformatted, unlike the neighbouring cost
                    ' and tax cells.
                    dgvProductos.Item(gp_Descuento, .Rows.Count - 1).Value = rwProductos("PorcentajeDescuento")
                    dgvProductos.Item(gp_ImpuestoR, .Rows.Count - 1).Value = Format(rwProductos("ImpRetUnitario"), "###,###,###,##0.00####")
                    gImpuestoR += rwProductos("ImpRetUnitario")
                    dgvProductos.Item(gp_ImpuestoRMN, .Rows.Count - 1).Value = Format(rwProductos("ImpRetUnitarioMN"), "###,###,###,##0.00####")
                    gImpuestoRMN += rwProductos("ImpRetUnitarioMN")
                    dgvProductos.Item(gp_ImpuestoT, .Rows.Count - 1).Value = Format(rwProductos("ImpTraUnitario"), "###,###,###,##0.00####")
                    gImpuestoT += rwProductos("ImpTraUnitario")
                    dgvProductos.Item(gp_ImpuestoTMN, .Rows.Count - 1).Value = Format(rwProductos("ImpTraUnitarioMN"), "###,###,###,##0.00####")
                    gImpuestoTMN += rwProductos("ImpTraUnitarioMN")
                    dgvProductos.Item(16, .Rows.Count - 1).Value = Format(rwProductos("CostoTotal"), "###,###,###,##0.00####")
                    gTotal += rwProductos("CostoTotal")
                    dgvProductos.Item(gp_TotalMN, .Rows.Count - 1).Value = Format(rwProductos("CostoTotalMN"), "###,###,###,##0.00####")
                    gTotalMN += rwProductos("CostoTotalMN")
                    dgvProductos.Item(gp_ClaveSAT, .Rows.Count - 1).Value = rwProductos("ClaveProdServ")


                End With
            End If
        Next

        ' When the purchase is in pMON, the foreign-currency cost, tax and total columns are
        ' hidden. This test reads the text box set by MoverCompraALaPantalla, which is blank for
        ' other currencies, so the columns are shown.
        If tbMonedaNacional.Text = pMON Then
            dgvProductos.Columns(9).Visible = False
            dgvProductos.Columns(gp_ImpuestoR).Visible = False
            dgvProductos.Columns(gp_ImpuestoT).Visible = False
            dgvProductos.Columns(16).Visible = False
        Else
            dgvProductos.Columns(9).Visible = True
            dgvProductos.Columns(gp_ImpuestoR).Visible = True
            dgvProductos.Columns(gp_ImpuestoT).Visible = True
            dgvProductos.Columns(16).Visible = True
        End If
        CargandoGrid = False

        ' Column widths are fitted only after all rows are in, so each width reflects the loaded
        ' values.
        dgvProductos.AutoResizeColumns()
        dgvProductos.Refresh()

        lblCargandoInformacion.Visible = False
        dgvProductos.Visible = True

    End Sub

    ''' <summary>
    ''' Reads the reader to its end and routes each row by TipoDeImpuesto: "R" goes to ConImpR, "T"
    ''' goes to ConImpT, and any other value is ignored. The reader is not closed here.
    ''' </summary>
    Private Sub MoverInformacionDeImpuestosAEstructura(ByVal rsData As OleDb.OleDbDataReader)
        Do While rsData.Read
            If rsData("TipoDeImpuesto").ToString.Trim = "R" Then

                ' A Nothing ClaveImpuesto marks an empty structure, and all eight arrays are then
                ' created with a single slot at index 0. Otherwise each array grows by one with
                ' Preserve. Because every array changes together, index i in all eight always
                ' describes the same tax row.
                If IsNothing(ConImpR.ClaveImpuesto) Then
                    ReDim ConImpR.Secuencia(0)
                    ReDim ConImpR.Base(0)
                    ReDim ConImpR.Impuesto(0)
                    ReDim ConImpR.TipoFactor(0)
                    ReDim ConImpR.TasaOCuota(0)
                    ReDim ConImpR.Importe(0)
                    ReDim ConImpR.ClaveImpuesto(0)
                    ReDim ConImpR.Porcentaje(0)
                Else
                    ReDim Preserve ConImpR.Secuencia(UBound(ConImpR.Secuencia) + 1)
                    ReDim Preserve ConImpR.Base(UBound(ConImpR.Base) + 1)
                    ReDim Preserve ConImpR.Impuesto(UBound(ConImpR.Impuesto) + 1)
                    ReDim Preserve ConImpR.TipoFactor(UBound(ConImpR.TipoFactor) + 1)
                    ReDim Preserve ConImpR.TasaOCuota(UBound(ConImpR.TasaOCuota) + 1)
                    ReDim Preserve ConImpR.Importe(UBound(ConImpR.Importe) + 1)
                    ReDim Preserve ConImpR.ClaveImpuesto(UBound(ConImpR.ClaveImpuesto) + 1)
                    ReDim Preserve ConImpR.Porcentaje(UBound(ConImpR.Porcentaje) + 1)
                End If

                ' Values go into the slot just created at UBound. For example, after two "R" rows
                ' UBound is 1, so a third "R" row grows the arrays to 2 and writes at index 2.
                ConImpR.Secuencia(UBound(ConImpR.Secuencia)) = rsData("Secuencia")
                ConImpR.Base(UBound(ConImpR.Base)) = rsData("Base")
                ConImpR.Impuesto(UBound(ConImpR.Impuesto)) = rsData("Impuesto").ToString.Trim
                ConImpR.TipoFactor(UBound(ConImpR.TipoFactor)) = rsData("TipoFactor").ToString.Trim
                ConImpR.TasaOCuota(UBound(ConImpR.TasaOCuota)) = rsData("Tasa")
                ConImpR.Importe(UBound(ConImpR.Importe)) = rsData("Importe")
                ConImpR.ClaveImpuesto(UBound(ConImpR.ClaveImpuesto)) = rsData("ClaveImpuesto").ToString.Trim
                ConImpR.Porcentaje(UBound(ConImpR.Porcentaje)) = rsData("Porcentaje")
            ElseIf rsData("TipoDeImpuesto").ToString.Trim = "T" Then
                ' The transferred-tax branch follows the same empty-check, growth and
                ' parallel-index rules as the retained branch, applied to ConImpT.
                If IsNothing(ConImpT.ClaveImpuesto) Then
                    ReDim ConImpT.Secuencia(0)
                    ReDim ConImpT.Base(0)
                    ReDim ConImpT.Impuesto(0)
                    ReDim ConImpT.TipoFactor(0)
                    ReDim ConImpT.TasaOCuota(0)
                    ReDim ConImpT.Importe(0)
                    ReDim ConImpT.ClaveImpuesto(0)
                    ReDim ConImpT.Porcentaje(0)
                Else
                    ReDim Preserve ConImpT.Secuencia(UBound(ConImpT.Secuencia) + 1)
                    ReDim Preserve ConImpT.Base(UBound(ConImpT.Base) + 1)
                    ReDim Preserve ConImpT.Impuesto(UBound(ConImpT.Impuesto) + 1)
                    ReDim Preserve ConImpT.TipoFactor(UBound(ConImpT.TipoFactor) + 1)
                    ReDim Preserve ConImpT.TasaOCuota(UBound(ConImpT.TasaOCuota) + 1)
                    ReDim Preserve ConImpT.Importe(UBound(ConImpT.Importe) + 1)
                    ReDim Preserve ConImpT.ClaveImpuesto(UBound(ConImpT.ClaveImpuesto) + 1)
                    ReDim Preserve ConImpT.Porcentaje(UBound(ConImpT.Porcentaje) + 1)
                End If

                ConImpT.Secuencia(UBound(ConImpT.Secuencia)) = rsData("Secuencia")
                ConImpT.Base(UBound(ConImpT.Base)) = rsData("Base")
                ConImpT.Impuesto(UBound(ConImpT.Impuesto)) = rsData("Impuesto").ToString.Trim
                ConImpT.TipoFactor(UBound(ConImpT.TipoFactor)) = rsData("TipoFactor").ToString.Trim
                ConImpT.TasaOCuota(UBound(ConImpT.TasaOCuota)) = rsData("Tasa")
                ConImpT.Importe(UBound(ConImpT.Importe)) = rsData("Importe")
                ConImpT.ClaveImpuesto(UBound(ConImpT.ClaveImpuesto)) = rsData("ClaveImpuesto").ToString.Trim
                ConImpT.Porcentaje(UBound(ConImpT.Porcentaje)) = rsData("Porcentaje")
            End If
        Loop
    End Sub


End Class
