' Resets, enables and locks the purchase-capture controls and imports an electronic invoice XML
' into the product and tax grids. LimpiarControlesCompra and InicializarControl put every field
' into its starting state. The HabilitarControles methods switch editability by mode and by the
' selected document type: "F" (invoice), "T" (transfer) or anything else (delivery note).
' InhabilitarControlesGenerales locks the header once capture moves on. ImportarArchivo registers
' the purchase when pIdCompraE is 0, parses the file into the shared fields Comprobante, Concepto,
' ConImpR, ConImpT and Complemento, fills the grids row by row and then locks what the XML
' supplied. It also sets ViaXML, which HabilitarControlesTotalesDDP reads later.
Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

    Private Sub LimpiarControlesCompra()
        '''Limpia los controles que son de captura para un producto.
        tbIdCompraE.Text = ""
        tbAlmacenNombre.Text = pAlmacenNombre
        dtpFecha.Value = Date.Today
        cmbTipoDeDocumento.SelectedIndex = -1
        tbSFactura.Text = ""
        tbNFactura.Text = ""
        tbOrdenDeCompra.Text = ""
        cmbMoneda.SelectedIndex = -1
        tbTipoCambio.Text = "1.00"

        ' The mask is removed before the text is emptied and then restored, so no typed characters
        ' survive the reset. The restored mask keeps the 8-4-4-4-12 UUID layout, and its leading
        ' '>' uppercases every character typed after it.
        UuidTextBox.Mask = ""
        UuidTextBox.Text = ""
        UuidTextBox.Mask = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"

        dtpFechaPedido.Value = Date.Today
        tbTotalPedido.Text = "0.00"
        dtpFechaSurtido.Value = Date.Today
        tbTotalSurtido.Text = "0.00"
        dtpFechaFactura.Value = Date.Today

        ' The DataSource is detached first because a data-bound DataGridView refuses Rows.Clear.
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()

        'Poe los campos que contienen la suma de los totales de los impuestos
        tbTotImpRet.Text = "0"
        tbTotImpTra.Text = "0"

        'Resumen de productos
        tbPiezasSurtidas.Text = "0.000"
        tbPiezasDProveedor.Text = "0.000"
        tbPiezasVendidas.Text = "0.000"
        tbPiezasDCliente.Text = "0.000"
        tbPiezasAInventario.Text = "0.000"
        tbPiezasRInventario.Text = "0.000"
        tbPiezasExistencia.Text = "0.000"
        tbPiezasApartado.Text = "0.000"

        'Importes Totales de factura
        tbSubTotal.Text = "0.00"
        tbPorcDescuento.Text = "0.00"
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

    End Sub 'LimpiarControlesCompra

    Private Sub LimpiarGridsDeImpuestos()
        ' Clearing works by rebuilding both tax grids from pDGyCP, the same call
        ' InicializarControl makes, so the reset depends entirely on LlenarGridsDeImpuestos.
        LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)
    End Sub 'LimpiaGridsDeImpuestos

    ''' <summary>
    ''' Add mode turns header fields on or off through Habilitar. Whatever Habilitar is, the
    ''' document type is unselected, both document panels and the invoice date and UUID are hidden,
    ''' the national-currency box is checked, and the product buttons stay off until
    ''' HabilitarBotonAgregaYBorraTodo enables them.
    ''' </summary>
    Private Sub HabilitarControlesAgregaGenerales(ByVal Habilitar As Boolean)
        'Controles que se habilitan para permitir agregar la compra.
        'Datos Generales
        'Proveedor
        btnBuscarProveedor.Enabled = Habilitar
        tbProveedor.Enabled = Habilitar
        'Fecha
        dtpFecha.Enabled = Habilitar
        'Tipo de Documento
        cmbTipoDeDocumento.SelectedIndex = -1
        pnlRemision.Visible = False
        lblFechaFactura.Visible = False
        pnlFactura.Visible = False
        'Valida Documento
        btnValidaDocumento.Enabled = Habilitar
        'Orden de Compra
        tbOrdenDeCompra.Enabled = Habilitar
        dtpFechaFactura.Enabled = False
        dtpFechaFactura.Visible = False
        'Moneda
        chbMonedaNacional.Enabled = Habilitar
        chbMonedaNacional.Checked = True
        tbMonedaNacional.Visible = True
        cmbMoneda.SelectedIndex = -1
        'UUID
        lblUUID.Visible = False
        UuidTextBox.Visible = False
        UuidTextBox.Enabled = False

        'Resumen Totales por documento
        'Fecha de Pedido
        dtpFechaPedido.Enabled = Habilitar
        'Total de Pedido
        tbTotalPedido.Enabled = Habilitar
        'Fecha de Surtido
        dtpFechaSurtido.Enabled = Habilitar
        'Total de Surtido
        tbTotalSurtido.Enabled = Habilitar

        'Totales de Factura
        'Porcentaje de Descuento y Descuento
        tbPorcDescuento.Enabled = Habilitar
        tbDescuento.Enabled = Habilitar


        'Busca Producto
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False

        btnEditar.Enabled = False

    End Sub 'HabilitarControlesAgregaGenerales

    ''' <summary>
    ''' In modify mode a transfer ("T") locks provider, date, type, currency, exchange rate,
    ''' document totals, discounts and product buttons whatever Habilitar says. "F" shows the
    ''' invoice panel, invoice date and UUID. Any other selected value is handled as a delivery
    ''' note.
    ''' </summary>
    Private Sub HabilitarControlesModificaGenerales(ByVal Habilitar As Boolean)
        'Controles que se habilitan para permitir modificar la compra.
        'Datos Generales
        'Proveedor
        If cmbTipoDeDocumento.SelectedValue = "T" Then
            btnBuscarProveedor.Enabled = False
            tbProveedor.Enabled = False
            'Fecha
            dtpFecha.Enabled = False
            'Tipo de Documento
            cmbTipoDeDocumento.Enabled = False
        Else
            btnBuscarProveedor.Enabled = Habilitar
            tbProveedor.Enabled = Habilitar
            'Fecha
            dtpFecha.Enabled = Habilitar
            'Tipo de Documento
            cmbTipoDeDocumento.Enabled = Habilitar
        End If
        'Si hay algo seleccionado en el cmb de tipodedocumento
        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            'Si es Factura
            If cmbTipoDeDocumento.SelectedValue = "F" Then
                pnlRemision.Visible = False
                pnlRemision.Enabled = False
                lblFechaFactura.Visible = True
                pnlFactura.Visible = True
                pnlFactura.Enabled = True
            Else
                'Si es Traslado
                If cmbTipoDeDocumento.SelectedValue = "T" Then
                    pnlRemision.Visible = True
                    ' A transfer shows the delivery-note panel but disabled, so its data stays
                    ' visible without being editable.
                    pnlRemision.Enabled = False
                    lblFechaFactura.Visible = False
                    pnlFactura.Visible = False
                    pnlFactura.Enabled = False
                Else
                    'si es Remision
                    pnlRemision.Visible = True
                    pnlRemision.Enabled = True
                    lblFechaFactura.Visible = False
                    pnlFactura.Visible = False
                    pnlFactura.Enabled = False
                End If
            End If
        Else
            pnlRemision.Visible = False
            pnlRemision.Enabled = False
            lblFechaFactura.Visible = False
            pnlFactura.Visible = False
            pnlFactura.Enabled = False
        End If
        'Valida Documento
        btnValidaDocumento.Enabled = True
        'Orden de Compra
        tbOrdenDeCompra.Enabled = Habilitar
        dtpFechaFactura.Enabled = Habilitar
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            dtpFechaFactura.Visible = True
        Else
            dtpFechaFactura.Visible = False
        End If
        'Moneda
        cmbMoneda.SelectedIndex = -1
        Dim oRDs() As DataRow
        If pDGyCP.Tables.Contains("TdeMSAT") Then
            oRDs = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 1")
            If oRDs.Length > 0 Then
                cmbMoneda.SelectedValue = oRDs(0).Item("Moneda")
            End If
        End If
        If cmbTipoDeDocumento.SelectedValue = "T" Then
            cmbMoneda.Enabled = False
            tbTipoCambio.Enabled = False
        Else
            cmbMoneda.Enabled = Habilitar
            tbTipoCambio.Enabled = Habilitar
        End If
        'UUID
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            lblUUID.Visible = True
            UuidTextBox.Visible = True
            UuidTextBox.Enabled = Habilitar
        Else
            ' For a delivery note the UUID box is hidden, yet its Enabled state still follows
            ' Habilitar.
            If cmbTipoDeDocumento.SelectedValue = "T" Then
                lblUUID.Visible = False
                UuidTextBox.Visible = False
                UuidTextBox.Enabled = False
            Else
                lblUUID.Visible = False
                UuidTextBox.Visible = False
                UuidTextBox.Enabled = Habilitar
            End If
        End If

        'Resumen Totales por documento
        If cmbTipoDeDocumento.SelectedValue = "T" Then
            dtpFechaPedido.Enabled = False
            tbTotalPedido.Enabled = False
            dtpFechaSurtido.Enabled = False
            tbTotalSurtido.Enabled = False
        Else
            'Fecha de Pedido
            dtpFechaPedido.Enabled = Habilitar
            'Total de Pedido
            tbTotalPedido.Enabled = Habilitar
            'Fecha de Surtido
            dtpFechaSurtido.Enabled = Habilitar
            'Total de Surtido
            tbTotalSurtido.Enabled = Habilitar
        End If

        'Totales de Factura
        'Porcentaje de Descuento y Descuento
        If cmbTipoDeDocumento.SelectedValue = "T" Then
            tbPorcDescuento.Enabled = False
            tbDescuento.Enabled = False
        Else
            tbPorcDescuento.Enabled = Habilitar
            tbDescuento.Enabled = Habilitar
        End If

        'Busca Producto
        If cmbTipoDeDocumento.SelectedValue = "T" Then
            btnAgregarProducto.Enabled = False
            btnBorraTodo.Enabled = False
            btnEditar.Enabled = False
        End If


    End Sub 'HabilitarControlesModificaGenerales

    ''' <summary>
    ''' Uses ReadOnly and TabStop rather than Enabled. When enabling, the discount stays read-only
    ''' if the purchase came from an XML import (ViaXML), which matches the state ImportarArchivo
    ''' leaves it in. Freight becomes editable whenever Habilitar is True.
    ''' </summary>
    Private Sub HabilitarControlesTotalesDDP(ByVal Habilitar As Boolean)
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
    End Sub 'HabilitarControlesTotalesDDP

    ''' <summary>
    ''' Acts only when pProcesoDeOperacion is 2 or 3, and it can only enable. Passing False changes
    ''' nothing, so disabling is left to HabilitarControlesAgregaGenerales,
    ''' InhabilitarControlesGenerales and ImportarArchivo.
    ''' </summary>
    Private Sub HabilitarBotonAgregaYBorraTodo(ByVal Habilitar As Boolean)
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            If Habilitar Then
                btnAgregarProducto.Enabled = Habilitar
                btnBorraTodo.Enabled = Habilitar
            End If
        End If
    End Sub 'HabilitaBotonAgregaYBorraTodo

    Private Sub InhabilitarControlesGenerales()
        'Datos Generales
        'Proveedor
        tbProveedor.Enabled = False
        'Fecha
        dtpFecha.Enabled = False
        'Tipo de Documento
        cmbTipoDeDocumento.Enabled = False
        ' Anything other than "F", including no selection, shows the delivery-note panel. Both
        ' panels are then disabled together.
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            pnlRemision.Visible = False
            pnlFactura.Visible = True
        Else
            pnlRemision.Visible = True
            pnlFactura.Visible = False
        End If
        pnlRemision.Enabled = False
        pnlFactura.Enabled = False
        'Valida Documento
        btnValidaDocumento.Enabled = False
        'Orden de Compra
        tbOrdenDeCompra.Enabled = False
        dtpFechaFactura.Enabled = False
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            lblFechaFactura.Visible = True
            dtpFechaFactura.Visible = True
        Else
            lblFechaFactura.Visible = False
            dtpFechaFactura.Visible = False
        End If
        'Moneda
        cmbMoneda.Enabled = False
        tbTipoCambio.Enabled = False
        'UUID
        UuidTextBox.Enabled = False
        If cmbTipoDeDocumento.SelectedValue = "F" Then
            lblUUID.Visible = True
            UuidTextBox.Visible = True
        Else
            lblUUID.Visible = False
            UuidTextBox.Visible = False
        End If
        'Resumen Totales por documento
        'Fecha de Pedido
        dtpFechaPedido.Enabled = False
        'Total de Pedido
        tbTotalPedido.Enabled = False
        'Fecha de Surtido
        dtpFechaSurtido.Enabled = False
        'Total de Surtido
        tbTotalSurtido.Enabled = False
        'Busca Producto
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        btnEditar.Enabled = False
        'Totales de Factura
        'Porcentaje de Descuento y Descuento
        tbPorcDescuento.ReadOnly = True
        tbPorcDescuento.TabStop = False
        tbDescuento.ReadOnly = True
        tbDescuento.TabStop = False

    End Sub 'InhabilitarControlesGenerales

    Public Sub InicializarControl()
        ' Cargando stays True for the whole initialization and is reset only at the end.
        Cargando = True
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        If pDGyCP.Tables.Contains("Generales") Then
            If pDGyCP.Tables("Generales").Rows.Count > 0 Then
                ' The numbering settings come from the first row of Generales and are read only
                ' when that table exists and has rows.
                RemisionAutonumerica = CBool(pDGyCP.Tables("Generales").Rows(0).Item("RemisionAutonumerica"))
                RemisionPrefijo = CStr(pDGyCP.Tables("Generales").Rows(0).Item("RemisionPrefijo"))
            End If
        End If
        'Poner data al combo de Tipo de Documento
        If pDGyCP.Tables.Contains("TDD") Then
            If pDGyCP.Tables("TDD").Rows.Count > 0 Then
                ' A DataView applies the MostrarEnCompras filter without changing the shared TDD
                ' table. Binding selects the first row, so SelectedIndex is then reset to -1 and
                ' no type starts preselected.
                Dim dv As New DataView(pDGyCP.Tables("TDD"))
                dv.RowFilter = "MostrarEnCompras=true"
                cmbTipoDeDocumento.DataSource = dv
                cmbTipoDeDocumento.ValueMember = "TipoDeDocumento"
                cmbTipoDeDocumento.DisplayMember = "Descripcion"
                cmbTipoDeDocumento.SelectedIndex = -1
            End If
        End If
        'Entra colocando moneda nacional
        LLenarComboDeMonedas(cmbMoneda)
        ' The control starts in national currency: pMON is shown, the box is checked and the rate
        ' is 1.00.
        tbMonedaNacional.Text = pMON
        chbMonedaNacional.Checked = True
        tbTipoCambio.Text = "1.00"
        LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)
        MostrarTotalesME(False)
        Cargando = False
    End Sub 'Inicializa Control

    ''' <summary>
    ''' Imports one XML file. The shared parse fields are reset, the purchase header is registered
    ''' if needed, and the file is parsed. Each concept is then registered and written to
    ''' dgvProductos with its withheld and transferred taxes, and afterwards the header totals,
    ''' payment data and UUID are filled from the voucher.
    ''' </summary>
    Private Sub ImportarArchivo(ByVal Archivo As String)

        Dim iPza As Decimal = 0
        Dim lTipoCambio As Decimal = 1
        ' Every shared parse result is reset before parsing so that nothing from an earlier import
        ' is reused.
        Comprobante = Nothing
        Relacionados = Nothing
        Relacionado = Nothing
        Emisor = Nothing
        Receptor = Nothing
        Concepto = Nothing
        ConImpT = Nothing
        ConImpR = Nothing
        ConIA = Nothing
        ConCP = Nothing
        ConCC = Nothing
        ConPT = Nothing
        ConPTIA = Nothing
        Impuestos = Nothing
        ImpR = Nothing
        ImpT = Nothing

        Complemento = Nothing
        Addenda = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' The flag is set before anything else. HabilitarControlesTotalesDDP later reads it to
        ' keep the discount read-only.
        ViaXML = True

        ' An id of 0 means no purchase has been saved yet. The id RegistrarCompra returns is kept
        ' in pIdCompraE and shown in tbIdCompraE.
        If pIdCompraE = 0 Then
            'Registra Compra
            pIdCompraE = RegistrarCompra()
            tbIdCompraE.Text = pIdCompraE
        End If

        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()
        'Manda procesar el XML.
        ProcesarXML40xManual(Archivo, Comprobante, Relacionados, Relacionado, Emisor, Receptor, Concepto, ConImpT, ConImpR,
               ConIA, ConCP, ConCC, ConPT, ConPTIA, Impuestos, ImpR, ImpT, Complemento, Addenda)

        Dim x As String
        Try
            If Comprobante.Moneda > "" Then
                x = Comprobante.Moneda
            End If
        Catch ex As Exception

        End Try

        ' A missing TipoCambio (read as 0) or any exception leaves the rate at 1, so
        ' national-currency vouchers convert 1:1.
        Try
            If Comprobante.TipoCambio > 0 Then
                lTipoCambio = Comprobante.TipoCambio
            End If
        Catch ex As Exception
            lTipoCambio = 1
        End Try

        ' The bar's range runs from 0 to the last concept index. For example, 12 concepts give a
        ' maximum of 11.
        Dim pgb As New frmProgressBar
        With pgb
            .ValorMinimo = 0
            .ValorMaximo = UBound(Concepto.Cantidad)
            .Valor = 0
            .TopMost = True
            .StartPosition = FormStartPosition.CenterParent
            .Show()
        End With

        ' Try/Finally makes sure the grid is shown again, CargandoGrid is lowered, the progress
        ' form is disposed and the cursor is restored even if a row fails.
        Try
        dgvProductos.Visible = False
        CargandoGrid = True
        ' Concepto arrays are read at the same index i. Each of those arrays needs at least
        ' UBound(Concepto.Cantidad) + 1 entries.
        For i As Integer = 0 To UBound(Concepto.Cantidad)

            Dim lProdID As Integer = 0
            If lProdID = 0 Then
                ' Each concept is registered through RegistrarCompraDetalle using its
                ' NoIdentificacion. The returned id goes in column 0 and also keys that concept's
                ' rows in both tax grids.
                lProdID = RegistrarCompraDetalle(Concepto.NoIdentificacion(i))
            End If

            ' An empty row of gp_Columnas cells is appended. Each later cell is addressed through
            ' Rows.Count - 1, which is the row just added.
            Dim lrow(gp_Columnas - 1) As Object
            dgvProductos.Rows.Add(lrow)


            dgvProductos.Item(0, dgvProductos.Rows.Count - 1).Value = lProdID
            dgvProductos.Item(1, dgvProductos.Rows.Count - 1).Value = Concepto.Secuencia(i)
            dgvProductos.Item(2, dgvProductos.Rows.Count - 1).Value = Concepto.Cantidad(i)
            ' iPza adds up all quantities. For example, 2.5 and 3 give 5.500 in tbPiezasSurtidas.
            iPza += Concepto.Cantidad(i)
            dgvProductos.Item(3, dgvProductos.Rows.Count - 1).Value = Concepto.NoIdentificacion(i)
            dgvProductos.Item(4, dgvProductos.Rows.Count - 1).Value = Concepto.Descripcion(i)
            dgvProductos.Item(5, dgvProductos.Rows.Count - 1).Value = 1
            dgvProductos.Item(6, dgvProductos.Rows.Count - 1).Value = 1
            dgvProductos.Item(7, dgvProductos.Rows.Count - 1).Value = Concepto.ClaveUnidad(i)
            ' The price is kept in voucher currency and converted to national currency with
            ' lTipoCambio. For example, 10.5 at a rate of 17.25 gives 181.125. The format shows 2
            ' to 6 decimals with thousands separators, so 1234.5 becomes "1,234.50".
            dgvProductos.Item(9, dgvProductos.Rows.Count - 1).Value = Format(Concepto.ValorUnitario(i), "###,###,###,##0.00####")
            dgvProductos.Item(gp_PrecioMN, dgvProductos.Rows.Count - 1).Value = Format(Concepto.ValorUnitario(i) * lTipoCambio, "###,###,###,##0.00####")
            dgvProductos.Item(gp_Descuento, dgvProductos.Rows.Count - 1).Value = Concepto.Descuento(i)


            Dim lImpR As Decimal = 0
            Dim lImpT As Decimal = 0
            ' Column 16 holds the line amount in voucher currency, and gp_TotalMN holds the same
            ' amount times the rate.
            dgvProductos.Item(16, dgvProductos.Rows.Count - 1).Value = Format(Concepto.Importe(i), "###,###,###,##0.00####")
            dgvProductos.Item(gp_TotalMN, dgvProductos.Rows.Count - 1).Value = Format(Concepto.Importe(i) * lTipoCambio, "###,###,###,##0.00####")
            dgvProductos.Item(gp_ClaveSAT, dgvProductos.Rows.Count - 1).Value = Concepto.ClaveProdServ(i)

            dgvProductos.Item(gp_Modificar, dgvProductos.Rows.Count - 1).Value = ""
            dgvProductos.Item(gp_Borrar, dgvProductos.Rows.Count - 1).Value = ""

            ' Withheld taxes are linked to the concept by matching Secuencia, and the whole
            ' ConImpR list is scanned for every concept. Each match becomes a WithholdingTaxGrid
            ' row whose indexes 2 and 8 stay empty, and its amount adds to lImpR. For example,
            ' matches of 10 and 5 give 15.
            For j As Integer = 0 To UBound(ConImpR.Base)
                If ConImpR.Secuencia(j) = Concepto.Secuencia(i) Then
                    Dim lrowR(8) As Object
                    lrowR(0) = lProdID
                    lrowR(1) = ConImpR.Base(j)
                    lrowR(6) = ConImpR.Impuesto(j)
                    lrowR(3) = ConImpR.TipoFactor(j)
                    lrowR(4) = ConImpR.TasaOCuota(j)
                    lrowR(5) = ConImpR.Importe(j)
                    lImpR += ConImpR.Importe(j)
                    lrowR(7) = 0
                    WithholdingTaxGrid.Rows.Add(lrowR)
                End If
            Next

            ' Transferred taxes follow the same Secuencia match and row layout, going into
            ' TransferredTaxGrid and adding to lImpT.
            For j As Integer = 0 To UBound(ConImpT.Base)
                If ConImpT.Secuencia(j) = Concepto.Secuencia(i) Then
                    Dim lrowT(8) As Object
                    lrowT(0) = lProdID
                    lrowT(1) = ConImpT.Base(j)
                    lrowT(6) = ConImpT.Impuesto(j)
                    lrowT(3) = ConImpT.TipoFactor(j)
                    lrowT(4) = ConImpT.TasaOCuota(j)
                    lrowT(5) = ConImpT.Importe(j)
                    lImpT += ConImpT.Importe(j)
                    lrowT(7) = 0
                    TransferredTaxGrid.Rows.Add(lrowT)
                End If
            Next

            ' The per-line tax totals are stored twice, in voucher currency and converted. For
            ' example, a withheld total of 15 at a rate of 17 gives 255.00 in gp_ImpuestoRMN.
            dgvProductos.Item(gp_ImpuestoR, dgvProductos.Rows.Count - 1).Value = Format(lImpR, "###,###,###,##0.00####")
            dgvProductos.Item(gp_ImpuestoRMN, dgvProductos.Rows.Count - 1).Value = Format(lImpR * lTipoCambio, "###,###,###,##0.00####")
            dgvProductos.Item(gp_ImpuestoT, dgvProductos.Rows.Count - 1).Value = Format(lImpT, "###,###,###,##0.00####")
            dgvProductos.Item(gp_ImpuestoTMN, dgvProductos.Rows.Count - 1).Value = Format(lImpT * lTipoCambio, "###,###,###,##0.00####")

        Next
        Finally
        CargandoGrid = False
        dgvProductos.AutoResizeColumns()
        dgvProductos.Visible = True
        pgb.Hide()
        pgb.Dispose()
        pgb = Nothing

        Me.Cursor = Cursors.Default
        Application.DoEvents()
        End Try

        CargandoGrid = False
        dgvProductos.AutoResizeColumns()
        ' Summary totals are computed only after every row is in the grid and CargandoGrid is
        ' down.
        SumarizaDetalleDeProductos(dgvProductos)

        ' Series, number, currency, invoice date, UUID, supplied total, discounts and product
        ' buttons are locked because their values now come from the XML. btnEditar stays
        ' available.
        tbSFactura.Enabled = False
        tbNFactura.Enabled = False

        cmbMoneda.Enabled = False
        dtpFechaFactura.Enabled = False
        UuidTextBox.ReadOnly = True
        UuidTextBox.TabStop = False

        tbTotalSurtido.ReadOnly = True
        tbTotalSurtido.TabStop = False

        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False

        tbPorcDescuento.ReadOnly = True
        tbPorcDescuento.TabStop = False
        tbDescuento.ReadOnly = True
        tbDescuento.TabStop = False

        btnEditar.Enabled = True

        ' The voucher date uses a 'T' between date and time, which is replaced with a space before
        ' Date.Parse.
        dtpFechaFactura.Value = Date.Parse(Comprobante.Fecha.Replace("T", " "))
        tbPiezasSurtidas.Text = Format(iPza, "###,###,###,##0.000")
        ' The voucher Total fills both the supplied total and the amount to pay.
        tbTotalSurtido.Text = Format(Comprobante.Total, "###,###,###,##0.00")
        tbTotalAPagar.Text = Format(Comprobante.Total, "###,###,###,##0.00")

        tbSubTotal.Text = Format(Comprobante.SubTotal, "###,###,###,##0.00")
        ' The national-currency subtotal is SubTotal times the rate. For example, 1000 at 17.5
        ' gives 17,500.00.
        tbSubTotalMN.Text = Format((Comprobante.SubTotal * lTipoCambio), "###,###,###,##0.00")
        tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00")
        tbCreditoPor.Text = Format(0, "###,###,###,##0.00")

        ' Payment defaults to a single installment starting today, with no advance and no credit
        ' amount.
        tbAbonos.Text = Format(1, "###,###,###,##0")
        tbAPC.Text = 1
        tbAPartirDe.Text = Format(Now, "yyyy-MM-dd")
        tbMDP.Text = Comprobante.MetodoPago
        tbFDP.Text = Comprobante.FormaDePago
        ' Only PPD and PUE get a description, and only form "99" is described. Other codes leave
        ' the description boxes as they were.
        If tbMDP.Text = "PPD" Then
            tbMetodoDePago.Text = "PAGO EN PARCIALIDADES O DIFERIDO"
        Else
            If tbMDP.Text = "PUE" Then
                tbMetodoDePago.Text = "PAGO EN UNA SOLA EXHIBICION"
            End If
        End If
        If tbFDP.Text = "99" Then
            tbFormaDePago.Text = "POR DEFINIR"
        End If

        ' The mask is dropped so the UUID string is stored exactly as read. LimpiarControlesCompra
        ' puts the mask back on the next reset.
        UuidTextBox.Mask = ""
        UuidTextBox.Text = Complemento.UUID

        ' The voucher's payment method and form are also kept in fields, apart from the text
        ' boxes.
        _paymentMethod = Comprobante.MetodoPago
        _paymentTerms = Comprobante.FormaDePago

        ' The cursor is restored again because the Finally block ran before these remaining
        ' updates.
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub 'ImportarArchivo

End Class
