Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports clsAVI7N
Imports clsProcGenerales



Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reads the amounts from the panel's text boxes and grids and picks the key of the largest
    ''' contribution. It then takes one of two paths, chosen by the selected form. For PPD it writes
    ''' an instalment receivable through clsMantCXC. For PUE it hands the amounts to ProcesarNDC,
    ''' ProcesarVales, ProcesarDOC and ProcesarEfectivo in that order, stopping at the first that
    ''' reports success. Every path ends by storing the total paid and the change in class members
    ''' and raising SalirDePagos.
    ''' </summary>
    Private Sub RegistrarPagoPorIngreso()
        ' configura la captura del pago, toma en cuenta el metodo de pago elegido
        Dim pFormaDePago As String = "PUE" 'pago en una exhibicion
        Dim pMetodoDePago As String = "01"
        Dim pEfectivo As Decimal = 0
        Dim vEfectivo As Decimal = 0
        Dim pValesAceptados As Decimal = 0
        Dim vValesAceptados As Decimal = 0
        Dim pSumaDeNotasDeCredito As Decimal = 0
        Dim vSumaDeNotasDeCredito As Decimal = 0
        Dim pNotasDeCredito As New DataTable("NDC")
        Dim pSumaDeDocumentos As Decimal = 0
        Dim vSumaDeDocumentos As Decimal = 0
        Dim pDocumentos As New DataTable("DOC")
        Dim pValorDeAnticipo As Decimal = 0
        Dim pValorDeAnticipoMN As Decimal = 0
        ' Starts as the cash key and is overwritten only in the PPD path, where it becomes the key
        ' of the down payment.
        Dim pCvePagoAp As Object = "01"

        Dim pValorDeSaldoACredito As Decimal = 0
        Dim pValorDeSaldoACreditoMN As Decimal = 0
        Dim pPeriodoDePago As Integer = 0
        Dim pFechaAPartirDe As Object = Nothing
        Dim pCantidadDePagos As Integer = 0
        Dim pTablaDePagos As Object(,) = Nothing
        Dim pMotivoDelDescuento As Object = Nothing
        Dim pImporteDelPago As Object = Nothing
        Dim pValorDelPago As Object = Nothing
        Dim pHoraDelPago As Object = Nothing
        Dim pObservaciones As Object = Nothing
        Dim vValorPagoDeCliente As Decimal = 0
        Dim vValorPagoDeClienteMN As Decimal = 0
        Dim pImporteDelPagoMN As Decimal = 0
        Dim pValorDelPagoMN As Decimal = 0

        If pTipoDeDocumento = "I" Then
            pFechaDePago = Format(pFechaDeOperacion, "yyyy-MM-dd")
            pHoraDePago = Format(pFechaDeOperacion, "HH:mm:ss")
        Else
            pFechaDePago = Format(dtpFechaDePago.Value, "yyyy-MM-dd")
            pHoraDePago = Format(dtpHoraDePago.Value, "HH:mm:ss")
        End If

        ' SelectedValue carries the PUE or PPD code that chooses the branch below. pMetodoDePago
        ' is reset to 01 here and later replaced by the key of the largest amount.
        pFormaDePago = cmbMetodoDePago.SelectedValue
        pMetodoDePago = "01"
        ' The client's total payment, in both currencies. A non-numeric box leaves the value at
        ' zero, and vValorPagoDeCliente is what the change at the end is computed from.
        If IsNumeric(tbTotalDelPago.Text) = True Then vValorPagoDeCliente = CDec(tbTotalDelPago.Text) 'cambiado importedelpago por totaldelpago para que sume todo
        If IsNumeric(tbTotalDelPagoMN.Text) = True Then vValorPagoDeClienteMN = CDec(tbTotalDelPagoMN.Text) 'cambiado importedelpago por totaldelpago para que sume todo
        ' Set before any processing, so the caller reads the exit as a register click whichever
        ' branch runs afterwards.
        ClickEnRegistrar = True 'esta variable global se utiliza para saber si se salio de pagos por un click en el boton registrar.

        Dim pCvePagoApEFE As String = ""
        Dim pCvePagoApNDC As String = ""
        Dim pTotalDeSaldo As Decimal = 0
        Dim pCvePagoApDOC As String = ""
        Dim pSaldoApDOC As Decimal = 0

        'obtener valores generales a considerar
        '--------------------------------------
        If IsNumeric(tbImporteMN.Text) Then vEfectivo = CDec(Replace(tbImporteMN.Text, "$", ""))
        ' Cash and vouchers are read only from their national-currency boxes, so the v and p
        ' copies hold the same number. Credit notes and documents have separate sale-currency and
        ' national-currency boxes. The $ sign is stripped before conversion.
        If IsNumeric(tbImporteMN.Text) Then pEfectivo = CDec(Replace(tbImporteMN.Text, "$", ""))
        If IsNumeric(tbValesAceptadosMN.Text) Then vValesAceptados = CDec(Replace(tbValesAceptadosMN.Text, "$", ""))
        If IsNumeric(tbValesAceptadosMN.Text) Then pValesAceptados = CDec(Replace(tbValesAceptadosMN.Text, "$", ""))
        If IsNumeric(tbSumaNDC.Text) Then vSumaDeNotasDeCredito = CDec(Replace(tbSumaNDC.Text, "$", ""))
        If IsNumeric(tbSumaNDCMN.Text) Then pSumaDeNotasDeCredito = CDec(Replace(tbSumaNDCMN.Text, "$", ""))
        If IsNumeric(tbSumaDocumentos.Text) Then vSumaDeDocumentos = CDec(Replace(tbSumaDocumentos.Text, "$", ""))
        If IsNumeric(tbSumaDocumentosMN.Text) Then pSumaDeDocumentos = CDec(Replace(tbSumaDocumentosMN.Text, "$", ""))

        'obtener el concepto que debe aplicar y el saldo
        Dim vSaldoMayor As Decimal = 0
        Dim vCveSaldoMayor As String = ""
        Dim vSaldoApNDC As Decimal = 0
        Dim vCveSaldoApNDC As String = ""
        Dim vSaldoApDcto As Decimal = 0
        Dim vCveSaldoApDcto As String = ""

        ' Ranks national-currency amounts in a fixed order: cash, vouchers, credit notes,
        ' documents. A later kind replaces the key only when strictly larger, so ties keep the
        ' earlier one; for example, cash 100 and vouchers 100 leave 01.
        If CDec(pEfectivo) > CDec(vSaldoMayor) Then
            vSaldoMayor = pEfectivo
            vCveSaldoMayor = "01"  'efectivo
        End If

        If CDec(pValesAceptados) > CDec(vSaldoMayor) Then
            vSaldoMayor = pValesAceptados
            vCveSaldoMayor = "08"  'vales
        End If

        'verificando el grid de notas de credito
        ' The grid is copied into pNotasDeCredito whenever it has rows: the ranking below reads
        ' it, and so does the PUE path that applies the notes.
        If dgvNotasDeCredito.Rows.Count > 0 Then
            mdlProcesosGlobales.DefinirTablaNotasDeCredito(pNotasDeCredito)
            For Each pRenglonNDC As DataGridViewRow In dgvNotasDeCredito.Rows
                ' Each grid row maps cell by cell onto the first fifteen values of a table
                ' row, and the two trailing zeros fill the last two. The call relies on the
                ' table defined above having exactly that many columns.
                pNotasDeCredito.Rows.Add(pRenglonNDC.Cells(0).Value, pRenglonNDC.Cells(1).Value, pRenglonNDC.Cells(2).Value, _
                    pRenglonNDC.Cells(3).Value, pRenglonNDC.Cells(4).Value, pRenglonNDC.Cells(5).Value, _
                    pRenglonNDC.Cells(6).Value, pRenglonNDC.Cells(7).Value, pRenglonNDC.Cells(8).Value, _
                    pRenglonNDC.Cells(9).Value, pRenglonNDC.Cells(10).Value, pRenglonNDC.Cells(11).Value, _
                    pRenglonNDC.Cells(12).Value, pRenglonNDC.Cells(13).Value, pRenglonNDC.Cells(14).Value, 0, 0)
            Next
        End If
        If CDec(pSumaDeNotasDeCredito) > CDec(vSaldoMayor) Then
            If dgvNotasDeCredito.Rows.Count > 0 Then
                ' The single note with the highest ValorMN supplies the key, not the sum. With
                ' notes of 300 and 200 (sum 500), the largest amount becomes 300 and that note's
                ' FormaDePago becomes the key.
                Dim pNotaMayor As Object = pNotasDeCredito.AsEnumerable().OrderByDescending(Function(r As DataRow) CDec(r("ValorMN"))).FirstOrDefault()
                If pNotaMayor IsNot Nothing Then
                    vSaldoApNDC = CDec(pNotaMayor("ValorMN"))
                    vCveSaldoApNDC = pNotaMayor("FormaDePago").ToString()
                End If
                ' A largest ValorMN of zero leaves the previous amount and key in place.
                If CDec(vSaldoApNDC) > 0 Then
                    vSaldoMayor = vSaldoApNDC
                    vCveSaldoMayor = vCveSaldoApNDC
                End If
            End If
        End If

        'verificando el grid de documentos
        ' As with the notes, the grid is copied whenever it has rows.
        If dgvDocumentos.Rows.Count > 0 Then
            mdlProcesosGlobales.DefinirTablaDocumentos(pDocumentos)
            For Each pRenglonDOC As DataGridViewRow In dgvDocumentos.Rows
                ' Seventeen grid cells followed by two zeros, matching the nineteen values a
                ' document row takes here.
                pDocumentos.Rows.Add(pRenglonDOC.Cells(0).Value, pRenglonDOC.Cells(1).Value, pRenglonDOC.Cells(2).Value, _
                    pRenglonDOC.Cells(3).Value, pRenglonDOC.Cells(4).Value, pRenglonDOC.Cells(5).Value, _
                    pRenglonDOC.Cells(6).Value, pRenglonDOC.Cells(7).Value, pRenglonDOC.Cells(8).Value, _
                    pRenglonDOC.Cells(9).Value, pRenglonDOC.Cells(10).Value, pRenglonDOC.Cells(11).Value, _
                    pRenglonDOC.Cells(12).Value, pRenglonDOC.Cells(13).Value, pRenglonDOC.Cells(14).Value, _
                    pRenglonDOC.Cells(15).Value, pRenglonDOC.Cells(16).Value, 0, 0)
            Next
        End If
        ' Same test as for the notes: the documents' sum must beat the largest amount found so
        ' far before they are ranked.
        If CDec(pSumaDeDocumentos) > CDec(vSaldoMayor) Then
            If dgvDocumentos.Rows.Count > 0 Then
                ' As with the notes, the largest single MontoMN sets both the largest amount and
                ' the key.
                Dim pDocumentoMayor As Object = pDocumentos.AsEnumerable().OrderByDescending(Function(r As DataRow) CDec(r("MontoMN"))).FirstOrDefault()
                If pDocumentoMayor IsNot Nothing Then
                    vSaldoApDcto = CDec(pDocumentoMayor("MontoMN"))
                    vCveSaldoApDcto = pDocumentoMayor("FormaDePago").ToString()
                End If
                If CDec(vSaldoApDcto) > 0 Then
                    vSaldoMayor = vSaldoApDcto
                    vCveSaldoMayor = vCveSaldoApDcto
                End If
            End If
        End If

        'obtiene la clave de pago que aplico entre el documento y las ndc
        pMetodoDePago = vCveSaldoMayor

        ' PPD path: the method becomes 99 whatever key was found above. The receivable is then
        ' written with the down payment, the number of payments, the period and the start date.
        If CStr(pFormaDePago) = "PPD" Then
            'TIPO DE METODO DE PAGO ES 99
            pMetodoDePago = "99"

            'el pago inicial siempre se efectua al ingresar el anticipo
            Dim pCodigoDeEstado As Integer = 0
            Dim pResultadoDB As OleDbDataReader = Nothing
            Dim pCuentasPorCobrar As New clsALVIVIO.clsMantCXC
            ' Down payment and credit balance come from the boxes that SumarizaValoresComoAnticipo
            ' fills; a non-numeric box gives zero.
            If IsNumeric(tbAnticipo.Text) Then pValorDeAnticipo = CDec(tbAnticipo.Text)
            If IsNumeric(tbAnticipoMN.Text) Then pValorDeAnticipoMN = CDec(tbAnticipoMN.Text)
            If IsNumeric(tbSaldoACredito.Text) Then pValorDeSaldoACredito = CDec(tbSaldoACredito.Text)
            If IsNumeric(tbSaldoACreditoMN.Text) Then pValorDeSaldoACreditoMN = CDec(tbSaldoACreditoMN.Text)
            ' The number of payments comes from the spinner and the period from the combo's
            ' SelectedValue. The start date is formatted yyyy-MM-dd, like the payment date.
            pCantidadDePagos = CInt(nudNumeroDePagos.Value)
            pPeriodoDePago = CInt(cmbPeriodosDeTiempo.SelectedValue)
            pFechaAPartirDe = Format(dtpAPartirDe.Value, "yyyy-MM-dd")

            'obtiene la clave del pago con el mayor saldo del anticipo
            If CDec(pValorDeAnticipo) > 0 Then
                ' A second ranking picks the key for the down payment, comparing amounts in the
                ' same order as above. With no down payment the key is set to an empty string
                ' instead.
                Dim pSubionSaldoAp As Decimal = 0

                If CDec(pEfectivo) > CDec(pSubionSaldoAp) Then
                    pCvePagoAp = "01"  'efectivo
                    pSubionSaldoAp = pEfectivo
                End If

                If CDec(pValesAceptados) > CDec(pSubionSaldoAp) Then
                    pCvePagoAp = "08"  'vales
                    pSubionSaldoAp = pValesAceptados
                End If

                If CDec(pSumaDeNotasDeCredito) > CDec(pSubionSaldoAp) Then
                    pCvePagoAp = vCveSaldoApNDC
                    pSubionSaldoAp = pSumaDeNotasDeCredito
                End If

                If CDec(pSumaDeDocumentos) > CDec(pSubionSaldoAp) Then
                    pCvePagoAp = vCveSaldoApDcto
                    pSubionSaldoAp = pSumaDeDocumentos
                End If
            Else
                pCvePagoAp = ""
            End If

            ' Observations are kept trimmed, and only when not blank; otherwise the value stays
            ' Nothing.
            If tbObservaciones.Text.Trim.Length > 0 Then pObservaciones = tbObservaciones.Text.Trim

            ' Class-level members that keep the plan after this method returns.
            pPagoInicial = pValorDeAnticipo
            pPagoInicialMN = pValorDeAnticipoMN
            pNumeroDePagos = pCantidadDePagos
            pPeriodoDeTiempo = pPeriodoDePago
            pAPartirDe = pFechaAPartirDe

            'grabar en tabla cuentas por cobrar
            pResultadoDB = pCuentasPorCobrar.GrabaCuentasPorCobrar(pBaseDeDatos, pServidor, pIdVentaE, pCodigoDeEstado, pFormaDePago, pMetodoDePago, pValorDeAnticipo, pValorDeAnticipoMN, pCvePagoAp, pCantidadDePagos, pPeriodoDePago, pFechaAPartirDe)
            If pResultadoDB IsNot Nothing Then pResultadoDB.Close()

        ElseIf CStr(pFormaDePago) = "PUE" Then

            Dim pSeProceso As Boolean = False
            Dim pValorAplicado As Decimal = 0
            Dim pValorAplicadoMN As Decimal = 0
            Dim pCreditosAplicados As Decimal = 0
            Dim pCreditosAplicadosMN As Decimal = 0
            Dim pMantenimiento As New clsALVIVIO.clsMantPagos
            Dim pResultado As OleDbDataReader = Nothing
            Dim pPasarControl As Boolean = True

            Dim pFormaOper As Object = Nothing
            Dim pCreditosOper As Object = Nothing
            Dim pReferenciaEnOper As Object = Nothing
            Dim pCveBancoOper As Object = Nothing
            Dim pCtaCliReceptora As Object = Nothing
            Dim pNomBancoOper As Object = Nothing
            Dim pCveBancoC As Integer = 0  'La c es de cliente
            Dim pNomBancoC As Integer = 0

            Dim vValeTotal As Decimal = 0
            Dim pValeTotal As Decimal = 0
            Dim vValeEfectivo As Decimal = 0
            Dim pValeEfectivo As Decimal = 0
            Dim vValeVales As Decimal = 0
            Dim pValeVales As Decimal = 0
            Dim vValeNotaDeCredito As Decimal = 0
            Dim pValeNotaDeCredito As Decimal = 0
            Dim vValeBancos As Decimal = 0
            Dim pValeBancos As Decimal = 0
            Dim vValeCuentaPorCobrar As Decimal = 0
            Dim pValeCuentaPorCobrar As Decimal = 0
            Dim vValeOtros As Decimal = 0
            Dim pValeOtros As Decimal = 0
            Dim vValorAplicar As Decimal = 0
            Dim pValorAplicarMN As Decimal = 0


            ' The totals to pay in sale and national currency are the starting amounts to apply.
            ' They are handed to the processor together with the zeroed accumulators for each
            ' payment kind.
            If IsNumeric(tbTotalAPagar.Text) Then vValeTotal = CDec(tbTotalAPagar.Text)
            If IsNumeric(tbTotalAPagarMN.Text) Then pValeTotal = CDec(tbTotalAPagarMN.Text)

            vValorAplicar = vValeTotal
            pValorAplicarMN = pValeTotal

            ' Only one processor does the work: each later block checks pSeProceso, so the first
            ' to return True ends the chain. For example, with notes and cash both present,
            ' ProcesarEfectivo is reached only if ProcesarNDC returns False.
            If CDec(pSumaDeNotasDeCredito) > 0 Then
                pSeProceso = ProcesarNDC(pNotasDeCredito, _
                    pFormaDePago, pMetodoDePago, vValorAplicar, pValorAplicarMN, _
                    vValeTotal, pValeTotal, _
                    vValeEfectivo, pValeEfectivo, vValeVales, pValeVales, _
                    vValeNotaDeCredito, pValeNotaDeCredito, vValeBancos, pValeBancos, _
                    vValeCuentaPorCobrar, pValeCuentaPorCobrar, vValeOtros, pValeOtros, _
                    pValorAplicado, pValorAplicadoMN)
            End If

            If Not pSeProceso Then
                If CDec(pValesAceptados) > 0 Then
                    pSeProceso = ProcesarVales( _
                        vValesAceptados, _
                        pValesAceptados, pFormaDePago, _
                        pMetodoDePago, _
                        vValorAplicar, pValorAplicarMN, _
                        vValeTotal, pValeTotal, _
                        vValeEfectivo, pValeEfectivo, vValeVales, pValeVales, _
                        vValeNotaDeCredito, pValeNotaDeCredito, vValeBancos, pValeBancos, _
                        vValeCuentaPorCobrar, pValeCuentaPorCobrar, vValeOtros, pValeOtros, _
                        pValorAplicado, pValorAplicadoMN)
                End If
            End If

            'ENTRANDO A DOCTOS
            If Not pSeProceso Then
                If CDec(pSumaDeDocumentos) > 0 Then
                    'SOLO DOCUMENTOS
                    pSeProceso = ProcesarDOC(pDocumentos, pFormaDePago, pMetodoDePago, _
                        vValorAplicar, pValorAplicarMN, _
                        vValeTotal, pValeTotal, _
                        vValeEfectivo, pValeEfectivo, vValeVales, pValeVales, _
                        vValeNotaDeCredito, pValeNotaDeCredito, vValeBancos, pValeBancos, _
                        vValeCuentaPorCobrar, pValeCuentaPorCobrar, vValeOtros, pValeOtros, _
                        pValorAplicado, pValorAplicadoMN)
                End If
            End If

            'ENTRANDO A EFECTIVO
            If Not pSeProceso Then
                If CDec(pEfectivo) > 0 Then
                    pSeProceso = ProcesarEfectivo( _
                    vEfectivo, _
                    pEfectivo, pFormaDePago, _
                    pMetodoDePago, _
                    vValorAplicar, pValorAplicarMN, _
                    vValeTotal, pValeTotal, _
                    vValeEfectivo, pValeEfectivo, vValeVales, pValeVales, _
                    vValeNotaDeCredito, pValeNotaDeCredito, vValeBancos, pValeBancos, _
                    vValeCuentaPorCobrar, pValeCuentaPorCobrar, vValeOtros, pValeOtros, _
                    pValorAplicado, pValorAplicadoMN)
                End If
            End If

            ' VentaACompra runs only after a processor succeeded. If the first row's Resultado is
            ' NOK, a critical message is shown, but the exit below still happens.
            If pSeProceso Then
                pResultado = pMantenimiento.VentaACompra( _
                    pBaseDeDatos, _
                    pServidor, _
                    pIdVentaE)
                If pResultado.HasRows Then
                    pResultado.Read()
                    If pResultado("Resultado") = "NOK" Then
                        MsgBox("Error al registrar Venta a Compra. Notifique a su administrador de sistemas", _
                       MsgBoxStyle.Critical, "VENTA A COMPRA")
                    End If
                End If
                pResultado.Close()
            End If

        End If

        ' Change is the client's total in sale currency minus the class-level amount owed; for
        ' example, 600 paid on 550 gives 50.
        pTotalDelPago = vValorPagoDeCliente
        pCambio = vValorPagoDeCliente - pTotalAPagar
        pCodigoDeFin = "NORMAL"
        RaiseEvent SalirDePagos()
    End Sub

    ''' <summary>
    ''' Used for PPD. It totals the down payment, subtracts it from the amount owed to get the
    ''' credit balance, and writes both into the four boxes. It then passes the balance, the number
    ''' of payments, the start date and EquivalenciaEnDias to CalcularCantidadDePagos so the balance
    ''' is spread over the instalments.
    ''' </summary>
    Private Sub SumarizaValoresComoAnticipo()
        'esta sumarizacion se debe usar cuando el tipo de pago es PPD
        'la suma considera las notas de credito, efectivo y documentos de cliente
        Dim pSumaDeAntiCreditos As Decimal = 0
        Dim pSumaDeAntiCreditosMN As Decimal = 0
        Dim pImporteMN As Decimal = 0
        Dim pValeMN As Decimal = 0
        Dim pNotaDeCredito As Decimal = 0
        Dim pNotaDeCreditoMN As Decimal = 0
        Dim pOtros As Decimal = 0
        Dim pOtrosMN As Decimal = 0
        Dim pSaldoACredito As Decimal = 0
        Dim pSaldoACreditoMN As Decimal = 0

        Dim vSaldoACredito As Decimal = 0
        Dim vSaldoACreditoMN As Decimal = 0
        Dim vDiasDiferenciaEntrePagos As Decimal = 0
        Dim vTiempoDeCredito As Decimal = 0

        If IsNumeric(tbImporteMN.Text) Then pImporteMN = Decimal.Parse(Replace(tbImporteMN.Text, "$", ""))
        If IsNumeric(tbValesAceptadosMN.Text) Then pValeMN = Decimal.Parse(Replace(tbValesAceptadosMN.Text, "$", ""))
        If IsNumeric(tbSumaNDC.Text) Then pNotaDeCredito = Decimal.Parse(Replace(tbSumaNDC.Text, "$", ""))
        If IsNumeric(tbSumaNDCMN.Text) Then pNotaDeCreditoMN = Decimal.Parse(Replace(tbSumaNDCMN.Text, "$", ""))
        If IsNumeric(tbSumaDocumentos.Text) Then pOtros = Decimal.Parse(Replace(tbSumaDocumentos.Text, "$", ""))
        If IsNumeric(tbSumaDocumentosMN.Text) Then pOtrosMN = Decimal.Parse(Replace(tbSumaDocumentosMN.Text, "$", ""))

        ' In national currency every kind counts. For example, cash 100 and vouchers 50 on a total
        ' of 500 give a down payment of 150 and a balance of 350, identical in both columns.
        If pMonedaVenta = pMonedaNacional Then
            pSumaDeAntiCreditos = pImporteMN + pValeMN + pNotaDeCreditoMN + pOtrosMN
            pSumaDeAntiCreditosMN = pImporteMN + pValeMN + pNotaDeCreditoMN + pOtrosMN
            pSaldoACredito = pTotalAPagar - pSumaDeAntiCreditos
            pSaldoACreditoMN = pTotalAPagarMN - pSumaDeAntiCreditosMN
            vSaldoACredito = pSaldoACredito
            vSaldoACreditoMN = pSaldoACreditoMN
        Else
            ' In another currency only credit notes and documents count, and their sum is
            ' converted with pTipoCambio. Notes of 10 and documents of 5 at a rate of 20 give 15
            ' and 300; cash and vouchers are left out.
            pSumaDeAntiCreditos = pNotaDeCredito + pOtros
            pSumaDeAntiCreditosMN = pSumaDeAntiCreditos * pTipoCambio
            pSaldoACredito = pTotalAPagar - pSumaDeAntiCreditos
            pSaldoACreditoMN = pTotalAPagarMN - pSumaDeAntiCreditosMN
            vSaldoACredito = pSaldoACredito
            vSaldoACreditoMN = pSaldoACreditoMN
        End If

        ' The format keeps at least two and up to six decimals, so 1234.5 shows as 1,234.50.
        tbAnticipo.Text = Format(pSumaDeAntiCreditos, "###,###,###,##0.00####")
        tbAnticipoMN.Text = Format(pSumaDeAntiCreditosMN, "###,###,###,##0.00####")
        tbSaldoACredito.Text = Format(pSaldoACredito, "###,###,###,##0.00####")
        tbSaldoACreditoMN.Text = Format(pSaldoACreditoMN, "###,###,###,##0.00####")

        'llamando el procedimiento de sumarizacion de calculos del prorrateo
        CalcularCantidadDePagos(CInt(nudNumeroDePagos.Value), vSaldoACredito, vSaldoACreditoMN _
                         , dtpAPartirDe.Value, EquivalenciaEnDias, vDiasDiferenciaEntrePagos _
                         , vTiempoDeCredito)

    End Sub

    ''' <summary>
    ''' Rebuilds the two document sums from grid columns 5 and 6. Every cell goes through CDec with
    ''' no numeric check, so a non-numeric cell makes the conversion throw.
    ''' </summary>
    Private Sub SumarizarValoresDelGridDeDocumentos()
        Dim pSumatoria As Decimal = 0
        Dim pSumatoriaMN As Decimal = 0
        Dim pMonto As Decimal = CDec(0)
        Dim pMontoMN As Decimal = CDec(0)

        'se suma el monto en moneda extrajera y nacional
        For pContador As Integer = 0 To (dgvDocumentos.Rows.Count - 1)
            Dim pValor As Decimal = CDec(1)
            Dim pMoneda As String = "MXN"
            pValor = CDec(dgvDocumentos(4, pContador).Value)
            pMoneda = CStr(dgvDocumentos(3, pContador).Value)
            pMonto = CDec(dgvDocumentos(5, pContador).Value)
            pMontoMN = CDec(dgvDocumentos(6, pContador).Value)

            pSumatoria += pMonto
            pSumatoriaMN += pMontoMN
        Next
        ' CStr writes the raw decimal without grouping, a form the IsNumeric checks elsewhere
        ' still accept.
        tbSumaDocumentos.Text = CStr(pSumatoria)
        tbSumaDocumentosMN.Text = CStr(pSumatoriaMN)
    End Sub

    ''' <summary>
    ''' Sums columns 9 and 10 of the credit-note grid, treating non-numeric cells as zero. An empty
    ''' grid writes 0.00 to both boxes.
    ''' </summary>
    Private Sub SumarizarValoresDelGridDeNotasDeCredito()
        Dim pValorDePago As Decimal = 0
        Dim pValorDePagoMN As Decimal = 0

        For i As Integer = 0 To (dgvNotasDeCredito.Rows.Count - 1)
            Dim pValor As Decimal = 0
            Dim pValorMN As Decimal = 0
            If IsNumeric(dgvNotasDeCredito(9, i).Value) Then pValor = CDec(dgvNotasDeCredito(9, i).Value)
            If IsNumeric(dgvNotasDeCredito(10, i).Value) Then pValorMN = CDec(dgvNotasDeCredito(10, i).Value)
            pValorDePago = pValorDePago + pValor
            pValorDePagoMN = pValorDePagoMN + pValorMN
        Next i

        tbSumaNDC.Text = Format(pValorDePago, "###,###,###,##0.00####")
        tbSumaNDCMN.Text = Format(pValorDePagoMN, "###,###,###,##0.00####")
    End Sub


    ''' <summary>
    ''' Recomputes the totals and change shown on the panel. Its locals shadow same-named members
    ''' such as pTotalDelPago and pTotalAPagar, so only the text boxes change here.
    ''' </summary>
    Private Sub SumaTodo()
        Dim pTipoDeCambio As Decimal = 0
        Dim pImporteMN As Decimal = 0
        Dim pValesMN As Decimal = 0
        Dim pSumaDeNotasDeCredito As Decimal = 0
        Dim pSumaDeNotasDeCreditoMN As Decimal = 0
        Dim pSumaDeDocumentos As Decimal = 0
        Dim pSumaDeDocumentosMN As Decimal = 0
        Dim pTotalDelPago As Decimal = 0
        Dim pTotalDelPagoMN As Decimal = 0
        Dim pTotalAPagar As Decimal = 0
        Dim pTotalAPagarMN As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then pTipoDeCambio = CDec(tbTipoCambio.Text)
        If IsNumeric(tbImporteMN.Text) Then pImporteMN = CDec(tbImporteMN.Text)
        If IsNumeric(tbValesAceptadosMN.Text) Then pValesMN = CDec(tbValesAceptadosMN.Text)
        If IsNumeric(tbSumaNDC.Text) Then pSumaDeNotasDeCredito = CDec(tbSumaNDC.Text)
        If IsNumeric(tbSumaNDCMN.Text) Then pSumaDeNotasDeCreditoMN = CDec(tbSumaNDCMN.Text)
        If IsNumeric(tbSumaDocumentos.Text) Then pSumaDeDocumentos = CDec(tbSumaDocumentos.Text)
        If IsNumeric(tbSumaDocumentosMN.Text) Then pSumaDeDocumentosMN = CDec(tbSumaDocumentosMN.Text)
        If IsNumeric(tbTotalAPagar.Text) Then pTotalAPagar = CDec(tbTotalAPagar.Text)
        If IsNumeric(tbTotalAPagarMN.Text) Then pTotalAPagarMN = CDec(tbTotalAPagarMN.Text)

        ' When sale and national currency match, the national total to pay is used for both
        ' columns.
        If pMonedaNacional = pMonedaVenta Then
            pTotalAPagar = pTotalAPagarMN
        End If

        ' In a foreign-currency sale, cash and vouchers enter only the national total, while the
        ' sale-currency total holds just credit notes and documents. For example, notes 10,
        ' documents 5 and cash 200 MN give 15 in sale currency.
        If pMonedaNacional = pMonedaVenta Then
            pTotalDelPagoMN = pImporteMN + pValesMN + pSumaDeNotasDeCreditoMN + pSumaDeDocumentosMN
            pTotalDelPago = pTotalDelPagoMN
        Else
            pTotalDelPago = pSumaDeNotasDeCredito + pSumaDeDocumentos
            pTotalDelPagoMN = pImporteMN + pValesMN + pSumaDeNotasDeCreditoMN + pSumaDeDocumentosMN
        End If

        tbTotalDelPago.Text = Format(pTotalDelPago, "###,###,###,##0.00##")
        tbTotalDelPagoMN.Text = Format(pTotalDelPagoMN, "###,###,###,##0.00##")

        ' With nothing paid, the change box shows 0.00. Otherwise it shows paid minus owed, which
        ' is negative while the payment falls short; for example, 300 paid on 500 gives -200.
        If CDec(pTotalDelPago) = 0 Then
            tbCambio.Text = Format(0, "###,###,###,##0.00")
        Else
            If cmbMonedaD.SelectedValue = pMonedaVenta Then
                tbCambio.Text = Format(CDec(pTotalDelPago) - CDec(pTotalAPagar), "$###,###,###,##0.00")
            Else
                tbCambio.Text = Format(CDec(pTotalDelPago) - CDec(pTotalAPagar), "$###,###,###,##0.00")
            End If
        End If

        If CDec(pTotalDelPagoMN) = 0 Then
            tbCambioMN.Text = Format(0, "###,###,###,##0.00")
        Else
            If cmbMonedaD.SelectedValue = pMonedaVenta Then
                tbCambioMN.Text = Format(CDec(pTotalDelPagoMN) - CDec(pTotalAPagarMN), "$###,###,###,##0.00")
            Else
                tbCambioMN.Text = Format(CDec(pTotalDelPagoMN) - CDec(pTotalAPagarMN), "$###,###,###,##0.00")
            End If
        End If

        tbCambio.Refresh()
        tbCambioMN.Refresh()

        ' With nothing paid in either column, the whole amount owed becomes the credit balance and
        ' the number of payments is reset to zero.
        If (CDec(pTotalDelPago) = 0) And (CDec(pTotalDelPagoMN) = 0) Then
            tbSaldoACredito.Text = Format(pTotalAPagar, "$###,###,###,##0.00")
            tbSaldoACreditoMN.Text = Format(pTotalAPagarMN, "$###,###,###,##0.00")
            nudNumeroDePagos.Value = 0
        End If

    End Sub



    ''' <summary>
    ''' Enables the local-credit tab only for a selected client (pCliente above zero) whose numeric
    ''' total paid is below the total to pay, for example 300 of 500. Every other case disables it.
    ''' </summary>
    Private Sub VerificaHabilitarTabDeCreditoLocal()
        If pCliente > 0 Then
            If IsNumeric(tbTotalDelPago.Text) Then
                If CDec(tbTotalDelPago.Text) < CDec(tbTotalAPagar.Text) Then
                    HabilitarCreditoLocal(True)
                Else
                    HabilitarCreditoLocal(False)
                End If
            Else
                HabilitarCreditoLocal(False)
            End If
        Else
            HabilitarCreditoLocal(False)
        End If
    End Sub

    ''' <summary>
    ''' Enables the third-party tab only for a selected client whose pRFC equals one of the two
    ''' fixed values compared below. Every other case, including no client, disables it.
    ''' </summary>
    Private Sub VerificaHabilitarTabACuentaDeTerceros()
        'la propiedad del cliente debera ser xaxx01
        If pCliente > 0 Then
            If pRFC = "XAXX010101000" Or pRFC = "XEXX010101000" Then
                HabilitarACuentaDeTerceros(True)
            Else
                HabilitarACuentaDeTerceros(False)
            End If
        Else
            HabilitarACuentaDeTerceros(False)
        End If
    End Sub


End Class
