' Captures the payment documents for one abono and registers them. The payment-form combo looks up
' its row in the FdePSAT table of pDGyCP, sets the Bancarizado and account-pattern fields, toggles
' the bank-related buttons and rebinds the currency combo from TdeMSAT. The currency combo then
' loads an exchange rate into pTipoCambio and tbTipoCambio. btnIngresarDocumentoClick checks the
' inputs and appends one row to dgvDocumentos. ProcesarPagosPorAbono copies both grids and the
' total text boxes into values for RegistrarPagoDeAbono, then raises SalirDeAbonos. The shared
' Cargando flag suppresses the foreign-currency warning while combos are being rebound, and
' InicializarElFormulario must run first so that pMON is set before any currency comparison.
Imports clsCapturaDePago.clsCFDI_3_3_ES
Partial Public Class ucCapturaDeAbonos
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs whenever the selected payment form changes, including when the combo is rebound. Any
    ''' exception ends the handler without a message, so a partial update (for example, flags set
    ''' but currency combo not rebound) is possible.
    ''' </summary>
    Private Sub cmbFormaDePago_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbFormaDePago.SelectedValueChanged
        Try
            If cmbFormaDePago.SelectedIndex >= 0 Then
                Dim DataRowsSelected As DataRow() = Nothing

                ' The filter is built by putting the selected code in quotes, so code 03 becomes
                ' FormaDePago = '03'. Only the first matching row is used.
                DataRowsSelected = pDGyCP.Tables("FdePSAT").Select("FormaDePago = '" & cmbFormaDePago.SelectedValue & "'")
                If DataRowsSelected.Length > 0 Then
                    Bancarizado = DataRowsSelected(0).Item("Bancarizado")
                    PatronCO = DataRowsSelected(0).Item("PatronCuentaOrdenante")
                    PatronCB = DataRowsSelected(0).Item("PatronCuentaBeneficiaria")

                    ' A value of 1 enables only the first group (btnBuscarNDC). The SPEI/CEP group
                    ' is not switched on here, so it keeps whatever state it had. Any other value
                    ' turns both groups off.
                    If Bancarizado = 1 Then
                        HabilitarControlesBancarizados1(True)
                    Else
                        HabilitarControlesBancarizados1(False)
                        HabilitarControlesBancarizados2(False)
                    End If
                Else
                    ' A code that is not in the catalog is treated as not banked. PatronCO and
                    ' PatronCB keep the values from the previous selection.
                    Bancarizado = 0
                    HabilitarControlesBancarizados1(False)
                    HabilitarControlesBancarizados2(False)
                End If

                ' Code 01 is cash, per the comment in btnIngresarDocumentoClick, so the
                ' document-number box is disabled. This matches the validation there, which only
                ' requires a number for other codes.
                If cmbFormaDePago.SelectedValue = "01" Then
                    tbNumeroDeDocumento.Enabled = False
                Else
                    tbNumeroDeDocumento.Enabled = True
                End If

                ' Cargando is held True while the currency combo is rebound, so the cmbMonedaD
                ' handler fired by the rebinding skips its warning box. It is set back to False
                ' only when it was False on entry, so an outer caller's loading state is
                ' preserved.
                If Cargando Then
                    LLenarComboDeMonedas(cmbFormaDePago.SelectedValue)
                Else
                    Cargando = True
                    LLenarComboDeMonedas(cmbFormaDePago.SelectedValue)
                    Cargando = False
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    '<summary>Método que permite proporcionar el tipo de cambio cuando el tipo de moneda seleccionado en el control de monedas cambia. Se llama en el evento cmbMonedaD_SelectedValueChanged</summary>
    Private Sub cmbMonedaD_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMonedaD.SelectedValueChanged
        ' An outer Try ends the handler silently on any error. The inner Try only covers the rate
        ' lookup, so it can report lookup failures to the user.
        Try
            If cmbMonedaD.SelectedIndex >= 0 Then
                ' The default currency pMON comes from ObtenerTipoDeMonedaPredeterminado and
                ' always gets rate 1. The format shows two to four decimals with thousands
                ' separators, so 1 displays as 1.00 and 1234.125 as 1,234.125.
                If cmbMonedaD.SelectedValue = pMON Then
                    pTipoCambio = 1
                    tbTipoCambio.Text = Format(pTipoCambio, "###,###,###,##0.00##")
                Else
                    Dim oCNHMM As New clsALVIVIO.clsMantHistoricoMonedas
                    Dim drHistoricoMonedas As OleDb.OleDbDataReader = Nothing

                    Dim ValorDeCompra As Object = Nothing
                    Dim ValorDeVenta As Object = Nothing
                    Dim VC As Decimal = 0
                    Dim VV As Decimal = 0
                    Dim VP As Decimal = 0

                    Dim Detalles As String = Nothing
                    Try
                        ' Only the first row returned is read. If there are no rows, neither
                        ' pTipoCambio nor tbTipoCambio changes, so the previous currency's rate
                        ' stays on screen.
                        drHistoricoMonedas = oCNHMM.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMonedaD.SelectedValue)
                        If drHistoricoMonedas.HasRows Then
                            drHistoricoMonedas.Read()
                            ValorDeCompra = drHistoricoMonedas("Fecha")
                            ValorDeVenta = drHistoricoMonedas("Hora")
                            VC = drHistoricoMonedas("ValorDeCompra")
                            VV = drHistoricoMonedas("ValorDeVenta")
                            VP = drHistoricoMonedas("ValorPromedio")
                            ' The flags are checked in priority order: purchase value, then sale
                            ' value, then average. If none is set, pTipoCambio keeps its earlier
                            ' value, yet it is still written to the text box.
                            If drHistoricoMonedas.Item("UsarVC") Then
                                pTipoCambio = drHistoricoMonedas.Item("ValorDeCompra")
                            Else
                                If drHistoricoMonedas.Item("UsarVV") Then
                                    pTipoCambio = drHistoricoMonedas.Item("ValorDeVenta")
                                Else
                                    If drHistoricoMonedas.Item("UsarVP") Then
                                        pTipoCambio = drHistoricoMonedas.Item("ValorPromedio")
                                    End If
                                End If
                            End If
                            tbTipoCambio.Text = Format(pTipoCambio, "###,###,###,##0.00##")
                        End If
                    Catch ex As Exception
                        ' After a failed lookup the rate becomes 0. btnIngresarDocumentoClick
                        ' rejects a 0 rate, so the user must type one before a document can be
                        ' added.
                        pTipoCambio = 0
                        tbTipoCambio.Text = Format(pTipoCambio, "###,###,###,##0.00##")
                        MsgBox("No fue posible obtener el tipo de cambio de la moneda seleccionada. Capture el tipo de cambio." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "TIPO DE CAMBIO")
                    Finally
                        ' The reader is closed whether the lookup succeeded or failed. The check
                        ' covers the case where the call threw before a reader was assigned.
                        If drHistoricoMonedas IsNot Nothing Then
                            drHistoricoMonedas.Close()
                        End If
                    End Try
                    'Si no se esta cargando, esto significa que el documento ya esta cargado en el grid. De lo contrario
                    'se dispara el evento para seleccionar una moneda o si cambia la forma de pago.
                    If Not Cargando Then
                        ' The rate shown here is whatever the branch above left in pTipoCambio,
                        ' which can be 0 after a failure.
                        MsgBox("Verifique el tipo de cambio si la compra fue en moneda extranjera." & vbNewLine & vbNewLine & "Moneda seleccionada [" & cmbMonedaD.SelectedValue.ToString.Trim & "]. TipoDeCambio [" & Format(pTipoCambio, "###,###,###,##0.00##") & "]", MsgBoxStyle.Exclamation, "PAGO EN MONEDA EXTRANJERA")
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    '<summary>Método que registra todos los datos referentes a un documento o a una nota de crédito en el grid de documentos que se almacenan en la base de datos.</summary>
    Private Sub btnIngresarDocumentoClick()
        Dim drValidarMontosDelAbono As OleDb.OleDbDataReader = Nothing
        Dim drBuscaDocumento As OleDb.OleDbDataReader = Nothing

        ' Placeholder row of length ga_BonificacionIMMN added to the grid. Its cells are then
        ' overwritten by column index 0 through 17 in the branches below.
        Dim data(ga_BonificacionIMMN - 1) As String
        Dim i As Integer = 0
        Dim CFDP As String = ""
        Dim FDP As String = ""
        Dim DFDP As String = ""
        Dim TDM As String = ""
        Dim TCA As Decimal = 0

        Dim Efectivo As Integer = 0
        Dim Abogado As Integer = 0

        Dim Valor As Decimal = 0
        Dim Valormn As Decimal = 0
        Dim TotalAbono As Decimal = 0
        Dim TotalAbonoP As Decimal = 0
        Dim TotalAbonoPMN As Decimal = 0

        'Validar los datos en forma y moneda de pago, notas de crédito y cantidades involucradas
        If cmbFormaDePago.SelectedIndex < 0 Then
            MsgBox("Debe especificar la forma de pago en la que se realiza el pago", MsgBoxStyle.Exclamation, "FORMA DE PAGO")
            Exit Sub
        End If
        FDP = cmbFormaDePago.SelectedValue
        DFDP = cmbFormaDePago.Text.Trim


        If cmbMonedaD.SelectedIndex < 0 Then
            MsgBox("Debe especificar el tipo de moneda en la que se realiza el pago", MsgBoxStyle.Exclamation, "MONEDA")
            Exit Sub
        End If
        TDM = cmbMonedaD.SelectedValue

        ' The text must be numeric and must not equal zero. The comparison converts the string, so
        ' both 0 and 0.00 are rejected. Negative values pass this check.
        If IsNumeric(tbTipoCambio.Text) Then
            If tbTipoCambio.Text = 0.0 Then
                MsgBox("Debe especificar el tipo de cambio para la moneda en la que se realiza el pago", MsgBoxStyle.Exclamation, "TIPO DE CAMBIO")
                Exit Sub
            Else
                TCA = tbTipoCambio.Text
            End If
        Else
            MsgBox("Debe especificar el tipo de cambio para la moneda en la que se realiza el pago", MsgBoxStyle.Exclamation, "TIPO DE CAMBIO")
            Exit Sub
        End If

        ' An empty number is accepted only for form 01. Every other form stops here and puts focus
        ' on the number box.
        If tbNumeroDeDocumento.Text.Trim = "" Then
            If Not cmbFormaDePago.SelectedValue = "01" Then ' cuando sea efectivo no solicitamos el número de documento
                MsgBox("Expresar el número de cheque, número de autorización, número de referencia, CLAVE DE RASTREO en caso de ser SPEI, línea de captura o algún número de referencia análogo que identifique la operación que ampara el pago efectuado.", MsgBoxStyle.Exclamation, "NUMERO DE DOCUMENTO NO ESPECIFICADO")
                tbNumeroDeDocumento.Focus()
                tbNumeroDeDocumento.Select()
                Exit Sub
            End If

        End If

        ' Non-numeric text leaves Valor at 0, so it gets the same message as an explicit zero.
        If IsNumeric(tbValor.Text) Then
            Valor = tbValor.Text
        End If
        If Valor = 0 Then
            MsgBox("Indique el valor del documento.", MsgBoxStyle.Exclamation, "VALOR DEL DOCUMENTO NO ESPECIFICADO")
            tbValor.Focus()
            Application.DoEvents()
            Exit Sub
        End If

        ' The purchase currency shown in tbMoneda is compared with the payment currency. On a
        ' mismatch the user must confirm, and the default button is No, so pressing Enter cancels.
        If tbMoneda.Text.Trim <> cmbMonedaD.SelectedValue.ToString.Trim Then
            If MsgBox("La compra se realizó en [" & tbMoneda.Text.Trim & "] y el pago se procesa en [" & cmbMonedaD.SelectedValue.ToString.Trim & "] es correcto...?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "DIFERENTE TIPO DE MONEDA") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Column 7 holds the trimmed document number and is compared with the current trimmed
        ' input. Because of this, two rows with the same number, including two empty numbers,
        ' cannot coexist.
        With dgvDocumentos
            For i = 0 To .Rows.Count - 1

                If .Item(7, i).Value = tbNumeroDeDocumento.Text.Trim Then
                    MsgBox("El numero de documento ya esta registrado en esta operación", MsgBoxStyle.Exclamation, "DOCUMENTO DUPLICADO")
                    Exit Sub
                End If
            Next i
        End With

        dgvDocumentos.Rows.Add(data)
        Dim Renglon As Integer = dgvDocumentos.Rows.Count - 1

        ' In the SPEI branch the timestamp, accounts, RFCs and payment certificate data come from
        ' the SPEI fields instead of the date pickers. Rate and value are stored as the raw text,
        ' and column 6 is not filled.
        If SPEI Then
            dgvDocumentos.Item(0, Renglon).Value = FechaOperacion.trim & "T" & HoraOperacion.trim
            dgvDocumentos.Item(1, Renglon).Value = cmbFormaDePago.SelectedValue
            dgvDocumentos.Item(2, Renglon).Value = cmbFormaDePago.Text.Trim
            dgvDocumentos.Item(3, Renglon).Value = cmbMonedaD.SelectedValue
            dgvDocumentos.Item(4, Renglon).Value = tbTipoCambio.Text
            dgvDocumentos.Item(5, Renglon).Value = tbValor.Text
            dgvDocumentos.Item(7, Renglon).Value = tbNumeroDeDocumento.Text.Trim
            dgvDocumentos.Item(8, Renglon).Value = ERFC
            dgvDocumentos.Item(9, Renglon).Value = ENombre
            dgvDocumentos.Item(10, Renglon).Value = ECuenta
            dgvDocumentos.Item(11, Renglon).Value = RRFC
            dgvDocumentos.Item(12, Renglon).Value = RCuenta
            dgvDocumentos.Item(13, Renglon).Value = TipoCadPago
            dgvDocumentos.Item(14, Renglon).Value = CertPago
            dgvDocumentos.Item(15, Renglon).Value = CadPago
            dgvDocumentos.Item(16, Renglon).Value = SelloPago
            dgvDocumentos.Item(17, Renglon).Value = ""


        Else
            ' In the manual branch the timestamp is built as yyyy-MM-ddTHH:mm:ss from the two
            ' pickers. Rate and values are stored as Decimal, and bank columns 8 to 16 are
            ' cleared.
            dgvDocumentos.Item(0, Renglon).Value = Format(dtpFechaDePago.Value, "yyyy-MM-dd") & "T" & Format(dtpHoraDePago.Value, "HH:mm:ss")
            dgvDocumentos.Item(1, Renglon).Value = FDP
            dgvDocumentos.Item(2, Renglon).Value = DFDP
            dgvDocumentos.Item(3, Renglon).Value = TDM
            dgvDocumentos.Item(4, Renglon).Value = TCA
            dgvDocumentos.Item(5, Renglon).Value = CDec(tbValor.Text)
            dgvDocumentos.Item(6, Renglon).Value = CDec(tbValorMN.Text)
            dgvDocumentos.Item(7, Renglon).Value = tbNumeroDeDocumento.Text.Trim
            dgvDocumentos.Item(8, Renglon).Value = Nothing
            dgvDocumentos.Item(9, Renglon).Value = Nothing
            dgvDocumentos.Item(10, Renglon).Value = Nothing
            dgvDocumentos.Item(11, Renglon).Value = Nothing
            dgvDocumentos.Item(12, Renglon).Value = Nothing
            dgvDocumentos.Item(13, Renglon).Value = Nothing
            dgvDocumentos.Item(14, Renglon).Value = Nothing
            dgvDocumentos.Item(15, Renglon).Value = Nothing
            dgvDocumentos.Item(16, Renglon).Value = Nothing
            dgvDocumentos.Item(17, Renglon).Value = ""
        End If

        ' Totals are recalculated before the inputs are reset, so the sums include the new row.
        ' Both bank groups are then disabled until a payment form is chosen again.
        SumarizarValoresDelGridDeDocumentos()
        SumaTodo()
        tbValor.Text = "0.00"
        tbValorMN.Text = "0.00"
        tbNumeroDeDocumento.Text = ""

        HabilitarControlesBancarizados1(False)
        HabilitarControlesBancarizados2(False)

        dgvDocumentos.AutoResizeColumns()
        ' Scrolls to the newly added row, which is always the last one.
        dgvDocumentos.FirstDisplayedScrollingRowIndex = dgvDocumentos.Rows.Count - 1

        cmbFormaDePago.Select()
        cmbFormaDePago.Focus()
        Application.DoEvents()
    End Sub
    Private Sub btnRegistrarClick()
        ' Only document type A is processed. Any other type does nothing, and
        ' ProcesarPagosPorAbono runs only after ValidarInformacionPorAbono returns True.
        If pTipoDeDocumento = "A" Then
            If ValidarInformacionPorAbono() Then
                ProcesarPagosPorAbono()
            End If
        End If
    End Sub
    '<summary>Método que busca en el grid de documentos el que tenga el importe mayor.</summary>
    Private Sub BuscarDocumentoDeMayorValor(ByRef FDP As String, ByRef VALMA As Decimal)
        Dim DFDP As String = ""
        Dim Valor As Decimal = 0
        Dim ValorMN As Decimal = 0

        ' Scans every row, keeping the row whose column 6 (national-currency value) is largest.
        ' Its payment-form code from column 1 is returned through FDP.
        If dgvDocumentos.Rows.Count > 0 Then
            Dim rowData As DataGridViewRow
            For Each rowData In dgvDocumentos.Rows
                ' The strict comparison keeps the first of equal values. For rows with 100, 250
                ' and 250, the second row wins with VALMA 250. Rows at 0 or below never win, so
                ' with no positive row FDP is empty and VALMA is 0.
                If rowData.Cells(6).Value > ValorMN Then
                    DFDP = rowData.Cells(1).Value
                    Valor = rowData.Cells(5).Value
                    ValorMN = rowData.Cells(6).Value
                End If
            Next
        End If
        ' Both ByRef outputs are always assigned, even when the grid is empty.
        FDP = DFDP
        VALMA = ValorMN
    End Sub
    '<summary>Método que controla la visibilidad de los controles cuando el cFDPAceptaNDC es bancarizado. Se llama desde varios métodos de la ucCapturaDeAbonos</summary>
    Private Sub HabilitarControlesBancarizados1(ByVal Habilitar As Boolean)
        ' The first bank group is only the credit-note search button.
        btnBuscarNDC.Enabled = Habilitar

    End Sub
    Private Sub HabilitarControlesBancarizados2(ByVal Habilitar As Boolean)

        ' The second group changes both visibility and enabled state, so the SPEI and CEP buttons
        ' disappear completely when disabled.
        btnSPEI.Visible = Habilitar
        btnSPEI.Enabled = Habilitar
        btnLeerCEP.Visible = Habilitar
        btnLeerCEP.Enabled = Habilitar

    End Sub
    '<summary>Método que inicializa el formulario mostrado en el form.</summary>
    Public Sub InicializarElFormulario()
        ' The default currency must be loaded first so that pMON is set before LlenarCombos binds
        ' the currency combo and selects pMON. tbMoneda holds the purchase currency used later in
        ' the mismatch check.
        ObtenerTipoDeMonedaPredeterminado()
        tbMoneda.Text = pMonedaCompra
        LlenarCombos()
        LimpiarCampos()
        ' Tabs are rebuilt from scratch. The national-currency tab is added only when the purchase
        ' is in national currency, and focus follows the first usable tab.
        tcFormasDePago.TabPages.Clear()
        If pMonedaCompra = pMonedaNacional Then
            tcFormasDePago.TabPages.Add(tpMonedaNacional)
        End If
        tcFormasDePago.TabPages.Add(tpNotasDeCredito)
        tcFormasDePago.TabPages.Add(tpOtrasFormasDePago)

        If pMonedaCompra = pMonedaNacional Then
            tcFormasDePago.SelectedTab = tpMonedaNacional
            tbImporteMN.Select()
            tbImporteMN.Focus()
        Else
            tcFormasDePago.SelectedTab = tpOtrasFormasDePago
            cmbFormaDePago.Select()
            cmbFormaDePago.Focus()
        End If
    End Sub
    '<summary>Método que llena los combos que aparecen en la ucCapturaDeAbonos. Se llama desde el método InicializarElFormulario de la ucCapturaDeAbonos</summary>
    Private Sub LlenarCombos()
        Dim dtTipoCadena As DataTable = New DataTable("TCPSAT")
        dtTipoCadena.Columns.Add("TipoCadena", Type.GetType("System.String"))
        dtTipoCadena.Columns.Add("Descripcion", Type.GetType("System.String"))

        Dim row1 As DataRow = dtTipoCadena.NewRow
        row1("TipoCadena") = "01"
        row1("Descripcion") = "SPEI"
        dtTipoCadena.Rows.Add(row1)

        ' Clone copies only the schema, and ImportRow copies each selectable row. The shared
        ' FdePSAT table is therefore left untouched. If no row is selectable, the combo keeps its
        ' previous data source.
        If pDGyCP.Tables.Contains("FdePSAT") Then
            If pDGyCP.Tables("FdePSAT").Rows.Count > 0 Then
                Dim dtFormaDePago As DataTable = Nothing
                Dim DataRowsSelected As DataRow() = Nothing

                dtFormaDePago = pDGyCP.Tables("FdePSAT").Clone
                DataRowsSelected = pDGyCP.Tables("FdePSAT").Select("Seleccionable = 'True'")

                For Each row As DataRow In DataRowsSelected
                    dtFormaDePago.ImportRow(row)
                Next

                If dtFormaDePago.Rows.Count > 0 Then
                    cmbFormaDePago.DataSource = dtFormaDePago
                    cmbFormaDePago.ValueMember = "FormaDePago"
                    cmbFormaDePago.DisplayMember = "Descripcion"
                End If
            End If
        End If
        ' The currency combo is filled here only while it has no items. After that it is rebound
        ' through the payment-form handler.
        If cmbMonedaD.Items.Count = 0 Then
            If pDGyCP.Tables.Contains("TdeMSAT") Then
                If pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
                    LLenarComboDeMonedas(cmbFormaDePago.SelectedValue)
                End If
            End If
        End If
    End Sub
    '<summary>Método que limpia los controles que involucran al registro de una ovimiento de caja. Se llama en el método InicializarElFormulario de la ucCapturaDeAbonos</summary>
    Private Sub LimpiarCampos()
        Dim rowL As DataRow = Nothing
        Dim rowD As DataRow = Nothing

        ' Resets the bank and SPEI state and empties both grids. Cargando is set back to False so
        ' later user currency changes show the warning again.
        Bancarizado = 0
        SPEI = False

        tbImporteMN.Text = "0.00"

        tbSumaNDCMN.Text = 0
        dgvNotasDeCredito.DataSource = Nothing
        dgvNotasDeCredito.Rows.Clear()

        tbNumeroDeDocumento.Text = ""
        tbValor.Text = "0.00"
        tbValorMN.Text = "0.00"
        dgvDocumentos.Rows.Clear()

        tbTotalDelPago.Text = "0.00"
        tbCambio.Text = "0.00"

        Cargando = False
    End Sub
    '<summary>Método que llena el combo de monedas. Se llama en el método LlenarCombos de la ucCapturaDeAbonos así como en el evento cmbFormaDePago_SelectedValueChanged</summary>
    Private Sub LLenarComboDeMonedas(ByVal FormaDePago As Object)
        ' Form 01 lists only non-default currencies, each row copied into a new table, and
        ' preselects USD. Other forms bind the shared TdeMSAT table directly and preselect the
        ' default currency pMON.
        If cmbFormaDePago.SelectedValue = "01" Then
            Dim dtTipoDeMoneda As DataTable = Nothing
            Dim DataRowsSelected As DataRow() = Nothing

            dtTipoDeMoneda = pDGyCP.Tables("TdeMSAT").Clone
            DataRowsSelected = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")

            For Each row As DataRow In DataRowsSelected
                dtTipoDeMoneda.ImportRow(row)
            Next

            If dtTipoDeMoneda.Rows.Count > 0 Then
                cmbMonedaD.DataSource = dtTipoDeMoneda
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
    '<summary>Método que obtiene la moneda predeterminada. Se llama en el método InicializarElFormulario de la ucCapturaDeAbonos</summary>
    Private Sub ObtenerTipoDeMonedaPredeterminado()

        ' Only the first row with Predeterminado=1 is used. If there is none, the p fields keep
        ' their previous values, and pMON may be unset when LlenarCombos runs.
        If pDGyCP.Tables.Contains("TdeMSAT") Then
            If pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
                Dim dtTipoDeMoneda As DataTable = Nothing
                Dim DataRowsSelected As DataRow() = Nothing

                dtTipoDeMoneda = pDGyCP.Tables("TdeMSAT").Clone

                'has predetermined=1
                DataRowsSelected = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")

                If DataRowsSelected.Count > 0 Then
                    pMON = DataRowsSelected(0).Item("Moneda")
                    pDES = DataRowsSelected(0).Item("Descripcion")
                    pDEC = DataRowsSelected(0).Item("Decimales")
                    pPVAR = DataRowsSelected(0).Item("PorcentajeVariacion")
                    pIVIG = DataRowsSelected(0).Item("InicioVigencia")
                    pFVIG = DataRowsSelected(0).Item("FinVigencia")
                    pVDC = DataRowsSelected(0).Item("ValorDeCompra")
                    pVDV = DataRowsSelected(0).Item("ValorDeVenta")
                    pVPM = DataRowsSelected(0).Item("ValorPromedio")
                End If
            End If
        End If

    End Sub
    '<summary>Método que procesa toda la información que requiere registrar el pago de un abono. Se llama desde el evento btnRegistrar_Click de la ucCapturaDeAbonos</summary>
    Private Sub ProcesarPagosPorAbono()
        Dim Metodo As String = "PUE"
        Dim Forma As String = "01"

        Dim SumaMN As Decimal = 0
        Dim SumaNDCMN As Decimal = 0
        Dim SumaNDCPMN As Decimal = 0
        Dim detalleNotasDeCredito(,) As Object = Nothing
        Dim SumaDocumentosMN As Decimal = 0
        Dim SumaDocumentosPMN As Decimal = 0
        Dim detalleDocumentos(,) As Object = Nothing
        Dim TotalDelPagoMN As Decimal = 0
        Dim TotalDelPagoPMN As Decimal = 0
        Dim CambioMN As Decimal = 0
        Dim CambioPMN As Decimal = 0

        ' Date and time are taken from the pickers even when the rows came from SPEI, because
        ' these are the header values for the registration.
        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value
        Metodo = "PUE"
        Forma = cmbFormaDePago.SelectedValue
        ' IsNumeric accepts currency text such as $1,250.00. After the dollar sign is removed,
        ' 1,250.00 converts to 1250. Non-numeric text leaves the sum at 0.
        If IsNumeric(tbImporteMN.Text) Then
            SumaMN = Replace(tbImporteMN.Text, "$", "")
        End If

        If IsNumeric(tbSumaNDC.Text) Then
            SumaNDCPMN = Replace(tbSumaNDC.Text, "$", "")
        End If

        If IsNumeric(tbSumaNDCMN.Text) Then
            SumaNDCMN = Replace(tbSumaNDCMN.Text, "$", "")
        End If

        If dgvNotasDeCredito.Rows.Count > 0 Then
            ' The array is column-major: the first index is the grid column and the second is the
            ' grid row. The loop copies columns 0 to 11 of every credit-note row.
            ReDim detalleNotasDeCredito(12, dgvNotasDeCredito.Rows.Count - 1)
            For col As Integer = 0 To 12 - 1
                For row As Integer = 0 To dgvNotasDeCredito.RowCount - 1
                    detalleNotasDeCredito(col, row) = dgvNotasDeCredito(col, row).Value
                Next
            Next
        End If

        If IsNumeric(tbSumaDocumentos.Text) Then
            SumaDocumentosPMN = Replace(tbSumaDocumentos.Text, "$", "")
        End If

        If IsNumeric(tbSumaDocumentosMN.Text) Then
            SumaDocumentosMN = Replace(tbSumaDocumentosMN.Text, "$", "")
        End If

        If dgvDocumentos.Rows.Count > 0 Then
            ' Same column-major layout for documents. Columns 0 to 16 are copied, which covers the
            ' date, form, currency, rate, values, number and SPEI fields written by
            ' btnIngresarDocumentoClick.
            ReDim detalleDocumentos(17, dgvDocumentos.Rows.Count - 1)
            For col As Integer = 0 To 17 - 1
                For row As Integer = 0 To dgvDocumentos.RowCount - 1
                    detalleDocumentos(col, row) = dgvDocumentos(col, row).Value
                Next
            Next
        End If

        If IsNumeric(tbTotalDelPago.Text) Then
            TotalDelPagoPMN = Replace(tbTotalDelPago.Text, "$", "")
        End If

        If IsNumeric(tbTotalDelPagoMN.Text) Then
            TotalDelPagoMN = Replace(tbTotalDelPagoMN.Text, "$", "")
        End If

        If IsNumeric(tbCambio.Text) Then
            CambioPMN = Replace(tbCambio.Text, "$", "")
        End If

        If IsNumeric(tbCambioMN.Text) Then
            CambioMN = Replace(tbCambioMN.Text, "$", "")
        End If

        ' Marks that registration was started from the Register button before the record is
        ' written.
        ClickEnRegistrar = True

        Dim EsElUltimoAbono As Boolean = False
        Dim EsUnPagoParcial As Boolean = False

        Dim CambioM As Decimal = 0.0
        Dim CambioP As Decimal = 0.0

        ' The totals passed on are pTotalAPagar and pTotalAPagarMN, not the text-box totals read
        ' above. The change amounts are passed as zero.
        Dim TotalDelPago As Decimal = pTotalAPagar
        Dim TotalDelPagoMN2 As Decimal = pTotalAPagarMN

        RegistrarPagoDeAbono(pIdAbonoE, Metodo, TotalDelPago, TotalDelPagoMN2, CambioM, CambioP, detalleNotasDeCredito, SumaNDCPMN, SumaNDCMN, detalleDocumentos, SumaDocumentosPMN, SumaDocumentosMN, SumaMN, EsElUltimoAbono)

        If EsElUltimoAbono Then
            EsElUltimoAbono = False
        End If

        ' The caller receives the total and change read from tbTotalDelPago and tbCambio.
        ' SalirDeAbonos is raised only after RegistrarPagoDeAbono returns, so handlers see the
        ' stored payment.
        pTotalDelPago = TotalDelPagoPMN
        pCambio = CambioPMN
        RaiseEvent SalirDeAbonos()

    End Sub

End Class
