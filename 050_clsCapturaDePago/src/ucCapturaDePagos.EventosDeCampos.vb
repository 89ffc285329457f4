Imports System.Data.OleDb
Imports clsAVI7N
Imports clsBuscarNDC
Imports System.Math


Partial Public Class ucCapturaDePagos
    Inherits UserControl

    ''' <summary>
    ''' Evento que se procesa al cargar el formulario, y carga un número determinado de variables con valores
    ''' </summary>
    Private Sub frmCapturaDePago_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim oNDCVigentes As OleDbDataReader = Nothing
        Dim TotalAPagarTmp As Decimal = 0
        Dim TotalAPagarMNTmp As Decimal = 0
        Dim ImporteTotalNDC As Decimal = 0
        Dim ImporteMNTotalNDC As Decimal = 0

        ' The voucher fee rate is read from the registry under AVI7/OLEDB/PpPcVal, defaulting to
        ' "0.00". tbPorcentajePorVales_TextChanged writes every later change back to the same key,
        ' so the last rate typed is offered the next time the control loads.
        tbPorcentajePorVales.Text = GetSetting("AVI7", "OLEDB", "PpPcVal", "0.00")

        ' Localiza los campos de fecha y hora con los valores actuales del sistema
        dtpFechaDePago.Value = Now()
        dtpHoraDePago.Value = Now()


        If IsNumeric(tbTotalAPagar.Text) Then TotalAPagarTmp = CDec(Replace(tbTotalAPagar.Text, "$", ""))
        If IsNumeric(tbTotalAPagarMN.Text) Then TotalAPagarMNTmp = CDec(Replace(tbTotalAPagarMN.Text, "$", ""))


        ' Credit notes are looked up only for a known customer. With pCliente at 0 the notes grid
        ' stays hidden, no sums are written, and focus goes to tbImporteMN.
        If pCliente > 0 Then
            oNDCVigentes = oMantNDC.NDCVigentesPorCliente(pBaseDeDatos, pServidor, pCliente)

            ' The NDCV table is created only when the reader has rows, so the Contains test below
            ' also means at least one note was found. The reader is closed whether or not it had
            ' rows.
            If oNDCVigentes.HasRows Then
                pNDCVigentes.Tables.Add("NDCV")
                pNDCVigentes.Tables("NDCV").Load(oNDCVigentes)
            End If
            oNDCVigentes.Close()



            If pNDCVigentes.Tables.Contains("NDCV") Then
                If pNDCVigentes.Tables("NDCV").Rows.Count > 0 Then
                    ' DefaultButton2 makes No the default, so pressing Enter declines. Declining
                    ' only enables btnBuscarNDC, leaving the grid empty and both note sums
                    ' untouched.
                    If MsgBox("El cliente tiene notas de credito vigentes. Desea utilizarlas para el pago?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "NOTAS DE CREDITO DISPONIBLES") = MsgBoxResult.Yes Then
                        Dim Fila As System.Data.DataRow

                        ' Notes are taken in the reader's order until the running total covers the
                        ' amount due. The comparison depends on each note's currency: a
                        ' national-currency note compares the MN sum with pTotalAPagarMN, and any
                        ' other compares the document-currency sum with pTotalAPagar. For example,
                        ' with 1,000 due in MN and notes of 600 and 500 MN, the loop continues
                        ' after 600 and stops after 1,100, so a third note is never listed.
                        For Each Fila In pNDCVigentes.Tables("NDCV").Rows
                            ' An empty 17-element array (indexes 0 to 16) adds a blank row. Its
                            ' cells are then filled by column index, always addressing the row
                            ' just added as Rows.Count - 1.
                            Dim oRegresoAquiSiNodeleccionaronNingunaPartida(16) As Object
                            dgvNotasDeCredito.Rows.Add(oRegresoAquiSiNodeleccionaronNingunaPartida)
                            dgvNotasDeCredito(0, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("IdNDCE")
                            dgvNotasDeCredito(1, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("NotaDeCredito")
                            dgvNotasDeCredito(2, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("FechaNDC")
                            dgvNotasDeCredito(3, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("Cliente")
                            dgvNotasDeCredito(4, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("Nombre").ToString.Trim
                            dgvNotasDeCredito(5, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("IdVentaEO")
                            dgvNotasDeCredito(6, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("FormaDePago").ToString.Trim
                            dgvNotasDeCredito(7, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("Moneda")
                            dgvNotasDeCredito(8, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("TipoCambio")
                            ' Amounts are written as formatted text with two to six decimals, so
                            ' 1234.5 becomes "1,234.50". Anything reading these cells gets strings
                            ' with thousands separators, not Decimals.
                            dgvNotasDeCredito(9, dgvNotasDeCredito.Rows.Count - 1).Value = Format(Fila("ImporteDevolucion"), "###,###,###,##0.00####")
                            dgvNotasDeCredito(10, dgvNotasDeCredito.Rows.Count - 1).Value = Format(Fila("ImporteDevolucionMN"), "###,###,###,##0.00####")
                            dgvNotasDeCredito(11, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("Descripcion").ToString.Trim
                            dgvNotasDeCredito(12, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("Complemento_UUID").ToString.Trim
                            dgvNotasDeCredito(13, dgvNotasDeCredito.Rows.Count - 1).Value = Format(Fila("ValorAplicado"), "###,###,###,##0.00####")
                            dgvNotasDeCredito(14, dgvNotasDeCredito.Rows.Count - 1).Value = Format(Fila("ValorAplicadoMN"), "###,###,###,##0.00####")
                            dgvNotasDeCredito(15, dgvNotasDeCredito.Rows.Count - 1).Value = Fila("NotaPorSobrante")

                            ' Both sums include every loaded note whatever its currency. Fila
                            ' values are Objects converted to Decimal as they are added.
                            ImporteTotalNDC += Fila("ImporteDevolucion")
                            ImporteMNTotalNDC += Fila("ImporteDevolucionMN")

                            If Fila("Moneda") = pMonedaNacional Then
                                If ImporteMNTotalNDC >= pTotalAPagarMN Then
                                    Exit For
                                End If
                            Else
                                If ImporteTotalNDC >= pTotalAPagar Then
                                    Exit For
                                End If
                            End If
                        Next

                        dgvNotasDeCredito.Visible = True
                        ' Writing these two boxes fires tbSumaNDCMN_TextChanged, which runs
                        ' SumaTodo and SumarizaValoresComoAnticipo only when Cargando is False.
                        tbSumaNDC.Text = Format(ImporteTotalNDC, "###,###,###,##0.00####")
                        tbSumaNDCMN.Text = Format(ImporteMNTotalNDC, "###,###,###,##0.00####")
                    Else
                        btnBuscarNDC.Enabled = True
                    End If
                End If
            End If
        End If

        ' From here on the TextChanged handlers and cmbMetodoDePago_SelectedValueChanged
        ' recalculate. Selecting PUE by its value just below (the combo shows the descriptions) can
        ' therefore rebuild the payment tabs.
        Cargando = False                    'evita que el cod en cmbMetodoDePago_SelectedValueChanged no genere excepciones
        dgvNotasDeCredito.AutoResizeColumns()

        ' Any document type other than "I" or "P" leaves the payment-method combo as it was, both
        ' in value and in enabled state.
        If pTipoDeDocumento = "I" Then              'si es factura
            cmbMetodoDePago.SelectedValue = "PUE"   ' automaticamente sera un metodo de pago de una sola exhibición.
            cmbMetodoDePago.Enabled = True
        ElseIf pTipoDeDocumento = "P" Then          ' si es complemento de pago
            cmbMetodoDePago.SelectedValue = "PUE"
            cmbMetodoDePago.Enabled = False
        End If

        ' The credit-note tab gets focus whenever any note amount was loaded. Otherwise focus goes
        ' to the national-currency amount, with its text selected so typing replaces it.
        If (ImporteTotalNDC > 0) Or (ImporteMNTotalNDC > 0) Then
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
    ''' Pinta el fondo de los Texbox cuando reciben el foco
    ''' </summary>
    Private Sub GotFocusEnCampos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbImporteMN.GotFocus, tbImporteEnVales.GotFocus _
        , tbPorcentajePorVales.GotFocus, tbNumeroDeDocumento.GotFocus, tbValor.GotFocus, tbTipoCambio.GotFocus

        ' All six fields get a yellow background. Only tbValor also gets an initial value, filled
        ' from the total due.
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        Try
            If sender.name = "tbValor" Then
                Dim TdC As Decimal = 0
                Dim LnValor As Decimal = 0
                Dim TotalTmp As Decimal = 0


                If IsNumeric(tbTipoCambio.Text) Then TdC = CDec(tbTipoCambio.Text)
                If IsNumeric(tbTotalAPagar.Text) Then TotalTmp = CDec(tbTotalAPagar.Text)

                ' pPriVezGFValor makes the conversion happen on the first focus only, so a value
                ' the user edits later is not overwritten. For a selected currency other than
                ' pMonedaVenta, a total of 2,000 at a rate of 20 gives 100.000000, shown as
                ' "100.00". A zero rate makes the division throw. The empty Catch then leaves the
                ' text unchanged, skips SelectAll, and keeps the flag set for the next focus.
                If pPriVezGFValor Then
                    If cmbMonedaD.SelectedValue = pMonedaVenta Then
                        LnValor = Format(TotalTmp, "###,###,###,##0.00##")
                        tbValor.Text = Format(LnValor, "###,###,###,##0.00##")
                    Else
                        LnValor = Math.Round(TotalTmp / TdC, 6)
                        tbValor.Text = Format(LnValor, "###,###,###,##0.00##")
                    End If
                    pPriVezGFValor = False
                End If
            End If
            sender.selectall()
        Catch ex As Exception

        End Try

  
    End Sub

    ''' <summary>
    ''' Pinta el fondo del Texbox de observaciones cuando recibe el foco
    ''' </summary>
    Private Sub tbObservaciones_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbObservaciones.GotFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        tbObservaciones.SelectAll()
    End Sub


    ''' <summary>
    ''' ValueChanged_NumericUpDownYdtPicker runs before FechaAnterior is updated. During that call
    ''' FechaAnterior still holds the previously recorded start date.
    ''' </summary>
    Private Sub dtpAPartirDe_Leave(sender As Object, e As EventArgs) Handles dtpAPartirDe.Leave
        ValueChanged_NumericUpDownYdtPicker()
        FechaAnterior = dtpAPartirDe.Value
    End Sub


    Private Sub LostFocusEnCampos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbImporteMN.LostFocus _
        , tbImporteEnVales.LostFocus, tbPorcentajePorVales.LostFocus, tbNumeroDeDocumento.LostFocus, tbValor.LostFocus, tbTipoCambio.LostFocus


        ' Currency formatting applies only to TextBoxes other than tbImporteMN and
        ' tbImporteEnVales, whose text stays as typed. Every sender, TextBox or not, gets its
        ' background reset to white.
        If TypeOf (sender) Is TextBox Then
            Dim ObjName As Object = sender.name
            If Not ObjName = "tbImporteMN" And Not ObjName = "tbImporteEnVales" And Not ObjName = "tbImporteME" And Not ObjName = "tbNumeroDeDocumento" Then
                oProcGenerales.AplicaFormatoDeMoneda(sender, sender.text)
            End If
        End If

        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    Private Sub tbObservaciones_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbObservaciones.LostFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    ''' <summary>
    ''' ValidaQueElTextoNoQuedeVacio runs before CDbl parses the text. The colour then follows the
    ''' sign of the change: red when negative, black at zero, blue when positive.
    ''' </summary>
    Private Sub tbCambio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCambio.TextChanged
        If Not Cargando Then
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(tbCambio)
            If CDbl(tbCambio.Text) < 0 Then
                tbCambio.ForeColor = Color.Red
            ElseIf CDbl(tbCambio.Text) = 0 Then
                tbCambio.ForeColor = Color.Black
            ElseIf CDbl(tbCambio.Text) > 0 Then
                tbCambio.ForeColor = Color.Blue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Eveneto que se procesa al cambiar el importe a pagar con vales
    ''' </summary>
    Private Sub tbImporteEnVales_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbImporteEnVales.TextChanged


        ' A new voucher amount recomputes the voucher fee first and then the advance summary. This
        ' handler does not call SumaTodo itself.
        If Not Cargando Then
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(tbImporteEnVales)
            CalcularComisionPorVales()
            SumarizaValoresComoAnticipo()
        End If
    End Sub

    ''' <summary>
    ''' Evento para calcular ell total de todos los importes de entrada
    ''' </summary>
    Private Sub tbImporteMN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbImporteMN.TextChanged, tbValesAceptadosMN.TextChanged

        ' This handler also listens to tbValesAceptadosMN, and tbValesAceptadosMN_TextChanged does
        ' the same work. One edit of that box therefore runs SumaTodo and
        ' SumarizaValoresComoAnticipo twice.
        If Not Cargando Then
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
            SumaTodo()
            SumarizaValoresComoAnticipo()
        End If


    End Sub

    ''' <summary>
    ''' Evento que se procesa al cambiar el texto de la moneda
    ''' </summary>
    Private Sub tbMoneda_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMoneda.TextChanged
        ' In national currency only the MN totals, advance, credit balance and payment panel are
        ' shown. Any other currency shows the document-currency and MN sets side by side. The
        ' comparison is an exact string match, so different padding picks the two-currency layout.
        If tbMoneda.Text = pMonedaNacional Then
            tbTotalAPagar.Visible = False
            tbTotalAPagarMN.Visible = True
            lblAnticipo.Visible = False
            lblAnticipoMN.Visible = True
            tbAnticipo.Visible = False
            tbAnticipoMN.Visible = True
            lblSaldoACredito.Visible = False
            lblSaldoACreditoMN.Visible = True
            tbSaldoACredito.Visible = False
            tbSaldoACreditoMN.Visible = True

            pnlPago.Visible = False
            pnlPagoMN.Visible = True
        Else
            tbTotalAPagar.Visible = True
            tbTotalAPagarMN.Visible = True
            lblAnticipo.Visible = True
            lblAnticipoMN.Visible = True
            tbAnticipo.Visible = True
            tbAnticipoMN.Visible = True
            lblSaldoACredito.Visible = True
            lblSaldoACreditoMN.Visible = True
            tbSaldoACredito.Visible = True
            tbSaldoACreditoMN.Visible = True

            pnlPago.Visible = True
            pnlPagoMN.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Evento para calcular el círculo vicioso de comisiones generados por el importe del pago y la comisión
    ''' </summary>
    Private Sub tbPorcentajePorVales_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPorcentajePorVales.TextChanged

        ' The rate is saved only when Cargando is False. A value set while loading is therefore
        ' not written back, and every accepted edit is saved after the fee is recalculated.
        If Not Cargando Then
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(tbPorcentajePorVales)
            CalcularComisionPorVales()
            SaveSetting("AVI7", "OLEDB", "PpPcVal", tbPorcentajePorVales.Text)
        End If

    End Sub

    ''' <summary>
    ''' A change in either document sum, in document currency or in MN, refreshes the grand total
    ''' and the advance split.
    ''' </summary>
    Private Sub tbSumaDocumentosMN_TextChanged(sender As Object, e As EventArgs) Handles tbSumaDocumentosMN.TextChanged, tbSumaDocumentos.TextChanged
        If Not Cargando Then
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
            SumaTodo()
            SumarizaValoresComoAnticipo()
        End If

    End Sub

    Private Sub tbSumaNDCMN_TextChanged(sender As Object, e As EventArgs) Handles tbSumaNDCMN.TextChanged, tbSumaNDC.TextChanged
        If Not Cargando Then
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
            SumaTodo()
            SumarizaValoresComoAnticipo()
        End If
    End Sub


    Private Sub tbValesAceptadosMN_TextChanged(sender As Object, e As EventArgs) Handles tbValesAceptadosMN.TextChanged
        If Not Cargando Then
            oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
            SumaTodo()
            SumarizaValoresComoAnticipo()
        End If
    End Sub

    ''' <summary>
    ''' The register button follows ValidarSiHabilitaBotonRegistrar every time the payment total
    ''' changes, except while Cargando is set.
    ''' </summary>
    Private Sub tbTotalDelPago_TextChanged(sender As Object, e As EventArgs) Handles tbTotalDelPago.TextChanged
        If Not Cargando Then
            If ValidarSiHabilitaBotonRegistrar() Then
                btnRegistrar.Enabled = True
            Else
                btnRegistrar.Enabled = False
            End If
        End If
    End Sub

    Private Sub tbSaldoACredito_TextChanged(sender As Object, e As EventArgs) Handles tbSaldoACredito.TextChanged
        If Not Cargando Then
        End If
    End Sub


    ''' <summary>
    ''' Si se captura el numero de referencia, calcula su valor en pesos y habilita el ingreso del documento
    ''' </summary>
    Private Sub ValorYNumeroDeDocumento_TextChanged(sender As Object, e As EventArgs) Handles tbValor.TextChanged, tbNumeroDeDocumento.TextChanged
        Dim TdC As Decimal = 0
        Dim NdR As Object = Nothing
        Dim LnValor As Decimal = 0
        Dim LnValorMN As Decimal = 0

        ' A non-numeric exchange rate or value counts as 0. The MN value is the product of the
        ' two: 100 at a rate of 20.5 gives "2,050.00".
        If IsNumeric(tbTipoCambio.Text) Then TdC = CDec(tbTipoCambio.Text)

        If tbNumeroDeDocumento.Text.Trim.Length > 0 Then NdR = tbNumeroDeDocumento.Text
        If IsNumeric(tbValor.Text) Then LnValor = CDec(tbValor.Text)

        LnValorMN = LnValor * TdC

        tbValorMN.Text = Format(LnValorMN, "###,###,###,##0.00##")

        ' With no reference and no value, document entry is disabled. With a value but no
        ' reference, it is allowed only for form of payment "01". A reference number, or a
        ' negative value without one, falls to the final branch and enables it.
        If IsNothing(NdR) And LnValor = 0 Then
            btnIngresarDocumento.Enabled = False
        ElseIf IsNothing(NdR) And LnValor > 0 Then
            If cmbFormaDePago.SelectedValue = "01" Then
                btnIngresarDocumento.Enabled = True
            Else
                btnIngresarDocumento.Enabled = False
            End If
        Else
            btnIngresarDocumento.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Changing the number of payments regenerates the schedule through the same routine used when
    ''' the start date is left.
    ''' </summary>
    Private Sub nudNumeroDePagos_ValueChanged(sender As Object, e As EventArgs) Handles nudNumeroDePagos.ValueChanged
        ValueChanged_NumericUpDownYdtPicker()
    End Sub


    Private Sub cmbFormaDePago_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbFormaDePago.SelectedValueChanged

        Try
            ' A negative SelectedIndex means nothing is selected. Exiting here keeps the row
            ' lookup and the currency refill from running.
            If Not cmbFormaDePago.SelectedIndex >= 0 Then
                Exit Sub
            End If

            Dim DRes() As System.Data.DataRow = Nothing

            ' The row for the selected form of payment in FdePSAT supplies the Bancarizado flag
            ' and the ordering and beneficiary account patterns. When no row matches, Bancarizado
            ' is reset to 0, but PatronCO and PatronCB keep their previous values.
            DRes = pDGyCP.Tables("FdePSAT").Select("FormaDePago = '" & cmbFormaDePago.SelectedValue & "'")

            If DRes.Length > 0 Then
                Bancarizado = DRes(0)("Bancarizado")
                PatronCO = DRes(0)("PatronCuentaOrdenante")
                PatronCB = DRes(0)("PatronCuentaBeneficiaria")


                ' A Bancarizado of 1 enables only the first group of bank controls here. Any other
                ' value disables both groups.
                If Bancarizado = 1 Then
                    HabilitarControlesBancarizados1(True)
                Else
                    HabilitarControlesBancarizados1(False)
                    HabilitarControlesBancarizados2(False)
                End If

            Else
                Bancarizado = 0
                HabilitarControlesBancarizados1(False)
                HabilitarControlesBancarizados2(False)
            End If

            If cmbFormaDePago.SelectedValue = "01" Then         'Si se trata de un pago en efectivo
                tbNumeroDeDocumento.Enabled = False
            Else
                tbNumeroDeDocumento.Enabled = True
            End If


            ' Cargando is held True while LLenarComboDeMonedas refills the currency combo.
            ' Handlers fired by the refill then skip their recalculation, and
            ' cmbMonedaD_SelectedValueChanged skips its warning. If the flag was already set, it
            ' is left set.
            If Cargando Then
                LLenarComboDeMonedas(cmbFormaDePago.SelectedValue)
            Else
                Cargando = True
                LLenarComboDeMonedas(cmbFormaDePago.SelectedValue)
                Cargando = False
            End If


        Catch ex As Exception

        End Try


    End Sub



    Private Sub cmbMonedaD_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMonedaD.SelectedValueChanged
        Try
            If Not cmbMonedaD.SelectedIndex >= 0 Then
                Exit Sub
            End If

            ' A currency equal to pMON always gets a rate of 1 and no warning. Any other currency
            ' takes the most recent quote from TipoDeCambioPorMoneda.
            If cmbMonedaD.SelectedValue = pMON Then
                pTdCSel = 1
                tbTipoCambio.Text = Format(pTdCSel, "###,###,###,##0.00##")
            Else

                Dim oMantHistoricoMonedas As New clsALVIVIO.clsMantHistoricoMonedas
                Dim oConLaUltimaTdCPorMdA As OleDbDataReader = Nothing


                Dim FechaDeCotizacion As Object = Nothing
                Dim HoraDeCotizacion As Object = Nothing
                Dim ValorDeCompra As Decimal = 0
                Dim ValorDeVenta As Decimal = 0
                Dim ValorPromedio As Decimal = 0
                Dim TipoDeCambio As String = Nothing
                oConLaUltimaTdCPorMdA = oMantHistoricoMonedas.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMonedaD.SelectedValue)


                If oConLaUltimaTdCPorMdA.HasRows Then
                    oConLaUltimaTdCPorMdA.Read()

                    FechaDeCotizacion = oConLaUltimaTdCPorMdA("Fecha")
                    HoraDeCotizacion = oConLaUltimaTdCPorMdA("Hora")
                    ValorDeCompra = oConLaUltimaTdCPorMdA("ValorDeCompra")
                    ValorDeVenta = oConLaUltimaTdCPorMdA("ValorDeVenta")
                    ValorPromedio = oConLaUltimaTdCPorMdA("ValorPromedio")

                    ' The UsarVC, UsarVV and UsarVP flags are tested in that order, choosing the
                    ' purchase, sale or average value. If none is set, pTdCSel keeps its earlier
                    ' value. With no quote rows, tbTipoCambio is left unchanged.
                    If oConLaUltimaTdCPorMdA("UsarVC") Then
                        pTdCSel = oConLaUltimaTdCPorMdA("ValorDeCompra")
                    ElseIf oConLaUltimaTdCPorMdA("UsarVV") Then
                        pTdCSel = oConLaUltimaTdCPorMdA("ValorDeVenta")
                    ElseIf oConLaUltimaTdCPorMdA("UsarVP") Then
                        pTdCSel = oConLaUltimaTdCPorMdA("ValorPromedio")
                    End If


                    tbTipoCambio.Text = Format(pTdCSel, "###,###,###,##0.00##")
                End If
                oConLaUltimaTdCPorMdA.Close()

                ' The warning appears only on a user's change, not during a Cargando refill. It
                ' shows the selected currency together with its rate in pTdCSel.
                If Not Cargando Then
                    MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." & vbNewLine & vbNewLine & "Moneda seleccionada [" & cmbMonedaD.SelectedValue.ToString.Trim & "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00##") & "]", MsgBoxStyle.Exclamation, "PAGO EN MONEDA EXTRANJERA")
                End If

            End If


        Catch ex As Exception

        End Try

    End Sub


    Private Sub cmbMetodoDePago_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMetodoDePago.SelectedValueChanged


        If Not Cargando Then
            ' The tabs are rebuilt from scratch on every change of payment method. The
            ' national-currency tab is added only when the sale currency is the national one, and
            ' the credit and third-party tabs only for PPD.
            tcFormasDePago.TabPages.Clear()

            If pMonedaVenta = pMonedaNacional Then                                  'Solo si se eligio pesos (MN) se crean los pagos en Moneda Nacional
                tcFormasDePago.TabPages.Add(tpMonedaNacional)
            End If

            tcFormasDePago.TabPages.Add(tpVales)
            tcFormasDePago.TabPages.Add(tpNotasDeCredito)
            tcFormasDePago.TabPages.Add(tpOtrasFormasDePago)


            Select Case cmbMetodoDePago.SelectedValue
                Case "PUE"
                    EnfocaLaFormaDePagoInicial()

                    HabilitarCreditoLocal(False)
                Case "PPD"

                    Dim DacSaldoACreditoEnMd As Decimal = 0
                    Dim DacSaldoACreditoEnMN As Decimal = 0

                    SumarizaValoresComoAnticipo()

                    ' SumarizaValoresComoAnticipo runs first so both credit balances are current
                    ' before they are parsed. This parse sits outside any Try, so text
                    ' Decimal.Parse rejects raises an exception out of the handler.
                    DacSaldoACreditoEnMd = Decimal.Parse(Replace(tbSaldoACredito.Text, "$", ""))          'se supone que ya se calculó SaldoACredito
                    DacSaldoACreditoEnMN = Decimal.Parse(Replace(tbSaldoACreditoMN.Text, "$", ""))        'se supone que ya se calculó SaldoACredito

                    ' Without a customer the handler exits after the base tabs are rebuilt. The
                    ' credit tabs are not added and btnRegistrar keeps its state.
                    If pCliente = 0 Then
                        MsgBox("Para pagos en parcialidades la venta requiere un número de cliente.", MsgBoxStyle.Exclamation, "NÚMERO DE CLIENTE NO ESPECIFICADO")
                        Exit Sub
                    End If

                    tcFormasDePago.TabPages.Add(tpCreditoLocal)
                    tcFormasDePago.TabPages.Add(tpACuentaDeTerceros)

                    tcFormasDePago.SelectedTab = tpCreditoLocal
                    cmbMonedaD.Select()
                    cmbMonedaD.Focus()

                    HabilitarCreditoLocal(True)

                    Dim PagoTotalPer As Decimal = 0
                    Dim PagoTotalMNPer As Decimal = 0

                    dgvPagos.Visible = True

                    ' Formatting now as yyyy-MM-dd and assigning it back drops the time of day, so
                    ' the schedule starts today at midnight. FechaAnterior is synchronised to that
                    ' date.
                    dtpAPartirDe.Value = Format(Now, "yyyy-MM-dd")
                    FechaAnterior = dtpAPartirDe.Value
                    CalcularCantidadDePagos(CInt(nudNumeroDePagos.Value), DacSaldoACreditoEnMd, DacSaldoACreditoEnMN, dtpAPartirDe.Value, EquivalenciaEnDias,
                                            PagoTotalPer, PagoTotalMNPer)

                    ' PagoTotalPer and PagoTotalMNPer start at 0 and are read after
                    ' CalcularCantidadDePagos. A positive PagoTotalPer enables registering
                    ' outright; otherwise ValidarSiHabilitaBotonRegistrar decides.
                    If PagoTotalPer > 0 Then
                        btnRegistrar.Enabled = True
                    Else
                        If ValidarSiHabilitaBotonRegistrar() Then
                            btnRegistrar.Enabled = True
                        Else
                            btnRegistrar.Enabled = False
                        End If
                    End If
            End Select
        End If
    End Sub


    Private Sub cmbPeriodosDeTiempo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbPeriodosDeTiempo.SelectedValueChanged
        Try
            If cmbPeriodosDeTiempo.SelectedIndex >= 0 Then
                ' EquivalenciaEnDias is updated only when the PDT table exists and has a row for
                ' the period. Otherwise it keeps the value from the previous selection.
                If pDGyCP.Tables.Contains("PDT") Then
                    Dim DRes() As System.Data.DataRow = Nothing
                    DRes = pDGyCP.Tables("PDT").Select("Periodo = '" & cmbPeriodosDeTiempo.SelectedValue & "'")

                    If DRes.Length > 0 Then
                        EquivalenciaEnDias = DRes(0)("EquivalenciaEnDias")
                    End If
                End If


                nudNumeroDePagos.Enabled = True

                Dim PagoTotalPer As Decimal = 0
                Dim PagoTotalMNPer As Decimal = 0
                Dim SaldoACredito As Decimal = 0
                Dim SaldoACreditoMN As Decimal = 0

                SaldoACredito = Decimal.Parse(Replace(tbSaldoACredito.Text, "$", ""))
                SaldoACreditoMN = Decimal.Parse(Replace(tbSaldoACreditoMN.Text, "$", ""))


                ' A period of 0 days means a single payment, so the count is forced to 1 and
                ' locked. If the count was not 1, setting it fires nudNumeroDePagos_ValueChanged,
                ' which regenerates the schedule before the recalculation below.
                If EquivalenciaEnDias = 0 Then
                    nudNumeroDePagos.Value = 1
                    nudNumeroDePagos.Enabled = False
                Else
                    nudNumeroDePagos.Enabled = True
                End If

                dgvPagos.Visible = True

                dtpAPartirDe.Value = Format(Now, "yyyy-MM-dd")
                FechaAnterior = dtpAPartirDe.Value
                ' Unlike the PPD branch, this recalculation uses the credit balances as currently
                ' shown, without calling SumarizaValoresComoAnticipo first. Any parse or lookup
                ' exception is swallowed by the empty Catch, leaving the schedule and btnRegistrar
                ' as they were.
                CalcularCantidadDePagos(CInt(nudNumeroDePagos.Value), SaldoACredito, SaldoACreditoMN, dtpAPartirDe.Value, EquivalenciaEnDias, PagoTotalPer, PagoTotalMNPer)

                If PagoTotalPer > 0 Then
                    btnRegistrar.Enabled = True
                Else
                    If ValidarSiHabilitaBotonRegistrar() Then
                        btnRegistrar.Enabled = True
                    Else
                        btnRegistrar.Enabled = False
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class
