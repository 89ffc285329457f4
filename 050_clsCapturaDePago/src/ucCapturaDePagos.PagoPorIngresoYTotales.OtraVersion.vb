' Records a customer's payment for a sale from the figures captured in this user control, and
' keeps the control's totals, change and credit fields up to date while it is filled in.
' RegistrarPagoPorIngreso gathers amounts from the text boxes and rows from the credit note,
' document and installment grids. It then either saves accounts receivable for payment in
' installments ("PPD") or passes everything to RegistrarPagoDeAbono for a single payment ("PUE").
' It finishes by setting shared result fields and raising SalirDePagos. The two grid-summing
' routines write the text boxes that SumaTodo and RegistrarPagoPorIngreso read, and
' CalcularCantidadDePagos fills the installment grid that the credit branch copies.
Imports System.Data.OleDb
Imports clsAVI7N
Imports clsBuscarNDC
Imports clsImprimirNotaDeCredito
Imports clsProcGenerales
Imports System.Text.RegularExpressions

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    ' Variables de crï¿½dito

    Private Sub RegistrarPagoPorIngreso()
        ' Both defaults are overwritten below. TipoDePago, taken from cmbMetodoDePago, selects the
        ' branch: "PPD" saves credit, "PUE" records the payment, and any other value records
        ' nothing but still sets the result fields and raises SalirDePagos.
        Dim TipoDePago As String = "PUE"
        Dim TipoDePagoSAT As String = "01"
        Dim ImporteAcumulado As Decimal = 0
        Dim ImporteMN As Decimal = 0
        Dim ValesAceptados As Decimal = 0
        Dim ValesAceptadosMN As Decimal = 0
        Dim SumaNDC As Decimal = 0
        Dim SumaNDCMN As Decimal = 0
        Dim NotasDeCredito(,) As Object = Nothing
        Dim SumaDeDocumentos As Decimal = 0
        Dim SumaDeDocumentosMN As Decimal = 0
        Dim Documentos(,) As Object = Nothing
        Dim SaldoACredito As Decimal = 0
        Dim SaldoACreditoMN As Decimal = 0
        Dim PeriodoDeTiempo As Integer = 0
        Dim APartirDe = Nothing
        Dim NumPagos As Integer = 0
        Dim pagos(,) As Object = Nothing
        Dim Referencia = Nothing
        Dim Banco = Nothing
        Dim CuentaEmisor = Nothing
        Dim CuentaReceptor = Nothing
        Dim Observaciones = Nothing
        Dim TotalDelPago As Decimal = 0
        Dim TotalDelPagoMN As Decimal = 0
        Dim TotalPorPagar As Decimal = 0
        Dim TotalPorPagarMN As Decimal = 0

        ' The payment date and time go into shared fields first, as ValidarInformacionPorAbono
        ' also does, so they hold the picker values whichever branch runs.
        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value

        ' Determina si el pago es en una o  varias Parcialidades (PUE o PPD)
        TipoDePago = cmbMetodoDePago.SelectedValue
        TipoDePagoSAT = "01"

        ' Each IsNumeric check guards an implicit String-to-Decimal conversion, so an empty or
        ' non-numeric box leaves its variable at 0.
        If IsNumeric(tbTotalDelPago.Text) Then
            TotalDelPago = tbTotalDelPago.Text
        End If

        If IsNumeric(tbTotalDelPagoMN.Text) Then
            TotalDelPagoMN = tbTotalDelPagoMN.Text
        End If

        ' The flag is set before either branch, so it stays set even when RegistrarPagoDeAbono
        ' fails and the method leaves early.
        ClickEnRegistrar = True
        If TipoDePago = "PPD" Then  ' Pago en parcialidades  (a Cr2dito)

            ' Si se ha seleccionado Pago en parcialidad lee y graba los datos 
            ' que se hallan capturado en la ficha de crï¿½dito

            If IsNumeric(tbSaldoACredito.Text) Then
                SaldoACredito = tbSaldoACredito.Text
            End If

            If IsNumeric(tbSaldoACreditoMN.Text) Then
                SaldoACreditoMN = tbSaldoACreditoMN.Text
            End If

            ' SelectedValue is converted implicitly to Integer, and the start date is kept as text
            ' in year-month-day form for the receivable call below.
            PeriodoDeTiempo = cmbPeriodosDeTiempo.SelectedValue
            APartirDe = Format(dtpAPartirDe.Value, "yyyy-MM-dd")
            NumPagos = nudNumeroDePagos.Value
            ' The array is column-first, with three slots per row matching the number, date and
            ' amount that CalcularCantidadDePagos writes into each dgvPagos row.
            ReDim pagos(2, dgvPagos.RowCount - 1)

            For Fila As Integer = 0 To dgvPagos.RowCount - 1
                For Columna As Integer = 0 To 2
                    pagos(Columna, Fila) = dgvPagos.Item(Columna, Fila).Value
                Next
            Next

            ' A blank or all-space observation leaves Observaciones as Nothing.
            If tbObservaciones.Text.Trim.Length > 0 Then
                Observaciones = tbObservaciones.Text.Trim
            End If

        End If

        ' Captura que clase de Pago se ha registrado acumulado en el documento
        Dim ModoDePago As String = "01"
        Dim TipoDeCambioDP As Decimal = 0

        If IsNumeric(tbImporteMN.Text) Then
            ' The "$" is stripped before the implicit conversion because several of these boxes
            ' are formatted elsewhere with a leading dollar sign.
            ImporteAcumulado = Replace(tbImporteMN.Text, "$", "")
        End If

        ' Toma el importe del abono
        If IsNumeric(tbImporteMN.Text) Then
            ImporteMN = Replace(tbImporteMN.Text, "$", "")
        End If

        ' Toma el importe de los vales aceptados al recibir el pago
        If IsNumeric(tbValesAceptadosMN.Text) Then
            ValesAceptados = Replace(tbValesAceptadosMN.Text, "$", "")
        End If

        ' Toma el importe de los vales aceptados al recibir el pago
        If IsNumeric(tbValesAceptadosMN.Text) Then
            ValesAceptadosMN = Replace(tbValesAceptadosMN.Text, "$", "")
        End If

        ' Toma el importe de las notas de crï¿½dito descontadas 
        If IsNumeric(tbSumaNDC.Text) Then
            SumaNDC = Replace(tbSumaNDC.Text, "$", "")
        End If

        ' Toma el importe de las notas de crï¿½dito descontadas 
        If IsNumeric(tbSumaNDCMN.Text) Then
            SumaNDCMN = Replace(tbSumaNDCMN.Text, "$", "")
        End If

        ' Graba las notas de crï¿½dito que se hallan aceptado en la dgv de notas de crï¿½dito
        Dim NDCRow As Integer
        Dim NDCCeldas As Integer

        ' Grid columns 0 to 15 are copied column-first into an array with 17 slots per row, so
        ' slot 16 stays Nothing. For example, 3 credit notes give NotasDeCredito(16, 2), with 48
        ' of its 51 cells filled.
        If dgvNotasDeCredito.Rows.Count > 0 Then
            ReDim NotasDeCredito(16, dgvNotasDeCredito.Rows.Count - 1)

            For NDCCeldas = 0 To 15
                For NDCRow = 0 To dgvNotasDeCredito.RowCount - 1
                    NotasDeCredito(NDCCeldas, NDCRow) = dgvNotasDeCredito.Item(NDCCeldas, NDCRow).Value
                Next
            Next

        End If

        ' Toma el importe de los documentos descontados al momento de recibir el pago
        If IsNumeric(tbSumaDocumentos.Text) Then
            SumaDeDocumentos = Replace(tbSumaDocumentos.Text, "$", "")
        End If

        If IsNumeric(tbSumaDocumentosMN.Text) Then
            SumaDeDocumentosMN = Replace(tbSumaDocumentosMN.Text, "$", "")
        End If

        ' Graba los documentos que se hallan seleccionado
        Dim DocumentosRow As Integer
        Dim DocumentosCeldas As Integer

        ' Columns 0 to 17 of each document row are copied into 19 slots per row, leaving slot 18
        ' as Nothing; with no rows, Documentos stays Nothing.
        If dgvDocumentos.Rows.Count > 0 Then
            ReDim Documentos(18, dgvDocumentos.Rows.Count - 1)

            For DocumentosCeldas = 0 To 17
                For DocumentosRow = 0 To dgvDocumentos.RowCount - 1
                    Documentos(DocumentosCeldas, DocumentosRow) = dgvDocumentos.Item(DocumentosCeldas, DocumentosRow).Value
                Next
            Next
        End If


        ' Esto se manipula y debe de ser configurable desde el Sistema
        If TipoDePago = "PPD" Then  ' Graba en la base de datos los datos necesarios
            ' para el crï¿½dito.

            Dim Reader As OleDbDataReader = Nothing
            Dim MantPagos As New clsMantPagos
            Dim MantCXC As New clsMantCXC
            Dim noValue = Nothing
            Dim Superado = Nothing, TieneNDC = Nothing, esConNDC = Nothing, MuestraGrid = Nothing, BorrarRegistro = Nothing, Salir = Nothing, RedondeoReajuste = Nothing, AceptaGrabarAbonoLocal = Nothing, HuboError = Nothing

            ' The installment settings are copied into shared fields before the receivable is
            ' saved, so they reflect what was captured on the credit tab.
            pNumeroDePagos = NumPagos
            pPeriodoDeTiempo = PeriodoDeTiempo
            pAPartirDe = APartirDe
            pPagos = pagos
            pSaldoACredito = SaldoACredito

            ' GrabaCuentasPorCobrar receives the sale id, installment count, period, start date,
            ' totals, sale currency and exchange rate; the reader it returns is closed without
            ' being read.
            Reader = MantCXC.GrabaCuentasPorCobrar(pBaseDeDatos, pServidor, pIdVentaE, NumPagos, PeriodoDeTiempo, APartirDe, pTotalAPagar, pTotalAPagarMN, pMonedaVenta, pTipoCambio)
            If Reader IsNot Nothing Then
                Reader.Close()
            End If


        ElseIf TipoDePago = "PUE" Then  ' Pago Normal 
            ' Graba el registro del pago en la tabla de documentos
            Dim Anulado As Decimal = 0
            Dim OtrosAbonos As Decimal = 0
            Dim RedondeoTicket As Decimal = 0
            Dim RedondeoTicketMN As Decimal = 0
            Dim Propina As Decimal = 0
            Dim PropinaMN As Decimal = 0

            Dim MantPagos As New clsMantPagos
            Dim Reader As OleDbDataReader = Nothing
            Dim Superado = True

            Dim IdMovto = Nothing
            Dim IdAbono = Nothing
            Dim IdCXC = Nothing
            Dim IdSaldo = Nothing
            Dim CliMatriz = Nothing
            Dim AbonadoA = Nothing
            Dim NumeroDeRegistros As Integer = 0
            Dim IdVentaDD As Integer = 0

            ' TotalAPagar takes the box value here and is read again below under the IsNumeric
            ' guard, as TotalAPagarMN is.
            Dim TotalAPagar As Decimal = tbTotalAPagar.Text
            Dim TotalAPagarMN As Decimal = 0
            Dim TotalDescuento As Decimal = 0
            Dim TotalDescuentoMN As Decimal = 0
            Dim Redondeo As Decimal = 0
            Dim RedondeoMN As Decimal = 0
            Dim ReIngreso As Decimal = 0
            Dim ReIngresoMN As Decimal = 0
            Dim DctoPromoc As Decimal = 0
            Dim DctoPromocMN As Decimal = 0
            Dim CambioGenerado As Decimal = 0
            Dim CambioGeneradoMN As Decimal = 0
            Dim Comision As Decimal = 0
            Dim ComisionMN As Decimal = 0

            If IsNumeric(tbTotalAPagar.Text) Then
                TotalAPagar = tbTotalAPagar.Text
            End If

            If IsNumeric(tbTotalAPagarMN.Text) Then
                TotalAPagarMN = tbTotalAPagarMN.Text
            End If

            ' Graba los documentos que se hallan descontado 
            Superado = RegistrarPagoDeAbono(pIdVentaE, IdVentaDD, TipoDePago, TotalAPagar, TotalAPagarMN, TotalDescuento, TotalDescuentoMN, Redondeo, RedondeoMN, ReIngreso, ReIngresoMN, DctoPromoc, DctoPromocMN, CambioGenerado, CambioGeneradoMN, Comision, ComisionMN, ValesAceptados, ValesAceptadosMN, RedondeoTicket, RedondeoTicketMN, NotasDeCredito, SumaNDC, SumaNDCMN, Documentos, SumaDeDocumentos, SumaDeDocumentosMN, ImporteAcumulado, ImporteMN, Anulado)
            ' Discounts, rounding, re-entry, promotion, change and commission all go in as zero on
            ' this path. A False result exits before the result fields are set, so SalirDePagos is
            ' not raised.
            If Not Superado Then
                Exit Sub
            End If

        End If

        ' Calcula el total del pago
        pTotalDelPago = TotalDelPago
        ' The change is the total paid minus the amount due in the sale currency; for example, 500
        ' paid against 430 due gives 70.
        pCambio = TotalDelPago - pTotalAPagar
        pCodigoDeFin = "NORMAL"

        ' The event is raised only after pTotalDelPago, pCambio and pCodigoDeFin hold their final
        ' values, so handlers read the finished result.
        RaiseEvent SalirDePagos()
    End Sub

    ''' <summary>
    ''' Adds columns 5 and 6 of every document row into tbSumaDocumentos and tbSumaDocumentosMN as
    ''' unformatted decimals. For example, rows 100/100 and 50/920 give 150 and 1020; an empty grid
    ''' writes 0 to both.
    ''' </summary>
    Private Sub SumarizarValoresDelGridDeDocumentos()
        Dim Importe As Decimal = 0
        Dim ImporteMN As Decimal = 0
        Dim ImporteParcial As Decimal = 0
        Dim ImporteParcialMN As Decimal = 0

        For Fila As Integer = 0 To dgvDocumentos.Rows.Count - 1
            Dim TipoDeCambio As Decimal = 1
            Dim Moneda As String = "MXN"

            TipoDeCambio = dgvDocumentos.Item(4, Fila).Value
            Moneda = dgvDocumentos.Item(3, Fila).Value
            ImporteParcial = dgvDocumentos.Item(5, Fila).Value
            ImporteParcialMN = dgvDocumentos.Item(6, Fila).Value

            Importe = Importe + ImporteParcial
            ImporteMN = ImporteMN + ImporteParcialMN
        Next

        tbSumaDocumentos.Text = Importe
        tbSumaDocumentosMN.Text = ImporteMN
    End Sub

    ''' <summary>
    ''' Sums columns 9 and 10 of the credit note grid, counting a non-numeric cell as 0, so a blank
    ''' amount does not stop the total.
    ''' </summary>
    Private Sub SumarizarValoresDelGridDeNotasDeCredito()
        Dim ImporteSumado As Decimal = 0
        Dim ImporteSumadoMN As Decimal = 0
        Dim Importe As Decimal = 0
        Dim ImporteMN As Decimal = 0

        For Fila As Integer = 0 To dgvNotasDeCredito.Rows.Count - 1
            Importe = 0
            ImporteMN = 0

            If IsNumeric(dgvNotasDeCredito.Item(9, Fila).Value) Then
                Importe = dgvNotasDeCredito.Item(9, Fila).Value
            End If

            If IsNumeric(dgvNotasDeCredito.Item(10, Fila).Value) Then
                ImporteMN = dgvNotasDeCredito.Item(10, Fila).Value
            End If

            ImporteSumado = ImporteSumado + Importe
            ImporteSumadoMN = ImporteSumadoMN + ImporteMN
        Next

        ' The format keeps at least two and at most six decimals: 1234.5 shows as "1,234.50" and
        ' 0.125 as "0.125".
        tbSumaNDC.Text = Format(ImporteSumado, "###,###,###,##0.00####")
        tbSumaNDCMN.Text = Format(ImporteSumadoMN, "###,###,###,##0.00####")
    End Sub

    ''' <summary>
    ''' Recomputes the total paid and the change from the text boxes alone, so the grid sums must
    ''' already have been written for their amounts to count.
    ''' </summary>
    Private Sub SumaTodo()
        Dim TipoDeCambio As Decimal = 0
        Dim ImporteMX As Decimal = 0
        Dim ValesAceptadosMX As Decimal = 0
        Dim SumaDeNotasDeCreditoMX As Decimal = 0
        Dim SumaDeNotasDeCreditoMN As Decimal = 0
        Dim SumaDeDocumentosMX As Decimal = 0
        Dim SumaDeDocumentosMN As Decimal = 0
        Dim TotalAPagarMX As Decimal = 0
        Dim TotalAPagarMN As Decimal = 0
        Dim TotalDelPagoMX As Decimal = 0
        Dim TotalDelPagoMN As Decimal = 0

        ' Captura el importe en efectivo parcial
        If IsNumeric(tbTipoCambio.Text) Then
            TipoDeCambio = tbTipoCambio.Text
        End If

        If IsNumeric(tbImporteMN.Text) Then
            ImporteMX = tbImporteMN.Text
        End If

        If IsNumeric(tbValesAceptadosMN.Text) Then
            ValesAceptadosMX = tbValesAceptadosMN.Text
        End If

        If IsNumeric(tbSumaNDC.Text) Then
            SumaDeNotasDeCreditoMX = tbSumaNDC.Text
        End If

        If IsNumeric(tbSumaNDCMN.Text) Then
            SumaDeNotasDeCreditoMN = tbSumaNDCMN.Text
        End If

        If IsNumeric(tbSumaDocumentos.Text) Then
            SumaDeDocumentosMX = tbSumaDocumentos.Text
        End If

        If IsNumeric(tbSumaDocumentosMN.Text) Then
            SumaDeDocumentosMN = tbSumaDocumentosMN.Text
        End If
        ' Toma el importe del grid de documentos con saldo

        If IsNumeric(tbTotalAPagar.Text) Then
            TotalAPagarMX = tbTotalAPagar.Text
        End If

        If IsNumeric(tbTotalAPagarMN.Text) Then
            TotalAPagarMN = tbTotalAPagarMN.Text
        End If
        ' Si la moneda nacional es la de venta, entonces 
        ' el tipo de cambio del total a pagar siempre serï¿½ 1.
        If pMonedaNacional = pMonedaVenta Then
            TotalAPagarMX = TotalAPagarMN
        End If


        ' In the same-currency case, cash, vouchers, credit notes and documents are all added in
        ' MN. For example, 100 cash, 0 vouchers, 200 in notes and 0 in documents give 300 for both
        ' totals.
        If pMonedaNacional = pMonedaVenta Then 'Le sumamos los conceptos a restar al total del pago en moneda nacional
            TotalDelPagoMN = ImporteMX + ValesAceptadosMX + SumaDeNotasDeCreditoMN + SumaDeDocumentosMN
            TotalDelPagoMX = TotalDelPagoMN
        Else
            ' For a foreign-currency sale, the sale-currency total counts only credit notes and
            ' documents, while cash and vouchers enter only the MN total.
            TotalDelPagoMX = SumaDeNotasDeCreditoMX + SumaDeDocumentosMX
            TotalDelPagoMN = ImporteMX + ValesAceptadosMX + SumaDeNotasDeCreditoMN + SumaDeDocumentosMN
        End If

        tbTotalDelPago.Text = Format(TotalDelPagoMX, "###,###,###,##0.00##")
        tbTotalDelPagoMN.Text = Format(TotalDelPagoMN, "###,###,###,##0.00##")

        ' With nothing paid the change shows as 0. Otherwise it is total paid minus total due, so
        ' a shortfall appears as a negative amount: 300 paid against 430 gives -130.
        If TotalDelPagoMX = 0 Then
            tbCambio.Text = Format(0, "###,###,###,##0.00")
        Else
            If cmbMonedaD.SelectedValue = pMonedaVenta Then
                tbCambio.Text = Format(TotalDelPagoMX - TotalAPagarMX, "$###,###,###,##0.00")
            Else
                tbCambio.Text = Format(TotalDelPagoMX - TotalAPagarMX, "$###,###,###,##0.00")
            End If
        End If

        If TotalDelPagoMN = 0 Then
            tbCambioMN.Text = Format(0, "###,###,###,##0.00")
        Else

            If cmbMonedaD.SelectedValue = pMonedaVenta Then
                tbCambioMN.Text = Format(TotalDelPagoMN - TotalAPagarMN, "$###,###,###,##0.00")
            Else
                tbCambioMN.Text = Format(TotalDelPagoMN - TotalAPagarMN, "$###,###,###,##0.00")
            End If

        End If

        tbCambio.Refresh()
        tbCambioMN.Refresh()

        ' When nothing has been paid in either currency, the whole amount due is offered as the
        ' credit balance and the installment count is reset to 0.
        If TotalDelPagoMX = 0 And TotalDelPagoMN = 0 Then
            tbSaldoACredito.Text = Format(TotalAPagarMX, "$###,###,###,##0.00")
            tbSaldoACreditoMN.Text = Format(TotalAPagarMN, "$###,###,###,##0.00")
            nudNumeroDePagos.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Enables the local credit tab only for a client id above 0 whose numeric total paid is
    ''' strictly less than the total due. Paying 300 of 430 enables it; paying exactly 430 disables
    ''' it.
    ''' </summary>
    Private Sub VerificaHabilitarTabDeCreditoLocal()
        ' Reglas para mostrar el cr*ï¿½dito local:
        ' * Debe existir un cliente v*ï¿½lido
        ' * El total del pago es menor al costo de los ï¿½tems.

        If pCliente > 0 Then
            ' Existe un cliente v*ï¿½lido.
            If IsNumeric(tbTotalDelPago.Text) Then
                ' Hay un valor en el total del pago
                If CDec(tbTotalDelPago.Text) < CDec(tbTotalAPagar.Text) Then
                    ' El total del pago es inferior al monto a cubrir de los ï¿½tems 
                    HabilitarCreditoLocal(True)
                Else
                    ' El total del pago es superior al monto a cubrir de los ï¿½tems
                    HabilitarCreditoLocal(False)
                End If
            Else
                ' An empty or non-numeric total paid disables credit, even for a valid client.
                HabilitarCreditoLocal(False)
            End If
        Else
            ' No existe un cliente valido
            HabilitarCreditoLocal(False)
        End If
    End Sub

    ''' <summary>
    ''' Enables the third-party account tab only for a client id above 0 whose RFC equals one of the
    ''' two literal values compared below; every other case disables it.
    ''' </summary>
    Private Sub VerificaHabilitarTabACuentaDeTerceros()
        ' Reglas para mostrar la cuanta de terceros:
        ' * Debe existir un cliente v*ï¿½lido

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

    ''' <summary>
    ''' Splits Saldo into NumDePagos equal payments and refills dgvPagos with one row per payment,
    ''' adding the division leftover to the last one. It returns the sum of the payments, or 0
    ''' without touching the grid when NumDePagos is 0 or less.
    ''' </summary>
    Private Function CalcularCantidadDePagos(NumDePagos As Integer, Saldo As Decimal, APartirDe As Date, Intervalo As Integer) As Decimal
        Dim Total As Decimal = 0
        Dim Pago As Decimal = 0
        Dim Residuo As Decimal = 0
        Dim Dias As Integer = 0
        Dim Fecha As Date = APartirDe
        Dim FilaI As Integer = 0
        Dim Renglon() As String
        Dim Contador As Integer = 1

        ' Calcula las parcialidades o abonos
        If NumDePagos > 0 Then
            ' Divide el monto a abonar en el nï¿½mero de abonos a realizar.
            Pago = Saldo / NumDePagos
            ' Calcula el residuo resultado 
            Residuo = Saldo - (Pago * NumDePagos)

            ' Limpia el dgv de mï¿½s de una entrada previa
            dgvPagos.Rows.Clear()

            ' Na agrega las fechas de pago para los nï¿½mero de abonos a realizar
            For FilaI = 1 To NumDePagos
                ' The date advances before the row is added, so the first payment falls one
                ' interval after APartirDe; for example, a 30-day interval puts the payments at
                ' day 30, 60 and 90.
                Fecha = DateAdd(DateInterval.Day, Intervalo, Fecha)
                If FilaI = NumDePagos Then
                    Pago = Pago + Residuo
                End If

                With dgvPagos
                    ' Each row holds the payment number, the date as year-month-day text and the
                    ' amount rounded for display to four decimals; RegistrarPagoPorIngreso later
                    ' copies these three cells.
                    Renglon = {CStr(FilaI), Format(Fecha, "yyyy-MM-dd"), Format(Pago, "###,###,###,##0.00##")}
                    .Rows.Add(Renglon)
                End With
                Total = Total + Pago
            Next

            ' The grid scrolls to the last installment; at least one row exists here because
            ' NumDePagos is positive.
            dgvPagos.FirstDisplayedScrollingRowIndex = dgvPagos.Rows.Count - 1
        End If

        Return Total
    End Function

    ''' <summary>
    ''' Resulve la primera moneda con la que se pagï¿½ con notas de crï¿½dito utilizadas
    ''' y el tipo de cambio existente al momento de la aplicaciï¿½n.
    ''' </summary>
    ''' <param name="TipoDeCambio"></param>
    ''' <returns></returns>
    Private Function BuscarMonedaEnNotaDeCreditoUtilizada(ByRef TipoDeCambio As Decimal) As String
        ' Picks the credit note whose column 10 amount is largest, using a strict comparison so
        ' the first row wins a tie. It returns that row's currency from column 7 and sets the
        ' ByRef rate from column 8.
        Dim ImporteMayor As Decimal = 0
        Dim TipoDeCambioEncontrado As Decimal = 0
        Dim Moneda As String = ""

        If dgvNotasDeCredito.Rows.Count > 0 Then

            For Each fila As DataGridViewRow In dgvNotasDeCredito.Rows

                If fila.Cells(10).Value > ImporteMayor Then
                    TipoDeCambioEncontrado = fila.Cells(9).Value
                    ImporteMayor = fila.Cells(10).Value
                    Moneda = fila.Cells(7).Value
                    TipoDeCambio = fila.Cells(8).Value
                End If

            Next

        End If

        ' With no rows, or no amount above 0, it returns an empty currency and leaves the caller's
        ' TipoDeCambio unchanged.
        Return Moneda
    End Function

    ''' <summary>
    ''' Resulve la primera moneda encontrada en documentos otilizados
    ''' </summary>
    ''' <param name="TipoDeCambio"></param>
    ''' <returns></returns>
    Private Function BuscarMonedaEnDocumentosUtilizada(ByRef TipoDeCambio As Decimal) As String
        ' Works as the credit-note search does, but on the document grid: column 5 is the amount
        ' compared, column 3 the currency and column 4 the rate written back through the ByRef
        ' parameter.
        Dim ImporteMayor As Decimal = 0
        Dim TipoDeCambioEncontrado As Decimal = 0
        Dim Moneda As String = ""

        If dgvDocumentos.Rows.Count > 0 Then
            For Each fila As DataGridViewRow In dgvDocumentos.Rows
                If fila.Cells(5).Value > ImporteMayor Then
                    TipoDeCambioEncontrado = fila.Cells(5).Value
                    ImporteMayor = fila.Cells(5).Value
                    Moneda = fila.Cells(3).Value
                    TipoDeCambio = fila.Cells(4).Value
                End If

            Next

        End If

        Return Moneda
    End Function

    ''' <summary>
    ''' Returns the first row marked Predeterminado = 1 in the named table of pDGyCP, or Nothing
    ''' when the table is absent or no row is marked.
    ''' </summary>
    Private Function BuscaRegistroPredeterminado(Tabla As String, CampoLlave As String) As Object
        Dim DRPredeterminado As DataRow() = Nothing

        If pDGyCP.Tables.Contains(Tabla) Then
            DRPredeterminado = pDGyCP.Tables(Tabla).Select("Predeterminado = 1")
            If DRPredeterminado.Length > 0 Then
                Return DRPredeterminado(0)
            End If
        End If

        Return Nothing
    End Function

    Private Function ValidaCuentaEmisorReceptor(Cuenta, Pattern) As Boolean
        Dim Resultado As Boolean = False

        Try
            ' Both the account and the pattern are trimmed and matched without regard to case; a
            ' match that runs past 250 ms returns False instead of hanging the form.
            Resultado = Regex.Match(Cuenta.ToString.Trim, Pattern.ToString.Trim, RegexOptions.IgnoreCase, TimeSpan.FromMilliseconds(250)).Success
        Catch ex As RegexMatchTimeoutException
            Return False
        End Try

        Return Resultado

    End Function

    Private Function ValidarInformacionPorAbono()
        Dim Validado As Boolean = True
        Dim Importe As Decimal = 0
        Dim Total As Decimal = 0
        Dim TotalMN As Decimal = 0
        Dim Cambio As Decimal = 0
        Dim CambioMN As Decimal = 0

        ' Stores the payment date and time, then checks that the captured payment covers the
        ' amount due, returning False if the user declines the confirmation or the amount falls
        ' short.
        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value

        If IsNumeric(tbTotalDelPago.Text) Then
            Total = Replace(tbTotalDelPago.Text, "$", "")
        End If

        If IsNumeric(tbTotalDelPagoMN.Text) Then
            TotalMN = Replace(tbTotalDelPagoMN.Text, "$", "")
        End If

        If IsNumeric(tbCambio.Text) Then
            Cambio = Replace(tbCambio.Text, "$", "")
        End If

        If IsNumeric(tbCambioMN.Text) Then
            CambioMN = Replace(tbCambioMN.Text, "$", "")
        End If

        ' Only document type "P" asks for confirmation. DefaultButton2 makes No the default, so
        ' pressing Enter cancels the validation.
        If pTipoDeDocumento = "P" Then
            ' Pregunta si es correcto lo registrado
            If MsgBox("Revise si los valores introducidos son correctos en especial Fecha y Hora del pago. Continuar..?", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "VERIFICAR VALORES") = MsgBoxResult.No Then
                Validado = False
            End If
        End If

        If Validado Then

            ' The comparison follows tbMoneda: in the national currency the MN total is checked
            ' against pTotalAPagarMN, and otherwise the sale-currency total is checked against
            ' pTotalAPagar. For example, 400 MN against 430 due shows the message and returns
            ' False.
            If tbMoneda.Text = pMonedaNacional Then
                If TotalMN < pTotalAPagarMN Then
                    MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "IMPORTE INSUFICIENTE")
                    Validado = False
                End If
            Else
                If Total < pTotalAPagar Then
                    MsgBox("El importe no cubre el monto a pagar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "IMPORTE INSUFICIENTE")
                    Validado = False
                End If
            End If
        End If

        Return Validado
    End Function

End Class
