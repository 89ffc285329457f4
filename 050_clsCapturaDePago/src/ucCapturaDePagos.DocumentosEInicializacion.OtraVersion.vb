' Runs the payment-capture control: it builds the payment tabs from the sale currency and the
' chosen payment method, records individual payment documents in a grid, and computes voucher
' commissions. InicializarElFormulario is the entry point: it loads the default currency, binds
' the combos from tables in pDGyCP, clears every field and shows the initial tabs. After that, the
' combo handlers swap tab pages and control the register button according to the credit terms. The
' Cargando flag, which LimpiarCampos clears, gates the payment-method handler. Documents added to
' dgvDocumentos are later read by BuscarDocumentoDeMayorValor, using the same column positions.
Imports System.Data.OleDb '<<<================== NO OLVIDAR PONER ESTA LIBRERÍA EN EL CÓDIGO
Imports clsCapturaDePago.clsProcGenerales
Imports clsCapturaDePago.clsImprimirNotaDeCredito

Partial Public Class ucCapturaDePagos
    Inherits UserControl

#Region "Definición de Eventos que trasladan información entre el módulo de pagos y el que debe recibirla"

#End Region

#Region "Definiciones del Control"

#End Region

#Region "Métodos"

#Region "Procedimientos"

    ''' <summary>
    ''' Rebuilds the payment tabs whenever the payment method changes, but only while Cargando is
    ''' False, so selection changes raised while combos are being bound are ignored.
    ''' </summary>
    Private Sub cmbMetodoDePago_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMetodoDePago.SelectedValueChanged
        If Cargando = False Then
            ' Every tab is removed first and only the pages allowed for the new method are added
            ' back. Any previously visible page disappears even if the method is unchanged.
            tcFormasDePago.TabPages.Clear()
            Select Case cmbMetodoDePago.SelectedValue
                Case "PUE"
                    ' The national-currency tab is offered only when the sale is in the national
                    ' currency; otherwise focus goes to the other-forms tab instead.
                    If pMonedaVenta = pMonedaNacional Then
                        tcFormasDePago.TabPages.Add(tpMonedaNacional)
                    End If
                    tcFormasDePago.TabPages.Add(tpVales)
                    tcFormasDePago.TabPages.Add(tpNotasDeCredito)
                    tcFormasDePago.TabPages.Add(tpOtrasFormasDePago)
                    If pMonedaVenta = pMonedaNacional Then
                        tcFormasDePago.SelectedTab = tpMonedaNacional
                        tbImporteMN.Select()
                        tbImporteMN.Focus()
                    Else
                        tcFormasDePago.SelectedTab = tpOtrasFormasDePago
                        cmbFormaDePago.Select()
                        cmbFormaDePago.Focus()
                    End If
                    ' Switching to this method turns credit off, which also resets the period and
                    ' the number of payments and re-evaluates the register button.
                    HabilitarCreditoLocal(False)
                Case "PPD"
                    ' Instalment sales need a customer number. The tab pages were already cleared
                    ' above, so leaving here leaves the tab control with no pages.
                    If pCliente = 0 Then
                        MsgBox("Para pagos en parcialidades la venta requiere un número de cliente.", vbOKOnly + vbExclamation, "NÚMERO DE CLIENTE NO ESPECIFICADO")
                        Exit Sub
                    End If
                    tcFormasDePago.TabPages.Add(tpCreditoLocal)
                    tcFormasDePago.TabPages.Add(tpACuentaDeTerceros)
                    tcFormasDePago.SelectedTab = tpCreditoLocal
                    cmbMonedaD.Select()
                    cmbMonedaD.Focus()
                    ' Enabling credit selects the first period, which can raise the period handler
                    ' and load EquivalenciaEnDias before the count below is computed.
                    HabilitarCreditoLocal(True)
                    Dim CantidadDePagos As Decimal = 0
                    dgvPagos.Visible = True
                    ' The formatted date string is converted back to a Date, so the start date
                    ' becomes today at midnight.
                    dtpAPartirDe.Value = Format(Now, "yyyy-MM-dd")
                    CantidadDePagos = CalcularCantidadDePagos(nudNumeroDePagos.Value, SaldoACredito, dtpAPartirDe.Value, EquivalenciaEnDias)
                    ' A positive result from CalcularCantidadDePagos always enables registering.
                    ' Otherwise ValidarSiHabilitaBotonRegistrar decides.
                    If CantidadDePagos > 0 Then
                        btnRegistrar.Enabled = True
                    Else
                        If ValidarSiHabilitaBotonRegistrar() = True Then
                            btnRegistrar.Enabled = True
                        Else
                            btnRegistrar.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' When a credit period is chosen, loads its length in days from the PDT table into
    ''' EquivalenciaEnDias, which the payment-method handler also uses. It then recomputes the
    ''' payment schedule inputs.
    ''' </summary>
    Private Sub cmbPeriodosDeTiempo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbPeriodosDeTiempo.SelectedValueChanged
        Try
            If cmbPeriodosDeTiempo.SelectedIndex >= 0 Then
                Dim DPDT() As DataRow
                If pDGyCP.Tables.Contains("PDT") Then
                    ' The filter is built by concatenating the selected value into a quoted
                    ' literal. A value containing a quote makes Select throw, and the Catch below
                    ' swallows the error.
                    DPDT = pDGyCP.Tables("PDT").Select("Periodo = '" & cmbPeriodosDeTiempo.SelectedValue & "'")
                    ' If no PDT row matches, EquivalenciaEnDias keeps whatever value it had
                    ' before.
                    If DPDT.Length > 0 Then
                        EquivalenciaEnDias = DPDT(0).Item("EquivalenciaEnDias")
                    End If
                End If
                ' Enabling the payment count is done here rather than in HabilitarCreditoLocal, so
                ' the count stays disabled until a period has been selected.
                nudNumeroDePagos.Enabled = True
                Dim CantidadDePagos As Decimal = 0
                dgvPagos.Visible = True
                dtpAPartirDe.Value = Format(Now, "yyyy-MM-dd")
                ' This call passes the balance as the text of tbSaldoACredito, while the
                ' payment-method handler passes SaldoACredito.
                CantidadDePagos = CalcularCantidadDePagos(nudNumeroDePagos.Value, tbSaldoACredito.Text, dtpAPartirDe.Value, EquivalenciaEnDias)
                If CantidadDePagos > 0 Then
                    btnRegistrar.Enabled = True
                Else
                    If ValidarSiHabilitaBotonRegistrar() = True Then
                        btnRegistrar.Enabled = True
                    Else
                        btnRegistrar.Enabled = False
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Validates the current payment document entry and appends it as one row of dgvDocumentos. The
    ''' row holds the date-time, form, currency, rate, value, national-currency value, number, and,
    ''' for SPEI, the bank data. Afterwards the entry fields are reset for the next document.
    ''' </summary>
    Private Sub btnIngresarDocumentoClick()
        Dim RegPSAT As OleDbDataReader = Nothing
        Dim RegTdeM As OleDbDataReader = Nothing
        ' Dato(18) has 19 empty elements and serves only as the initial contents of the new grid
        ' row, which is filled cell by cell below.
        Dim Dato(18) As String
        Dim fila As Integer = 0
        Dim CFDP As String = ""
        Dim FDP As String = ""
        Dim Descr As String = ""
        Dim MON As String = ""
        Dim TCam As Decimal = 0.00
        Dim TDec As Integer = 0
        Dim TV As Integer = 0
        Dim fila1 As Integer = 0
        Dim NumOp As Decimal = 0.00
        Dim NDec As Decimal = 0.00
        Dim SNDec As Decimal = 0.00
        Dim SValo As Decimal = 0.00
        Dim TotDo As Decimal = 0.00

        If cmbFormaDePago.SelectedIndex < 0 Then
            MsgBox("Debe especificar la forma de pago en la que se realiza el pago", vbExclamation + vbOKOnly, "FORMA DE PAGO")
            Exit Sub
        Else
            FDP = cmbFormaDePago.SelectedValue
            Descr = cmbFormaDePago.Text.Trim
        End If
        If cmbMonedaD.SelectedIndex < 0 Then
            MsgBox("Debe especificar el tipo de moneda en la que se realiza el pago", vbExclamation + vbOKOnly, "MONEDA")
            Exit Sub
        Else
            MON = cmbMonedaD.SelectedValue
        End If
        ' The exchange rate must be numeric and non-zero. A value of 0 is rejected with the same
        ' message as non-numeric text.
        If IsNumeric(tbTipoCambio.Text) = True Then
            If tbTipoCambio.Text = 0 Then
                MsgBox("Debe especificar el tipo de cambio para la moneda en la que se realiza el pago", vbExclamation + vbOKOnly, "TIPO DE CAMBIO")
                Exit Sub
            Else
                TCam = tbTipoCambio.Text
            End If
        Else
            MsgBox("Debe especificar el tipo de cambio para la moneda en la que se realiza el pago", vbExclamation + vbOKOnly, "TIPO DE CAMBIO")
            Exit Sub
        End If
        If tbNumeroDeDocumento.Text.Trim = "" Then
            ' A reference number is mandatory for every form of payment except "01".
            If Not cmbFormaDePago.SelectedValue = "01" Then
                MsgBox("Expresar el número de cheque, número de autorización, número de referencia, CLAVE DE RASTREO en caso de ser SPEI, línea de captura o algún número de referencia análogo que identifique la operación que ampara el pago efectuado.", vbExclamation + vbOKOnly, "NUMERO DE DOCUMENTO NO ESPECIFICADO")
                tbNumeroDeDocumento.Focus()
                tbNumeroDeDocumento.Select()
                Exit Sub
            End If
        End If
        ' Non-numeric text leaves NumOp at 0, so it is reported as a missing value rather than
        ' raising an error.
        If IsNumeric(tbValor.Text) Then : NumOp = tbValor.Text : End If
        If NumOp = 0 Then
            MsgBox("Indique el valor del documento.", vbExclamation + vbOKOnly, "VALOR DEL DOCUMENTO NO ESPECIFICADO")
            tbValor.Focus()
            Application.DoEvents()
            Exit Sub
        Else
            ' A currency different from the sale's only asks for confirmation. The default button
            ' is No, so pressing Enter cancels.
            If tbMoneda.Text.Trim <> cmbMonedaD.SelectedValue.ToString.Trim Then
                If MsgBox("La venta se realizó en [" & tbMoneda.Text.Trim & "] y el pago se procesa en [" & cmbMonedaD.SelectedValue.ToString.Trim & "] es correcto...?", vbCritical + vbYesNo + vbDefaultButton2, "DIFERENTE TIPO DE MONEDA") = vbNo Then
                    Exit Sub
                End If
            End If
        End If
        ' Duplicates are detected by comparing the trimmed number with column 7 of each row. For
        ' example, two entries without a number both store "" and the second is rejected.
        For fila = 0 To dgvDocumentos.Rows.Count - 1
            If dgvDocumentos.Item(7, fila).Value = tbNumeroDeDocumento.Text.Trim Then
                MsgBox("El numero de documento ya esta registrado en esta operación", vbExclamation + vbOKOnly, "DOCUMENTO DUPLICADO")
                Exit Sub
            End If
        Next fila
        dgvDocumentos.Rows.Add(Dato)
        ' The row just added is assumed to be the last one in the grid, and all cells below are
        ' written by position.
        fila1 = dgvDocumentos.Rows.Count - 1
        ' For SPEI entries, the date, time and bank columns 8–16 come from class-level fields, not
        ' from the date pickers. Apart from that, they take the same form, currency and amount
        ' values as other entries.
        If SPEI Then
            ' Column 0 always has the form date "T" time; for example, 2024-03-05 and 14:07:09
            ' give 2024-03-05T14:07:09.
            dgvDocumentos.Item(0, fila1).Value = FechaOperacion.trim & "T" & HoraOperacion.trim
            dgvDocumentos.Item(1, fila1).Value = cmbFormaDePago.SelectedValue
            dgvDocumentos.Item(2, fila1).Value = cmbFormaDePago.Text.Trim
            dgvDocumentos.Item(3, fila1).Value = cmbMonedaD.SelectedValue
            dgvDocumentos.Item(4, fila1).Value = TCam
            dgvDocumentos.Item(5, fila1).Value = CDec(tbValor.Text)
            dgvDocumentos.Item(6, fila1).Value = CDec(tbValorMN.Text)
            dgvDocumentos.Item(7, fila1).Value = tbNumeroDeDocumento.Text.Trim

            dgvDocumentos.Item(8, fila1).Value = ERFC
            dgvDocumentos.Item(9, fila1).Value = ENombre
            dgvDocumentos.Item(10, fila1).Value = ECuenta
            dgvDocumentos.Item(11, fila1).Value = RRFC
            dgvDocumentos.Item(12, fila1).Value = RCuenta
            dgvDocumentos.Item(13, fila1).Value = TipoCadPago
            dgvDocumentos.Item(14, fila1).Value = CertPago
            dgvDocumentos.Item(15, fila1).Value = CadPago
            dgvDocumentos.Item(16, fila1).Value = SelloPago
            dgvDocumentos.Item(17, fila1).Value = ""

        Else
            dgvDocumentos.Item(0, fila1).Value = Format(dtpFechaDePago.Value, "yyyy-MM-dd") & "T" & Format(dtpHoraDePago.Value, "HH:mm:ss")
            dgvDocumentos.Item(1, fila1).Value = FDP
            dgvDocumentos.Item(2, fila1).Value = Descr
            dgvDocumentos.Item(3, fila1).Value = MON
            dgvDocumentos.Item(4, fila1).Value = TCam
            dgvDocumentos.Item(5, fila1).Value = CDec(tbValor.Text)
            dgvDocumentos.Item(6, fila1).Value = CDec(tbValorMN.Text)
            dgvDocumentos.Item(7, fila1).Value = tbNumeroDeDocumento.Text.Trim

            ' Non-SPEI rows leave the bank columns empty.
            dgvDocumentos.Item(8, fila1).Value = Nothing
            dgvDocumentos.Item(9, fila1).Value = Nothing
            dgvDocumentos.Item(10, fila1).Value = Nothing
            dgvDocumentos.Item(11, fila1).Value = Nothing
            dgvDocumentos.Item(12, fila1).Value = Nothing
            dgvDocumentos.Item(13, fila1).Value = Nothing
            dgvDocumentos.Item(14, fila1).Value = Nothing
            dgvDocumentos.Item(15, fila1).Value = Nothing
            dgvDocumentos.Item(16, fila1).Value = Nothing
            dgvDocumentos.Item(17, fila1).Value = ""
        End If

        ' The totals routines are called only after the row is fully written, so they see its
        ' values.
        SumarizarValoresDelGridDeDocumentos()
        SumaTodo()
        tbValor.Text = "0.00"
        tbValorMN.Text = "0.00"
        tbNumeroDeDocumento.Text = ""
        ' Both sets of bank controls are hidden again, so the next document starts without them.
        HabilitarControlesBancarizados1(False)
        HabilitarControlesBancarizados2(False)
        dgvDocumentos.AutoResizeColumns()
        ' Scrolls to the newly added last row.
        dgvDocumentos.FirstDisplayedScrollingRowIndex = dgvDocumentos.Rows.Count - 1

        cmbFormaDePago.Select()
        cmbFormaDePago.Focus()

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Dispatches registration by document type: "I" validates and registers a payment by income,
    ''' and "P" validates and processes payments by instalment. Any other type does nothing.
    ''' </summary>
    Private Sub btnRegistrarClick()
        If pTipoDeDocumento = "I" Then
            If ValidarInformacionPorIngreso() Then
                RegistrarPagoPorIngreso()
            End If
        ElseIf pTipoDeDocumento = "P" Then
            If ValidarInformacionPorAbono() Then
                ProcesarPagosPorAbono()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns, through its ByRef arguments, the form of payment and the national-currency value of
    ''' the row with the largest column-6 value. For example, values 100, 250 and 250 return the
    ''' form of the first 250 row, because only a strictly greater value replaces the current best.
    ''' </summary>
    Private Sub BuscarDocumentoDeMayorValor(ByRef FDP As String, ByRef VALMA As Decimal)
        Dim FDPM As String = ""
        Dim TDC As Decimal = 0
        Dim VAL As Decimal = 0
        ' With no rows, or if no value exceeds 0, FDP comes back as "" and VALMA as 0.
        If dgvDocumentos.Rows.Count > 0 Then
            For Each Row As DataGridViewRow In dgvDocumentos.Rows
                If Row.Cells(6).Value > VAL Then
                    FDPM = Row.Cells(1).Value
                    TDC = Row.Cells(5).Value
                    VAL = Row.Cells(6).Value
                End If
            Next
        End If
        FDP = FDPM
        VALMA = VAL
    End Sub

    ''' <summary>
    ''' Computes the voucher commission as amount × percentage ÷ 100 and the accepted amount as the
    ''' remainder. For example, 1,000.00 at 3 gives 30.00 commission and 970.00 accepted.
    ''' </summary>
    Private Sub CalcularComisionPorVales()
        Dim iev As Decimal = 0.00
        Dim cpv As Decimal = 0.00
        Dim ppv As Decimal = 0.00
        Dim tcpv As Decimal = 0.00
        Dim TVAL As Decimal = 0.00

        ' Non-numeric amount or percentage text counts as 0 instead of raising an error.
        If IsNumeric(tbImporteEnVales.Text) Then
            iev = CDec(tbImporteEnVales.Text)
        End If
        If IsNumeric(tbPorcentajePorVales.Text) Then
            ppv = CDec(tbPorcentajePorVales.Text)
        End If
        ' A zero or negative percentage charges no commission, so the full amount is accepted.
        If ppv > 0 Then
            tcpv = iev * (ppv / 100)
        Else
            tcpv = 0
        End If
        TVAL = iev - tcpv
        tbComisionPorVales.Text = Format(tcpv, "###,###,##0.00")
        tbValesAceptadosMN.Text = Format(TVAL, "###,###,##0.00")

    End Sub

    ''' <summary>
    ''' Toggles the note-of-credit search button. It is called with False after each document is
    ''' added.
    ''' </summary>
    Private Sub HabilitarControlesBancarizados1(Habilitar As Boolean)
        btnBuscarNDC.Enabled = Habilitar
    End Sub
    ''' <summary>
    ''' Shows or hides, and enables or disables, the CEP reading controls together.
    ''' </summary>
    Private Sub HabilitarControlesBancarizados2(Habilitar As Boolean)
        garveVex.Visible = Habilitar
        garveVex.Enabled = Habilitar
        btnLeerCEP.Visible = Habilitar
        btnLeerCEP.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Turns the local-credit inputs on or off. Each branch swallows its own exceptions, so a
    ''' failing assignment stops the remaining steps of that branch without any message.
    ''' </summary>
    Private Sub HabilitarCreditoLocal(Habilitar As Boolean)
        If Habilitar Then
            Try
                lblVentaACredito.Visible = True
                cmbPeriodosDeTiempo.Enabled = Habilitar
                ' Selecting index 0 needs at least one period in the bound PDT table; with none,
                ' the resulting exception ends this branch.
                cmbPeriodosDeTiempo.SelectedIndex = 0
                nudNumeroDePagos.Value = 1
                tbObservaciones.Enabled = Habilitar
                btnRegistrar.Enabled = True
                cmbPeriodosDeTiempo.Select()
                cmbPeriodosDeTiempo.Focus()
            Catch ex As Exception
            End Try
        Else
            Try
                lblVentaACredito.Visible = False
                cmbPeriodosDeTiempo.Enabled = Habilitar
                ' Clearing the period and setting the count to 0 removes the credit terms, then
                ' the register button is decided by ValidarSiHabilitaBotonRegistrar.
                cmbPeriodosDeTiempo.SelectedIndex = -1
                nudNumeroDePagos.Enabled = Habilitar
                nudNumeroDePagos.Value = 0
                tbObservaciones.Enabled = Habilitar
                If ValidarSiHabilitaBotonRegistrar() = True Then
                    btnRegistrar.Enabled = True
                Else
                    btnRegistrar.Enabled = False
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds or removes the on-behalf-of-third-parties tab and toggles its RFC, name and regime
    ''' inputs. The input toggling runs even if the tab operation fails.
    ''' </summary>
    Private Sub HabilitarACuentaDeTerceros(Habilitar As Boolean)
        If Habilitar Then
            Try
                tcFormasDePago.TabPages.Add(tpACuentaDeTerceros)
                ' Enabling by position assumes the added page lands at index 5; with fewer pages,
                ' the exception is swallowed.
                tcFormasDePago.TabPages(5).Enabled = Habilitar
            Catch ex As Exception
            End Try
        Else
            Try
                tpACuentaDeTerceros.Enabled = Habilitar
                tcFormasDePago.TabPages.Remove(tpACuentaDeTerceros)
            Catch ex As Exception
            End Try
        End If
        tbRFCACT.Enabled = Habilitar
        btnValidarRFCACT.Enabled = Habilitar
        tbNombreACT.Enabled = Habilitar
        btnRegimenACT.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Resets the control for a new sale. The default currency is read first because LlenarCombos
    ''' needs pMON to preselect the currency combo.
    ''' </summary>
    Public Sub InicializarElFormulario()
        ObtenerTipoDeMonedaPredeterminado()
        tbMoneda.Text = pMonedaVenta

        ' LlenarCombos runs before LimpiarCampos clears Cargando, so binding-raised selection
        ' events reach the payment-method handler only if Cargando was already False.
        LlenarCombos()
        LimpiarCampos()
        tcFormasDePago.TabPages.Clear()

        ' The vouchers tab is shown here only for national-currency sales, whereas the PUE handler
        ' adds it for any currency.
        If pMonedaVenta = pMonedaNacional Then
            tcFormasDePago.TabPages.Add(tpMonedaNacional)
            tcFormasDePago.TabPages.Add(tpVales)
        End If
        tcFormasDePago.TabPages.Add(tpNotasDeCredito)
        tcFormasDePago.TabPages.Add(tpOtrasFormasDePago)
        If pMonedaVenta = pMonedaNacional Then
            tcFormasDePago.SelectedTab = tpMonedaNacional
            tbImporteMN.Select()
            tbImporteMN.Focus()
        Else
            tcFormasDePago.SelectedTab = tpOtrasFormasDePago
            cmbFormaDePago.Select()
            cmbFormaDePago.Focus()
        End If
        tcFormasDePago.Refresh()

    End Sub

    ''' <summary>
    ''' Binds the payment-method, form-of-payment, currency and period combos from tables in pDGyCP.
    ''' A combo is skipped when its table is absent or empty.
    ''' </summary>
    Private Sub LlenarCombos()
        Dim TablaAux As New DataTable("TCPSAT")
        TablaAux.Columns.Add("TipoCadena", Type.GetType("System.String"))
        TablaAux.Columns.Add("Descripcion", Type.GetType("System.String"))
        Dim FilaAux As DataRow = TablaAux.NewRow
        FilaAux.Item("TipoCadena") = "01"
        FilaAux.Item("Descripcion") = "SPEI"
        TablaAux.Rows.Add(FilaAux)

        If pDGyCP.Tables.Contains("MdePSAT") Then
            If pDGyCP.Tables("MdePSAT").Rows.Count > 0 Then
                cmbMetodoDePago.DataSource = pDGyCP.Tables("MdePSAT")
                cmbMetodoDePago.ValueMember = "MetodoDePago"
                cmbMetodoDePago.DisplayMember = "Descripcion"
            End If
        End If
        If pDGyCP.Tables.Contains("FdePSAT") Then
            If pDGyCP.Tables("FdePSAT").Rows.Count > 0 Then
                Dim TFSAT As DataTable = Nothing
                Dim DFSAT() As DataRow = Nothing
                TFSAT = pDGyCP.Tables("FdePSAT").Clone
                ' Only rows marked Seleccionable are copied into a clone, so the form combo offers
                ' a filtered list without altering the shared table.
                DFSAT = pDGyCP.Tables("FdePSAT").Select("Seleccionable = 'True'")
                For Each Fila As DataRow In DFSAT
                    TFSAT.ImportRow(Fila)
                Next
                If TFSAT.Rows.Count > 0 Then
                    cmbFormaDePago.DataSource = TFSAT
                    cmbFormaDePago.ValueMember = "FormaDePago"
                    cmbFormaDePago.DisplayMember = "Descripcion"
                End If
            End If
        End If
        ' The currency combo is filled only once; later calls keep its existing list and
        ' selection.
        If cmbMonedaD.Items.Count = 0 Then
            If pDGyCP.Tables.Contains("TdeMSAT") Then
                If pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
                    ' LLenarComboDeMonedas reads cmbFormaDePago.SelectedValue directly to choose
                    ' the currency list.
                    LLenarComboDeMonedas(cmbFormaDePago.SelectedValue)
                End If
            End If
        End If
        If pDGyCP.Tables.Contains("PDT") Then
            If pDGyCP.Tables("PDT").Rows.Count > 0 Then
                cmbPeriodosDeTiempo.DataSource = pDGyCP.Tables("PDT")
                cmbPeriodosDeTiempo.ValueMember = "Periodo"
                cmbPeriodosDeTiempo.DisplayMember = "Descripcion"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every entry field and grid and resets the SPEI and Bancarizado flags, so the next
    ''' document goes through the non-SPEI branch. It finishes by setting Cargando to False, which
    ''' re-enables the payment-method handler.
    ''' </summary>
    Private Sub LimpiarCampos()
        Dim DRN As DataRow = Nothing
        Dim DRT As DataRow = Nothing
        Bancarizado = 0
        SPEI = False

        lblVentaACredito.Visible = False

        tbImporteMN.Text = "0.00"
        tbImporteEnVales.Text = "0.00"
        tbValesAceptadosMN.Text = "0.00"
        tbComisionPorVales.Text = "0.00"
        tbSumaNDCMN.Text = 0

        dgvNotasDeCredito.DataSource = Nothing
        dgvNotasDeCredito.Rows.Clear()

        tbNumeroDeDocumento.Text = ""
        tbValor.Text = "0.00"
        tbValorMN.Text = "0.00"

        dgvDocumentos.Rows.Clear()

        tbSaldoACredito.Text = "0.00"
        tbObservaciones.Text = ""
        dtpAPartirDe.Value = Format(Now, "yyyy-MM-dd")
        nudNumeroDePagos.Value = 1
        dgvPagos.Rows.Clear()

        tbRFCACT.Text = ""
        lblPersonaFMACT.Text = ""
        tbNombreACT.Text = ""

        tbRegimenFiscalACT.Text = ""
        tbRegimenACT.Text = ""
        tbCodigoPostalACT.Text = ""

        tbTotalDelPago.Text = "0.00"
        tbCambio.Text = "0.00"

        Cargando = False
    End Sub

    ''' <summary>
    ''' For form "01", lists only the non-default currencies and preselects "USD". For any other
    ''' form, it lists every currency and preselects the default currency pMON.
    ''' </summary>
    Private Sub LLenarComboDeMonedas(FormaDePago As Object)

        If cmbFormaDePago.SelectedValue = "01" Then
            Dim TTDM As DataTable = Nothing
            Dim DTDM() As DataRow = Nothing
            TTDM = pDGyCP.Tables("TdeMSAT").Clone
            DTDM = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")
            For Each Fila As DataRow In DTDM
                TTDM.ImportRow(Fila)
            Next
            ' If no non-default currency exists, the combo keeps its previous list.
            If TTDM.Rows.Count > 0 Then
                cmbMonedaD.DataSource = TTDM
                cmbMonedaD.ValueMember = "Moneda"
                cmbMonedaD.DisplayMember = "Descripcion"
                cmbMonedaD.SelectedValue = "USD"
            End If
        Else
            cmbMonedaD.DataSource = pDGyCP.Tables("TdeMSAT")
            cmbMonedaD.ValueMember = "Moneda"
            cmbMonedaD.DisplayMember = "Descripcion"
            cmbMonedaD.SelectedValue = pMON
        End If
    End Sub

    ''' <summary>
    ''' Copies the first TdeMSAT row flagged Predeterminado=1 into the shared pMON, pDES, pDEC and
    ''' related fields. If no row is flagged, those fields keep their previous values.
    ''' </summary>
    Private Sub ObtenerTipoDeMonedaPredeterminado()
        If pDGyCP.Tables.Contains("TdeMSAT") Then
            If pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
                Dim TTDM As DataTable = Nothing
                Dim DTDM() As DataRow = Nothing

                TTDM = pDGyCP.Tables("TdeMSAT").Clone
                DTDM = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
                If DTDM.Count > 0 Then
                    pMON = DTDM(0)("Moneda")
                    pDES = DTDM(0)("Descripcion")
                    pDEC = DTDM(0)("Decimales")
                    pPVAR = DTDM(0)("PorcentajeVariacion")
                    pIVIG = DTDM(0)("InicioVigencia")
                    pFVIG = DTDM(0)("FinVigencia")
                    pVDC = DTDM(0)("ValorDeCompra")
                    pVDV = DTDM(0)("ValorDeVenta")
                    pVPM = DTDM(0)("ValorPromedio")
                End If
            End If
        End If
    End Sub

#End Region

#End Region


End Class
