Partial Public Class ucCompraIndividual
    Inherits UserControl

    ''' <summary>
    ''' Reads the five amount boxes, multiplies each by TipoCambio and writes the products into the
    ''' matching local-currency boxes. For example, a total of 1,250.50 at a rate of 17.20 becomes
    ''' 21,508.60. TipoDeOperacion plays no part in the result.
    ''' </summary>
    Private Sub ConvertirMEaMN(TipoDeOperacion As String, TipoCambio As Decimal)
        Dim vlTotalMN As Decimal = 0
        Dim vlAnticipoMN As Decimal = 0
        Dim vlACreditoMN As Decimal = 0
        Dim vlTotalPagadoMN As Decimal = 0
        Dim vlSaldoPorPagarMN As Decimal = 0
        Dim vlTotal As Decimal = 0
        Dim vlAnticipo As Decimal = 0
        Dim vlACredito As Decimal = 0
        Dim vlTotalPagado As Decimal = 0
        Dim vlSaldoPorPagar As Decimal = 0

        ' Blank or non-numeric text leaves that amount at 0, so its local-currency box shows 0.00
        ' and CDec never runs on bad input.
        If IsNumeric(tbTotalCompra.Text) Then
            vlTotal = CDec(tbTotalCompra.Text)
        End If
        If IsNumeric(tbAnticipo.Text) Then
            vlAnticipo = CDec(tbAnticipo.Text)
        End If
        If IsNumeric(tbACredito.Text) Then
            vlACredito = CDec(tbACredito.Text)
        End If
        If IsNumeric(tbTotalPagado.Text) Then
            vlTotalPagado = CDec(tbTotalPagado.Text)
        End If
        If IsNumeric(tbSaldo.Text) Then
            vlSaldoPorPagar = CDec(tbSaldo.Text)
        End If

        ' The same rate applies to all five amounts and nothing is rounded here, so the only
        ' rounding is the two-decimal display below.
        vlTotalMN = vlTotal * TipoCambio
        vlAnticipoMN = vlAnticipo * TipoCambio
        vlACreditoMN = vlACredito * TipoCambio
        vlTotalPagadoMN = vlTotalPagado * TipoCambio
        vlSaldoPorPagarMN = vlSaldoPorPagar * TipoCambio

        ' The pattern always shows at least one integer digit, groups thousands and shows exactly
        ' two decimals. For example, 21508.6 is written back as "21,508.60".
        tbTotalCompraMN.Text = Format(CDec(vlTotalMN), "###,###,###,##0.00")
        tbAnticipoMN.Text = Format(CDec(vlAnticipoMN), "###,###,###,##0.00")
        tbACreditoMN.Text = Format(CDec(vlACreditoMN), "###,###,###,##0.00")
        tbTotalPagadoMN.Text = Format(CDec(vlTotalPagadoMN), "###,###,###,##0.00")
        tbSaldoMN.Text = Format(CDec(vlSaldoPorPagarMN), "###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Replaces any "Articulos" table in the given DataSet with a new, empty one holding the item
    ''' schema, so earlier rows and columns are discarded rather than merged. The DataSet instance
    ''' passed in is modified in place.
    ''' </summary>
    Private Sub CrearTablaDeArticulos(ByRef dsArticulos As DataSet)
        Dim dtArticulos As DataTable

        ' Removing the old table first is required because DataTableCollection.Add throws
        ' DuplicateNameException when a table with the same name is already present.
        If dsArticulos.Tables.Contains("Articulos") Then dsArticulos.Tables.Remove("Articulos")

        dtArticulos = New DataTable("Articulos")

        dtArticulos.Columns.Add("IdCompraD", GetType(Integer))
        dtArticulos.Columns.Add("Secuencia", GetType(Integer))
        dtArticulos.Columns.Add("Cantidad", GetType(Decimal))
        dtArticulos.Columns.Add("Producto", GetType(String))
        dtArticulos.Columns.Add("CodigoAlterno", GetType(String))
        dtArticulos.Columns.Add("Descripcion", GetType(String))
        dtArticulos.Columns.Add("Presentacion", GetType(Integer))
        dtArticulos.Columns.Add("Contenido", GetType(Decimal))
        dtArticulos.Columns.Add("UnidadMedida", GetType(String)) 'TblProductos.unidades.Campo2
        ' The amount columns come in pairs, such as Costo/CostoMN, ImpuestoR/ImpuestoRMN,
        ' ImpuestoT/ImpuestoTMN and Total/TotalMN. Each pair holds the document-currency value
        ' next to its value multiplied by the exchange rate.
        dtArticulos.Columns.Add("Costo", GetType(Decimal))
        dtArticulos.Columns.Add("CostoMN", GetType(Decimal))
        dtArticulos.Columns.Add("Descuento", GetType(Decimal))
        dtArticulos.Columns.Add("ImpuestoR", GetType(Decimal))
        dtArticulos.Columns.Add("ImpuestoRMN", GetType(Decimal))
        dtArticulos.Columns.Add("ImpuestoT", GetType(Decimal))
        dtArticulos.Columns.Add("ImpuestoTMN", GetType(Decimal))
        dtArticulos.Columns.Add("Total", GetType(Decimal))
        dtArticulos.Columns.Add("TotalMN", GetType(Decimal))
        dtArticulos.Columns.Add("Marca", GetType(Integer))
        dtArticulos.Columns.Add("Departamento", GetType(Integer))
        dtArticulos.Columns.Add("Familia", GetType(Integer))
        dtArticulos.Columns.Add("PrecioLista0", GetType(Decimal))
        dtArticulos.Columns.Add("PrecioLista1", GetType(Decimal))
        dtArticulos.Columns.Add("PrecioLista2", GetType(Decimal))
        dtArticulos.Columns.Add("PrecioLista3", GetType(Decimal))
        dtArticulos.Columns.Add("ClaveProdServ", GetType(String))
        dtArticulos.Columns.Add("TasaIVA", GetType(Decimal))
        dtArticulos.Columns.Add("TasaIEPS", GetType(Decimal))

        dsArticulos.Tables.Add(dtArticulos)
    End Sub

    ''' <summary>
    ''' Rebuilds the "Impuestos" table with the same drop-and-add pattern. Each row describes one
    ''' tax line and is tied to an item through IdCompraD and Secuencia.
    ''' </summary>
    Private Sub CrearTablaDeImpuestos(ByRef dsArticulos As DataSet)
        Dim dtImpuestos As DataTable

        If dsArticulos.Tables.Contains("Impuestos") Then dsArticulos.Tables.Remove("Impuestos")

        dtImpuestos = New DataTable("Impuestos")

        dtImpuestos.Columns.Add("IdCompraD", GetType(Integer))
        dtImpuestos.Columns.Add("Secuencia", GetType(Integer))
        dtImpuestos.Columns.Add("TipoDeImpuesto", GetType(String))
        dtImpuestos.Columns.Add("Impuesto", GetType(String))
        dtImpuestos.Columns.Add("Tasa", GetType(Decimal))
        dtImpuestos.Columns.Add("Importe", GetType(Decimal))
        dtImpuestos.Columns.Add("Base", GetType(Decimal))
        dtImpuestos.Columns.Add("TipoFactor", GetType(String))
        dtImpuestos.Columns.Add("ClaveImpuesto", GetType(String))
        dtImpuestos.Columns.Add("Porcentaje", GetType(Integer))
        dtImpuestos.Columns.Add("Moneda", GetType(String))
        dtImpuestos.Columns.Add("TipoCambio", GetType(Decimal))

        dsArticulos.Tables.Add(dtImpuestos)
    End Sub

    ''' <summary>
    ''' Builds a table with the same columns as "Impuestos" but under the name "ImpuestosN", so both
    ''' can live in one DataSet. A column change in one builder is not carried over to the other.
    ''' </summary>
    Private Sub CrearTablaDeImpuestosN(ByRef dsArticulos As DataSet)
        Dim dtImpuestos As DataTable

        If dsArticulos.Tables.Contains("ImpuestosN") Then dsArticulos.Tables.Remove("ImpuestosN")

        dtImpuestos = New DataTable("ImpuestosN")

        dtImpuestos.Columns.Add("IdCompraD", GetType(Integer))
        dtImpuestos.Columns.Add("Secuencia", GetType(Integer))
        dtImpuestos.Columns.Add("TipoDeImpuesto", GetType(String))
        dtImpuestos.Columns.Add("Impuesto", GetType(String))
        dtImpuestos.Columns.Add("Tasa", GetType(Decimal))
        dtImpuestos.Columns.Add("Importe", GetType(Decimal))
        dtImpuestos.Columns.Add("Base", GetType(Decimal))
        dtImpuestos.Columns.Add("TipoFactor", GetType(String))
        dtImpuestos.Columns.Add("ClaveImpuesto", GetType(String))
        dtImpuestos.Columns.Add("Porcentaje", GetType(Integer))
        dtImpuestos.Columns.Add("Moneda", GetType(String))
        dtImpuestos.Columns.Add("TipoCambio", GetType(Decimal))

        dsArticulos.Tables.Add(dtImpuestos)

    End Sub

    ''' <summary>
    ''' Acts only when pProcesoDeOperacion is 2 or 3 and Habilitar is True. Passing False changes
    ''' nothing, so turning the two buttons off has to happen elsewhere, for example in
    ''' HabilitarControlesAgregaGenerales.
    ''' </summary>
    Private Sub HabilitarBotonAgregaYBorraTodo(Habilitar As Boolean)
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            If Habilitar Then
                btnAgregarProducto.Enabled = Habilitar
                btnBorraTodo.Enabled = Habilitar
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the header for a new purchase: it clears the document type and currency selections,
    ''' hides both document panels and the invoice date, and checks national currency. The add,
    ''' clear-all and edit buttons are always disabled here, whatever Habilitar is.
    ''' </summary>
    Private Sub HabilitarControlesAgregaGenerales(Habilitar As Boolean)
        btnBuscarProveedor.Enabled = Habilitar
        tbProveedor.Enabled = Habilitar
        dtpFecha.Enabled = Habilitar
        ' With no document type selected, neither the remision nor the factura panel applies,
        ' which is why both are hidden just below.
        cmbTipoDeDocumento.SelectedIndex = -1
        pnlRemision.Visible = False
        lblFechaFactura.Visible = False
        pnlFactura.Visible = False
        btnValidaDocumento.Enabled = Habilitar
        tbOrdenDeCompra.Enabled = Habilitar
        dtpFechaFactura.Enabled = False
        dtpFechaFactura.Visible = False
        btnTipoDeMoneda.Enabled = Habilitar
        chbMonedaNacional.Enabled = Habilitar
        chbMonedaNacional.Checked = True
        tbMonedaNacional.Visible = True
        cmbMoneda.SelectedIndex = -1
        ' The UUID box is shown only when it already holds text. An empty UUID keeps it hidden and
        ' disabled even when Habilitar is True.
        If mtbUUID.Text.Trim.Length > 0 Then
            lblUUID.Visible = True
            mtbUUID.Visible = True
            mtbUUID.Enabled = Habilitar
        Else
            lblUUID.Visible = False
            mtbUUID.Visible = False
            mtbUUID.Enabled = False
        End If
        dtpFechaPedido.Enabled = Habilitar
        tbTotalPedido.Enabled = Habilitar
        dtpFechaSurtido.Enabled = Habilitar
        tbTotalSurtido.Enabled = Habilitar
        pnlMetodoDeImpuestos.Enabled = Habilitar
        tbPorcDescuento.Enabled = Habilitar
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        btnEditar.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets which header controls can be used when an existing purchase is edited. Document type
    ''' "T" locks the supplier, dates, currency, totals, discounts and product buttons whatever
    ''' Habilitar is. Type "F" shows the invoice panel, invoice date and UUID. Any other selected
    ''' type shows an editable remision panel, and no selection hides both panels.
    ''' </summary>
    Private Sub HabilitarControlesModificaGenerales(Habilitar As Boolean)

        ' When nothing is selected, SelectedValue is Nothing, and VB compares Nothing as an empty
        ' string, so the test is False and the Else branch runs.
        If cmbTipoDeDocumento.SelectedValue = "T" Then
            btnBuscarProveedor.Enabled = False
            tbProveedor.Enabled = False
            dtpFecha.Enabled = False
            cmbTipoDeDocumento.Enabled = False
        Else
            btnBuscarProveedor.Enabled = Habilitar
            tbProveedor.Enabled = Habilitar
            dtpFecha.Enabled = Habilitar
            cmbTipoDeDocumento.Enabled = Habilitar
        End If

        ' Checking for a real selection comes first so the per-type branches below see an actual
        ' value. Under "T", the remision panel stays visible but disabled, so its data can be read
        ' but not edited.
        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            If cmbTipoDeDocumento.SelectedValue = "F" Then
                pnlRemision.Visible = False
                pnlRemision.Enabled = False
                lblFechaFactura.Visible = True
                pnlFactura.Visible = True
                pnlFactura.Enabled = True
            ElseIf cmbTipoDeDocumento.SelectedValue = "T" Then
                pnlRemision.Visible = True
                pnlRemision.Enabled = False
                lblFechaFactura.Visible = False
                pnlFactura.Visible = False
                pnlFactura.Enabled = False
            Else
                pnlRemision.Visible = True
                pnlRemision.Enabled = True
                lblFechaFactura.Visible = False
                pnlFactura.Visible = False
                pnlFactura.Enabled = False
            End If
        Else
            pnlRemision.Visible = False
            pnlRemision.Enabled = False
            lblFechaFactura.Visible = False
            pnlFactura.Visible = False
            pnlFactura.Enabled = False
        End If
        ' The validate button is turned on unconditionally here, unlike the neighbouring controls,
        ' which follow Habilitar.
        btnValidaDocumento.Enabled = True
        tbOrdenDeCompra.Enabled = Habilitar
        ' The invoice date follows Habilitar for every type, but it is made visible only for "F".
        dtpFechaFactura.Enabled = Habilitar
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            dtpFechaFactura.Visible = True
        Else
            dtpFechaFactura.Visible = False
        End If

        ' The currency is cleared and then set to the first TdeMSAT row whose Predeterminado is 1.
        ' If the table is missing or no row matches, the combo is left with no selection.
        cmbMoneda.SelectedIndex = -1
        If pDGyCP.Tables.Contains("TdeMSAT") Then
            Dim Renglones() As DataRow = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 1")
            If Renglones.Length > 0 Then
                cmbMoneda.SelectedValue = Renglones(0)("Moneda")
            End If
        End If
        ' Type "T" also locks the currency and the exchange rate.
        If cmbTipoDeDocumento.SelectedValue = "T" Then
            cmbMoneda.Enabled = False
            tbTipoCambio.Enabled = False
        Else
            cmbMoneda.Enabled = Habilitar
            tbTipoCambio.Enabled = Habilitar
        End If
        ' For types other than "F" and "T", the UUID box is hidden while its Enabled state still
        ' follows Habilitar.
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            lblUUID.Visible = True
            mtbUUID.Visible = True
            mtbUUID.Enabled = Habilitar
        ElseIf cmbTipoDeDocumento.SelectedValue = "T" Then
            lblUUID.Visible = False
            mtbUUID.Visible = False
            mtbUUID.Enabled = False
        Else
            lblUUID.Visible = False
            mtbUUID.Visible = False
            mtbUUID.Enabled = Habilitar
        End If
        If cmbTipoDeDocumento.SelectedValue = "T" Then
            dtpFechaPedido.Enabled = False
            tbTotalPedido.Enabled = False
            dtpFechaSurtido.Enabled = False
            tbTotalSurtido.Enabled = False
        Else
            dtpFechaPedido.Enabled = Habilitar
            tbTotalPedido.Enabled = Habilitar
            dtpFechaSurtido.Enabled = Habilitar
            tbTotalSurtido.Enabled = Habilitar
        End If

        If cmbTipoDeDocumento.SelectedValue = "T" Then
            tbPorcDescuento.Enabled = False
            tbDescuento.Enabled = False
        Else
            tbPorcDescuento.Enabled = Habilitar
            tbDescuento.Enabled = Habilitar
        End If

        ' This method only ever disables the product buttons, and only for "T". For other types
        ' their previous state is left unchanged.
        If cmbTipoDeDocumento.SelectedValue = "T" Then
            btnAgregarProducto.Enabled = False
            btnBorraTodo.Enabled = False
            btnEditar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Switches the discount and freight boxes through ReadOnly and TabStop rather than Enabled, so
    ''' their text stays readable. When ViaXML is set, the discount stays read-only even when
    ''' Habilitar is True, while freight follows Habilitar alone.
    ''' </summary>
    Private Sub HabilitarControlesTotalesDDP(Habilitar As Boolean)
        If Habilitar Then
            If ViaXML Then
                tbDescuento.ReadOnly = True
                tbDescuento.TabStop = False
            Else
                tbDescuento.ReadOnly = False
                tbDescuento.TabStop = True
            End If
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
    ''' Loads an electronic invoice XML into the screen. It makes sure a purchase header id exists,
    ''' parses the file into parallel arrays and picks the exchange rate. For each concept it
    ''' registers a detail id, adds a grid row with original and local-currency amounts, and copies
    ''' the concept's retention and transfer lines into the two tax grids. It then totals the grid
    ''' and locks the fields that came from the invoice.
    ''' </summary>
    Private Sub ImportarArchivo(Archivo As String)
        Dim PiezasSurtidas As Decimal = 0
        'CFDI 4.0
        Dim Comprobante As mdlCFDI4_0.Comprobante4_0
        Dim Relacionados As mdlCFDI4_0.Comprobante4_0.Relacionados4_0
        Dim Relacionado As mdlCFDI4_0.Comprobante4_0.Relacionados4_0.Relacionado4_0
        Dim Emisor As mdlCFDI4_0.Comprobante4_0.Emisor4_0
        Dim Receptor As mdlCFDI4_0.Comprobante4_0.Receptor4_0
        Dim Concepto As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0
        Dim ConImpT As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Traslados4_0.Traslado4_0
        Dim ConImpR As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
        Dim ConIA As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.InformacionAduanera4_0
        Dim ConCP As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.CuentaPredial4_0
        Dim ConCC As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.ComplementoConcepto4_0
        Dim ConPT As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0
        Dim ConPTIA As mdlCFDI4_0.Comprobante4_0.Conceptos4_0.Concepto4_0.Parte4_0.InformacionAduanera4_0
        Dim Impuestos As mdlCFDI4_0.Comprobante4_0.Impuestos4_0
        Dim ImpR As mdlCFDI4_0.Comprobante4_0.Impuestos4_0.Retenciones4_0.Retencion4_0
        Dim ImpT As mdlCFDI4_0.Comprobante4_0.Impuestos4_0.Traslados4_0.Traslado4_0
        Dim Complemento As mdlCFDI4_0.TimbreFiscalDigital4_0
        Dim Addenda As mdlCFDI4_0.Comprobante4_0.Addenda4_0

        Dim TC As Decimal = 1
        Dim pb As frmProgressBar

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' Setting ViaXML before loading makes HabilitarControlesTotalesDDP keep the discount box
        ' read-only afterwards.
        ViaXML = True

        'Primero registramos la compra
        If pIdCompraE = 0 Then
            ' A header id is created only when none exists, so importing again into the same
            ' purchase reuses pIdCompraE and its text box.
            pIdCompraE = RegistrarCompra()

            tbIdCompraE.Text = pIdCompraE
        End If

        ' The grid is unbound before Rows.Clear because DataGridView throws
        ' InvalidOperationException when rows are cleared on a data-bound grid.
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()
        ' Everything after this call depends on it having assigned Comprobante, Concepto, ConImpR,
        ' ConImpT and Complemento. Concept data arrives as parallel arrays indexed per concept,
        ' and tax data as arrays indexed per tax line.
        If Not ProcesarXML40xManual(Archivo,
                             Comprobante,
                             Relacionados,
                             Relacionado,
                             Emisor,
                             Receptor,
                             Concepto,
                             ConImpT,
                             ConImpR,
                             ConIA,
                             ConCP,
                             ConCC,
                             ConPT,
                             ConPTIA,
                             Impuestos,
                             ImpR,
                             ImpT,
                             Complemento,
                             Addenda) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        'TOMAMOS EL TIPO DE CAMBIO
        Try
            If Comprobante.Moneda > "" Then
                Select Case Comprobante.Moneda
                End Select
            End If
        Catch ex As Exception

        End Try
        ' TC starts at 1, and any failure while reading the rate sets it back to 1. A missing or
        ' non-numeric TipoCambio therefore makes each local-currency amount equal its original
        ' amount.
        Try
            If IsNumeric(Comprobante.TipoCambio) AndAlso Comprobante.TipoCambio > 0 Then
                TC = CDec(Comprobante.TipoCambio)
            End If
        Catch ex As Exception
            TC = 1
        End Try
        'Barra de progreso-----------------------------
        pb = New frmProgressBar
        ' The bar's range runs from 0 to UBound(Concepto.Cantidad), which is the concept count
        ' minus one.
        With pb
            .ValorMinimo = 0
            .ValorMaximo = UBound(Concepto.Cantidad)
            .Valor = 0
            .TopMost = True
            .StartPosition = FormStartPosition.CenterParent
            .Show()
        End With

        'Con la bandera cargandoGrid encapsulamos evitar que recalcule los totales
        Try
        dgvProductos.Visible = False
        CargandoGrid = True
        ' Index c walks all concept arrays in step: Cantidad, Secuencia, NoIdentificacion,
        ' Descripcion, ClaveUnidad, ValorUnitario, Descuento, Importe and ClaveProdServ.
        For c = 0 To UBound(Concepto.Cantidad)
            Dim x As Integer = 0
            pb.Valor = c
            PiezasSurtidas += CDec(Concepto.Cantidad(c))
            If x = 0 Then
                ' x is the detail id returned for the product code. It goes into grid column 0 and
                ' into slot 0 of every tax row for this concept, which links the taxes to their
                ' item.
                x = RegistrarCompraDetalle(Concepto.NoIdentificacion(c))
            End If

            'RENGLONES DE LA FACTURA
            Dim Renglon As Object()
            ' A blank row of gp_Columnas cells is added first and then filled by index on the last
            ' row, so the fixed indices and the gp_ constants must match the grid's column layout.
            ' Columns 5 and 6 always receive 1, and column 8 is not set.
            Renglon = New Object(gp_Columnas - 1) {}
            dgvProductos.Rows.Add(Renglon)
            dgvProductos(0, dgvProductos.Rows.Count - 1).Value = x
            dgvProductos(1, dgvProductos.Rows.Count - 1).Value = Concepto.Secuencia(c)
            dgvProductos(2, dgvProductos.Rows.Count - 1).Value = Concepto.Cantidad(c)
            dgvProductos(3, dgvProductos.Rows.Count - 1).Value = Concepto.NoIdentificacion(c)
            dgvProductos(4, dgvProductos.Rows.Count - 1).Value = Concepto.Descripcion(c)
            dgvProductos(5, dgvProductos.Rows.Count - 1).Value = 1
            dgvProductos(6, dgvProductos.Rows.Count - 1).Value = 1
            dgvProductos(7, dgvProductos.Rows.Count - 1).Value = Concepto.ClaveUnidad(c)
            ' Cells receive formatted text with two to six decimals, not Decimal values. For
            ' example, 12.3456789 becomes "12.345679".
            dgvProductos(9, dgvProductos.Rows.Count - 1).Value = Format(Concepto.ValorUnitario(c), "###,###,###,##0.00####")
            ' The local-currency cost is the unit value times TC. For example, 100 at a TipoCambio
            ' of 17.50 gives "1,750.00".
            dgvProductos(10, dgvProductos.Rows.Count - 1).Value = Format(Concepto.ValorUnitario(c) * TC, "###,###,###,##0.00####")
            dgvProductos(11, dgvProductos.Rows.Count - 1).Value = Concepto.Descuento(c)
            ' A concept may carry more than one tax of a kind: its cells show their sum.
            Dim ImporteR As Double = ConImpR.Importe.Where(Function(v, k) ConImpR.Secuencia(k) = Concepto.Secuencia(c)).Sum()
            Dim ImporteT As Double = ConImpT.Importe.Where(Function(v, k) ConImpT.Secuencia(k) = Concepto.Secuencia(c)).Sum()
            dgvProductos(12, dgvProductos.Rows.Count - 1).Value = Format(ImporteR, "###,###,###,##0.00####")
            dgvProductos(gp_ImpuestoRMN, dgvProductos.Rows.Count - 1).Value = Format((ImporteR * TC), "###,###,###,##0.00####")
            dgvProductos(gp_ImpuestoT, dgvProductos.Rows.Count - 1).Value = Format(ImporteT, "###,###,###,##0.00####")
            dgvProductos(gp_ImpuestoTMN, dgvProductos.Rows.Count - 1).Value = Format((ImporteT * TC), "###,###,###,##0.00####")
            dgvProductos(16, dgvProductos.Rows.Count - 1).Value = Format(Concepto.Importe(c), "###,###,###,##0.00####")
            dgvProductos(gp_TotalMN, dgvProductos.Rows.Count - 1).Value = Format((Concepto.Importe(c) * TC), "###,###,###,##0.00####")
            dgvProductos(gp_ClaveSAT, dgvProductos.Rows.Count - 1).Value = Concepto.ClaveProdServ(c)
            dgvProductos(gp_Modificar, dgvProductos.Rows.Count - 1).Value = ""
            dgvProductos(gp_Borrar, dgvProductos.Rows.Count - 1).Value = ""
            'Traslados
            For d = 0 To UBound(ConImpR.Base)
                If ConImpR.Secuencia(d) = Concepto.Secuencia(c) Then
                    Dim y As Integer = 0
                    Dim Traslado(8) As Object
                    Traslado(0) = x
                    Traslado(1) = ConImpR.Base(d)
                    Traslado(6) = ConImpR.Impuesto(d)
                    Traslado(3) = ConImpR.TipoFactor(d)
                    Traslado(4) = ConImpR.TasaOCuota(d)
                    Traslado(5) = ConImpR.Importe(d)
                    Traslado(7) = y
                    dgvImpRet.Rows.Add(Traslado)
                End If
            Next
            ' Transfer lines are matched to the concept by Secuencia the same way and added to
            ' dgvImpTra with the same slot layout.
            For d = 0 To UBound(ConImpT.Base)
                If ConImpT.Secuencia(d) = Concepto.Secuencia(c) Then
                    Dim y As Integer = 0
                    Dim Traslado(8) As Object
                    Traslado(0) = x
                    Traslado(1) = ConImpT.Base(d)
                    Traslado(6) = ConImpT.Impuesto(d)
                    Traslado(3) = ConImpT.TipoFactor(d)
                    Traslado(4) = ConImpT.TasaOCuota(d)
                    Traslado(5) = ConImpT.Importe(d)
                    Traslado(7) = y
                    dgvImpTra.Rows.Add(Traslado)
                End If
            Next
        Next

        CargandoGrid = False
        dgvProductos.AutoResizeColumns()
        dgvProductos.Visible = True

        Finally
        ' The progress bar is hidden and disposed once loading ends, even when it fails.
        pb.Hide()
        pb.Dispose()
        Me.Cursor = Cursors.Default
        End Try
        Application.DoEvents()

        'HABILITAMOS LOS CONTROLES GENERALES
        CargandoGrid = False
        dgvProductos.AutoResizeColumns()
        ' Totals are computed once here over the finished grid, after CargandoGrid has been
        ' cleared.
        SumarizaDetalleDeProductos(dgvProductos)

        ' Fields that come from the invoice are locked after the import, and btnEditar is the only
        ' product button left enabled.
        tbSFactura.Enabled = False
        tbNFactura.Enabled = False
        cmbMoneda.Enabled = False
        dtpFechaFactura.Enabled = False

        mtbUUID.ReadOnly = True
        mtbUUID.TabStop = False
        tbTotalSurtido.ReadOnly = True
        tbTotalSurtido.TabStop = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        tbPorcDescuento.ReadOnly = True
        tbPorcDescuento.TabStop = False
        tbDescuento.ReadOnly = True
        tbDescuento.TabStop = False
        btnEditar.Enabled = True

        ' The invoice date uses a 'T' between date and time. Replacing it with a space lets
        ' Date.Parse read both parts, and unreadable text throws FormatException, which nothing
        ' here catches.
        dtpFechaFactura.Value = Date.Parse(Comprobante.Fecha.Replace("T", " "))
        tbPiezasSurtidas.Text = Format(PiezasSurtidas, "###,###,###,##0.000")
        ' The invoice total fills both the supplied total and the amount to pay. The
        ' local-currency subtotal multiplies SubTotal by the TC chosen above.
        tbTotalSurtido.Text = Format(Comprobante.Total, "###,###,###,##0.00")
        tbTotalAPagar.Text = Format(Comprobante.Total, "###,###,###,##0.00")
        tbSubTotal.Text = Format(Comprobante.SubTotal, "###,###,###,##0.00")
        tbSubTotalMN.Text = Format((Comprobante.SubTotal * TC), "###,###,###,##0.00")
        ' The payment plan starts with no advance, no credit and a single installment beginning
        ' today, written as yyyy-MM-dd.
        tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00")
        tbCreditoPor.Text = Format(0, "###,###,###,##0.00")
        tbAbonos.Text = Format(1, "###,###,###,##0")
        tbAPC.Text = 1
        tbAPartirDe.Text = Format(Now, "yyyy-MM-dd")
        tbMDP.Text = Comprobante.MetodoPago
        tbFDP.Text = Comprobante.FormaDePago

        ' Only the method codes PPD and PUE get a description. Any other code leaves
        ' tbMetodoDePago as it was.
        If tbMDP.Text = "PPD" Then
            tbMetodoDePago.Text = "PAGO EN PARCIALIDADES O DIFERIDO"
        ElseIf tbMDP.Text = "PUE" Then
            tbMetodoDePago.Text = "PAGO EN UNA SOLA EXHIBICION"
        End If

        ' Only form code "99" gets a description. Other codes leave tbFormaDePago unchanged.
        If tbFDP.Text = "99" Then
            tbFormaDePago.Text = "POR DEFINIR"
        End If
        ' The mask is cleared first so the MaskedTextBox keeps the whole UUID instead of filtering
        ' it through the mask.
        mtbUUID.Mask = ""
        mtbUUID.Text = Complemento.UUID

        ' The method and form codes are also kept in MDP and FDP for use beyond the text boxes.
        MDP = Comprobante.MetodoPago
        FDP = Comprobante.FormaDePago

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Disables every header control whatever the document type. Only visibility depends on the
    ''' type: "F" shows the invoice panel, invoice date and UUID, and any other value, including no
    ''' selection, shows the remision panel. Unlike HabilitarControlesModificaGenerales, "T" gets no
    ''' separate handling here.
    ''' </summary>
    Private Sub InhabilitarControlesGenerales()
        tbProveedor.Enabled = False
        dtpFecha.Enabled = False
        cmbTipoDeDocumento.Enabled = False
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            pnlRemision.Visible = False
            pnlFactura.Visible = True
        Else
            pnlRemision.Visible = True
            pnlFactura.Visible = False
        End If
        pnlRemision.Enabled = False
        pnlFactura.Enabled = False
        btnValidaDocumento.Enabled = False
        tbOrdenDeCompra.Enabled = False
        dtpFechaFactura.Enabled = False
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            lblFechaFactura.Visible = True
            dtpFechaFactura.Visible = True
        Else
            lblFechaFactura.Visible = False
            dtpFechaFactura.Visible = False
        End If
        cmbMoneda.Enabled = False
        tbTipoCambio.Enabled = False

        mtbUUID.Enabled = False
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            lblUUID.Visible = True
            mtbUUID.Visible = True
        Else
            lblUUID.Visible = False
            mtbUUID.Visible = False
        End If
        dtpFechaPedido.Enabled = False
        tbTotalPedido.Enabled = False
        dtpFechaSurtido.Enabled = False
        tbTotalSurtido.Enabled = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        btnEditar.Enabled = False
        ' Discount fields are locked through ReadOnly and TabStop, the same way
        ' HabilitarControlesTotalesDDP handles them, so their values stay visible.
        tbPorcDescuento.ReadOnly = True
        tbPorcDescuento.TabStop = False
        tbDescuento.ReadOnly = True
        tbDescuento.TabStop = False
    End Sub

End Class
