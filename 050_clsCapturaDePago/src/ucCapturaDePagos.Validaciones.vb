Imports System.Text.RegularExpressions

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    'Variable para capturar la fecha anterior cuando cambia la fecha del pago

    ''' <summary>
    ''' Rebuilds the instalment schedule from the credit balances, instalment count and start date,
    ''' then decides whether registering is allowed.
    ''' </summary>
    Private Sub ValueChanged_NumericUpDownYdtPicker()
        Dim Saldo As Decimal = 0 'Saldo a pagar
        Dim SaldoMN As Decimal = 0 'Saldo a pagar MN

        ' Decimal.Parse only strips "$"; an empty or non-numeric balance text throws here, unlike
        ' the IsNumeric-guarded reads in the validation methods.
        Saldo = Decimal.Parse(Replace(tbSaldoACredito.Text, "$", ""))
        SaldoMN = Decimal.Parse(Replace(tbSaldoACreditoMN.Text, "$", ""))

        ' Zero instalments means no credit schedule: the grid is hidden, the period cleared and
        ' the start date reset to today, with FechaAnterior kept in step.
        If nudNumeroDePagos.Value = 0 Then
            dgvPagos.Visible = False
            cmbPeriodosDeTiempo.Text = ""
            dtpAPartirDe.Value = Date.Today
            FechaAnterior = dtpAPartirDe.Value
        Else

            Dim TotalAPagar As Decimal = 0
            Dim TotalAPagarMN As Decimal = 0

            dgvPagos.Visible = True
            ' The totals start at zero because CalcularCantidadDePagos adds to its ByRef totals
            ' instead of overwriting them.
            Call CalcularCantidadDePagos(nudNumeroDePagos.Value, Saldo, SaldoMN, dtpAPartirDe.Value, EquivalenciaEnDias, TotalAPagar, TotalAPagarMN)
            ' A positive scheduled total always enables the button; otherwise it falls back to
            ' whether the received total is above zero.
            btnRegistrar.Enabled = If(TotalAPagar > 0, True, ValidarSiHabilitaBotonRegistrar())
        End If ' Si NumericUpDown es 0 borra grid y sal, sino continua
    End Sub

    ''' <summary>
    ''' Splits the balances evenly into NumDePagos rows and puts the rounding remainder on the last
    ''' row, so the rows add back to the balance; Total and TotalMN accumulate onto what the caller
    ''' passed in.
    ''' </summary>
    Private Function CalcularCantidadDePagos(ByVal NumDePagos As Integer, ByVal Saldo As Decimal, ByVal SaldoMN As Decimal,
                                             ByVal APartirDe As Date, ByVal Intervalo As Integer, ByRef Total As Decimal, ByRef TotalMN As Decimal) As Boolean

        Dim MSG As Boolean = True
        Dim Valor, ValorMN, Residuo, ResiduoMN As Decimal
        Valor = 0
        ValorMN = 0
        Residuo = 0
        ResiduoMN = 0

        Dim n As Integer = 0
        Dim PeriodoPago As Date = APartirDe
        Dim i As Integer = 0
        Dim Fila As String()

        ' The guard keeps the divisions below from running with zero instalments; a negative count
        ' also skips everything and leaves the grid untouched.
        If NumDePagos > 0 Then
            Valor = Saldo / NumDePagos
            ValorMN = SaldoMN / NumDePagos

            ' Example: 100 over 3 gives a Decimal share of 33.333…3 to 28 digits, three shares
            ' total 99.999…9, and the residue of 0.000…1 is added to the third row, so the totals
            ' come back to exactly 100.
            Residuo = Saldo - (Valor * NumDePagos)
            ResiduoMN = SaldoMN - (ValorMN * NumDePagos)

            ' Clearing first keeps rows from earlier recalculations from piling up under the new
            ' schedule.
            dgvPagos.Rows.Clear()

            For i = 1 To NumDePagos
                ' The date advances before the first row is written, so the first due date is one
                ' interval after the start date, not the start date itself.
                PeriodoPago = DateAdd(DateInterval.Day, Intervalo, PeriodoPago)
                If i = NumDePagos Then
                    Valor = Valor + Residuo
                    ValorMN = ValorMN + ResiduoMN
                End If

                With dgvPagos
                    ' Row order is instalment number, due date, amount in document currency,
                    ' amount in national currency; the format shows two to four decimals, so
                    ' 33.333… appears as 33.3333.
                    Fila = {i, Format(PeriodoPago, "yyyy-MM-dd"), Format(Valor, "###,###,###,##0.00##"), Format(ValorMN, "###,###,###,##0.00##")}
                    .Rows.Add(Fila)
                End With
                Total += Valor
                TotalMN += ValorMN
            Next i

            'Oculta Columna cuando es nacional o muestra si la moneda es extranjera
            If tbMoneda.Text = pMonedaNacional Then
                ' Column 2 is the document-currency amount; it is shown only when the currency
                ' differs from the national one.
                dgvPagos.Columns(2).Visible = False
            Else
                dgvPagos.Columns(2).Visible = True
            End If

            ' Scrolls to the final instalment; at least one row exists here because NumDePagos is
            ' positive.
            dgvPagos.FirstDisplayedScrollingRowIndex = dgvPagos.Rows.Count - 1
        End If

        ' Always True, as MSG is never changed.
        Return MSG
    End Function

    ''' <summary>
    ''' Picks the credit-note row with the largest amount in column 10 and returns its currency from
    ''' column 7, passing its exchange rate from column 8 back through TipoDeCambio; ties keep the
    ''' first row, and with no row above zero it returns an empty string and leaves TipoDeCambio
    ''' unchanged.
    ''' </summary>
    Private Function BuscarMonedaEnNotaDeCreditoUtilizada(ByRef TipoDeCambio As Decimal) As String
        Dim MaxImporte As Decimal = 0
        Dim TipoDeCambioAux As Decimal = 0
        Dim MonedaDPR As String = ""

        If dgvNotasDeCredito.Rows.Count > 0 Then 'Si existen Notas de credito
            For Each r As DataGridViewRow In dgvNotasDeCredito.Rows 'para cada registro encontrado
                If r.Cells(10).Value > MaxImporte Then
                    TipoDeCambioAux = r.Cells(9).Value
                    MaxImporte = r.Cells(10).Value
                    MonedaDPR = r.Cells(7).Value
                    TipoDeCambio = r.Cells(8).Value
                End If
            Next
        End If

        Return MonedaDPR
    End Function

    ''' <summary>
    ''' Same search over the related documents: amount in column 5, currency in column 3, exchange
    ''' rate in column 4, with the same tie and empty-result behaviour.
    ''' </summary>
    Private Function BuscarMonedaEnDocumentosUtilizada(ByRef TipoDeCambio As Decimal) As String
        Dim MaxImporte As Decimal = 0
        Dim TipoDeCambioAux As Decimal = 0
        Dim MonedaDPR As String = ""

        If dgvDocumentos.Rows.Count > 0 Then 'Si existen documentos relacionados a pagar
            For Each r As DataGridViewRow In dgvDocumentos.Rows 'para cada registro encontrado
                If r.Cells(5).Value > MaxImporte Then
                    TipoDeCambioAux = r.Cells(5).Value
                    MaxImporte = r.Cells(5).Value
                    MonedaDPR = r.Cells(3).Value
                    TipoDeCambio = r.Cells(4).Value
                End If
            Next
        End If

        Return MonedaDPR
    End Function

    ''' <summary>
    ''' Returns the first DataRow flagged Predeterminado = 1, or Nothing when the table is missing
    ''' or has no flagged row, so callers must handle Nothing.
    ''' </summary>
    Private Function BuscaRegistroPredeterminado(ByVal Tabla As String, ByVal CampoLlave As String) As Object
        Dim Predeterminado As Object = Nothing

        If pDGyCP.Tables.Contains(Tabla) Then 'Si es posible
            Dim rTabla() As DataRow
            rTabla = pDGyCP.Tables(Tabla).Select("Predeterminado = 1") 'Buscar registro Predeterminado
            If rTabla.Length > 0 Then Predeterminado = rTabla(0) 'busca cual es el predeterminado
        End If

        Return Predeterminado
    End Function

    ''' <summary>
    ''' Both values are trimmed and matched case-insensitively within 250 ms; a timeout counts as no
    ''' match, while any other exception, such as a null argument, still propagates.
    ''' </summary>
    Private Function ValidaCuentaEmisorReceptor(ByVal Cuenta As Object, ByVal Pattern As Object) As Boolean
        Dim Resultados As Boolean = False
        Try
            Resultados = Regex.Match(Cuenta.ToString.Trim, Pattern.ToString.Trim, RegexOptions.IgnoreCase, TimeSpan.FromMilliseconds(250)).Success
        Catch ex As RegexMatchTimeoutException
            Resultados = False
        End Try
        Return Resultados
    End Function

    ''' <summary>
    ''' For payments on account: optionally asks for confirmation, then rejects a received amount
    ''' below the amount due in the current currency; for example, with national currency, a due of
    ''' 500 and a received 499.99 shows the message and returns False.
    ''' </summary>
    Private Function ValidarInformacionPorAbono()
        Dim ContinuarGuardando As Boolean = True
        Dim Total As Decimal = 0
        Dim TotalMN As Decimal = 0
        Dim Cambio As Decimal = 0
        Dim CambioMN As Decimal = 0
        Dim SaldoACredito As Decimal = 0
        Dim SaldoACreditoMN As Decimal = 0

        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value

        'Total
        If IsNumeric(tbTotalDelPago.Text) Then Total = CDec(Replace(tbTotalDelPago.Text, "$", ""))
        If IsNumeric(tbTotalDelPagoMN.Text) Then TotalMN = CDec(Replace(tbTotalDelPagoMN.Text, "$", ""))
        'CAMBIO AL CLIENTE
        If IsNumeric(tbCambio.Text) Then Cambio = CDec(Replace(tbCambio.Text, "$", ""))
        If IsNumeric(tbCambioMN.Text) Then CambioMN = CDec(Replace(tbCambioMN.Text, "$", ""))

        ' The confirmation prompt appears only for document type "P" coming from origin "C";
        ' answering No skips the amount check entirely.
        If pTipoDeDocumento = "P" Then
            If pProgramaOrigen = "C" Then 'si es un abono 
                If MsgBox("Revise si los valores introducidos son correctos en especial Fecha y Hora del pago. Continuar..?", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "VERIFICAR VALORES") = MsgBoxResult.No Then
                    ContinuarGuardando = False
                End If
            End If
        End If

        If ContinuarGuardando Then
            If tbMoneda.Text = pMonedaNacional Then
                If TotalMN < pTotalAPagarMN Then
                    MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                    ContinuarGuardando = False
                End If
            Else
                If Total < pTotalAPagar Then 'Si el monto ingresado es menor al monto total a pagar
                    MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                    ContinuarGuardando = False
                End If
            End If
        End If

        Return ContinuarGuardando
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and the first failure shows its message and returns False:
    ''' method and form selected, then credit details for PPD, or received versus due amounts for
    ''' PUE.
    ''' </summary>
    Private Function ValidarInformacionPorIngreso() As Boolean
        Dim ContinuarGuardando As Boolean = True
        Dim MetodoDePago As String = "PUE"
        Dim FormaDePago As String = "01"
        Dim Total As Decimal = 0
        Dim TotalMN As Decimal = 0
        Dim Anticipo As Decimal = 0
        Dim AnticipoMN As Decimal = 0
        Dim SaldoACredito As Decimal = 0
        Dim SaldoACreditoMN As Decimal = 0
        Dim PeriodoDeTiempo As Integer = 0
        Dim APartirDe As Object = Nothing
        Dim NumeroDeAbonos As Integer = 0
        Dim Cambio As Decimal = 0
        Dim CambioMN As Decimal = 0
        Dim TotalRecibido As Decimal = 0
        Dim TotalRecibidoMN As Decimal = 0

        'VALIDAR LAS FORMAS DE PAGO Y METODO DE PAGO
        If cmbMetodoDePago.SelectedIndex < 0 Then
            MsgBox("Debe seleccionar un metodo de pago.", MsgBoxStyle.Exclamation, "METODO DE PAGO")
            Return False
        End If

        If cmbFormaDePago.SelectedIndex < 0 Then
            MsgBox("Debe seleccionar una forma de pago.", MsgBoxStyle.Exclamation, "FORMA DE PAGO")
            Return False
        End If

        ' The selected values, not the display texts, are compared with "PPD" and "PUE"; any other
        ' method skips every amount check and returns True.
        MetodoDePago = cmbMetodoDePago.SelectedValue
        FormaDePago = cmbFormaDePago.SelectedValue

        'Anticipo
        If IsNumeric(tbAnticipo.Text) Then Anticipo = CDec(Replace(tbAnticipo.Text, "$", ""))
        If IsNumeric(tbAnticipoMN.Text) Then AnticipoMN = CDec(Replace(tbAnticipoMN.Text, "$", ""))

        'Total 
        If IsNumeric(tbTotalDelPago.Text) Then TotalRecibido = CDec(Replace(tbTotalDelPago.Text, "$", ""))
        If IsNumeric(tbTotalDelPagoMN.Text) Then TotalRecibidoMN = CDec(Replace(tbTotalDelPagoMN.Text, "$", ""))

        'CAMBIO AL CLIENTE
        If IsNumeric(tbCambio.Text) Then Cambio = CDec(Replace(tbCambio.Text, "$", ""))
        If IsNumeric(tbCambioMN.Text) Then CambioMN = CDec(Replace(tbCambioMN.Text, "$", ""))

        'VALIDAR QUE SI ES PARCIAL O DIFERIDO, LA PARTE DE CREDITO TENGA DATOS COMPLETOS. 
        If MetodoDePago = "PPD" Then
            ' Assigned without stripping "$", relying on IsNumeric and implicit conversion; a zero
            ' or non-numeric balance leaves SaldoACredito at zero, which is rejected just below.
            If IsNumeric(tbSaldoACredito.Text) Then SaldoACredito = tbSaldoACredito.Text 'Saldo a Credito
            If IsNumeric(tbSaldoACreditoMN.Text) Then SaldoACreditoMN = tbSaldoACreditoMN.Text 'Saldo a Credito en M/N

            If SaldoACredito = 0 Then
                MsgBox("Si selecciona PAGO EN PARCIALIDADES o DIFERIDO, el campo [Saldo a credito] de la pestaña [Credito local], no puede estar en cero. Ya que el metodo es PAGO PARCIAL O DIFERIDO (PPD)", MsgBoxStyle.Information, "METODO DE PAGO PPD")
                Return False
            End If

            If cmbPeriodosDeTiempo.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar un periodo de tiempo para el crédito.", MsgBoxStyle.Exclamation, "PERIODO DE TIEMPO")
                Return False
            End If

            PeriodoDeTiempo = cmbPeriodosDeTiempo.SelectedValue
            APartirDe = Format(dtpAPartirDe.Value, "yyyy-MM-dd")
            NumeroDeAbonos = nudNumeroDePagos.Value

            ' A PPD payment needs at least one instalment, matching the zero-count case that hides
            ' the schedule grid.
            If NumeroDeAbonos = 0 Then
                MsgBox("Ha seleccionado PAGO EN PARCIALIDADES o DIFERIDO, pero no ha especificado al menos un abono. Verifique la seccion de CREDITO LOCAL", MsgBoxStyle.Exclamation, "CREDITO SIN PARCIALIDADES")
                Return False
            End If

            pCodigoDeFin = "CREDITO"
        Else
            If MetodoDePago = "PUE" Then
                pCodigoDeFin = "NORMAL"

                If TotalMN > 0 Then
                    If TotalMN >= TotalRecibido Then
                        Me.Tag = "GNDC"
                    Else
                        If tbMoneda.Text = pMonedaNacional Then
                            If TotalRecibido <= pTotalAPagarMN Then
                                MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                                ContinuarGuardando = False
                            End If
                        Else
                            If TotalRecibido < pTotalAPagar Then 'Si el monto ingresado es menor al total a pagar
                                MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                                ContinuarGuardando = False
                            End If
                        End If
                    End If
                Else
                    ' In national currency the received total is compared with the national amount
                    ' due: with a due of 1,000.00, receiving 999.50 fails and receiving exactly
                    ' 1,000.00 passes.
                    If tbMoneda.Text = pMonedaNacional Then
                        If TotalRecibido < pTotalAPagarMN Then
                            If pTipoDeDocumento = "P" Then
                                MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                                Return False
                            Else
                                MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                                Return False
                            End If
                        End If
                    Else
                        If TotalRecibido < pTotalAPagar Then 'Si el monto ingresado es menor al total a pagar
                            If pTipoDeDocumento = "P" Then
                                MsgBox("El importe no cubre el monto a pagar.", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                                Return False
                            Else
                                MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical, "IMPORTE INSUFICIENTE")
                                Return False
                            End If
                        End If
                    End If
                End If
            End If
        End If 'Si el pago es diferido


        ' True unless an insufficient-amount check in the PUE branch cleared ContinuarGuardando.
        Return ContinuarGuardando
    End Function

    ''' <summary>
    ''' True only when the received total parses to a value above zero; empty or non-numeric text
    ''' counts as zero.
    ''' </summary>
    Private Function ValidarSiHabilitaBotonRegistrar() As Boolean
        Dim MSG As Boolean = False
        Dim Total As Decimal = 0

        'TOTALES
        'Total
        If IsNumeric(tbTotalDelPago.Text) Then Total = CDec(Replace(tbTotalDelPago.Text, "$", ""))

        If Total > 0 Then
            MSG = True
        Else
            MSG = False
        End If

        Return MSG
    End Function

    Public Delegate Sub SalirDePagosEventHandler()
End Class
