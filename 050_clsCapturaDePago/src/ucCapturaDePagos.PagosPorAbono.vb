Imports System.Data.OleDb
Imports clsAVI7N

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reads the tender totals from the text boxes and copies both grids into tables. It then picks
    ''' one payment form, FDP. For each instalment it applies credit notes, then vouchers, then
    ''' documents, then cash, and each step runs only if the earlier ones did not settle the
    ''' instalment. The running totals and the instalment remainder drop by whatever each step
    ''' reports as used, and the leftover carries on to the next instalment.
    ''' </summary>
    Private Sub ProcesarPagosPorAbono()

        ' Both are only defaults. MDP is replaced by the combo's SelectedValue, and FDP is
        ' replaced once the largest tender has been found.
        Dim MDP As String = "PUE"
        Dim FDP As String = "01"

        Dim TotalEfectivo As Decimal = 0
        Dim TotalEfectivoPesos As Decimal = 0
        Dim TotalValesAceptados As Decimal = 0
        Dim TotalValesAceptadosPesos As Decimal = 0
        Dim TotalNDC As Decimal = 0
        Dim TotalNDCPesos As Decimal = 0
        ' If the matching grid has no rows, these tables keep no columns. They are still passed to
        ' the later steps as they are.
        Dim dtNDC As New DataTable("NDC")
        Dim TotalDOC As Decimal = 0
        Dim TotalDOCPesos As Decimal = 0
        Dim dtDOC As New DataTable("DOC")
        Dim Total As Decimal = 0
        Dim TotalPesos As Decimal = 0
        Dim Cambio As Decimal = 0
        Dim CambioPesos As Decimal = 0

        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value

        MDP = cmbMetodoDePago.SelectedValue

        ' Each amount is taken only when IsNumeric accepts the text. The "$" is removed before
        ' CDec converts it, so an empty or rejected box leaves that total at 0. Cash and vouchers
        ' are typed in pesos only: their sale-currency totals are the pesos at pTipoCambio.
        If IsNumeric(tbImporteMN.Text) Then
            TotalEfectivo = CDec(Replace(tbImporteMN.Text, "$", "")) / pTipoCambio
        End If
        If IsNumeric(tbImporteMN.Text) Then
            TotalEfectivoPesos = CDec(Replace(tbImporteMN.Text, "$", ""))
        End If
        If IsNumeric(tbValesAceptadosMN.Text) Then
            TotalValesAceptados = CDec(Replace(tbValesAceptadosMN.Text, "$", "")) / pTipoCambio
        End If
        If IsNumeric(tbValesAceptadosMN.Text) Then
            TotalValesAceptadosPesos = CDec(Replace(tbValesAceptadosMN.Text, "$", ""))
        End If
        If IsNumeric(tbSumaNDC.Text) Then
            TotalNDC = CDec(Replace(tbSumaNDC.Text, "$", ""))
        End If
        If IsNumeric(tbSumaNDCMN.Text) Then
            TotalNDCPesos = CDec(Replace(tbSumaNDCMN.Text, "$", ""))
        End If
        If IsNumeric(tbSumaDocumentos.Text) Then
            TotalDOC = CDec(Replace(tbSumaDocumentos.Text, "$", ""))
        End If
        If IsNumeric(tbSumaDocumentosMN.Text) Then
            TotalDOCPesos = CDec(Replace(tbSumaDocumentosMN.Text, "$", ""))
        End If
        ' Total and Cambio are not recomputed from the distribution. The values read from the
        ' boxes here are stored in pTotalDelPago and pCambio at the end.
        If IsNumeric(tbTotalDelPago.Text) Then
            Total = CDec(Replace(tbTotalDelPago.Text, "$", ""))
        End If
        If IsNumeric(tbTotalDelPagoMN.Text) Then
            TotalPesos = CDec(Replace(tbTotalDelPagoMN.Text, "$", ""))
        End If
        If IsNumeric(tbCambio.Text) Then
            Cambio = CDec(Replace(tbCambio.Text, "$", ""))
        End If
        If IsNumeric(tbCambioMN.Text) Then
            CambioPesos = CDec(Replace(tbCambioMN.Text, "$", ""))
        End If

        '--------- Se DEFINE la FOrma de Pago con que se Paga cada Abono -----------------------
        Dim ImporteAbono As Decimal = 0
        Dim FormaDePago As String = ""
        Dim ImporteAbonoNDC As Decimal = 0
        Dim FormaDePagoNDC As String = ""
        Dim ImporteAbonoDOC As Decimal = 0
        Dim FormaDePagoDOC As String = ""

        ' The payment form follows the largest peso amount seen so far. Cash gives "01", and
        ' vouchers give "08" only when their peso total is strictly larger. For example, cash 500
        ' and vouchers 800 give "08", while a tie keeps cash.
        If TotalEfectivoPesos > ImporteAbono Then
            ImporteAbono = TotalEfectivoPesos
            FormaDePago = "01"
        End If

        If TotalValesAceptadosPesos > ImporteAbono Then
            ImporteAbono = TotalValesAceptadosPesos
            FormaDePago = "08"
        End If

        'Se revisan las Notas de Credito utilizadas
        Dim drMayorNDC As DataRow

        If dgvNotasDeCredito.Rows.Count > 0 Then

            ' The table is rebuilt with the schema from DefinirTablaNotasDeCredito. Sobrante and
            ' SobranteMN start at 0 for every copied note.
            dtNDC = New DataTable
            Call DefinirTablaNotasDeCredito(dtNDC)
            For Each FilaNDC As DataGridViewRow In dgvNotasDeCredito.Rows
                Dim drNDC As DataRow = dtNDC.NewRow
                drNDC.Item("IdNDCE") = FilaNDC.Cells(0).Value
                drNDC.Item("NotaDeCredito") = FilaNDC.Cells(1).Value
                drNDC.Item("FechaNDC") = FilaNDC.Cells(2).Value
                drNDC.Item("Cliente") = FilaNDC.Cells(3).Value
                drNDC.Item("ClienteNombre") = FilaNDC.Cells(4).Value
                drNDC.Item("IdVentaEO") = FilaNDC.Cells(5).Value
                drNDC.Item("FormaDePago") = FilaNDC.Cells(6).Value
                drNDC.Item("Moneda") = FilaNDC.Cells(7).Value
                drNDC.Item("TipoCambio") = FilaNDC.Cells(8).Value
                drNDC.Item("Valor") = FilaNDC.Cells(9).Value
                drNDC.Item("ValorMN") = FilaNDC.Cells(10).Value
                drNDC.Item("Descripcion") = FilaNDC.Cells(11).Value
                drNDC.Item("UUID") = FilaNDC.Cells(12).Value
                drNDC.Item("Utilizado") = FilaNDC.Cells(13).Value
                drNDC.Item("UtilizadoMN") = FilaNDC.Cells(14).Value
                drNDC.Item("Sobrante") = 0
                drNDC.Item("SobranteMN") = 0
                dtNDC.Rows.Add(drNDC)

            Next

            drMayorNDC = dtNDC.AsEnumerable().OrderByDescending(Function(r) CDec(r.Item("ValorMN"))).FirstOrDefault()
            If Not drMayorNDC Is Nothing Then
                ImporteAbonoNDC = drMayorNDC.Item("ValorMN")
                FormaDePagoNDC = drMayorNDC.Item("FormaDePago").ToString
            End If

            If ImporteAbonoNDC > CDec(0) Then
                ImporteAbono = ImporteAbonoNDC
                FormaDePago = FormaDePagoNDC

            End If
        End If

        'Se revisan los Documentos Recibidos
        Dim drMayorDOC As DataRow
        If dgvDocumentos.Rows.Count > 0 Then

            ' The documents table is rebuilt with the schema from DefinirTablaDocumentos. The grid
            ' rows are copied one to one, with Sobrante and SobranteMN set to 0.
            dtDOC = New DataTable
            Call DefinirTablaDocumentos(dtDOC)
            For Each FilaDOC As DataGridViewRow In dgvDocumentos.Rows
                Dim drDOC As DataRow = dtDOC.NewRow
                drDOC.Item("FechaPago") = FilaDOC.Cells(0).Value
                drDOC.Item("FormaDePago") = FilaDOC.Cells(1).Value
                drDOC.Item("FDPDescripcion") = FilaDOC.Cells(2).Value
                drDOC.Item("Moneda") = FilaDOC.Cells(3).Value
                drDOC.Item("TipoCambio") = FilaDOC.Cells(4).Value
                drDOC.Item("Monto") = FilaDOC.Cells(5).Value
                drDOC.Item("MontoMN") = FilaDOC.Cells(6).Value
                drDOC.Item("NumOperacion") = FilaDOC.Cells(7).Value
                drDOC.Item("RFCEmisorCtaOrd") = FilaDOC.Cells(8).Value
                drDOC.Item("NomBancoOrdExt") = FilaDOC.Cells(9).Value
                drDOC.Item("CtaOrdenante") = FilaDOC.Cells(10).Value
                drDOC.Item("RFCEmisorCtaBen") = FilaDOC.Cells(11).Value
                drDOC.Item("CtaBeneficiario") = FilaDOC.Cells(12).Value
                drDOC.Item("TipoCadPago") = FilaDOC.Cells(13).Value
                drDOC.Item("CertPago") = FilaDOC.Cells(14).Value
                drDOC.Item("CadPago") = FilaDOC.Cells(15).Value
                drDOC.Item("SelloPago") = FilaDOC.Cells(16).Value
                drDOC.Item("Sobrante") = 0
                drDOC.Item("SobranteMN") = 0
                dtDOC.Rows.Add(drDOC)

            Next

            ' The document with the largest MontoMN is picked. If that amount is positive, its
            ' form overrides cash or vouchers however large they are. For example, cash 1000 with
            ' one document of 200 still gives the document's FormaDePago.
            drMayorDOC = dtDOC.AsEnumerable().OrderByDescending(Function(r) CDec(r.Item("MontoMN"))).FirstOrDefault()
            If Not drMayorDOC Is Nothing Then
                ImporteAbonoDOC = drMayorDOC.Item("MontoMN")
                FormaDePagoDOC = drMayorDOC.Item("FormaDePago").ToString
            End If

            If ImporteAbonoDOC > CDec(0) Then
                ImporteAbono = ImporteAbonoDOC
                FormaDePago = FormaDePagoDOC

            End If
        End If

        ' This single FDP is passed to every step for every instalment. ProcesarNDC, however,
        ' registers each note with that note's own FormaDePago.
        FDP = FormaDePago
        ClickEnRegistrar = True

        ' ImporteUtilizado and ImporteUtilizadoPesos receive each step's ByRef result and are
        ' subtracted from both the tender total and the instalment remainder.
        Dim Utilizado = False
        Dim ImporteUtilizado As Decimal = 0
        Dim ImporteUtilizadoPesos As Decimal = 0

        ' The tender totals live outside this loop. Whatever one instalment uses is no longer
        ' available to the next.
        For Each drABONO As DataRow In pAbonosAPagar.Rows

            ' Reset so that each instalment starts as unsettled.
            Utilizado = False
            Dim IdVentaE As Integer = 0
            Dim IdAbonoE As Integer = 0
            Dim Saldo As Decimal = 0
            Dim SaldoPesos As Decimal = 0
            Dim Interes As Decimal = 0
            Dim InteresPesos As Decimal = 0
            Dim InteresMoratorio As Decimal = 0
            Dim InteresMoratorioPesos As Decimal = 0
            Dim GastosCobranza As Decimal = 0
            Dim GastosCobranzaPesos As Decimal = 0
            Dim BonificacionDeInteres As Decimal = 0
            Dim BonificacionDeInteresPesos As Decimal = 0
            Dim BonificacionDeInteresMoratorio As Decimal = 0
            Dim BonificacionDeInteresMoratorioPesos As Decimal = 0
            Dim BonificacionDeGastosDeCobranza As Decimal = 0
            Dim BonificacionDeGastosDeCobranzaPesos As Decimal = 0
            Dim Total01 As Decimal = 0
            Dim Total01Pesos As Decimal = 0
            Dim saldoNC As Decimal = 0
            Dim saldoNCPesos As Decimal = 0

            ' Each field is read only when IsNumeric accepts it, so DBNull leaves 0. A row whose
            ' IdAbonoE stays 0 is skipped at the IdAbonoE check below.
            If IsNumeric(drABONO.Item("IdVentaE")) Then
                IdVentaE = drABONO.Item("IdVentaE")
            End If
            If IsNumeric(drABONO.Item("IdAbonoE")) Then
                IdAbonoE = drABONO.Item("IdAbonoE")
            End If
            If IsNumeric(drABONO.Item("Interes")) Then
                Interes = drABONO.Item("Interes")
            End If
            If IsNumeric(drABONO.Item("InteresMN")) Then
                InteresPesos = drABONO.Item("InteresMN")
            End If
            If IsNumeric(drABONO.Item("InteresMoratorio")) Then
                InteresMoratorio = drABONO.Item("InteresMoratorio")
            End If
            If IsNumeric(drABONO.Item("InteresMoratorioMN")) Then
                InteresMoratorioPesos = drABONO.Item("InteresMoratorioMN")
            End If
            If IsNumeric(drABONO.Item("GastosCobranza")) Then
                GastosCobranza = drABONO.Item("GastosCobranza")
            End If
            If IsNumeric(drABONO.Item("GastosCobranzaMN")) Then
                GastosCobranzaPesos = drABONO.Item("GastosCobranzaMN")
            End If
            If IsNumeric(drABONO.Item("BonificacionI")) Then
                BonificacionDeInteres = drABONO.Item("BonificacionI")
            End If
            If IsNumeric(drABONO.Item("BonificacionIMN")) Then
                BonificacionDeInteresPesos = drABONO.Item("BonificacionIMN")
            End If
            If IsNumeric(drABONO.Item("BonificacionIM")) Then
                BonificacionDeInteresMoratorio = drABONO.Item("BonificacionIM")
            End If
            If IsNumeric(drABONO.Item("BonificacionIMMN")) Then
                BonificacionDeInteresMoratorioPesos = drABONO.Item("BonificacionIMMN")
            End If
            If IsNumeric(drABONO.Item("BonificacionGC")) Then
                BonificacionDeGastosDeCobranza = drABONO.Item("BonificacionGC")
            End If
            If IsNumeric(drABONO.Item("BonificacionGCMN")) Then
                BonificacionDeGastosDeCobranzaPesos = drABONO.Item("BonificacionGCMN")
            End If
            If IsNumeric(drABONO.Item("Saldo")) Then
                Saldo = drABONO.Item("Saldo")
            End If
            If IsNumeric(drABONO.Item("SaldoMN")) Then
                SaldoPesos = drABONO.Item("SaldoMN")
            End If

            ' The amount due is the balance plus the charges minus the discounts. For example,
            ' Saldo 1000, interest 50, late interest 20, collection costs 30 and discounts 10, 0
            ' and 5 give 1000 + 100 - 15 = 1085. If Saldo is not numeric, the amount due stays 0
            ' even when charges exist.
            If IsNumeric(drABONO.Item("Saldo")) Then
                Total01 = Saldo + (Interes + InteresMoratorio + GastosCobranza - (BonificacionDeInteres + BonificacionDeInteresMoratorio + BonificacionDeGastosDeCobranza))
            End If
            If IsNumeric(drABONO.Item("SaldoMN")) Then
                Total01Pesos = SaldoPesos + (InteresPesos + InteresMoratorioPesos + GastosCobranzaPesos - (BonificacionDeInteresPesos + BonificacionDeInteresMoratorioPesos + BonificacionDeGastosDeCobranzaPesos))
            End If

            ' saldoNC keeps the full amount due before any tender is applied. Each step receives
            ' it as the original amount, and Total01 as what still remains.
            saldoNC = Total01
            saldoNCPesos = Total01Pesos

            ' Only rows with a positive IdAbonoE are paid.
            If IdAbonoE > 0 Then
                ' Credit notes are tried first, and only when their peso total is above zero.
                If TotalNDCPesos > CDec(0) Then
                    Utilizado = ProcesarNDC(drABONO, dtNDC, MDP, FDP, saldoNC, saldoNCPesos, Total01, Total01Pesos, Interes, InteresPesos, InteresMoratorio, InteresMoratorioPesos, GastosCobranza, GastosCobranzaPesos, _
                                            BonificacionDeInteres, BonificacionDeInteresPesos, BonificacionDeInteresMoratorio, BonificacionDeInteresMoratorioPesos, BonificacionDeGastosDeCobranza, BonificacionDeGastosDeCobranzaPesos, ImporteUtilizado, ImporteUtilizadoPesos)
                    ' The amount used comes off the note totals and the instalment remainder. For
                    ' example, 1085 due with notes worth 400 leaves Utilizado False, 400 used, and
                    ' 685 passed on to vouchers.
                    TotalNDC = TotalNDC - ImporteUtilizado
                    TotalNDCPesos = TotalNDCPesos - ImporteUtilizadoPesos
                    Total01 = Total01 - ImporteUtilizado
                    Total01Pesos = Total01Pesos - ImporteUtilizadoPesos
                End If

                ' Each later step runs only while the instalment is still unsettled. A True from
                ' any step ends the work on this instalment.
                If Utilizado = False Then
                    If TotalValesAceptadosPesos > CDec(0) Then
                        Utilizado = ProcesarVales(drABONO, TotalValesAceptados, TotalValesAceptadosPesos, MDP, FDP, saldoNC, saldoNCPesos, Total01, Total01Pesos, Interes, InteresPesos, InteresMoratorio, InteresMoratorioPesos, GastosCobranza, GastosCobranzaPesos, _
                                                  BonificacionDeInteres, BonificacionDeInteresPesos, BonificacionDeInteresMoratorio, BonificacionDeInteresMoratorioPesos, BonificacionDeGastosDeCobranza, BonificacionDeGastosDeCobranzaPesos, ImporteUtilizado, ImporteUtilizadoPesos)
                        TotalValesAceptados = TotalValesAceptados - ImporteUtilizado
                        TotalValesAceptadosPesos = TotalValesAceptadosPesos - ImporteUtilizadoPesos
                        Total01 = Total01 - ImporteUtilizado
                        Total01Pesos = Total01Pesos - ImporteUtilizadoPesos
                    End If
                End If

                If Utilizado = False Then
                    If TotalDOCPesos > CDec(0) Then
                        Utilizado = ProcesarDOC(drABONO, dtDOC, MDP, FDP, saldoNC, saldoNCPesos, Total01, Total01Pesos, Interes, InteresPesos, InteresMoratorio, InteresMoratorioPesos, GastosCobranza, GastosCobranzaPesos, _
                                            BonificacionDeInteres, BonificacionDeInteresPesos, BonificacionDeInteresMoratorio, BonificacionDeInteresMoratorioPesos, BonificacionDeGastosDeCobranza, BonificacionDeGastosDeCobranzaPesos, ImporteUtilizado, ImporteUtilizadoPesos)
                        TotalDOC = TotalDOC - ImporteUtilizado
                        TotalDOCPesos = TotalDOCPesos - ImporteUtilizadoPesos
                        ' For documents and cash, a True result sets the remainder to 0 outright.
                        ' A partial use subtracts only what was reported.
                        If Utilizado = True Then
                            Total01 = 0
                            Total01Pesos = 0
                        Else
                            Total01 = Total01 - ImporteUtilizado
                            Total01Pesos = Total01Pesos - ImporteUtilizadoPesos
                        End If
                    End If
                End If

                If Utilizado = False Then
                    If TotalEfectivoPesos > CDec(0) Then
                        ' Zeroed so that the subtraction below reflects only what ProcesarEfectivo
                        ' reports, not a value left over from an earlier step.
                        ImporteUtilizado = 0
                        ImporteUtilizadoPesos = 0
                        Utilizado = ProcesarEfectivo(drABONO, TotalEfectivo, TotalEfectivoPesos, MDP, FDP, saldoNC, saldoNCPesos, Total01, Total01Pesos, Interes, InteresPesos, InteresMoratorio, InteresMoratorioPesos, GastosCobranza, GastosCobranzaPesos, _
                                             BonificacionDeInteres, BonificacionDeInteresPesos, BonificacionDeInteresMoratorio, BonificacionDeInteresMoratorioPesos, BonificacionDeGastosDeCobranza, BonificacionDeGastosDeCobranzaPesos, ImporteUtilizado, ImporteUtilizadoPesos)
                        TotalEfectivo = TotalEfectivo - ImporteUtilizado
                        TotalEfectivoPesos = TotalEfectivoPesos - ImporteUtilizadoPesos
                        If Utilizado = True Then
                            Total01 = 0
                            Total01Pesos = 0
                        Else
                            Total01 = Total01 - ImporteUtilizado
                            Total01Pesos = Total01Pesos - ImporteUtilizadoPesos
                        End If

                    End If
                End If
            End If

        Next

        ' "NORMAL" is stored as the end code. The event fires only after every instalment row has
        ' been processed.
        pTotalDelPago = Total
        pCambio = Cambio
        pCodigoDeFin = "NORMAL"
        RaiseEvent SalirDePagos()

    End Sub

    ''' <summary>
    ''' Applies credit notes in table order to one instalment. ImporteDOCO and ImporteDOCOMN carry
    ''' the original amount due, while ImporteDOC and ImporteDOCMN carry the remainder. A note that
    ''' covers the remainder registers it and returns True. A smaller note is registered in full,
    ''' the remainder shrinks, and the next note is tried. The total applied comes back through
    ''' ImporteUtilizado and ImporteUtilizadoMN. The note balances in dtNDC are reduced in place, so
    ''' the next instalment sees only what is left.
    ''' </summary>
    Private Function ProcesarNDC(drABO As DataRow, ByRef dtNDC As DataTable, MDP As String, FDP As String, ImporteDOCO As Decimal, ImporteDOCOMN As Decimal, ImporteDOC As Decimal, ImporteDOCMN As Decimal, _
                                 Interes As Decimal, InteresMN As Decimal, InteresMoratorio As Decimal, InteresMoratorioMN As Decimal, GastosCobranza As Decimal, GastosCobranzaMN As Decimal, _
                                 BonificacionInteres As Decimal, BonificacionInteresMN As Decimal, BonificacionInteresMoratorio As Decimal, BonificacionInteresMoratorioMN As Decimal, BonificacionGastosCobranza As Decimal, BonificacionGastosCobranzaMN As Decimal, ByRef ImporteUtilizado As Decimal, ByRef ImporteUtilizadoMN As Decimal) As Boolean

        Dim Utilizado = False
        Dim Importe As Decimal = 0
        Dim ImporteMN As Decimal = 0
        Dim _FormadePago As String = ""
        Dim pAjusteE As New clsALVIVIO.clsMantPagos
        Dim RegistroAjuste As OleDbDataReader = Nothing

        ' The outputs are cleared, so a call that applies nothing reports 0.
        ImporteUtilizado = 0
        ImporteUtilizadoMN = 0

        For Each drNDC As DataRow In dtNDC.Rows
            ' Once a note has settled the instalment, the remaining rows are passed over.
            If Utilizado = False Then

                ' The registration uses the note's own payment form rather than FDP.
                _FormadePago = drNDC.Item("FormaDePago")
                ' Notes with no peso value left are skipped. Whether a note covers the instalment
                ' is decided in pesos only.
                If drNDC.Item("ValorMN") > 0 Then
                    ' For example, 685 remaining against a note of 900 registers 685, leaves 215
                    ' on the note and returns True. Against a note of 300 it registers 300, and
                    ' 385 goes on to the next note.
                    If drNDC.Item("ValorMN") >= ImporteDOCMN Then
                        ' The note identifier is passed as the payment reference, together with
                        ' the original and applied amounts and all the interest and discount
                        ' figures.
                        RegistroAjuste = _
                          pAjusteE.RegistrarPagoAbono(pBaseDeDatos, pServidor, drABO.Item("IdVentaE"), drABO.Item("IdAbonoE"), pAlmacen, pCaja, pFechaDePago, MDP, _FormadePago, pMonedaVenta, _
                                                        pTipoCambio, ImporteDOCO, ImporteDOCOMN, ImporteDOC, ImporteDOCMN, Interes, InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, _
                                                        GastosCobranzaMN, BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN, BonificacionGastosCobranza, _
                                                        BonificacionGastosCobranzaMN, drNDC.Item("NotaDeCredito"), RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago, _
                                                        CertPago, CadPago, SelloPago)
                        If RegistroAjuste IsNot Nothing Then RegistroAjuste.Close()

                        ImporteUtilizado = ImporteUtilizado + ImporteDOC
                        ImporteUtilizadoMN = ImporteUtilizadoMN + ImporteDOCMN
                        ' Valor and ValorMN are reduced separately, by the sale-currency and peso
                        ' amounts applied.
                        drNDC.Item("Valor") = drNDC.Item("Valor") - ImporteDOC
                        drNDC.Item("ValorMN") = drNDC.Item("ValorMN") - ImporteDOCMN
                        Utilizado = True
                    Else
                        ' The note's whole remaining balance is applied, in both currencies.
                        Importe = drNDC.Item("Valor")
                        ImporteMN = drNDC.Item("ValorMN")
                        RegistroAjuste = _
                          pAjusteE.RegistrarPagoAbono(pBaseDeDatos, pServidor, drABO.Item("IdVentaE"), drABO.Item("IdAbonoE"), pAlmacen, pCaja, pFechaDePago, MDP, _FormadePago, pMonedaVenta, _
                                                        pTipoCambio, ImporteDOCO, ImporteDOCOMN, Importe, ImporteMN, Interes, InteresMN, InteresMoratorio, InteresMoratorioMN, GastosCobranza, _
                                                        GastosCobranzaMN, BonificacionInteres, BonificacionInteresMN, BonificacionInteresMoratorio, BonificacionInteresMoratorioMN, BonificacionGastosCobranza, _
                                                        BonificacionGastosCobranzaMN, drNDC.Item("NotaDeCredito"), RfcEmisorCtaOrd, NomBancoOrdExt, CtaOrdenante, RfcEmisorCtaBen, CtaBeneficiario, TipoCadPago, _
                                                        CertPago, CadPago, SelloPago)
                        If RegistroAjuste IsNot Nothing Then RegistroAjuste.Close()

                        ImporteUtilizado = ImporteUtilizado + Importe
                        ImporteUtilizadoMN = ImporteUtilizadoMN + ImporteMN
                        drNDC.Item("Valor") = drNDC.Item("Valor") - Importe
                        drNDC.Item("ValorMN") = drNDC.Item("ValorMN") - ImporteMN
                        ' The remainder is reduced so that the next note only covers what is still
                        ' due.
                        ImporteDOC = ImporteDOC - Importe
                        ImporteDOCMN = ImporteDOCMN - ImporteMN
                        Utilizado = False
                    End If

                    ' Commits the edited balances on the row. dtNDC is passed again for the next
                    ' instalment with these values.
                    drNDC.AcceptChanges()
                End If
            End If
        Next

        ' True means a note covered the rest of the instalment. False with a nonzero
        ' ImporteUtilizado means the notes paid only part of it.
        Return Utilizado

    End Function

End Class
