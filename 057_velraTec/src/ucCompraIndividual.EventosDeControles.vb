Imports clsArchivosXML.mdlDefinicionesGlobales

Partial Public Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

#Region "****************************** EVENTOS GENERALES DE CONTROLES ******************************"

    ''' <summary>
    ''' Clicks on column 0 are ignored, and the action is chosen by the clicked column's Name.
    ''' Renaming "dgvModificar" or "dgvBorrar" in the designer therefore silently disables that
    ''' action. The row index is passed on unchanged to ModificaProducto or BorrarProducto.
    ''' </summary>
    Private Sub dgvProductos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        '============================================================
        ' Esta llamada es utilizada para ejecutar algunas opciones de los productos.
        'EventHandles: CELL CLICK.
        'LLAMA: Procedimientos varios.
        '============================================================
        If (e.ColumnIndex > 0) Then
            ' Load leaves pProcesoDeOperacion at 7 after setting up a purchase for viewing only,
            ' so a viewed purchase can never reach the modify or delete routines from the grid.
            If (pProcesoDeOperacion <> 7) Then
                If (dgvProductos.Columns(e.ColumnIndex).Name = "dgvModificar") Then
                    ModificaProducto(e.RowIndex)
                Else
                    If (dgvProductos.Columns(e.ColumnIndex).Name = "dgvBorrar") Then
                        BorrarProducto(e.RowIndex)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a click on the column named "dgvConsultarIP" reacts, and column 0 is skipped as in the
    ''' products grid.
    ''' </summary>
    Private Sub dgvPagos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPagos.CellClick
        '============================================================
        ' Esta llamada es utilizada para ejecutar algunas opciones de los pagos.
        'EventHandles: CELL CLICK.
        '============================================================
        If (e.ColumnIndex > 0) Then
            If (dgvPagos.Columns(e.ColumnIndex).Name = "dgvConsultarIP") Then
                MsgBox("Opcion en desarrollo.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' gColumna is a shared field that always holds the last column entered in the products grid,
    ''' so other routines can read it without the event arguments.
    ''' </summary>
    Private Sub dgvProductos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        '============================================================
        'Objetivo: Captura la columna en la que cayó.
        '============================================================
        gColumna = e.ColumnIndex
    End Sub


    ''' <summary>
    ''' One handler serves every listed box. sender is Object, so ReadOnly is resolved late-bound.
    ''' The yellow set here is undone by CamposGenerales_LostFocus, which paints the same boxes
    ''' white, so both handler lists must stay in step.
    ''' </summary>
    Private Sub CamposGenerales_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTipoCambio.GotFocus, tbTotalSurtido.GotFocus, tbTotalPedido.GotFocus, tbFlete.GotFocus, tbProveedor.GotFocus, mtbUUID.GotFocus, tbOrdenDeCompra.GotFocus, tbRemision.GotFocus, tbSFactura.GotFocus, tbNFactura.GotFocus
        '============================================================
        'Objetivo: Generaliza el pasar el foco y pinta en amarillo el fondo de
        'los objetos que sean escribibles.
        '============================================================
        If sender.readonly = False Then
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        End If
    End Sub

    ''' <summary>
    ''' Filters keys for the supplier number. One special key runs CampoNumericoProveedor instead of
    ''' being filtered, and every other key goes through SoloNumeros. Enter and Escape are swallowed
    ''' at the end whatever the filter decided.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbProveedor.KeyPress
        '============================================================
        'Objetivo: Restringe el valor númerico a entero. Sin decimales.
        'EventHandles: Control de proveedor.
        'Llama: Functios de proceso SoloNumeros.
        '============================================================
        Dim Correcto As Short
        ' Asc of the upper-cased key gives a single code, so lower- and upper-case letters reach
        ' the checks as the same value.
        Correcto = CShort(Asc(UCase(e.KeyChar)))
        ' The key equal to gp_ImpuestoRMN is neither filtered nor suppressed here; it only
        ' triggers the same check that runs when the box is left.
        If Correcto = gp_ImpuestoRMN Then
            CampoNumericoProveedor()
        Else
            ' False is passed where the currency handler passes True. A result of 0 means the key
            ' is rejected, and e.Handled then keeps it out of the box.
            Correcto = oProcGenerales.SoloNumeros(Correcto, False)

            If (Correcto = 0) Then
                e.Handled = True
            End If
        End If

        ' This runs after the filter, so Enter and Escape never reach the box even if the filter
        ' accepted them.
        If (e.KeyChar = Chr(Keys.Return) Or e.KeyChar = Chr(Keys.Escape)) Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Same pattern as the supplier box, but SoloNumeros gets True. The gp_ImpuestoRMN key is let
    ''' through unfiltered and, unlike the supplier box, triggers no extra call.
    ''' </summary>
    Private Sub CamposNumericosMoneda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTipoCambio.KeyPress, tbTotalSurtido.KeyPress, tbTotalPedido.KeyPress
        '============================================================
        'Objetivo: Restringe el valor númerico a únicamente números.
        'EventHandles: Ejecuta el control sobre lo que se escribe sobre cualquier
        'campo numérico.
        'Llama: Function SoloNumeros.
        '============================================================
        Dim Correcto As Short
        Correcto = CShort(Asc(UCase(e.KeyChar)))
        If Correcto <> gp_ImpuestoRMN Then
            Correcto = oProcGenerales.SoloNumeros(Correcto, True)
            If (Correcto = 0) Then
                e.Handled = True
            End If
        End If

        If (e.KeyChar = Chr(Keys.Return) Or e.KeyChar = Chr(Keys.Escape)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Document number, order and UUID boxes share this filter. A 0 returned by SoloLetrasYNumeros
    ''' rejects the key, and Enter and Escape are always swallowed.
    ''' </summary>
    Private Sub CamposAlfanumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mtbUUID.KeyPress, tbOrdenDeCompra.KeyPress, tbRemision.KeyPress, tbSFactura.KeyPress, tbNFactura.KeyPress
        '============================================================
        'Objetivo: Restringe el valor a únicamente letras y números.
        'EventHandles: Ejecuta el control sobre lo que se escribe sobre cualquier
        'campo alfanumérico.
        'Llama: Function SoloLetrasYNumeros.
        '============================================================
        Dim Correcto As Short
        Correcto = CShort(Asc(UCase(e.KeyChar)))
        If Correcto <> gp_ImpuestoRMN Then
            Correcto = oProcGenerales.SoloLetrasYNumeros(Correcto, False, True, True, False)
            If (Correcto = 0) Then
                e.Handled = True
            End If
        End If

        If (e.KeyChar = Chr(Keys.Return) Or e.KeyChar = Chr(Keys.Escape)) Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Works back from a typed foreign discount amount. CalculaPorcentajeDescuento is given the
    ''' subtotal, percentage and amount, and the percentage box is then rewritten from the value
    ''' left in PorcDesc. The national discount is the amount times the exchange rate, for example
    ''' 50 × 20 = 1,000.00. Writing tbPorcDescuento.Text fires tbPorcDescuento_TextChanged when the
    ''' text actually changes and Cargando is False. That handler recomputes discounts, subtotals
    ''' and totals before CalcularTotalCompra runs here.
    ''' </summary>
    Private Sub tbDescuento_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescuento.Leave
        '============================================================
        'Objetivo: Calcula el porcentaje de descuento obtenido.
        'EventHandles: TextBox para los valores de descuento.
        'Llama: CalculaPorcentajeDescuento.
        '============================================================
        Dim TipoDeCambio, SubTtl, PorcDesc, Desc As Decimal

        ' All four start at zero, so any box holding non-numeric text counts as zero in the
        ' calculation.
        TipoDeCambio = 0
        SubTtl = 0
        PorcDesc = 0
        Desc = 0

        If (IsNumeric(tbTipoCambio.Text) = True) Then
            TipoDeCambio = CDec(tbTipoCambio.Text)
        End If

        If (IsNumeric(tbSubTotal.Text) = True) Then
            SubTtl = CDec(tbSubTotal.Text)
        End If

        If (IsNumeric(tbPorcDescuento.Text) = True) Then
            PorcDesc = CDec(tbPorcDescuento.Text)
        End If

        If (IsNumeric(tbDescuento.Text) = True) Then
            Desc = CDec(tbDescuento.Text)
        End If

        ' The subtotal shown already carries the percentage shown: the amount is taken over the
        ' subtotal before it.
        If PorcDesc < 100 Then SubTtl = SubTtl * 100 / (100 - PorcDesc)
        CalculaPorcentajeDescuento(SubTtl, PorcDesc, Desc)
        ' This pattern gives two to four decimals: 12.5 shows as "12.50" and 12.34567 as
        ' "12.3457".
        tbPorcDescuento.Text = Format(PorcDesc, "###,###,###,##0.00##")
        ' This pattern allows up to six decimals; 50 × 20 is shown as "1,000.00".
        tbDescuentoMN.Text = Format((Desc * TipoDeCambio), "###,###,###,##0.00####")
        CalcularTotalCompra()
    End Sub

    ''' <summary>
    ''' Mirror of tbDescuento_Leave for the national-currency side. It reads the national subtotal
    ''' and discount, rewrites the percentage, and sets the foreign discount by dividing by the
    ''' exchange rate, for example 1,000 / 20 = 50. As in the foreign version, rewriting
    ''' tbPorcDescuento.Text can fire its TextChanged recalculation before CalcularTotalCompra.
    ''' </summary>
    Private Sub tbDescuentoMN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDescuentoMN.Leave
        '============================================================
        'Objetivo: Calcula el porcentaje de descuento obtenido con el SubTotal en MN.
        'EventHandles: TextBox para los valores de descuento.
        'Llama: CalculaPorcentajeDescuento.
        '============================================================
        Dim TipoDeCambio, SubTtlMN, PorcDesc, Desc, DescMN As Decimal

        TipoDeCambio = 0
        SubTtlMN = 0
        PorcDesc = 0
        Desc = 0
        DescMN = 0

        If (IsNumeric(tbTipoCambio.Text) = True) Then
            TipoDeCambio = CDec(tbTipoCambio.Text)
        End If

        If (IsNumeric(tbSubTotalMN.Text) = True) Then
            SubTtlMN = CDec(tbSubTotalMN.Text)
        End If

        If (IsNumeric(tbPorcDescuento.Text) = True) Then
            PorcDesc = CDec(tbPorcDescuento.Text)
        End If

        If (IsNumeric(tbDescuentoMN.Text) = True) Then
            DescMN = CDec(tbDescuentoMN.Text)
        End If

        If PorcDesc < 100 Then SubTtlMN = SubTtlMN * 100 / (100 - PorcDesc)
        ' The percentage shown afterwards is whatever value this call leaves in PorcDesc.
        CalculaPorcentajeDescuento(SubTtlMN, PorcDesc, DescMN)
        tbPorcDescuento.Text = Format(PorcDesc, "###,###,###,##0.00##")
        If (TipoDeCambio <> 0) Then
            tbDescuento.Text = Format((DescMN / TipoDeCambio), "###,###,###,##0.00####")
        End If
        CalcularTotalCompra()
    End Sub

    ''' <summary>
    ''' Runs the same check that the special key triggers in tbProveedor_KeyPress, so both ways of
    ''' finishing the supplier number end in CampoNumericoProveedor.
    ''' </summary>
    Private Sub tbProveedor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProveedor.Leave
        '============================================================
        'Objetivo:  Realiza la validacion despues de salir del control y te devuelve si estuviera vacio este control.
        'EventHandles: Control de proveedor.
        'Llama: Funcion CampoNumericoProveedor.
        '============================================================
        CampoNumericoProveedor()
    End Sub


    ''' <summary>
    ''' Both document-number boxes share one validation path. Leaving either of them calls
    ''' btnValidaDocumentoClick with the literal "Leave".
    ''' </summary>
    Private Sub tbRemision_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRemision.Leave, tbNFactura.Leave
        '============================================================
        'Objetivo: Realiza la validacion de la remision, en la Leave del objeto, con lo cual devolverá o no, el foco al mismo objeto.
        '============================================================
        btnValidaDocumentoClick("Leave")
    End Sub

    ''' <summary>
    ''' Sets up the control according to pProcesoDeOperacion. Mode 2 starts a new purchase with id 0
    ''' and focus on the supplier. Modes 3, 4 and 7 take the id from pIdCompraE and load it through
    ''' btnAceptarClick while the mode is temporarily 0. They then enable the controls for modify,
    ''' delete or view and restore the mode. Mode 0 and unlisted values leave the controls as they
    ''' are.
    ''' </summary>
    Private Sub ucCompra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '============================================================
        'Objetivo: Inicializa algunas variables y controles.
        'EventHandles: Load.
        'Llama: Procedimientos generales de inicio.
        '============================================================
        Dim Inc As Boolean

        ' GetSetting reads key "PII" in section "COM" of application "AVI7" from the per-user VB
        ' settings store, defaulting to False when absent.
        Inc = GetSetting("AVI7", "COM", "PII", False)

        ' Raising CerrarElControl also runs ucCompraIndividual_CerrarElControl in this class, so
        ' the taxes-included choice is saved even when the control closes at once.
        If VerificarExistenciaDeInformacionBase() = False Then
            RaiseEvent CerrarElControl()
        Else
            tbMonedaNacional.Visible = True
            cmbMoneda.Visible = False

            ' If an item was selected, clearing the selection fires
            ' cmbMoneda_SelectedIndexChanged. When Cargando is False, that handler takes its
            ' no-selection branch, which locks the exchange rate at "1.00" and hides the foreign
            ' totals.
            cmbMoneda.SelectedIndex = -1

            Select Case pProcesoDeOperacion
                Case 0
                Case 2
                    ControlesAgrega()

                    ' The integer 0 reaches Text as "0" through implicit conversion.
                    tbIdCompraE.Text = 0

                    tbProveedor.Focus()
                Case 3
                    tbIdCompraE.Text = pIdCompraE
                    ' Setting the mode to 0 before btnAceptarClick means any handler fired during
                    ' the load sees mode 0, not 3. The real mode is restored only after the
                    ' controls are set, which cases 4 and 7 repeat.
                    pProcesoDeOperacion = 0
                    btnAceptarClick()
                    ControlesModifica()
                    pProcesoDeOperacion = 3
                Case 4
                    tbIdCompraE.Text = pIdCompraE
                    pProcesoDeOperacion = 0
                    btnAceptarClick()
                    ControlesBorrarCompra()
                    pProcesoDeOperacion = 4
                Case 7
                    tbIdCompraE.Text = pIdCompraE
                    pProcesoDeOperacion = 0
                    btnAceptarClick()
                    ControlesConsultaCompra()
                    pProcesoDeOperacion = 7
                    ' Disabled after the mode is restored, so a purchase opened for viewing cannot
                    ' be accepted.
                    btnAceptar.Enabled = False
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Numeric boxes are reformatted to two to four decimals, for example "1234.5" becomes
    ''' "1,234.50", and non-numeric text becomes "0.00". Rewriting tbTipoCambio or tbTotalSurtido
    ''' fires CamposAlfanumericos_TextChanged, and rewriting tbFlete fires tbFlete_TextChanged, so
    ''' totals are recalculated as focus leaves. The white paint undoes the yellow from
    ''' CamposGenerales_GotFocus.
    ''' </summary>
    Private Sub CamposGenerales_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTipoCambio.LostFocus, tbTotalSurtido.LostFocus, tbTotalPedido.LostFocus, tbFlete.LostFocus, tbProveedor.LostFocus, mtbUUID.LostFocus, tbOrdenDeCompra.LostFocus, tbRemision.LostFocus, tbSFactura.LostFocus, tbNFactura.LostFocus
        ' The case is chosen by the control's Name, read late-bound, so a renamed box falls
        ' through to the repaint only.
        Select Case sender.name
            Case "tbTipoCambio", "tbTotalPedido", "tbPorcentajeRESICO", "tbTotaPedido", "tbTotalSurtido", "tbFlete"
                If IsNumeric(sender.text) = True Then
                    sender.text = Format(CDec(sender.text), "###,###,###,##0.00##")
                Else
                    sender.text = "0.00"
                End If
            Case "tbOrdenDeCompra"
                VerificaSiEsProductoSobrePedido()
        End Select
        If sender.readonly = False Then
            oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        End If
    End Sub


    ''' <summary>
    ''' Centres the loading label inside the product-detail tab. The "/" division yields a Double
    ''' that is rounded to even when assigned to Top or Left: a spare height of 281 gives 140.5,
    ''' stored as 140. Any exception during the resize is discarded.
    ''' </summary>
    Private Sub ucCompra_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        '============================================================
        'Objetivo: Centra la etiqueta de carga de información en el detalle de productos.
        'EventHandles: Resize.
        '============================================================
        Try
            lblCargandoInformacion.Top = (tpDetalleDeProductos.Height - lblCargandoInformacion.Height) / 2
            lblCargandoInformacion.Left = (tpDetalleDeProductos.Width - lblCargandoInformacion.Width) / 2
            lblCargandoInformacion.Refresh()
            ' DoEvents lets pending messages run so the refreshed label is painted at once.
            Application.DoEvents()
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Stores the entered row in the shared gRenglon. While CargandoGrid is True the tax grids are
    ''' not touched, which avoids a tax lookup for every row as the grid fills. Afterwards the tax
    ''' grids are cleared and refilled for the product id in column 0, provided that id is zero or
    ''' more.
    ''' </summary>
    Private Sub dgvProductos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        '============================================================
        'Objetivo: Obtiene el valor del renglón en el que se cayó.
        'EventHandles: RowEnter.
        'LLama: LimpiarGridsDeImpuestos, MostrarImpuestosDelProducto.
        '============================================================
        gRenglon = e.RowIndex
        If CargandoGrid = False Then
            LimpiarGridsDeImpuestos()
            If (dgvProductos(0, e.RowIndex).Value >= 0) Then
                MostrarImpuestosDelProducto(dgvProductos(0, e.RowIndex).Value)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Ignored while Cargando is True. "MXN" and no selection both fix the rate at "1.00", lock it,
    ''' take it out of the tab order and hide the foreign totals. Any other currency shows the
    ''' foreign totals. In add or edit mode (2 or 3) the rate becomes editable and is reset to
    ''' "1.00"; in other modes it stays locked. Each rate write fires
    ''' CamposAlfanumericos_TextChanged.
    ''' </summary>
    Private Sub cmbMoneda_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMoneda.SelectedIndexChanged
        '============================================================
        'Objetivo: Habilita el tipo de cambio según la moneda seleccionada.
        'EventHandles: SelectedIndexChanged.
        'LLama: MostrarTotalesME.
        '============================================================
        'Depura que tipo de moneda se seleccionó y determina si es
        'nacional o extranjera y asigna el tipo de cambio a utilizar.

        If (Cargando = False) Then
            If (cmbMoneda.SelectedIndex >= 0) Then
                ' The currency picked is the one the payment terms receive (pMonSel).
                pMonSel = cmbMoneda.SelectedValue
                If cmbMoneda.SelectedValue = "MXN" Then
                    tbTipoCambio.Enabled = False
                    tbTipoCambio.Text = "1.00"
                    tbTipoCambio.ReadOnly = True
                    tbTipoCambio.TabStop = False
                    MostrarTotalesME(False)
                Else
                    If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                        tbTipoCambio.Enabled = True
                        tbTipoCambio.Text = "1.00"
                        tbTipoCambio.ReadOnly = False
                        tbTipoCambio.TabStop = True
                        MostrarTotalesME(True)
                    Else
                        tbTipoCambio.Enabled = False
                        tbTipoCambio.ReadOnly = True
                        tbTipoCambio.TabStop = False
                        MostrarTotalesME(True)
                    End If
                End If
            Else
                tbTipoCambio.Enabled = False
                tbTipoCambio.Text = "1.00"
                tbTipoCambio.ReadOnly = True
                tbTipoCambio.TabStop = False
                MostrarTotalesME(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike SelectedIndexChanged there is no Cargando guard, so this also runs while a purchase
    ''' is being loaded. Whenever a currency is selected, the add and clear-all buttons are
    ''' re-evaluated, and VerificaSiActivaLeerXL also runs in add mode.
    ''' </summary>
    Private Sub cmbMoneda_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMoneda.SelectedValueChanged
        '=========================================================================================
        'Objetivo: Si cambia el valor de Moneda, valida que ya se tengan todos los datos para poder capturar el producto.
        'EventHandles: SelectedValueChanged.
        '=========================================================================================
        If (cmbMoneda.SelectedIndex >= 0) Then
            HabilitarBotonAgregaYBorraTodo(VerificaHabilitarBotonAgregaYBorraTodo())
            If (pProcesoDeOperacion = 2) Then
                VerificaSiActivaLeerXL()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ignored while Cargando is True. Type "F" in add or edit mode shows the invoice panel,
    ''' invoice date and UUID box, with a warning when products already exist. Any other type clears
    ''' ViaXML, MDP and FDP in every mode and shows the delivery-note panel in modes 2 and 3. No
    ''' selection hides both panels. The button state is re-evaluated in all three cases.
    ''' </summary>
    Private Sub cmbTipoDeDocumento_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoDeDocumento.SelectedValueChanged
        '============================================================
        'Objetivo: Realiza validacion de los controles dependiendo de la seleccion de tipo de documentos.
        'EventHandles: SelectedValueChanged.
        '============================================================
        If (Cargando = False) Then
            If cmbTipoDeDocumento.SelectedIndex >= 0 Then
                If cmbTipoDeDocumento.SelectedValue = "F" Then
                    If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                        ' Only the message is shown at this point; no product rows are removed in
                        ' this handler.
                        If dgvProductos.Rows.Count > 0 Then
                            MsgBox("Cambiar de cualquier documento a factura obliga borrar los registros que carecen de seleccion de impuestos. Y tendrá que volver a capturarlos.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "POSIBLE RECAPTURA DE PRODUCTOS")
                        End If
                        pnlRemision.Visible = False
                        pnlRemision.Enabled = False
                        pnlFactura.Visible = True
                        pnlFactura.Enabled = True
                        lblFechaFactura.Visible = True
                        dtpFechaFactura.Visible = True
                        dtpFechaFactura.Enabled = True
                        lblUUID.Visible = True
                        mtbUUID.Visible = True
                        mtbUUID.Enabled = True
                        ' In a MaskedTextBox, ">" upper-cases the characters that follow, each "&"
                        ' requires one non-control character, and the hyphens are literals. This
                        ' gives the 8-4-4-4-12 layout of a standard UUID, 36 characters long.
                        mtbUUID.Mask = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"
                    End If
                Else
                    ' With ViaXML False, tbTotalCompraMN_TextChanged takes the exchange rate from
                    ' tbTipoCambio instead of from Comprobante.
                    ViaXML = False
                    MDP = Nothing
                    FDP = Nothing
                    Select Case pProcesoDeOperacion
                        Case 2
                            pnlRemision.Visible = True
                            pnlRemision.Enabled = True
                            ' With automatic numbering the box is disabled and shows the
                            ' placeholder "REMXXXXXX". In either case the text write fires
                            ' CamposAlfanumericos_TextChanged, which in mode 2 reruns
                            ' VerificaSiActivaLeerXL.
                            If RemisionAutonumerica = True Then
                                tbRemision.Enabled = False
                                tbRemision.Text = "REMXXXXXX"
                            Else
                                tbRemision.Enabled = True
                                tbRemision.Text = ""
                            End If
                            pnlFactura.Visible = False
                            pnlFactura.Enabled = False
                            lblFechaFactura.Visible = False
                            dtpFechaFactura.Visible = False
                            dtpFechaFactura.Enabled = False
                            lblUUID.Visible = False
                            mtbUUID.Visible = False
                            mtbUUID.Enabled = False
                            mtbUUID.Mask = ""
                            VerificaSiActivaLeerXL()
                        ' Edit mode leaves the text and enabled state of tbRemision as loaded,
                        ' unlike add mode, which resets them.
                        Case 3
                            pnlRemision.Visible = True
                            pnlRemision.Enabled = True
                            pnlFactura.Visible = False
                            pnlFactura.Enabled = False
                            lblFechaFactura.Visible = False
                            dtpFechaFactura.Visible = False
                            dtpFechaFactura.Enabled = False
                            lblUUID.Visible = False
                            mtbUUID.Visible = False
                            mtbUUID.Enabled = False
                            mtbUUID.Mask = ""
                    End Select
                End If
            Else
                ' With no document type selected, neither panel is shown, so neither a delivery
                ' note nor an invoice number can be typed.
                pnlRemision.Visible = False
                pnlRemision.Enabled = False
                pnlFactura.Visible = False
                pnlFactura.Enabled = False
                lblFechaFactura.Visible = False
                dtpFechaFactura.Visible = False
                dtpFechaFactura.Enabled = False
                lblUUID.Visible = False
                mtbUUID.Visible = False
                mtbUUID.Enabled = False
                mtbUUID.Mask = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"
            End If
            HabilitarBotonAgregaYBorraTodo(VerificaHabilitarBotonAgregaYBorraTodo())
        End If
    End Sub

    ''' <summary>
    ''' Every listed box first re-evaluates the add and clear-all buttons. A change in tbRemision
    ''' reruns VerificaSiActivaLeerXL in add mode. A change in tbTotalSurtido outside loading
    ''' recomputes its national value as amount times rate, for example 1,500 × 18.5 = 27,750.00,
    ''' before the same add-mode check.
    ''' </summary>
    Private Sub CamposAlfanumericos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTipoCambio.TextChanged, tbTotalSurtido.TextChanged, tbNombreProveedor.TextChanged, tbRemision.TextChanged, tbSFactura.TextChanged, tbNFactura.TextChanged
        HabilitarBotonAgregaYBorraTodo(VerificaHabilitarBotonAgregaYBorraTodo())
        '============================================================
        'Objetivo: Verifica la habilitación de botones y calcula el total surtido en MN.
        'EventHandles: TextChanged.
        '============================================================

        Select Case sender.Name
            Case "tbRemision"
                If (pProcesoDeOperacion = 2) Then
                    VerificaSiActivaLeerXL()
                End If
            Case "tbTipoCambio"
                ' The rate shown or typed is the one the payment terms receive (pTdCSel).
                If IsNumeric(tbTipoCambio.Text) Then pTdCSel = CDec(tbTipoCambio.Text)
            Case "tbTotalSurtido"
                If Cargando = False Then
                    Dim tc, ts, tsMN As Decimal
                    ' The rate defaults to 1 here, not 0 as in the other handlers, so a
                    ' non-numeric rate leaves the national value equal to the foreign one.
                    tc = 1
                    ts = 0
                    tsMN = 0
                    If (IsNumeric(tbTipoCambio.Text) = True) Then
                        tc = CDec(tbTipoCambio.Text)
                    End If

                    If (IsNumeric(tbTotalSurtido.Text) = True) Then
                        ts = CDec(tbTotalSurtido.Text)
                    End If

                    tsMN = ts * tc
                    tbTotalSurtidoMN.Text = Format(tsMN, "###,###,###,##0.00####")
                End If
                If (pProcesoDeOperacion = 2) Then
                    VerificaSiActivaLeerXL()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Runs on every keystroke and again when CamposGenerales_LostFocus reformats the box, so the
    ''' total always follows the freight text.
    ''' </summary>
    Private Sub tbFlete_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFlete.TextChanged
        '============================================================
        'Objetivo: Recalcula el total de la compra.
        'EventHandles: TextChanged.
        '============================================================
        CalcularTotalCompra()
    End Sub

    ''' <summary>
    ''' Applies the percentage to the products' totals when Cargando is False. CalculaValorDescuento
    ''' fills the foreign and national discounts, which are then subtracted from their subtotals.
    ''' Transferred taxes are cut by the same percentage only when positive. Retained taxes are
    ''' written back unchanged and left out of the total, which is subtotal plus transferred tax. If
    ''' the call leaves 100 on a 1,000 subtotal at 10% with 160 tax, the tax becomes 144 and the
    ''' total 1,044.
    ''' </summary>
    Private Sub tbPorcDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPorcDescuento.TextChanged
        '============================================================
        'Objetivo: Aplica el porcentaje de descuento a subtotales, impuestos y totales.
        'EventHandles: TextChanged.
        '============================================================
        If (Cargando = False) Then
            ' The totals are summed again from the products, so the percentage applies to the
            ' figures before any discount, not to those a previous change already discounted.
            SumarizaDetalleDeProductos(dgvProductos)
            Dim TipoDeCambio As Decimal = 0
            Dim ImporteSinDTo As Decimal = 0
            Dim ImporteSinDToMN As Decimal = 0
            Dim PorcDTo As Decimal = 0
            Dim Descto As Decimal = 0
            Dim DesctoMN As Decimal = 0
            Dim ImpRet As Decimal = 0
            Dim ImpRetMN As Decimal = 0
            Dim ImpTra As Decimal = 0
            Dim ImpTraMN As Decimal = 0

            If (IsNumeric(tbTipoCambio.Text) = True) Then
                TipoDeCambio = CDec(tbTipoCambio.Text)
            End If
            If (IsNumeric(tbSubTotal.Text) = True) Then
                ImporteSinDTo = CDec(tbSubTotal.Text)
            End If
            If (IsNumeric(tbSubTotalMN.Text) = True) Then
                ImporteSinDToMN = CDec(tbSubTotalMN.Text)
            End If
            If (IsNumeric(tbPorcDescuento.Text) = True) Then
                PorcDTo = CDec(tbPorcDescuento.Text)
            End If
            If (IsNumeric(tbDescuento.Text) = True) Then
                Descto = CDec(tbDescuento.Text)
            End If
            If (IsNumeric(tbDescuentoMN.Text) = True) Then
                DesctoMN = CDec(tbDescuentoMN.Text)
            End If
            If (IsNumeric(tbTotalImpRet.Text) = True) Then
                ImpRet = CDec(tbTotalImpRet.Text)
            End If
            If (IsNumeric(tbTotalImpRetMN.Text) = True) Then
                ImpRetMN = CDec(tbTotalImpRetMN.Text)
            End If
            If (IsNumeric(tbTotalImpTra.Text) = True) Then
                ImpTra = CDec(tbTotalImpTra.Text)
            End If
            If (IsNumeric(tbTotalImpTraMN.Text) = True) Then
                ImpTraMN = CDec(tbTotalImpTraMN.Text)
            End If

            CalculaValorDescuento(ImporteSinDTo, PorcDTo, Descto)
            tbDescuento.Text = Format(Descto, "###,###,###,##0.00####")
            ImporteSinDTo -= Descto
            CalculaValorDescuento(ImporteSinDToMN, PorcDTo, DesctoMN)
            tbDescuentoMN.Text = Format(DesctoMN, "###,###,###,##0.00####")
            ImporteSinDToMN -= DesctoMN

            If (ImpTra > 0) Then
                ImpTra -= (ImpTra * (PorcDTo / 100))
                ImpTraMN -= (ImpTraMN * (PorcDTo / 100))
            End If

            tbSubTotal.Text = Format(ImporteSinDTo, "###,###,###,##0.00####")
            tbSubTotalMN.Text = Format(ImporteSinDToMN, "###,###,###,##0.00####")
            tbTotalImpRet.Text = Format(ImpRet, "###,###,###,##0.00####")
            tbTotalImpRetMN.Text = Format(ImpRetMN, "###,###,###,##0.00####")
            tbTotalImpTra.Text = Format(ImpTra, "###,###,###,##0.00####")
            tbTotalImpTraMN.Text = Format(ImpTraMN, "###,###,###,##0.00####")
            ' Writing tbTotalCompra.Text fires tbTotalCompraMN_TextChanged, which runs the
            ' currency conversion for the new total.
            tbTotalCompra.Text = Format(ImporteSinDTo + ImpTra, "###,###,###,##0.00####")
            tbTotalCompraMN.Text = Format(ImporteSinDToMN + ImpTraMN, "###,###,###,##0.00####")
            ' This write fires CamposAlfanumericos_TextChanged, which computes its own national
            ' surtido. The next line overwrites that value with the national purchase total, so
            ' this order must be kept.
            tbTotalSurtido.Text = tbTotalCompra.Text
            tbTotalSurtidoMN.Text = tbTotalCompraMN.Text
        End If
    End Sub


    ''' <summary>
    ''' pProveedor changes only when the text is numeric, so clearing or mistyping the box keeps the
    ''' previous supplier number. In add mode every change also reruns VerificaSiActivaLeerXL.
    ''' </summary>
    Private Sub tbProveedor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProveedor.TextChanged
        '============================================================
        'Objetivo: Toma el número de proveedor capturado en este control.
        'EventHandles: TextChanged.
        '============================================================
        If (IsNumeric(tbProveedor.Text) = True) Then
            pProveedor = CInt(tbProveedor.Text)
        End If
        If (pProcesoDeOperacion = 2) Then
            VerificaSiActivaLeerXL()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name this handles tbTotalCompra.TextChanged. The rate comes from Comprobante
    ''' when the data came via XML: 1.0 when its Moneda equals pMON or the document is not "F",
    ''' otherwise its TipoCambio. Without XML the rate comes from tbTipoCambio, or 0 if that is
    ''' non-numeric. Nothing happens unless the total is above zero.
    ''' </summary>
    Private Sub tbTotalCompraMN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTotalCompra.TextChanged
        '============================================================
        'Objetivo: Si realizan cambios en el valor de la compra, realiza los calculos del valor de la compra.
        'EventHandles: TextChanged.
        '============================================================
        If Cargando = False Then
            Dim tc, tcMN As Decimal
            tc = 0
            tcMN = 0

            If (ViaXML = True) Then
                If (cmbTipoDeDocumento.SelectedValue = "F") Then
                    If Comprobante.Moneda = pMON Then
                        tc = 1.0
                    Else
                        tc = CDec(Comprobante.TipoCambio)
                    End If
                Else
                    tc = 1
                End If
            Else
                If (IsNumeric(tbTipoCambio.Text) = True) Then
                    tc = CDec(tbTipoCambio.Text)
                End If
            End If

            If (IsNumeric(tbTotalCompra.Text) = True) Then
                tcMN = CDec(tbTotalCompra.Text)
            End If


            If (tcMN > 0) Then
                ' The rate picks the operator passed to ConvertirMEaMN: above 1 gives "/", for
                ' example 18.5; exactly 1 gives "=" and hides the foreign totals; below 1 gives
                ' "*", for example 0.05. A rate of 0 also takes the "*" branch.
                If (tc > 1) Then
                    ConvertirMEaMN("/", tc)
                    MostrarTotalesME(True)
                Else
                    If (tc = 1) Then
                        ConvertirMEaMN("=", tc)
                        MostrarTotalesME(False)
                    Else
                        If (tc < 1) Then
                            ConvertirMEaMN("*", tc)
                            MostrarTotalesME(True)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the supplier name only while the name box is empty. Once a name is shown, typing
    ''' another number does not refresh it here. RFC, RegimenFiscal and PersonaFoM are passed along
    ''' with the number. A number of zero or less, or non-numeric text, clears the name. e.Cancel is
    ''' never set, so focus always leaves the box.
    ''' </summary>
    Private Sub tbProveedor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbProveedor.Validating
        '============================================================
        'Objetivo: Valida que el valor que se ingresa en el control, sea diferente a vacio para realizar la busqueda del proveedor en la tabla.
        'EventHandles: Validating.
        '============================================================
        If IsNumeric(tbProveedor.Text) Then
            Dim ProveedorTemp As Integer = 0
            If IsNumeric(tbProveedor.Text) Then
                ProveedorTemp = CInt(tbProveedor.Text)
            End If
            If tbNombreProveedor.Text.Trim.Length = 0 Then
                If ProveedorTemp > 0 Then
                    tbNombreProveedor.Text = mdlProcesosGenerales.BuscarNombreDelProveedor(pBaseDeDatos, pServidor, ProveedorTemp, RFC, RegimenFiscal, PersonaFoM)
                Else
                    tbNombreProveedor.Text = ""
                End If
            End If
        Else
            tbNombreProveedor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Stores whether rbtnImpuestosIncluidos is checked under "IMPINC" in section "COM" of
    ''' application "AVI7". It runs every time CerrarElControl is raised, including from Load when
    ''' the base information is missing. SaveSetting writes the Boolean as its string form.
    ''' </summary>
    Private Sub ucCompraIndividual_CerrarElControl() Handles Me.CerrarElControl
        Dim InclImp As Boolean = False
        If rbtnImpuestosIncluidos.Checked Then
            InclImp = True
        Else
            InclImp = False
        End If
        SaveSetting("AVI7", "COM", "IMPINC", InclImp)
    End Sub

#End Region


End Class
