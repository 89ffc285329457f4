' Registers payment of a set of selected instalments, drawing first on credit notes, then
' vouchers, then payment documents and finally cash. ProcesarPagosPorAbono reads the amounts typed
' on the form, copies the credit-note and document grids into field-by-row arrays, and calls
' RegistrarPagoDeAbono once per instalment. The credit-note, document and cash balances, the
' covered amount and the Pagado flag are passed by reference, so each instalment starts from what
' earlier ones left behind. RegistrarPagoDeAbono tries each source only after the one before it is
' used up, and stops once Pagado is set. The first failed call stops the loop, and the
' SalirDePagos event is then not raised.
Imports clsBuscarNDC
Imports clsAVI7N
Imports clsProcGenerales
Imports clsImprimirNotaDeCredito

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

#Region "Declaraciones"

#End Region

#Region "Costantes"
#End Region

#Region "Métodos"
    ''' <summary>
    ''' Reads the payment form, turns its text boxes and grids into totals and arrays, and walks
    ''' pAbonosAPagar calling RegistrarPagoDeAbono for each instalment. The running totals declared
    ''' here are shared by all those calls through ByRef parameters, so their order matters: later
    ''' instalments see only what earlier ones did not consume.
    ''' </summary>
    Private Sub ProcesarPagosPorAbono()
        Dim MetodoDePago As String = "PUE"
        Dim FormaDePago As String = "01"

        Dim TotalEfectivoPagado As Decimal = 0
        Dim TotalEfectivoPagadoMN As Decimal = 0
        Dim TotalValesPagados As Decimal = 0
        Dim TotalValesPagadosMN As Decimal = 0
        Dim SumaNDC As Decimal = 0
        Dim SumaNDCMN As Decimal = 0
        Dim DINDC(,) As Object = Nothing
        Dim TotalDelPago As Decimal = 0
        Dim TotalDelPagoMN As Decimal = 0
        Dim Cambio As Decimal = 0
        Dim CambioMN As Decimal = 0

        ' pFechaDePago is the date later sent to the data-layer calls in RegistrarNotasDeCredito;
        ' the time is only stored.
        pFechaDePago = dtpFechaDePago.Value
        pHoraDePago = dtpHoraDePago.Value
        ' The combo values replace the defaults above. MetodoDePago is what each instalment
        ' receives as MDP.
        MetodoDePago = cmbMetodoDePago.SelectedValue
        FormaDePago = cmbFormaDePago.SelectedValue

        ' A field that fails IsNumeric leaves its total at zero. The "$" is removed before the
        ' text is converted to Decimal. Cash and vouchers are typed in pesos only: their
        ' sale-currency totals are the pesos at pTipoCambio.
        If IsNumeric(tbImporteMN.Text) Then TotalEfectivoPagado = CDec(Replace(tbImporteMN.Text, "$", "")) / pTipoCambio
        ' The peso figure is the typed text with "$" removed, converted implicitly to Decimal.
        If IsNumeric(tbImporteMN.Text) Then TotalEfectivoPagadoMN = Replace(tbImporteMN.Text, "$", "")
        ' For example, $370 typed at a pTipoCambio of 18.5 gives 20 in the sale currency. A
        ' pTipoCambio of zero makes this Decimal division throw.
        If IsNumeric(tbValesAceptadosMN.Text) Then TotalValesPagados = CDec(Replace(tbValesAceptadosMN.Text, "$", "")) / pTipoCambio
        If IsNumeric(tbValesAceptadosMN.Text) Then TotalValesPagadosMN = Replace(tbValesAceptadosMN.Text, "$", "")
        ' Credit-note totals are read from their own boxes in both currencies, not converted with
        ' pTipoCambio like cash and vouchers.
        If IsNumeric(tbSumaNDC.Text) Then SumaNDC = Replace(tbSumaNDC.Text, "$", "")
        If IsNumeric(tbSumaNDCMN.Text) Then SumaNDCMN = Replace(tbSumaNDCMN.Text, "$", "")
        ' With an empty grid DINDC stays Nothing.
        If Me.dgvNotasDeCredito.Rows.Count > 0 Then
            ' The first dimension runs 0 to 18, but only grid columns 0 to 15 are copied; indexes
            ' 16 to 18 start as Nothing.
            ReDim DINDC(18, Me.dgvNotasDeCredito.Rows.Count - 1)
            ' Field index is the outer loop and row the inner one, so DINDC(field, row) matches
            ' how RegistrarNotasDeCredito reads it: column 9 as the note balance, 13 as amount
            ' already used, 6 as payment form, 0 as the folio number.
            For lnCampo As Integer = 0 To 15
                For lnRen As Integer = 0 To Me.dgvNotasDeCredito.RowCount - 1
                    ' Cell values are copied as objects. Later reads test them with IsNumeric
                    ' before treating them as numbers.
                    DINDC(lnCampo, lnRen) = Me.dgvNotasDeCredito.Item(lnCampo, lnRen).Value
                Next
            Next
        End If

        ' Payment documents get the same treatment as credit notes: a total in each currency plus
        ' an array copied from the grid.
        Dim ImporteDePagoConDocumentos As Decimal = 0
        Dim ImporteDePagoConDocumentosMN As Decimal = 0
        Dim DetallesIED(,) As Object = Nothing

        If IsNumeric(tbSumaDocumentos.Text) Then ImporteDePagoConDocumentos = Replace(tbSumaDocumentos.Text, "$", "")
        If IsNumeric(tbSumaDocumentosMN.Text) Then ImporteDePagoConDocumentosMN = Replace(tbSumaDocumentosMN.Text, "$", "")
        If Me.dgvDocumentos.Rows.Count > 0 Then
            ' Fields 0 to 17 are copied here, so only index 18 starts as Nothing.
            ReDim DetallesIED(18, Me.dgvDocumentos.Rows.Count - 1)
            For lnCampo As Integer = 0 To 17
                For lnRen As Integer = 0 To Me.dgvDocumentos.RowCount - 1
                    DetallesIED(lnCampo, lnRen) = Me.dgvDocumentos.Item(lnCampo, lnRen).Value
                Next
            Next
        End If

        ' These four values are read before registering, but only TotalDelPago and Cambio are
        ' published after a successful run.
        If IsNumeric(tbTotalDelPago.Text) Then TotalDelPago = Replace(tbTotalDelPago.Text, "$", "")
        If IsNumeric(tbTotalDelPagoMN.Text) Then TotalDelPagoMN = Replace(tbTotalDelPagoMN.Text, "$", "")
        If IsNumeric(tbCambio.Text) Then Cambio = Replace(tbCambio.Text, "$", "")
        If IsNumeric(tbCambioMN.Text) Then CambioMN = Replace(tbCambioMN.Text, "$", "")

        ' Set before any registration, and nothing here sets it back if a registration fails.
        Me.ClickEnRegistrar = True

        ' Starts True, so when no instalment has a positive field 1 the loop makes no calls and
        ' the event is still raised.
        Dim Exitoso As Boolean = True
        ' Shared flag: a stage sets it True once the current instalment is covered. It is then
        ' reset after each call so the next instalment starts uncovered.
        Dim Pagado As Boolean = False

        ' Amount of the current instalment covered so far, carried across the credit-note,
        ' voucher, document and cash stages. RegistrarNotasDeCredito resets it to zero once it
        ' reaches the instalment amount.
        Dim ImporteCubierto As Decimal = 0
        Dim ImporteCubiertoMN As Decimal = 0

        ' pAbonosAPagar is field-by-instalment: the second dimension runs over instalments and the
        ' first holds each instalment's fields.
        For lnPago As Integer = 0 To UBound(pAbonosAPagar, 2)
            ' Declared with initializers inside the loop, these locals are zeroed again on every
            ' pass, so a non-numeric field gives 0 for that instalment only.
            Dim Renglon As Integer = 0
            Dim CampoAbono As Integer = 0
            Dim Saldo As Decimal = 0
            Dim SaldoMN As Decimal = 0
            Dim Interes As Decimal = 0
            Dim InteresMN As Decimal = 0
            Dim InteresMoratorio As Decimal = 0
            Dim InteresMoratorioMN As Decimal = 0
            Dim GastosCobranza As Decimal = 0
            Dim GastosCobranzaMN As Decimal = 0
            Dim BonificacionInteres As Decimal = 0
            Dim BonificacionInteresMN As Decimal = 0
            Dim BonificacionInteresMoratorio As Decimal = 0
            Dim BonificacionInteresMoratorioMN As Decimal = 0
            Dim BonificacionGastosCobranza As Decimal = 0
            Dim BonificacionGastosCobranzaMN As Decimal = 0

            ' Field 0 is passed as IdVentaE and field 1 as IdAbonoE.
            If IsNumeric(pAbonosAPagar(0, lnPago)) Then Renglon = pAbonosAPagar(0, lnPago)

            If IsNumeric(pAbonosAPagar(1, lnPago)) Then CampoAbono = pAbonosAPagar(1, lnPago)

            ' Fields 10 to 19 come in pairs, the even index in sale currency and the odd one in
            ' pesos. Each pair is passed unchanged to every payment stage.
            If IsNumeric(pAbonosAPagar(10, lnPago)) Then Interes = pAbonosAPagar(10, lnPago)
            If IsNumeric(pAbonosAPagar(11, lnPago)) Then InteresMN = pAbonosAPagar(11, lnPago)
            If IsNumeric(pAbonosAPagar(12, lnPago)) Then InteresMoratorio = pAbonosAPagar(12, lnPago)
            If IsNumeric(pAbonosAPagar(13, lnPago)) Then InteresMoratorioMN = pAbonosAPagar(13, lnPago)
            If IsNumeric(pAbonosAPagar(14, lnPago)) Then GastosCobranza = pAbonosAPagar(14, lnPago)
            If IsNumeric(pAbonosAPagar(15, lnPago)) Then GastosCobranzaMN = pAbonosAPagar(15, lnPago)
            If IsNumeric(pAbonosAPagar(16, lnPago)) Then BonificacionInteres = pAbonosAPagar(16, lnPago)
            If IsNumeric(pAbonosAPagar(17, lnPago)) Then BonificacionInteresMN = pAbonosAPagar(17, lnPago)
            If IsNumeric(pAbonosAPagar(18, lnPago)) Then BonificacionInteresMoratorio = pAbonosAPagar(18, lnPago)
            If IsNumeric(pAbonosAPagar(19, lnPago)) Then BonificacionInteresMoratorioMN = pAbonosAPagar(19, lnPago)
            If IsNumeric(pAbonosAPagar(ga_BonificacionGC, lnPago)) Then BonificacionGastosCobranza = pAbonosAPagar(ga_BonificacionGC, lnPago)
            If IsNumeric(pAbonosAPagar(ga_BonificacionGCMN, lnPago)) Then BonificacionGastosCobranzaMN = pAbonosAPagar(ga_BonificacionGCMN, lnPago)
            ' The ga_Saldo pair becomes ImporteDocumento, the amount each stage works to cover.
            If IsNumeric(pAbonosAPagar(ga_Saldo, lnPago)) Then Saldo = pAbonosAPagar(ga_Saldo, lnPago)
            If IsNumeric(pAbonosAPagar(ga_SaldoMN, lnPago)) Then SaldoMN = pAbonosAPagar(ga_SaldoMN, lnPago)

            ' Instalments whose field 1 is zero, negative or non-numeric are skipped entirely and
            ' record nothing.
            If CampoAbono > 0 Then
                ' Vouchers go by value. Credit notes, documents, cash, the covered amounts and
                ' Pagado go by reference and are updated in place by this call.
                Exitoso = RegistrarPagoDeAbono(Renglon,
                                     CampoAbono,
                                     MetodoDePago,
                                     Saldo,
                                     SaldoMN,
                                     Interes,
                                     InteresMN,
                                     InteresMoratorio,
                                     InteresMoratorioMN,
                                     GastosCobranza,
                                     GastosCobranzaMN,
                                     BonificacionInteres,
                                     BonificacionInteresMN,
                                     BonificacionInteresMoratorio,
                                     BonificacionInteresMoratorioMN,
                                     BonificacionGastosCobranza,
                                     BonificacionGastosCobranzaMN,
                                     TotalValesPagados,
                                     TotalValesPagadosMN,
                                     ImporteCubierto,
                                     ImporteCubiertoMN,
                                     DINDC,
                                     SumaNDC,
                                     SumaNDCMN,
                                     DetallesIED,
                                     ImporteDePagoConDocumentos,
                                     ImporteDePagoConDocumentosMN,
                                     TotalEfectivoPagado,
                                     TotalEfectivoPagadoMN,
                                     Pagado)
                ' Instalments registered before a failure stay registered; the rest are not
                ' attempted.
                If Not Exitoso Then Exit For
                ' Equivalent to setting Pagado to False; it clears the covered state before the
                ' next instalment.
                If Pagado Then Pagado = False
            End If
        Next

        ' On failure pTotalDelPago, pCambio and pCodigoDeFin keep their earlier values.
        If Not Exitoso Then Exit Sub

        ' These are set before the event so a handler reading them sees this run's values. The
        ' event is raised only when every RegistrarPagoDeAbono call returned True.
        pTotalDelPago = TotalDelPago
        pCambio = Cambio
        pCodigoDeFin = "NORMAL"

        RaiseEvent SalirDePagos()
    End Sub

    ''' <summary>
    ''' Covers one instalment from up to four sources in fixed order: credit notes, vouchers,
    ''' documents, then cash. Each stage runs only if the previous succeeded, the instalment is not
    ''' yet Pagado, and every earlier source's peso balance is exactly zero. The balances passed in
    ''' are reduced by what each stage used. The function returns False as soon as a stage reports
    ''' failure.
    ''' </summary>
    Private Function RegistrarPagoDeAbono(ByVal IdVentaE As Integer,
                                          ByVal IdAbonoE As Integer,
                                          ByVal MDP As String,
                                          ByVal ImporteDocumento As Decimal,
                                          ByVal ImporteDocumentoMN As Decimal,
                                          ByVal Interes As Decimal,
                                          ByVal InteresMN As Decimal,
                                          ByVal InteresMoratorio As Decimal,
                                          ByVal InteresMoratorioMN As Decimal,
                                          ByVal GastosCobranza As Decimal,
                                          ByVal GastosCobranzaMN As Decimal,
                                          ByVal BonificacionInteres As Decimal,
                                          ByVal BonificacionInteresMN As Decimal,
                                          ByVal BonificacionInteresMoratorio As Decimal,
                                          ByVal BonificacionInteresMoratorioMN As Decimal,
                                          ByVal BonificacionGastosCobranza As Decimal,
                                          ByVal BonificacionGastosCobranzaMN As Decimal,
                                          ByVal IEV As Decimal,
                                          ByVal IEVMN As Decimal,
                                          ByRef ImporteCubierto As Decimal,
                                          ByRef ImporteCubiertoMN As Decimal,
                                          ByRef DINDC As Object,
                                          ByRef INDC As Decimal,
                                          ByRef INDCMN As Decimal,
                                          ByRef DIED As Object,
                                          ByRef IED As Decimal,
                                          ByRef IEDMN As Decimal,
                                          ByRef IMP As Decimal,
                                          ByRef IMPMN As Decimal,
                                          ByRef Pagado As Boolean) As Boolean
        ' Used only for the VentaACompra call at the end; the other locals declared here are not
        ' read.
        Dim Pagos As New clsAVI7N.clsMantPagos
        Dim DReader As OleDb.OleDbDataReader = Nothing
        Dim FormaDePago As String = "01"
        Dim Exitoso As Boolean = True

        Dim Pdo01_MontoUtilizado As Decimal = 0
        Dim Pdo02_DetallesINDC As Object = Nothing
        Dim Pdo03_DetallesIED As Object = Nothing
        Dim Pdo04_Vales As Object = Nothing
        Dim Pdo05_EfectivoPagado As Object = Nothing
        Dim Pdo06_Cambio As Object = Nothing
        Dim Folio As Object = Nothing

        ' Credit notes are applied first. Pagado may already be True only if a caller passes it
        ' that way.
        If Not Pagado Then
            ' INDCMN is the caller's remaining credit-note total in pesos; with nothing left, this
            ' stage is skipped.
            If INDCMN > 0 Then
                Dim INDCPagado As Decimal = 0
                Dim INDCPagadoMN As Decimal = 0

                Exitoso = RegistrarNotasDeCredito(DINDC,
                                                  IdVentaE,
                                                  IdAbonoE,
                                                  ImporteDocumento,
                                                  ImporteDocumentoMN,
                                                  Interes,
                                                  InteresMN,
                                                  InteresMoratorio,
                                                  InteresMoratorioMN,
                                                  GastosCobranza,
                                                  GastosCobranzaMN,
                                                  BonificacionInteres,
                                                  BonificacionInteresMN,
                                                  BonificacionInteresMoratorio,
                                                  BonificacionInteresMoratorioMN,
                                                  BonificacionGastosCobranza,
                                                  BonificacionGastosCobranzaMN,
                                                  MDP,
                                                  ImporteCubierto,
                                                  ImporteCubiertoMN,
                                                  INDCPagado,
                                                  INDCPagadoMN,
                                                  Pagado)
                ' INDC and INDCMN are the caller's SumaNDC pair by reference, so the next
                ' instalment sees the credit-note balance minus what was used here. For example,
                ' 1,000 pesos of notes paying 600 leaves 400 for the next instalment.
                If Exitoso Then
                    INDC -= INDCPagado
                    INDCMN -= INDCPagadoMN
                    INDCPagado = 0
                    INDCPagadoMN = 0
                End If
            End If
        End If

        'VALES
        If Exitoso Then
            ' Vouchers come second and only when the instalment is still open.
            If Not Pagado Then
                ' Requires the credit-note peso balance to be exactly zero, so vouchers are never
                ' mixed in while notes remain.
                If INDCMN = 0 Then
                    If IEVMN > 0 Then
                        Dim PagadoConVales As Decimal = 0
                        Dim PagadoConValesMN As Decimal = 0

                        Exitoso = RegistrarVales(IdVentaE,
                                                 IdAbonoE,
                                                 IEV,
                                                 IEVMN,
                                                 Interes,
                                                 InteresMN,
                                                 InteresMoratorio,
                                                 InteresMoratorioMN,
                                                 GastosCobranza,
                                                 GastosCobranzaMN,
                                                 BonificacionInteres,
                                                 BonificacionInteresMN,
                                                 BonificacionInteresMoratorio,
                                                 BonificacionInteresMoratorioMN,
                                                 BonificacionGastosCobranza,
                                                 BonificacionGastosCobranzaMN,
                                                 MDP,
                                                 ImporteCubierto,
                                                 ImporteCubiertoMN,
                                                 PagadoConVales,
                                                 PagadoConValesMN,
                                                 Pagado)
                        If Exitoso Then
                            ' Reducing IEVMN to zero here is what lets the documents stage below
                            ' run within this call.
                            IEV -= PagadoConVales
                            IEVMN -= PagadoConValesMN
                            PagadoConVales = 0
                            PagadoConValesMN = 0
                        End If
                    End If
                End If
            End If
        End If

        'LOS DOCUMENTOS
        If Exitoso Then
            If Not Pagado Then
                ' Documents are used only once both the credit-note and voucher peso balances are
                ' zero.
                If INDCMN = 0 And IEVMN = 0 Then
                    If IEDMN > 0 Then
                        Dim PagadoConDocumentos As Decimal = 0
                        Dim PagadoConDocumentosMN As Decimal = 0

                        Exitoso = RegistrarDocumentosDePago(DIED,
                                                            IdVentaE,
                                                            IdAbonoE,
                                                            ImporteDocumento,
                                                            ImporteDocumentoMN,
                                                            Interes,
                                                            InteresMN,
                                                            InteresMoratorio,
                                                            InteresMoratorioMN,
                                                            GastosCobranza,
                                                            GastosCobranzaMN,
                                                            BonificacionInteres,
                                                            BonificacionInteresMN,
                                                            BonificacionInteresMoratorio,
                                                            BonificacionInteresMoratorioMN,
                                                            BonificacionGastosCobranza,
                                                            BonificacionGastosCobranzaMN,
                                                            MDP,
                                                            ImporteCubierto,
                                                            ImporteCubiertoMN,
                                                            PagadoConDocumentos,
                                                            PagadoConDocumentosMN,
                                                            Pagado)
                        If Exitoso Then
                            ' IED and IEDMN are the caller's document totals by reference, so the
                            ' reduction carries to later instalments.
                            IED -= PagadoConDocumentos
                            IEDMN -= PagadoConDocumentosMN
                            PagadoConDocumentos = 0
                            PagadoConDocumentosMN = 0
                        End If
                    End If
                End If
            End If
        End If

        If Exitoso Then
            If Not Pagado Then
                ' Cash is the last source and is reached only when notes, vouchers and documents
                ' all stand at zero in pesos.
                If INDCMN = 0 And IEVMN = 0 And IEDMN = 0 Then
                    If IMPMN > 0 Then
                        Dim PagadoConEfectivo As Decimal = 0
                        Dim PagadoConEfectivoMN As Decimal = 0

                        Exitoso = RegistrarEfectivoPagado(IdVentaE,
                                                          IdAbonoE,
                                                          IMP,
                                                          IMPMN,
                                                          ImporteDocumento,
                                                          ImporteDocumentoMN,
                                                          Interes,
                                                          InteresMN,
                                                          InteresMoratorio,
                                                          InteresMoratorioMN,
                                                          GastosCobranza,
                                                          GastosCobranzaMN,
                                                          BonificacionInteres,
                                                          BonificacionInteresMN,
                                                          BonificacionInteresMoratorio,
                                                          BonificacionInteresMoratorioMN,
                                                          BonificacionGastosCobranza,
                                                          BonificacionGastosCobranzaMN,
                                                          MDP,
                                                          ImporteCubierto,
                                                          ImporteCubiertoMN,
                                                          PagadoConEfectivo,
                                                          PagadoConEfectivoMN,
                                                          Pagado)
                        If Exitoso Then
                            ' IMP and IMPMN are the caller's cash totals by reference, so the next
                            ' instalment has only the remaining cash.
                            IMP -= PagadoConEfectivo
                            IMPMN -= PagadoConEfectivoMN
                            PagadoConEfectivo = 0
                            PagadoConEfectivoMN = 0
                        End If
                    End If
                End If
            End If
        End If

        ' Runs after every successful instalment, using the pIdVentaE field rather than the
        ' IdVentaE parameter.
        If Exitoso Then
            DReader = Pagos.VentaACompra(pBaseDeDatos, pServidor, pIdVentaE)
            If DReader.HasRows Then
                DReader.Read()
                ' A "NOK" result only shows a message. Exitoso is not changed, so the payment loop
                ' carries on.
                If DReader("Resultado") = "NOK" Then
                    MsgBox("Error al registrar Venta a Compra. Notifique a su administrador de sistemas", MsgBoxStyle.Critical +
                           MsgBoxStyle.OkOnly, "VENTA A COMPRA")
                End If
            End If
            ' Closed before returning, since this reader and the ones in the stage functions are
            ' created separately on each call.
            DReader.Close()
        End If

        ' True only if every stage that ran reported success.
        Return Exitoso
    End Function

    ''' <summary>
    ''' Applies credit notes in grid order until the instalment is covered. Each note that has
    ''' something left registers one payment. The amount is the smaller of two values: what the
    ''' note has left and the gap still uncovered, as set out below.
    ''' </summary>
    Private Function RegistrarNotasDeCredito(ByRef DINDC As Object,
                                             ByVal IdVentaE As Integer,
                                             ByVal IdAbonoE As Integer,
                                             ByVal ImporteDocumento As Decimal,
                                             ByVal ImporteDocumentoMN As Decimal,
                                             ByVal Interes As Decimal,
                                             ByVal InteresMN As Decimal,
                                             ByVal InteresMoratorio As Decimal,
                                             ByVal InteresMoratorioMN As Decimal,
                                             ByVal GastosCobranza As Decimal,
                                             ByVal GastosCobranzaMN As Decimal,
                                             ByVal BonificacionInteres As Decimal,
                                             ByVal BonificacionInteresMN As Decimal,
                                             ByVal BonificacionInteresMoratorio As Decimal,
                                             ByVal BonificacionInteresMoratorioMN As Decimal,
                                             ByVal BonificacionGastosCobranza As Decimal,
                                             ByVal BonificacionGastosCobranzaMN As Decimal,
                                             ByVal MDP As String,
                                             ByRef ImporteCubierto As Decimal,
                                             ByRef ImporteCubiertoMN As Decimal,
                                             ByRef ImporteUtilizado As Decimal,
                                             ByRef ImporteUtilizadoMN As Decimal,
                                             ByRef Pagado As Boolean) As Boolean
        ' Starts True. Only a non-"OK" result from the data layer sets it to False.
        Dim Exitoso As Boolean = True
        ' Sum of what notes pay in this call. It replaces the scratch values in ImporteUtilizado
        ' at the end.
        Dim TotalUtilizado As Decimal = 0
        Dim TotalUtilizadoMN As Decimal = 0
        ' The Pdo arguments declared below are passed to the data-layer calls but never set here.
        Dim Pagos As New clsAVI7N.clsMantPagos
        Dim DReader As OleDb.OleDbDataReader = Nothing

        Dim Pdo01_MontoUtilizado As Object = Nothing
        Dim Pdo02_DetallesINDC As Object = Nothing
        Dim Pdo03_DetallesIED As Object = Nothing
        Dim Pdo04_Vales As Object = Nothing
        Dim Pdo05_EfectivoPagado As Object = Nothing

        ' DINDC is field-by-row, so the second dimension runs over the notes.
        For lnRenglon As Integer = 0 To UBound(DINDC, 2)
            ' Once a note covers the instalment, the remaining rows are passed over without
            ' registering anything.
            If Not Pagado Then
                Dim FormaDePago As String = "01"
                Dim ValorNDC As Decimal = 0
                Dim SaldoDelDocumento As Decimal = 0
                Dim SaldoDelDocumentoMN As Decimal = 0
                Dim ComprobarPago As Decimal = 0
                Dim ComprobarPagoMN As Decimal = 0
                Dim ImporteDelPago As Decimal = 0
                Dim ImporteDelPagoMN As Decimal = 0

                Dim Folio As Object = Nothing

                ' Fields 9 and 10 hold the note's balance in sale currency and pesos. Non-numeric
                ' values count as zero.
                If IsNumeric(DINDC(9, lnRenglon)) Then SaldoDelDocumento = DINDC(9, lnRenglon)
                If IsNumeric(DINDC(10, lnRenglon)) Then SaldoDelDocumentoMN = DINDC(10, lnRenglon)

                ' ImporteUtilizado serves as scratch here, holding the amount already used from
                ' fields 13 and 14. Only field 13 is tested with IsNumeric, so field 14 is
                ' assigned without that test.
                If IsNumeric(DINDC(13, lnRenglon)) Then
                    ImporteUtilizado = DINDC(13, lnRenglon)
                    ImporteUtilizadoMN = DINDC(14, lnRenglon)
                Else
                    ImporteUtilizado = 0
                    ImporteUtilizadoMN = 0
                End If
                ' What the note still has to give. For example, a balance of 1,500 pesos with 500
                ' already used leaves 1,000.
                ComprobarPago = SaldoDelDocumento - ImporteUtilizado
                ComprobarPagoMN = SaldoDelDocumentoMN - ImporteUtilizadoMN

                ' Notes with nothing left, or a negative remainder, are skipped.
                If ComprobarPagoMN > 0 Then
                    ' Each note supplies its own payment form from field 6, replacing the "01"
                    ' default for this row.
                    FormaDePago = DINDC(6, lnRenglon)
                    ValorNDC = DINDC(8, lnRenglon)

                    ' If the note alone exceeds the instalment, it pays the part of the
                    ' instalment not yet covered.
                    If ComprobarPagoMN > ImporteDocumentoMN Then
                        ' For example, an instalment of 1,000 pesos with 300 covered and a note
                        ' with 1,200 left registers 700, and the instalment is marked paid.
                        ImporteDelPago = ImporteDocumento - ImporteCubierto
                        ImporteDelPagoMN = ImporteDocumentoMN - ImporteCubiertoMN
                        Pagado = True
                    Else
                        ' The note is smaller than the whole instalment. This checks whether it
                        ' still closes the gap left by earlier payments.
                        If (ComprobarPagoMN + ImporteCubiertoMN) >= ImporteDocumentoMN Then
                            Dim Diferencia As Decimal = 0
                            Dim DiferenciaMN As Decimal = 0

                            Diferencia = ImporteDocumento - ImporteCubierto
                            DiferenciaMN = ImporteDocumentoMN - ImporteCubiertoMN
                            ' For example, 1,000 pesos due, 300 covered and a note with 900 left:
                            ' the gap is 700 and 900 exceeds it, so 700 is paid and Pagado is set.
                            If ComprobarPagoMN > DiferenciaMN Then
                                ImporteDelPago = Diferencia
                                ImporteDelPagoMN = DiferenciaMN
                                Pagado = True
                            Else
                                ImporteDelPago = ComprobarPago
                                ImporteDelPagoMN = ComprobarPagoMN
                            End If
                        Else
                            ' The note cannot close the gap and is used in full. For example,
                            ' 1,000 due, 300 covered and 400 left registers 400, leaving the
                            ' covered amount at 700 and the instalment open for the next note.
                            ImporteDelPago = ComprobarPago
                            ImporteDelPagoMN = ComprobarPagoMN
                        End If
                    End If

                    ' The folio is "NDC" followed by the trimmed value of field 0 of the row.
                    Folio = "NDC" & DINDC(0, lnRenglon).ToString.Trim

                    ' Type "P" documents use RegistrarPagoAbono, which receives the interest,
                    ' late-interest, collection-cost and discount pairs. Other types use
                    ' GrabarPago, which receives MDP but none of those pairs.
                    If pTipoDeDocumento = "P" Then
                        DReader = Pagos.RegistrarPagoAbono(pBaseDeDatos,
                                                           pServidor,
                                                           IdVentaE,
                                                           IdAbonoE,
                                                           pAlmacen,
                                                           pCaja,
                                                           pFechaDePago,
                                                           FormaDePago,
                                                           pMonedaVenta,
                                                           pTipoCambio,
                                                           ImporteDocumento,
                                                           ImporteDocumentoMN,
                                                           ImporteDelPago,
                                                           ImporteDelPagoMN,
                                                           Interes,
                                                           InteresMN,
                                                           InteresMoratorio,
                                                           InteresMoratorioMN,
                                                           GastosCobranza,
                                                           GastosCobranzaMN,
                                                           BonificacionInteres,
                                                           BonificacionInteresMN,
                                                           BonificacionInteresMoratorio,
                                                           BonificacionInteresMoratorioMN,
                                                           BonificacionGastosCobranza,
                                                           BonificacionGastosCobranzaMN,
                                                           Folio,
                                                           Pdo01_MontoUtilizado,
                                                           Pdo02_DetallesINDC,
                                                           Pdo03_DetallesIED,
                                                           Pdo04_Vales,
                                                           Pdo05_EfectivoPagado,
                                                           TipoCadPago,
                                                           CertPago,
                                                           CadPago,
                                                           SelloPago)
                    Else
                        ' Same amounts, folio and payment form as the branch above. The result is
                        ' read from the returned reader in both cases.
                        DReader = Pagos.GrabarPago(pBaseDeDatos,
                                                   pServidor,
                                                   IdVentaE,
                                                   IdAbonoE,
                                                   pAlmacen,
                                                   pCaja,
                                                   pFechaDePago,
                                                   MDP,
                                                   FormaDePago,
                                                   pMonedaVenta,
                                                   pTipoCambio,
                                                   ImporteDocumento,
                                                   ImporteDocumentoMN,
                                                   ImporteDelPago,
                                                   ImporteDelPagoMN,
                                                   Folio,
                                                   Pdo01_MontoUtilizado,
                                                   Pdo02_DetallesINDC,
                                                   Pdo03_DetallesIED,
                                                   Pdo04_Vales,
                                                   Pdo05_EfectivoPagado,
                                                   TipoCadPago,
                                                   CertPago,
                                                   CadPago,
                                                   SelloPago)
                    End If

                    ' The first row's "Resultado" column decides the outcome of this note's
                    ' registration.
                    If DReader.HasRows Then
                        DReader.Read()
                        ' Any value other than "OK" sets Exitoso to False, and the amounts for
                        ' this note are not applied.
                        If DReader("Resultado") = "OK" Then
                            ' This adds to fields 17 and 18 of the array passed in.
                            DINDC(17, lnRenglon) += ImporteDelPago
                            DINDC(18, lnRenglon) += ImporteDelPagoMN

                            ' Carried back through ByRef to RegistrarPagoDeAbono and
                            ' ProcesarPagosPorAbono, so the later voucher, document and cash
                            ' stages know how much of the instalment is already covered.
                            ImporteCubierto += ImporteDelPago
                            ImporteCubiertoMN += ImporteDelPagoMN
                            ' Only what the notes pay in this call is added up here; it is
                            ' returned in ImporteUtilizado at the end, and the caller subtracts
                            ' that from its credit-note balance.
                            TotalUtilizado += ImporteDelPago
                            TotalUtilizadoMN += ImporteDelPagoMN

                            ' When the instalment is fully covered, the covered amounts return to
                            ' zero so the next instalment starts counting from nothing.
                            If ImporteCubiertoMN >= ImporteDocumentoMN Then
                                ImporteCubierto = 0
                                ImporteCubiertoMN = 0
                            End If
                        Else
                            Exitoso = False
                        End If
                    End If
                    DReader.Close()
                End If
            End If
        Next

        ' Overwrites the per-row scratch values with the total paid by notes in this call.
        ' RegistrarPagoDeAbono subtracts this total from its credit-note balance.
        ImporteUtilizado = TotalUtilizado
        ImporteUtilizadoMN = TotalUtilizadoMN

        ' False if any note's registration did not return "OK". The amounts of notes that did
        ' succeed remain applied.
        Return Exitoso
    End Function
#End Region

End Class
