' Event handlers for the payment-capture control. They chain keyboard focus between fields, filter
' keystrokes in the amount boxes, and treat Escape or disposal without registering as a cancelled
' payment. On load, the client's current credit notes are offered and copied into a grid. Edits in
' the amount fields then recompute totals, the voucher commission and the enabled state of the
' Registrar and Ingresar buttons. Changing the payment form or currency sets banking controls and
' the exchange rate. The shared Cargando flag mutes the recalculating handlers while the control
' loads or refills its combos, so those steps must set it before and clear it after.
Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    Private Const ga_Columnas As Integer = 27

    ''' <summary>
    ''' Runs when the control is disposed. Unless ClickEnRegistrar is set, the total is zeroed and
    ''' the end code becomes "CANCELADO", the same result as pressing Escape, so the caller can tell
    ''' that no payment was registered.
    ''' </summary>
    Private Sub ucCapturaDePago_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        If ClickEnRegistrar Then
        Else
            tbTotalDelPago.Text = "0.00"
            pCodigoDeFin = "CANCELADO"
        End If
    End Sub

    Private Sub cmbPeriodosDeTiempo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPeriodosDeTiempo.KeyPress
        ' Asc(UCase(KeyChar)) gives the character code. Code 13 is Enter, so Enter here moves the
        ' cursor on to the number of payments as part of the keyboard chain.
        Dim lc_Tecla As Short = Asc(UCase(e.KeyChar))
        If lc_Tecla = 13 Then
            nudNumeroDePagos.Select()
            nudNumeroDePagos.Focus()
        End If
    End Sub

    Private Sub frmCapturaDePago_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim lc_Tecla As Short = Asc(UCase(e.KeyChar))
        ' Code 27 is Escape. It zeroes the total, marks the capture as cancelled and raises
        ' SalirDePagos so the host can close the control.
        If lc_Tecla = 27 Then
            tbTotalDelPago.Text = "0.00"
            pCodigoDeFin = "CANCELADO"
            RaiseEvent SalirDePagos()
        End If
    End Sub

    Private Sub nudNumeroDePagos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles nudNumeroDePagos.KeyPress
        Dim lc_Tecla As Short = Asc(UCase(e.KeyChar))
        ' Enter in the number of payments moves on to the observations box, the next step in the
        ' focus chain.
        If lc_Tecla = 13 Then
            tbObservaciones.Focus()
        End If

    End Sub
    Private Sub tbValorDeDocumento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbValor.KeyPress
        Dim lc_Tecla As Short = Asc(UCase(e.KeyChar))
        ' Backspace (code 8) always passes. Digits, comma and period pass unchanged. Enter submits
        ' the document through btnIngresarDocumentoClick, and Escape is left unhandled so it can
        ' still reach other handlers. Any other key is swallowed by setting e.Handled.
        If lc_Tecla <> 8 Then
            ' Chr of a single code compared with "0" and "9" is a one-character string comparison,
            ' so it accepts exactly the digit characters.
            If (((Chr(lc_Tecla) >= "0" And Chr(lc_Tecla) <= "9") Or Chr(lc_Tecla) = "," Or Chr(lc_Tecla) = ".")) Then
                'aqui permite que se ingresen numeros y decimales
            Else
                If lc_Tecla = 13 Then
                    btnIngresarDocumentoClick()
                ElseIf lc_Tecla = 27 Then
                Else
                    lc_Tecla = 0
                    e.Handled = True
                End If
            End If
        End If

    End Sub
    Private Sub tbImporteMN_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbImporteMN.KeyPress, _
                                                                                                                 tbImporteEnVales.KeyPress, _
                                                                                                                 tbPorcentajePorVales.KeyPress, _
                                                                                                                 tbTipoCambio.KeyPress

        Dim lc_Tecla As Short = Asc(UCase(e.KeyChar))
        ' Enter in any of the four amount fields registers the payment directly. Other keys go
        ' through oProcGenerales.SoloNumeros with decimals allowed.
        If lc_Tecla = 13 Then
            btnRegistrarClick()
        Else
            If lc_Tecla = oProcGenerales.SoloNumeros(lc_Tecla, True) Then 'True puede tener decimales
            End If
        End If

    End Sub

    Private Sub frmCapturaDePago_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim lc_DRgral As OleDb.OleDbDataReader = Nothing
        Dim lc_ImporteAPagar As Decimal = 0
        Dim lc_ImporteAPagarMN As Decimal = 0
        Dim lc_SumaNC As Decimal = 0
        Dim lc_SumaNCMN As Decimal = 0
        ' Restores the voucher percentage that tbPorcentajePorVales_TextChanged saves with
        ' SaveSetting under the same application, section and key. "0.00" is used when nothing has
        ' been saved yet.
        tbPorcentajePorVales.Text = GetSetting("AVI7", "OLEDB", "PpPcVal", "0.00")
        dtpFechaDePago.Value = DateAndTime.Now
        dtpHoraDePago.Value = DateAndTime.Now

        If IsNumeric(tbTotalAPagar.Text) Then
            lc_ImporteAPagar = Replace(tbTotalAPagar.Text, "$", "")
        End If
        If IsNumeric(tbTotalAPagarMN.Text) Then
            lc_ImporteAPagarMN = Replace(tbTotalAPagarMN.Text, "$", "")
        End If

        ' Credit notes are looked up only for a known client (pCliente above zero). The reader is
        ' loaded into the "NDCV" table only when it has rows, and it is closed in both cases.
        If pCliente > 0 Then
            lc_DRgral = oMantNDC.NDCVigentesPorCliente(pBaseDeDatos, pServidor, pCliente)
            If lc_DRgral.HasRows Then
                pNDCVigentes.Tables.Add("NDCV")
                pNDCVigentes.Tables("NDCV").Load(lc_DRgral)
            End If
            lc_DRgral.Close()

            If pNDCVigentes.Tables.Contains("NDCV") Then
                If pNDCVigentes.Tables("NDCV").Rows.Count > 0 Then
                    ' The default button is No (DefaultButton2), so Enter declines. Answering Yes
                    ' copies the notes into the grid. Answering No only enables the search button
                    ' so notes can be picked later.
                    If MsgBox("El cliente tiene notas de credito vigentes. Desea utilizarlas para el pago?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "NOTAS DE CREDITO DISPONIBLES") = MsgBoxResult.Yes Then
                        For Each pRes As DataRow In pNDCVigentes.Tables("NDCV").Rows
                            ' Each note adds an empty 17-cell row. Columns 0 to 15 of the newest
                            ' row (Rows.Count - 1) are then filled by index, so the column order
                            ' must match the grid's design.
                            dgvNotasDeCredito.Rows.Add(New Object(16) {})
                            dgvNotasDeCredito(0, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("IdNDCE")
                            dgvNotasDeCredito(1, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("NotaDeCredito")
                            dgvNotasDeCredito(2, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("FechaNDC")
                            dgvNotasDeCredito(3, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("Cliente")
                            dgvNotasDeCredito(4, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("Nombre").ToString.Trim
                            dgvNotasDeCredito(5, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("IdVentaEO")
                            dgvNotasDeCredito(6, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("FormaDePago").ToString.Trim
                            dgvNotasDeCredito(7, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("Moneda")
                            dgvNotasDeCredito(8, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("TipoCambio")
                            dgvNotasDeCredito(9, dgvNotasDeCredito.Rows.Count - 1).Value = Format(pRes.Item("ImporteDevolucion"), "###,###,###,##0.00####")
                            dgvNotasDeCredito(10, dgvNotasDeCredito.Rows.Count - 1).Value = Format(pRes.Item("ImporteDevolucionMN"), "###,###,###,##0.00####")
                            dgvNotasDeCredito(11, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("Descripcion").ToString.Trim
                            dgvNotasDeCredito(12, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("Complemento_UUID").ToString.Trim
                            dgvNotasDeCredito(13, dgvNotasDeCredito.Rows.Count - 1).Value = Format(pRes.Item("ValorAplicado"), "###,###,###,##0.00####")
                            dgvNotasDeCredito(14, dgvNotasDeCredito.Rows.Count - 1).Value = Format(pRes.Item("ValorAplicadoMN"), "###,###,###,##0.00####")
                            dgvNotasDeCredito(15, dgvNotasDeCredito.Rows.Count - 1).Value = pRes.Item("NotaPorSobrante")
                            ' Both running sums grow with every note, whatever its currency. The
                            ' stop test uses the MN sum against pTotalAPagarMN for
                            ' national-currency notes and the foreign sum against pTotalAPagar
                            ' otherwise. Example: with 1,000 due in MN and notes of 600, 500 and
                            ' 300, the loop continues after 600, stops after reaching 1,100, and
                            ' never adds the 300 note. The last note added can therefore exceed
                            ' the amount due.
                            lc_SumaNC += pRes.Item("ImporteDevolucion")
                            lc_SumaNCMN += pRes.Item("ImporteDevolucionMN")
                            If pRes.Item("Moneda") = pMonedaNacional Then
                                If lc_SumaNCMN < pTotalAPagarMN Then
                                Else
                                    Exit For
                                End If
                            Else
                                If lc_SumaNC < pTotalAPagar Then
                                Else
                                    Exit For
                                End If
                            End If
                        Next
                        dgvNotasDeCredito.Visible = True
                        ' These sum fields are written before Cargando is cleared, so their
                        ' TextChanged handlers skip SumaTodo at this point.
                        tbSumaNDC.Text = Format(lc_SumaNC, "###,###,###,##0.00####")
                        tbSumaNDCMN.Text = Format(lc_SumaNCMN, "###,###,###,##0.00####")
                    Else
                        btnBuscarNDC.Enabled = True
                    End If
                End If
            End If
        End If
        ' Cargando is cleared only here, after the grid and sums are filled. From now on, edits
        ' trigger the recalculating TextChanged handlers.
        Cargando = False
        dgvNotasDeCredito.AutoResizeColumns()
        ' Any other document type leaves the payment method combo as it is.
        If pTipoDeDocumento = "I" Then 'Si es ingreso se cobrara total o parcialidades. Si es pagos solo se liquida en totalidad
            cmbMetodoDePago.Text = "PUE"
            cmbMetodoDePago.Enabled = True
        ElseIf pTipoDeDocumento = "P" Then
            cmbMetodoDePago.Text = "PUE"
            cmbMetodoDePago.Enabled = False
        End If

        ' If notes were applied, focus goes to the credit-note tab. Otherwise it goes to the cash
        ' amount with its text selected so typing replaces it.
        If lc_SumaNC > 0 Or lc_SumaNCMN > 0 Then
            tcFormasDePago.SelectedTab = tpNotasDeCredito
            dgvNotasDeCredito.Select()
            dgvNotasDeCredito.Focus()
        Else
            tbImporteMN.SelectAll()
            tbImporteMN.Select()
            tbImporteMN.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Shared focus handler that highlights the field in yellow. For tbValor it also prefills the
    ''' amount due, but only the first time (pPriVezGFValor). If the document's currency equals the
    ''' sale currency, the total is copied. Otherwise it is converted at the current exchange rate,
    ''' rounded to 6 decimals: 1,950.00 at 19.50 gives 100.00.
    ''' </summary>
    Private Sub GotFocusEnCampos_GotFocus(sender As Object, e As System.EventArgs) Handles tbImporteMN.GotFocus, tbPorcentajePorVales.GotFocus, tbImporteEnVales.GotFocus, tbValor.GotFocus, tbTipoCambio.GotFocus, _
                                                                                       tbNumeroDeDocumento.GotFocus
        Dim lc_TipoDeCambio As Decimal = 0
        Dim lc_ImporteEnDolares As Decimal = 0
        Dim lc_ImporteEnPesos As Decimal = 0
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        Try
            If sender.name = "tbValor" Then
                If IsNumeric(tbTipoCambio.Text) Then
                    lc_TipoDeCambio = tbTipoCambio.Text
                End If
                If IsNumeric(tbTotalAPagar.Text) Then
                    lc_ImporteEnPesos = tbTotalAPagar.Text
                End If
                If pPriVezGFValor Then
                    If cmbMonedaD.SelectedValue = pMonedaVenta Then
                        tbValor.Text = Format(lc_ImporteEnPesos, "###,###,###,##0.00##")
                    Else
                        ' A zero or non-numeric exchange rate leaves lc_TipoDeCambio at 0. The
                        ' decimal division then throws and the empty Catch swallows it. In that
                        ' case pPriVezGFValor stays True, so the prefill is tried again on the
                        ' next focus, and the text is not selected.
                        lc_ImporteEnDolares = Math.Round(lc_ImporteEnPesos / lc_TipoDeCambio, 6)
                        tbValor.Text = Format(lc_ImporteEnDolares, "###,###,###,##0.00##")
                    End If
                    pPriVezGFValor = False
                End If
            End If

            ' Late-bound call on the sender. It selects the whole text so the next keystroke
            ' overwrites it.
            sender.selectall
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbObservaciones_GotFocus(sender As Object, e As System.EventArgs) Handles tbObservaciones.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        tbObservaciones.SelectAll()
    End Sub

    Private Sub LostFocusEnCampos_LostFocus(sender As Object, e As System.EventArgs) Handles tbImporteMN.LostFocus, tbPorcentajePorVales.LostFocus, _
                                                                                             tbImporteEnVales.LostFocus, tbValor.LostFocus, _
                                                                                             tbTipoCambio.LostFocus, tbNumeroDeDocumento.LostFocus
        If TypeOf (sender) Is System.Windows.Forms.TextBox Then
            Dim lc_Nombre
            lc_Nombre = sender.name
            ' Only the amount boxes are reformatted as currency when they lose focus. Every listed
            ' field gets its white background back.
            If lc_Nombre = "tbImporteMN" OrElse lc_Nombre = "tbImporteEnVales" OrElse lc_Nombre = "tbImporteME" Then
                oProcGenerales.AplicaFormatoDeMoneda(sender, sender.text)
            End If
        End If
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    Private Sub tbObservaciones_LostFocus(sender As Object, e As System.EventArgs) Handles tbObservaciones.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    Private Sub tbCambio_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbCambio.TextChanged
        If Cargando Then

        Else
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(Me.tbCambio)
            ' The Text-to-number comparisons rely on implicit conversion. A negative change shows
            ' in red, zero in black and a positive amount in blue.
            If Me.tbCambio.Text < 0 Then
                Me.tbCambio.ForeColor = Color.Red
            ElseIf Me.tbCambio.Text = 0 Then
                Me.tbCambio.ForeColor = Color.Black
            ElseIf Me.tbCambio.Text > 0 Then
                Me.tbCambio.ForeColor = Color.Blue
            End If
        End If
    End Sub

    Private Sub tbImporteEnVales_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbImporteEnVales.TextChanged
        If Cargando Then

        Else
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(Me.tbImporteEnVales)
            ' A new voucher amount recomputes the voucher commission.
            CalcularComisionPorVales()
        End If
    End Sub

    ''' <summary>
    ''' tbValesAceptadosMN is also handled by tbValesAceptadosMN_TextChanged, so one change there
    ''' runs SumaTodo through both handlers.
    ''' </summary>
    Private Sub tbImporteMN_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbImporteMN.TextChanged, tbValesAceptadosMN.TextChanged
        If Cargando Then

        Else
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
            SumaTodo()
        End If
    End Sub

    Private Sub tbMoneda_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbMoneda.TextChanged
        ' In national currency, the foreign-currency total and change box are hidden. Otherwise
        ' both the foreign and MN versions are shown. This handler is not muted by Cargando.
        If tbMoneda.Text = pMonedaNacional Then
            Me.tbTotalAPagar.Visible = False
            Me.tbTotalAPagarMN.Visible = True
            Me.gbCambio.Visible = False
            Me.gbCambioMN.Visible = True
        Else
            Me.tbTotalAPagar.Visible = True
            Me.tbTotalAPagarMN.Visible = True
            Me.gbCambio.Visible = True
            Me.gbCambioMN.Visible = True
        End If
    End Sub

    Private Sub tbPorcentajePorVales_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbPorcentajePorVales.TextChanged
        If Cargando Then

        Else
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(Me.tbPorcentajePorVales)
            CalcularComisionPorVales()
            ' Saving the percentage on each accepted edit lets frmCapturaDePago_Load restore it
            ' the next time.
            SaveSetting("AVI7", "OLEDB", "PpPcVal", tbPorcentajePorVales.Text)
        End If
    End Sub

    Private Sub tbSumaDocumentosMN_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbSumaDocumentosMN.TextChanged
        If Cargando Then

        Else
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
            SumaTodo()
        End If
    End Sub

    Private Sub tbSumaNDCMN_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbSumaNDCMN.TextChanged
        If Cargando Then

        Else
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
            SumaTodo()
        End If
    End Sub

    Private Sub tbValesAceptadosMN_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbValesAceptadosMN.TextChanged
        If Cargando Then

        Else
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
            SumaTodo()
        End If
    End Sub

    Private Sub tbTotalDelPago_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbTotalDelPago.TextChanged
        If Cargando Then

        Else
            ' Each new total re-checks whether registering is allowed.
            If ValidarSiHabilitaBotonRegistrar() Then
                btnRegistrar.Enabled = True
            Else
                btnRegistrar.Enabled = False
            End If
        End If
    End Sub

    Private Sub tbSaldoACredito_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbSaldoACredito.TextChanged
        If Cargando Then

        Else

        End If
    End Sub

    ''' <summary>
    ''' Handler shared by the document value and document number. It keeps the MN value equal to
    ''' value times exchange rate (100 at 19.50 gives 1,950.00) and decides whether a document can
    ''' be added.
    ''' </summary>
    Private Sub ValorYNumeroDeDocumento_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbValor.TextChanged, _
                                                                 tbNumeroDeDocumento.TextChanged

        Dim lc_TipoDeCambio As Decimal = 0
        Dim lc_NumeroDeDocumento
        Dim lc_Valor As Decimal = 0
        Dim lc_ValorMN As Decimal = 0

        lc_NumeroDeDocumento = Nothing
        If IsNumeric(tbTipoCambio.Text) Then
            lc_TipoDeCambio = tbTipoCambio.Text
        End If

        If tbNumeroDeDocumento.Text.Trim.Length > 0 Then
            lc_NumeroDeDocumento = tbNumeroDeDocumento.Text
        End If

        If IsNumeric(tbValor.Text) Then
            lc_Valor = tbValor.Text
        End If
        lc_ValorMN = lc_Valor * lc_TipoDeCambio
        tbValorMN.Text = Format(lc_ValorMN, "###,###,###,##0.00##")

        ' With no document number and a zero value, adding is disabled. With no number and a
        ' positive value, it is allowed only for payment form "01". Every other case enables the
        ' button, including any value that comes with a document number.
        If IsNothing(lc_NumeroDeDocumento) And lc_Valor = 0 Then
            btnIngresarDocumento.Enabled = False
        ElseIf IsNothing(lc_NumeroDeDocumento) And lc_Valor > 0 Then
            If cmbFormaDePago.SelectedValue = "01" Then 'Efectivo y valor mayor a cero.
                btnIngresarDocumento.Enabled = True
            Else
                btnIngresarDocumento.Enabled = False
            End If
        Else
            btnIngresarDocumento.Enabled = True
        End If
    End Sub

    Private Sub nudNumeroDePagos_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudNumeroDePagos.ValueChanged
        Dim lc_SaldoACredito As Decimal = 0
        If IsNumeric(tbSaldoACredito.Text) Then
            lc_SaldoACredito = tbSaldoACredito.Text
        End If
        ' Zero payments hides the schedule and clears the period. Any other count shows the grid,
        ' resets the start date to today and rebuilds the schedule from the credit balance, the
        ' count and EquivalenciaEnDias.
        If nudNumeroDePagos.Value = 0 Then
            dgvPagos.Visible = False
            cmbPeriodosDeTiempo.Text = ""
            dtpAPartirDe.Value = Format(Now, "yyyy-MM-dd")
        Else
            Dim lc_CantidadDePagos As Decimal = 0
            dgvPagos.Visible = True
            dtpAPartirDe.Value = Format(Now, "yyyy-MM-dd")
            lc_CantidadDePagos = CalcularCantidadDePagos(nudNumeroDePagos.Value, lc_SaldoACredito, dtpAPartirDe.Value, EquivalenciaEnDias)
            ' A positive result from CalcularCantidadDePagos enables Registrar directly. Otherwise
            ' the general rule in ValidarSiHabilitaBotonRegistrar decides.
            If lc_CantidadDePagos > 0 Then
                btnRegistrar.Enabled = True
            Else
                If ValidarSiHabilitaBotonRegistrar() Then
                    btnRegistrar.Enabled = True
                Else
                    btnRegistrar.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub cmbFormaDePago_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbFormaDePago.SelectedValueChanged
        Try
            If cmbFormaDePago.SelectedIndex >= 0 Then
                Dim lc_Dr2 As DataRow()
                lc_Dr2 = Nothing
                ' The payment form's row is looked up in the "FdePSAT" table. The filter is built
                ' by concatenating the selected value, and only the first match is used.
                lc_Dr2 = pDGyCP.Tables("FdePSAT").Select("FormaDePago = '" & cmbFormaDePago.SelectedValue & "'")
                If lc_Dr2.Length > 0 Then
                    Bancarizado = lc_Dr2(0)("Bancarizado")
                    PatronCO = lc_Dr2(0)("PatronCuentaOrdenante")
                    PatronCB = lc_Dr2(0)("PatronCuentaBeneficiaria")
                    ' A value of 1 in Bancarizado turns on the first group of banking controls.
                    ' Any other value, or a form missing from the table, turns off both groups.
                    If Bancarizado = 1 Then
                        Call HabilitarControlesBancarizados1(True)
                    Else
                        Call HabilitarControlesBancarizados1(False)
                        Call HabilitarControlesBancarizados2(False)
                    End If
                Else
                    Bancarizado = 0
                    Call HabilitarControlesBancarizados1(False)
                    Call HabilitarControlesBancarizados2(False)
                End If

                If cmbFormaDePago.SelectedValue = "01" Then
                    tbNumeroDeDocumento.Enabled = False
                Else
                    tbNumeroDeDocumento.Enabled = True
                End If

                ' The currency combo is refilled with Cargando set, so the handlers that depend on
                ' it stay quiet, including the exchange-rate warning. Cargando is then put back to
                ' its previous state.
                If Cargando Then
                    Call LLenarComboDeMonedas(cmbFormaDePago.SelectedValue)
                Else
                    Cargando = True
                    Call LLenarComboDeMonedas(cmbFormaDePago.SelectedValue)
                    Cargando = False
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmbMonedaD_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbMonedaD.SelectedValueChanged
        Try
            If cmbMonedaD.SelectedIndex >= 0 Then
                ' The pMON currency always gets a rate of 1. Any other currency reads its latest
                ' rate from the history.
                If cmbMonedaD.SelectedValue = pMON Then  '09/01/2022
                    pTdCSel = 1
                    tbTipoCambio.Text = Format(pTdCSel, "###,###,###,##0.00##")
                Else
                    Dim lc_Moneda As New clsAVI7N.clsMantHistoricoMonedas
                    Dim lc_DR As OleDb.OleDbDataReader = Nothing
                    Dim lc_Fecha As Object = Nothing
                    Dim lc_Hora As Object = Nothing
                    Dim lc_ValorDeVenta As Decimal = 0
                    Dim lc_ValorDeCompra As Decimal = 0
                    Dim lc_ValorPromedio As Decimal = 0
                    Dim lc_Mensaje As String = Nothing
                    lc_DR = lc_Moneda.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMonedaD.SelectedValue)
                    If lc_DR.HasRows Then
                        lc_DR.Read()
                        lc_Fecha = lc_DR("Fecha")
                        lc_Hora = lc_DR("Hora")
                        lc_ValorDeCompra = lc_DR("ValorDeCompra")
                        lc_ValorDeVenta = lc_DR("ValorDeVenta")
                        lc_ValorPromedio = lc_DR("ValorPromedio")
                        ' The rate kind is chosen in this priority: purchase (UsarVC), then sale
                        ' (UsarVV), then average (UsarVP). If no flag is set, pTdCSel keeps its
                        ' previous value. If no rows come back, tbTipoCambio is left unchanged.
                        If lc_DR("UsarVC") Then
                            pTdCSel = lc_DR("ValorDeCompra")
                        ElseIf lc_DR("UsarVV") Then
                            pTdCSel = lc_DR("ValorDeVenta")
                        ElseIf lc_DR("UsarVP") Then
                            pTdCSel = lc_DR("ValorPromedio")
                        End If
                        tbTipoCambio.Text = Format(pTdCSel, "###,###,###,##0.00##")
                    End If
                    lc_DR.Close()
                    ' The warning appears only for changes the user makes, not for refills done
                    ' while Cargando is set.
                    If Not Cargando Then
                        MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." & vbCrLf & vbCrLf & "Moneda seleccionada [" & cmbMonedaD.SelectedValue.ToString.Trim & "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00##") & "]",
                               MsgBoxStyle.Exclamation, "PAGO EN MONEDA EXTRANJERA")
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class
